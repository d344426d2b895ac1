/*
 * Log categories; Logger sends each one's number cast to short.
 */
namespace PELDARA.Utilidades
{
    public enum TipoLog
    {
        ERROR = 0,
        INFO = 1,
        SEGURIDAD = 2
    }
}
