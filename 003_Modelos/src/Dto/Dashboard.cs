/*
 * Groups DTOs for the home summary, equipment follow-ups, system status and messaging campaigns.
 * DashboardResumenDto collects counters and embeds lists of recent campaigns and equipment by
 * state. EstadoSistemaDto pairs availability flags with MensajeSistemaDto entries typed by
 * TipoMensajeSistema. CampanaMensajeDto derives its status text and progress from two stored
 * counters rather than storing them.
 */
namespace Modelos.Dto
{
    /// <summary>
    /// Estado operativo resumido para la pantalla de inicio.
    /// </summary>
    public sealed class DashboardResumenDto
    {
        public decimal VentasMes { get; set; }
        public decimal PendienteCobro { get; set; }
        public int PedidosPendientes { get; set; }
        public int Clientes { get; set; }
        public int EntregasVencidas { get; set; }
        public int EntregasProximas { get; set; }
        public int ClientesInactivos { get; set; }
        public int AccionesPendientes { get; set; }
        public int TasaCampanas { get; set; }
        public List<CampanaMensajeDto> CampanasRecientes { get; set; } = [];
        public List<EstadoEquipoDto> EquipoPorEstado { get; set; } = [];
    }

    public sealed class SeguimientoEquipoDto
    {
        public int Id { get; set; }
        public int IdEquipo { get; set; }
        public DateTime Fecha { get; set; }
        /// <summary>
        /// Tipo starts as "Nota", the same default used by SeguimientoEquipoRequest.
        /// </summary>
        public string Tipo { get; set; } = "Nota";
        public string Nota { get; set; } = string.Empty;
        public DateTime? ProximaAccion { get; set; }
        public bool Completado { get; set; }
        public string Etiquetas { get; set; } = string.Empty;
    }

    public class EstadoSistemaDto
    {
        public bool ApiDisponible { get; set; }
        public bool BaseDisponible { get; set; }
        public string? Version { get; set; }
        public List<MensajeSistemaDto> Mensajes { get; set; } = [];
    }

    public class MensajeSistemaDto
    {
        public int Id { get; set; }
        public string? Titulo { get; set; }
        public string? Mensaje { get; set; }
        public TipoMensajeSistema Tipo { get; set; }
        public string? VersionObjetivo { get; set; }
    }

    /// <summary>
    /// Values start at 1, so a default of 0 matches no named member.
    /// </summary>
    public enum TipoMensajeSistema
    {
        Informativo = 1,
        Advertencia = 2,
        Mantenimiento = 3,
        ActualizacionDisponible = 4,
        Bloqueante = 5
    }

    public class CampanaMensajeDto
    {
        public int Id { get; set; }
        public int? IdPlantilla { get; set; }
        public int? IdGrupo { get; set; }
        public string Canal { get; set; } = "WhatsApp";
        public DateTime FechaCreacion { get; set; }
        public int CantidadDestinatarios { get; set; }
        public int CantidadIntentados { get; set; }
        public string NombrePlantilla { get; set; } = string.Empty;
        public string NombreGrupo { get; set; } = string.Empty;
        public string TextoPlantilla { get; set; } = string.Empty;
        /// <summary>
        /// Zero attempts gives "Pendiente", attempts at or above the recipient count give
        /// "Enviada", and anything else gives "En curso". For example, 5 recipients and 3 attempts
        /// give "En curso". With 0 recipients, 0 attempts still gives "Pendiente".
        /// </summary>
        public string Estado => CantidadIntentados == 0 ? "Pendiente" :
            CantidadIntentados >= CantidadDestinatarios ? "Enviada" : "En curso";
        /// <summary>
        /// Zero recipients returns 0, which avoids a division by zero. Integer division truncates,
        /// so 2 of 3 gives 200 / 3 = 66. Min caps the result at 100 when attempts exceed
        /// recipients.
        /// </summary>
        public int PorcentajeCompletado => CantidadDestinatarios == 0 ? 0 :
            Math.Min(100, CantidadIntentados * 100 / CantidadDestinatarios);
    }
}
