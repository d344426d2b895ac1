/*
 * Describes a client together with the purchases still pending for them, each held as a
 * CompraPendienteDto. ClienteDto.FromPendiente maps it to a ClienteDto and leaves the pending list
 * behind.
 */
namespace Modelos.Dto
{
    public class ClientePendienteDto
    {
        public int Id { get; set; }
        public string? Nombres { get; set; }
        public string? Apellidos { get; set; }
        public string? Email { get; set; }
        public string? Telefono { get; set; }
        public string? Localidad { get; set; }
        public string? Direccion { get; set; }
        public string? Observaciones { get; set; }
        public string? Alias { get; set; }
        public DateTime? FechaNacimiento { get; set; }
        public DateTime? FechaUltimaCompra { get; set; }
        public string FechaUltimaCompraString => FechaUltimaCompra?.ToString("dd/MM/yyyy") ?? "";
        /// <summary>
        /// Starts as an empty list, so it can be iterated without a null check when it is never
        /// assigned.
        /// </summary>
        public List<CompraPendienteDto> ComprasPendientes { get; set; } = [];
    }
}
