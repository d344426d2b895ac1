/*
 * Carries the data transfer flow. ExportarDatosRequest chooses which data groups to include and
 * which preferences travel with them. ArchivoTransferenciaRequest sends a file as Base64 text.
 * ImportacionDatosDto reports created and updated counts, along with a ResumenTransferenciaDto of
 * totals per entity. PreferenciasTransferenciaDto repeats the three preference fields of the
 * export request.
 */
namespace Modelos.Dto
{
    public sealed class ExportarDatosRequest : AccessModel
    {
        /// <summary>
        /// All four inclusion flags default to true, so a request that sets none of them asks for
        /// every group.
        /// </summary>
        public bool IncluirClientes { get; set; } = true;
        public bool IncluirEquipo { get; set; } = true;
        public bool IncluirProductos { get; set; } = true;
        public bool IncluirMensajeria { get; set; } = true;
        public bool WhatsAppBusiness { get; set; }
        public bool OmitirAdvertenciaWhatsApp { get; set; }
        public string Apariencia { get; set; } = "System";
    }

    public sealed class ArchivoTransferenciaRequest : AccessModel
    {
        /// <summary>
        /// Defaults to an empty string rather than null.
        /// </summary>
        public string ContenidoBase64 { get; set; } = string.Empty;
    }

    public sealed class ResumenTransferenciaDto
    {
        public string VersionFormato { get; set; } = string.Empty;
        public DateTime FechaCreacionUtc { get; set; }
        public int Clientes { get; set; }
        public int Compras { get; set; }
        public int SeguimientosClientes { get; set; }
        public int Equipo { get; set; }
        public int SeguimientosEquipo { get; set; }
        public int Grupos { get; set; }
        public int EstadosEquipo { get; set; }
        public int TiposProductos { get; set; }
        public int Productos { get; set; }
        public int PlantillasMensajes { get; set; }
        public int CampanasMensajes { get; set; }
        public int PosiblesDuplicados { get; set; }
    }

    public sealed class ImportacionDatosDto
    {
        public int Creados { get; set; }
        public int Actualizados { get; set; }
        /// <summary>
        /// Preferencias may be null, while Resumen starts as a new object, so Resumen can be read
        /// without a null check even when it is never assigned.
        /// </summary>
        public PreferenciasTransferenciaDto? Preferencias { get; set; }
        public ResumenTransferenciaDto Resumen { get; set; } = new();
    }

    public sealed class PreferenciasTransferenciaDto
    {
        public bool WhatsAppBusiness { get; set; }
        public bool OmitirAdvertenciaWhatsApp { get; set; }
        public string Apariencia { get; set; } = "System";
    }
}
