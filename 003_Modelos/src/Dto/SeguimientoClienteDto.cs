namespace Modelos.Dto
{
    /// <summary>
    /// Recordatorio comercial o de servicio asociado a la ficha del cliente.
    /// </summary>
    public sealed class SeguimientoClienteDto
    {
        public int Id { get; set; }
        public int IdCliente { get; set; }
        public DateTime Fecha { get; set; }
        public string Tipo { get; set; } = "Nota";
        public string Nota { get; set; } = string.Empty;
        public DateTime? ProximaAccion { get; set; }
        public bool Completado { get; set; }
        /// <summary>
        /// Tags kept as one string, empty when none.
        /// </summary>
        public string Etiquetas { get; set; } = string.Empty;
    }
}
