/*
 * Holds a client record for display and editing, with purchase counters, group membership and
 * free-text notes, plus a date string derived for display. FromPendiente builds one of these from
 * a ClientePendienteDto.
 */
namespace Modelos.Dto
{
    public class ClienteDto
    {
        /// <summary>
        /// Defaults to "+54". ContactoValidator keeps only its digits, so "+54" becomes "54" and
        /// selects the Argentine WhatsApp rules.
        /// </summary>
        public string CodigoPais { get; set; } = "+54";
        public int Id { get; set; }
        public string? Nombres { get; set; }
        public string? Apellidos { get; set; }
        public string? Email { get; set; }
        public string? Telefono { get; set; }
        public string? Localidad { get; set; }
        public string? Direccion { get; set; }
        public DateTime? FechaNacimiento { get; set; }
        public DateTime? FechaUltimaCompra { get; set; }
        /// <summary>
        /// Gives an empty string when there is no date; the "/" in the pattern is replaced by the
        /// current culture's date separator.
        /// </summary>
        public string FechaUltimaCompraString => FechaUltimaCompra?.ToString("dd/MM/yyyy") ?? "";

        /// <summary>Total de compras realizadas.</summary>
        public string? CantidadCompras { get; set; }

        /// <summary>
        /// Cantidad de compras/pedidos sin entregar del cliente.
        /// </summary>
        public int ComprasNoEntregadas { get; set; }

        /// <summary>
        /// Observaciones opcionales del local sobre el cliente.
        /// </summary>
        public string? Observaciones { get; set; }

        /// <summary>IDs de los grupos a los que pertenece este cliente.</summary>
        public List<int> IdsGrupo { get; set; } = new();

        public string? Alias { get; set; }

        /// <summary>
        /// Copies the shared fields one by one. CantidadCompras, ComprasNoEntregadas, IdsGrupo and
        /// CodigoPais are not copied and keep their defaults (null, 0, an empty list and "+54"),
        /// and the pending purchases list is dropped.
        /// </summary>
        public static ClienteDto FromPendiente(ClientePendienteDto pendiente) => new()
        {
            Id = pendiente.Id,
            Nombres = pendiente.Nombres,
            Apellidos = pendiente.Apellidos,
            Email = pendiente.Email,
            Telefono = pendiente.Telefono,
            Localidad = pendiente.Localidad,
            Direccion = pendiente.Direccion,
            FechaNacimiento = pendiente.FechaNacimiento,
            FechaUltimaCompra = pendiente.FechaUltimaCompra,
            Observaciones = pendiente.Observaciones,
            Alias = pendiente.Alias
        };
    }
}
