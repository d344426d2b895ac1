/*
 * Describes one product line: the product, its type by both id and name, and a quantity.
 */
namespace Modelos.Dto
{
    public class ProductoDto
    {
        public int Id { get; set; }
        public string? NombreProducto { get; set; }
        public int IdTipoProducto { get; set; }
        public string? TipoProducto { get; set; }
        public int Cantidad { get; set; }
    }
}
