/*
 * Product type record: an id, a name that is empty by default, and an active flag.
 */
namespace Modelos.Dto
{
    public class TipoProductoDto
    {
        public int Id { get; set; }
        public string Nombre { get; set; } = string.Empty;
        public bool Activo { get; set; }
    }
}
