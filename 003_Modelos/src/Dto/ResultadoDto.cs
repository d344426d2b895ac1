/*
 * Wraps the outcome of an operation with a success flag, messages, a CodeReturn and an untyped
 * payload. The generic subclass exposes that payload as T.
 */
using Modelos.Utilidades;

namespace Modelos.Dto
{
    public class ResultadoDto
    {
        public bool Correcto { get; set; }
        public string? Error { get; set; }
        public string? Mensaje { get; set; }
        public object? Objeto { get; set; }
        public CodeReturn CodeReturn { get; set; }
    }
    public class ResultadoDto<T> : ResultadoDto
    {
        public new T? Objeto
        {
            // A null payload gives default(T). A payload of another type makes the cast throw
            // InvalidCastException.
            get => base.Objeto is null ? default : (T?)base.Objeto;
            set => base.Objeto = value;
        }
    }
}
