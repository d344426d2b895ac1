/*
 * Collects request bodies for operations on products, product types, purchases, campaigns and
 * follow-ups. Every type here derives from AccessModel and carries UserAcc, except the Admin*
 * requests, which name their target only by IdUsuario. IdRequest and IdRequestLong differ only in
 * the width of Id; purchases use long ids.
 */
using Modelos.Utilidades;

namespace Modelos
{
    // ── Request genérico por Id ──────────────────────────────────────
    public class IdRequest : AccessModel
    {
        public int Id { get; set; }
    }
    public class IdRequestLong : AccessModel
    {
        public long Id { get; set; }
    }

    // ── Request de listado por grupo o búsqueda ──────────────────────
    public class ListarRequest : AccessModel
    {
        public int Id { get; set; }
        public TipoBusquedaDto TipoBusqueda { get; set; }
    }

    // ── TipoProducto ─────────────────────────────────────────────────
    public class TipoProductoRequest : AccessModel
    {
        public int Id { get; set; }
        public string? Nombre { get; set; }
        public bool Activo { get; set; }
    }

    // ── Producto ─────────────────────────────────────────────────────
    public class ProductoRequest : AccessModel
    {
        public int Id { get; set; }
        public string? Nombre { get; set; }
        public Modelos.Dto.TipoProductoDto? TipoProducto { get; set; }
    }

    // ── Compra ───────────────────────────────────────────────────────
    public class CompraRequest : AccessModel
    {
        public long Id { get; set; }
        public int IdCliente { get; set; }
        public DateTime Fecha { get; set; }
        /// <summary>
        /// Defaults to NoDefinido (0) when not set.
        /// </summary>
        public TipoPagoDto TipoPago { get; set; }
        /// <summary>
        /// Spelled Senia here but Seña in CompraDto, so any mapping that matches fields by name
        /// will not pair them, and this field must be copied explicitly.
        /// </summary>
        public decimal? Senia { get; set; }
        public decimal Monto { get; set; }
        public DateTime? FechaEntrega { get; set; }
        public bool Entregado { get; set; }
        public bool Pagado { get; set; }
        public string? Observaciones { get; set; }
        public List<Modelos.Dto.ProductoDto> Productos { get; set; } = [];
    }

    /// <summary>
    /// Adds no fields; it carries only the inherited UserAcc.
    /// </summary>
    public class UserContextRequest : AccessModel
    {
    }

    public sealed class AdminRenovarRequest
    {
        public int IdUsuario { get; set; }
        public DateTime FechaRenovacion { get; set; }
    }

    public class AdminUsuarioRequest
    {
        public int IdUsuario { get; set; }
    }

    /// <summary>
    /// Inherits IdUsuario from AdminUsuarioRequest. Rol defaults to "Usuario", the same default as
    /// LoginResponse.Rol.
    /// </summary>
    public sealed class AdminRolRequest : AdminUsuarioRequest
    {
        public string Rol { get; set; } = "Usuario";
    }

    public class SeguimientoEquipoRequest : AccessModel
    {
        public int IdEquipo { get; set; }
        public string Tipo { get; set; } = "Nota";
        public string Nota { get; set; } = string.Empty;
        public DateTime? ProximaAccion { get; set; }
        public string Etiquetas { get; set; } = string.Empty;
    }

    public class CampanaMensajeRequest : AccessModel
    {
        public int IdPlantilla { get; set; }
        public int IdGrupo { get; set; }
        /// <summary>
        /// Feeds the same recipient count that CampanaMensajeDto uses to compute Estado and
        /// PorcentajeCompletado.
        /// </summary>
        public int CantidadDestinatarios { get; set; }
        public string Canal { get; set; } = "WhatsApp";
        public string NombrePlantilla { get; set; } = string.Empty;
        public string NombreGrupo { get; set; } = string.Empty;
        public string TextoPlantilla { get; set; } = string.Empty;
    }

    public class SeguimientoClienteRequest : AccessModel
    {
        public int IdCliente { get; set; }
        public string Tipo { get; set; } = "Nota";
        public string Nota { get; set; } = string.Empty;
        public DateTime? ProximaAccion { get; set; }
        public string Etiquetas { get; set; } = string.Empty;
    }
}
