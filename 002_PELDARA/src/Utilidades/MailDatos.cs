/*
 * Subject, body and format for a message sent by Mail.EnviarTexto.
 */
namespace PELDARA.Utilidades
{
    public enum TipoMail
    {
        TEXTO = 0,
        HTML = 1
    }
    
    public class MailDatos
    {
        public string? Asunto { get; set; }
        public string? Cuerpo { get; set; }
        public TipoMail Tipo { get; set; }

        /// <summary>
        /// Gives the MIME subtype for the TextPart; any value other than HTML falls back to
        /// "plain".
        /// </summary>
        public string TipoString => Tipo == TipoMail.HTML ? "html" : "plain";
    }
}
