using System.Net.Security;
using MailKit.Net.Smtp;
using MailKit.Security;
using MimeKit;

namespace PELDARA.Utilidades
{
    /// <summary>
    /// Static helper that builds one message and sends it over a fresh SMTP connection per call.
    /// </summary>
    public class Mail
    {
        // Constructor
        public Mail() { }

        // <summary>
        // Envía un correo electrónico utilizando el protocolo SMTP.
        // </summary>
        // <param name="mailConfig">Configuración del servidor de correo.</param>
        // <param name="destino">Datos del destinatario del correo.</param>
        // <param name="datos">Datos del mensaje de correo.</param>
        public static void EnviarTexto(MailConfig mailConfig, MailDestino destino, MailDatos datos)
        {
            try
            {
                // Configurar el mensaje de correo
                var message = new MimeMessage();
                // Each step wraps its error with a stage prefix, and the outer catch prefixes
                // again, so callers see only messages; the inner exceptions and stack traces are
                // dropped.
                try
                {
                    message.From.Add(new MailboxAddress(mailConfig.Nombre, mailConfig.User));
                    message.To.Add(new MailboxAddress(destino.Nombre, destino.Email));
                    message.Subject = datos.Asunto;
                    // TipoString yields "html" or "plain", so the part becomes text/html or
                    // text/plain.
                    message.Body = new TextPart(datos.TipoString) { Text = datos.Cuerpo };
                }
                catch (Exception ex)
                {
                    throw new Exception("Error creando el mensaje de mail: " + ex.Message);
                }
                
                // Configurar el cliente SMTP
                using var client = new SmtpClient();
                try
                {
                    client.Timeout = 10000;  // 10 segundos
                    // Removing XOAUTH2 makes Authenticate use user and password instead of an
                    // OAuth token.
                    client.AuthenticationMechanisms.Remove("XOAUTH2");

                    // Accepts a server certificate only when there are no TLS policy errors.
                    client.ServerCertificateValidationCallback =
                        (s, c, h, e) => e == SslPolicyErrors.None;
                }
                catch (Exception ex)
                {
                    throw new Exception("Error configurando el cliente SMTP: " + ex.Message);
                }

                try
                {
                    // StartTls requires the server to offer STARTTLS; otherwise Connect fails
                    // instead of continuing in plain text.
                    client.Connect(mailConfig.Smtp, mailConfig.Port, SecureSocketOptions.StartTls);
                }
                catch (Exception ex)
                {
                    throw new Exception("Error conectando al servidor SMTP: " + ex.Message);
                }

                try
                {
                    client.Authenticate(mailConfig.User, mailConfig.Password);
                }
                catch (Exception ex)
                {
                    throw new Exception("Error autenticando en el servidor SMTP: " + ex.Message);
                }

                // Enviar el mensaje
                try
                {
                    client.Send(message);
                }
                catch (Exception ex)
                {
                    throw new Exception("Error enviando el mail: " + ex.Message);
                }
                
                // Desconectar del servidor SMTP
                try
                {
                    // Passing true sends QUIT before closing; a failure here is thrown even though
                    // the message was already sent.
                    client.Disconnect(true);
                }
                catch (Exception ex)
                {
                    throw new Exception("Error desconectando del servidor SMTP: " + ex.Message);
                }
            }
            catch (Exception ex)
            {
                // Capturar y manejar la excepción adecuadamente
                throw new Exception("Error en envio de mail: " + ex.Message);
            }
        }
    }
}
