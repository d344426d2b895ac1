/*
 * Holds SMTP settings for Mail.EnviarTexto. The user and password arrive encrypted and are
 * decrypted with Encriptacion during construction.
 */
using PELDARA.Seguridad;

namespace PELDARA.Utilidades
{
    public class MailConfig
    {
        public string? Smtp { get; set; }
        public int Port { get; set; }
        public string? User { get; set; }
        public string? Password { get; set; }
        public string? From { get; set; }
        public string? Nombre { get; set; }
        
        public MailConfig(
            string smtp,
            string user,
            string pass,
            string nombre,
            int port
        )
        {
            // Decrypts once and reuses the result for both User and From. Bad ciphertext or a
            // missing key makes the constructor throw.
            var u = Encriptacion.Decrypt(user);

            Smtp = smtp;
            User = u;
            From = u;
            Password = Encriptacion.Decrypt(pass);
            Nombre = nombre;
            Port = port;
        }
    }
}
