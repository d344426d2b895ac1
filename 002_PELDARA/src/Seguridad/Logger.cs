/*
 * Writes INFO and ERROR entries to the database through the Log_Insertar procedure using the
 * shared Conexion. Any failure, including an uninitialized connection, is swallowed. Callers
 * therefore never see logging errors, and a failed entry is simply lost.
 */
using PELDARA.DataBase;
using PELDARA.Utilidades;

namespace PELDARA.Seguridad
{
    public class Logger
    {
        public static void Info(string evento, string texto, int? idUsuario = null)
        {
            // INFO entries carry no stack trace, so StackTrace is sent as SQL NULL.
            Registrar(idUsuario, TipoLog.INFO, evento, texto, null);
        }

        public static void Error(string evento, string exMessage, string exStackTrace, int? idUsuario = null)
        {
            Registrar(idUsuario, TipoLog.ERROR, evento, exMessage, exStackTrace);
        }

        private static void Registrar(
        int? idUsuario,
        TipoLog tipo,
        string evento,
        string texto,
        string? stackTrace)
        {
            try
            {
                // Keys match the procedure's parameters without "@", which CrearParametros adds. A
                // null idUsuario or stackTrace becomes SQL NULL.
                var parametros = new Dictionary<string, object?>
                {
                    { "IdUsuario", idUsuario },
                    { "TipoLog", (short)tipo }, // SMALLINT 1–5
                    { "Evento", evento },
                    { "Texto", texto },
                    { "StackTrace", stackTrace }
                };

                Conexion.Obtener().Execute("Log_Insertar", parametros);
            }
            catch
            {
                // Logging JAMÁS debe romper la API
            }
        }
    }
}
