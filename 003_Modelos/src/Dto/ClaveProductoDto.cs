namespace Modelos.Dto
{
    /// <summary>
    /// Representa una clave entregada por soporte.
    /// Únicamente se expone el sufijo identificatorio.
    /// </summary>
    public sealed class ClaveProductoDto
    {
        public int Id { get; set; }
        public int IdUsuario { get; set; }
        public string Usuario { get; set; } = string.Empty;
        /// <summary>
        /// Only the identifying suffix is exposed, never the full key.
        /// </summary>
        public string Sufijo { get; set; } = string.Empty;
        public DateTime FechaCreacion { get; set; }
        /// <summary>
        /// Null until the key is used.
        /// </summary>
        public DateTime? FechaUso { get; set; }
        public DateTime FechaExpiracion { get; set; }
        public bool Revocada { get; set; }
    }
}
