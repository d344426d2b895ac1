namespace Modelos.Dto
{
    /// <summary>
    /// Estado de la licencia anual.
    /// </summary>
    public sealed class EstadoLicenciaDto
    {
        /// <summary>
        /// Defaults describe an unactivated licence on one device.
        /// </summary>
        public string Estado { get; set; } = "Sin activar";
        public DateTime? FechaRenovacion { get; set; }
        public bool Activa { get; set; }
        public int LimiteDispositivos { get; set; } = 1;
    }
}
