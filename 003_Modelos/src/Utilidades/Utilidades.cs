namespace Modelos.Utilidades
{
    public enum CodeReturn
    {
        /// <summary>
        /// SUCCESS is 0, the enum default, so an unset CodeReturn reads as success.
        /// </summary>
        SUCCESS = 0,
        VALIDATION_ERROR = 1,
        INVALID_CREDENTIALS = 2,
        INTERNAL_ERROR = 3,
        EJECUTION_ERROR = 4
    }
    public enum TipoPagoDto
    {
        /// <summary>
        /// NoDefinido is 0, the enum default, so an unset TipoPagoDto reads as not yet chosen.
        /// </summary>
        NoDefinido = 0,
        Efectivo = 1,
        Transferencia = 2,
        Tarjeta = 3
    }
    public enum TipoBusquedaDto
    {
        Todo = 0,
        Pendiente = 1
    }
}
