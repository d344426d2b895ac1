/*
 * Recipient name and address used by Mail.EnviarTexto, plus a string dictionary of extra values.
 */
using System.Collections.Generic;

namespace PELDARA.Utilidades
{
    public class MailDestino
    {
        public string Nombre { get; set; }
        public string Email { get; set; }
        public Dictionary<string, string> Parametros { get; set; }

        public MailDestino(string nombre, string email)
        {
            Nombre = nombre;
            Email = email;
            // Parametros starts empty and is never null after construction.
            Parametros = new Dictionary<string, string>();
        }

    }
}
