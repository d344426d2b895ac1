/*
 * Models a purchase in two forms. CompraDto has a typed payment method and flags for delivered and
 * paid. CompraPendienteDto is a smaller view whose TipoPago is plain text. Both hold their items
 * as ProductoDto lists.
 */
using Modelos.Utilidades;

namespace Modelos.Dto
{
    public class CompraDto
    {
        public long Id { get; set; }
        public int IdCliente { get; set; }
        public DateTime? Fecha { get; set; }
        public bool Entregado { get; set; }
        public bool Pagado { get; set; }
        public DateTime? FechaEntrega { get; set; }
        /// <summary>
        /// An unset value reads as NoDefinido (0).
        /// </summary>
        public TipoPagoDto TipoPago { get; set; }
        public decimal? Seña { get; set; }
        public decimal Monto { get; set; }
        public string Observaciones { get; set; } = string.Empty;
        public List<ProductoDto> Productos { get; set; } = [];
    }
    public class CompraPendienteDto
    {
        public long Id { get; set; }
        public DateTime? Fecha { get; set; }
        public decimal Monto { get; set; }
        public decimal? Seña { get; set; }
        public string? TipoPago { get; set; }
        public DateTime? FechaEntrega { get; set; }
        public List<ProductoDto> Productos { get; set; } = [];
    }
}
