/*
 * Tests sending mail through Mail with a config whose user and password are encrypted. One test
 * delivers to a local SMTP test server and reads the message back through that server's REST API.
 * The other two point at a port where nothing is listening and at a small in-process server that
 * offers AUTH without STARTTLS, then check the error text and that no credentials were sent.
 */
using System.Net;
using System.Net.Http.Json;
using System.Net.Sockets;
using System.Text.Json;
using PELDARA.Seguridad;
using PELDARA.Utilidades;
using Xunit;

namespace Tests.PELDARA;

// Contra el servidor SMTP de run.sh (smtp4dev: SMTP_PUERTO, y su API REST en SMTP_WEB_PUERTO).
public class MailTests
{
    /// <summary>
    /// The default is used when the variable is missing or isn't a number.
    /// </summary>
    private static int Puerto(string variable, int defecto) =>
        int.TryParse(Environment.GetEnvironmentVariable(variable), out var p) ? p : defecto;

    // MailConfig recibe usuario y clave encriptados, como los guarda quien lo usa.
    private static MailConfig Config(int puerto) => new("127.0.0.1",
        Encriptacion.Encrypt("ventas@peldara.test"), Encriptacion.Encrypt("clave-smtp"), "Ventas PELDARA", puerto);

    [Theory]
    [InlineData(TipoMail.TEXTO, "plaintext", "Hola Ana,\nsu pedido está listo.")]
    [InlineData(TipoMail.HTML, "html", "<p>Hola <b>Ana</b>, su pedido está listo.</p>")]
    public async Task EnviarTextoEntregaAsuntoYCuerpo(TipoMail tipo, string parte, string cuerpo)
    {
        // A Guid makes the subject unique, so the lookup finds only this message, and the ñ checks
        // that a non-ASCII subject survives.
        var asunto = $"Pedido {Guid.NewGuid():N} ñ";

        Mail.EnviarTexto(Config(Puerto("SMTP_PUERTO", 2525)), new MailDestino("Ana Paz", "ana@cliente.test"),
            new MailDatos { Asunto = asunto, Cuerpo = cuerpo, Tipo = tipo });

        using var http = new HttpClient { BaseAddress = new Uri($"http://127.0.0.1:{Puerto("SMTP_WEB_PUERTO", 5080)}/") };
        JsonElement[] hallados = [];
        // Polls up to 20 times with 250 ms between tries, about five seconds in all, since the
        // message may reach the server's store after the send returns. The loop stops as soon as a
        // match is found.
        for (int i = 0; i < 20 && hallados.Length == 0; i++, await Task.Delay(250)) // smtp4dev lo guarda al recibirlo
            hallados = (await http.GetFromJsonAsync<JsonElement>("api/messages?pageSize=1000")).GetProperty("results")
                .EnumerateArray().Where(m => m.GetProperty("subject").GetString() == asunto).ToArray();
        var mensaje = Assert.Single(hallados);
        Assert.Equal("ventas@peldara.test", mensaje.GetProperty("from").GetString());
        Assert.Equal("ana@cliente.test", mensaje.GetProperty("to")[0].GetString());
        var id = mensaje.GetProperty("id").GetString();
        // Line endings are normalized and trailing whitespace trimmed, so a stored body that uses
        // CRLF or ends with a newline still compares equal.
        Assert.Equal(cuerpo, (await http.GetStringAsync($"api/messages/{id}/{parte}")).ReplaceLineEndings("\n").TrimEnd());
    }

    [Fact]
    public void ConexionRechazadaDaElErrorDeConexion()
    {
        // Port 0 lets the OS pick a free port, and stopping the listener at once leaves that port
        // with nothing listening, so the connection is refused.
        var libre = new TcpListener(IPAddress.Loopback, 0);
        libre.Start();
        var puerto = ((IPEndPoint)libre.LocalEndpoint).Port;
        libre.Stop();

        var error = Assert.Throws<Exception>(() => Mail.EnviarTexto(Config(puerto),
            new MailDestino("Ana Paz", "ana@cliente.test"), new MailDatos { Asunto = "x", Cuerpo = "y" }));

        Assert.StartsWith("Error en envio de mail: Error conectando al servidor SMTP: ", error.Message);
    }

    [Fact]
    public async Task ServidorSinStartTlsNoRecibeUsuarioNiClave()
    {
        // Un servidor SMTP que ofrece AUTH pero no STARTTLS: anota cada orden que le llega.
        var servidor = new TcpListener(IPAddress.Loopback, 0);
        servidor.Start();
        var ordenes = new List<string>();
        var atender = Task.Run(async () =>
        {
            using var cliente = await servidor.AcceptTcpClientAsync();
            using var flujo = cliente.GetStream();
            using var lector = new StreamReader(flujo);
            // SMTP lines end in CRLF and each reply must go out at once, which is why NewLine and
            // AutoFlush are set.
            using var escritor = new StreamWriter(flujo) { NewLine = "\r\n", AutoFlush = true };
            await escritor.WriteLineAsync("220 127.0.0.1 listo");
            for (var orden = await lector.ReadLineAsync(); orden != null; orden = await lector.ReadLineAsync())
            {
                ordenes.Add(orden);
                // The EHLO reply is a two-line response that advertises AUTH but not STARTTLS.
                // QUIT gets 221, and every other command is refused with 535.
                await escritor.WriteLineAsync(orden.StartsWith("EHLO") ? "250-127.0.0.1\r\n250 AUTH PLAIN LOGIN"
                    : orden.StartsWith("QUIT") ? "221 chau" : "535 rechazado");
            }
        });

        var error = Assert.Throws<Exception>(() => Mail.EnviarTexto(Config(((IPEndPoint)servidor.LocalEndpoint).Port),
            new MailDestino("Ana Paz", "ana@cliente.test"), new MailDatos { Asunto = "x", Cuerpo = "y" }));
        // Waiting for the server task means ordenes holds every command before it is checked, and
        // the timeout keeps a hung client from blocking the test.
        await atender.WaitAsync(TimeSpan.FromSeconds(10));
        servidor.Stop();

        Assert.StartsWith("Error en envio de mail: Error conectando al servidor SMTP: ", error.Message);
        // The client is expected to stop before authenticating when STARTTLS is not offered.
        Assert.DoesNotContain(ordenes, o => o.StartsWith("AUTH"));
    }
}
