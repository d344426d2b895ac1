/*
 * Plain data classes for the team side of the model, with no logic of their own: configurable
 * member states with a color and a sort position, groups marked by a Tipo string, and the member
 * record, which links to one state and to any number of groups by their ids.
 */
namespace Modelos.Dto
{
    /// <summary>
    /// Estado configurable de los miembros del equipo; Cantidad cuenta los miembros en él.
    /// </summary>
    public class EstadoEquipoDto
    {
        public int Id { get; set; }
        public string Nombre { get; set; } = string.Empty;
        /// <summary>
        /// Default color as a hex string in #RRGGBB form, kept by any state created without setting
        /// one.
        /// </summary>
        public string Color { get; set; } = "#607D8B";
        public int Orden { get; set; }
        public int Cantidad { get; set; }
    }

    /// <summary>
    /// Grupo de clientes o de equipo; Tipo es "Clientes" o "Equipo".
    /// </summary>
    public class GrupoDto
    {
        public int Id { get; set; }
        public string Nombre { get; set; } = string.Empty;
        public string Tipo { get; set; } = "Clientes";
    }

    public class EquipoDto
    {
        public int Id { get; set; }
        /// <summary>
        /// Nullable, so a member may have no state; Estado and EstadoColor are separate text fields
        /// that this class does not fill from this id.
        /// </summary>
        public int? IdEstado { get; set; }
        public string Estado { get; set; } = string.Empty;
        public string EstadoColor { get; set; } = string.Empty;
        public string Nombres { get; set; } = string.Empty;
        public string Apellidos { get; set; } = string.Empty;
        public string Alias { get; set; } = string.Empty;
        public DateTime? FechaNacimiento { get; set; }
        public string CodigoPais { get; set; } = "+54";
        public string Telefono { get; set; } = string.Empty;
        public string Email { get; set; } = string.Empty;
        public string Direccion { get; set; } = string.Empty;
        public string Localidad { get; set; } = string.Empty;
        public string Observaciones { get; set; } = string.Empty;
        public List<int> IdsGrupo { get; set; } = [];
        public List<SeguimientoEquipoRequest> SeguimientosIniciales { get; set; } = [];
    }
}
