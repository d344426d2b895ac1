/*
 * Starts a headless chromium process with a throwaway profile and a debugging port of its
 * choosing, finds a page target through the DevTools HTTP endpoint and keeps one WebSocket to it.
 * EnviarAsync sends numbered DevTools commands and reads messages until the reply with the same id
 * arrives; EvaluarAsync, EsperarAsync and CapturarAsync all go through it. One socket and a plain
 * counter serve every command, so calls are awaited one at a time. DisposeAsync closes the socket,
 * kills the process tree and deletes the profile.
 */
using System.Diagnostics;
using System.Net.Http.Json;
using System.Net.WebSockets;
using System.Text;
using System.Text.Json;
using System.Text.Json.Nodes;

namespace Tests.App;

/// <summary>
/// Headless Chromium driven over the DevTools protocol: opens a page, evaluates JavaScript in it,
/// waits for conditions and takes screenshots.
/// </summary>
public sealed class InicioNavegador : IAsyncDisposable
{
    private readonly Process _proceso;
    private readonly string _perfil;
    private readonly ClientWebSocket _ws = new();
    /// <summary>
    /// The id of the last command sent; replies are matched against it.
    /// </summary>
    private int _id;

    private InicioNavegador(Process proceso, string perfil) { _proceso = proceso; _perfil = perfil; }

    public static async Task<InicioNavegador> AbrirAsync(string url)
    {
        // A fresh profile folder for each browser, deleted in DisposeAsync.
        var perfil = Directory.CreateTempSubdirectory("chromium-").FullName;
        // Chromium announces its DevTools address on standard error, which is why that stream is
        // redirected.
        var psi = new ProcessStartInfo("chromium") { RedirectStandardError = true, RedirectStandardOutput = true };
        // Port 0 lets Chromium pick a free port, and the url opens as the first tab.
        foreach (var a in new[] { "--headless", "--no-sandbox", "--disable-gpu", "--disable-quic", "--no-first-run",
                     "--disable-background-networking", "--disable-component-update", "--disable-sync",
                     "--user-data-dir=" + perfil, "--remote-debugging-port=0", "--window-size=1280,800", url })
            psi.ArgumentList.Add(a);
        var proceso = Process.Start(psi)!;
        var navegador = new InicioNavegador(proceso, perfil);
        string? linea;
        // Reads standard error line by line until the DevTools announcement appears or the stream
        // ends.
        while ((linea = await proceso.StandardError.ReadLineAsync()) is not null && !linea.Contains("DevTools listening on ")) { }
        // A null line means standard error closed without any DevTools announcement.
        if (linea is null) throw new InvalidOperationException("Chromium no abrió el puerto de DevTools");
        var puerto = new Uri(linea[(linea.IndexOf("ws://", StringComparison.Ordinal))..]).Port;
        // The rest of standard error is drained in the background so a full pipe cannot stall
        // Chromium.
        _ = proceso.StandardError.ReadToEndAsync();
        using var http = new HttpClient();
        JsonArray? paginas = null;
        // Polls /json/list every 100 ms, at most 50 times (about 5 seconds), until a target of
        // type "page" is listed.
        for (var i = 0; i < 50 && (paginas is null || !paginas.Any(p => (string?)p!["type"] == "page")); i++)
        {
            await Task.Delay(100);
            paginas = await http.GetFromJsonAsync<JsonArray>($"http://127.0.0.1:{puerto}/json/list");
        }
        var pagina = paginas!.First(p => (string?)p!["type"] == "page")!;
        // Connects to the page's own debugger socket, so Runtime and Page commands apply to that
        // tab.
        await navegador._ws.ConnectAsync(new Uri((string)pagina["webSocketDebuggerUrl"]!), default);
        return navegador;
    }

    public async Task<JsonNode?> EnviarAsync(string metodo, object? parametros = null)
    {
        var id = ++_id;
        // Produces {"id":1,"method":"...","params":{}} for the first call; @params is used because
        // params is a C# keyword.
        var pedido = JsonSerializer.SerializeToUtf8Bytes(new { id, method = metodo, @params = parametros ?? new { } });
        await _ws.SendAsync(pedido, WebSocketMessageType.Text, true, default);
        // A 1 MiB buffer; longer messages arrive in several frames that are appended to ms until
        // EndOfMessage.
        var buffer = new byte[1 << 20];
        while (true)
        {
            using var ms = new MemoryStream();
            WebSocketReceiveResult r;
            do { r = await _ws.ReceiveAsync(buffer, default); ms.Write(buffer, 0, r.Count); } while (!r.EndOfMessage);
            var respuesta = JsonNode.Parse(Encoding.UTF8.GetString(ms.ToArray()))!;
            // Events and replies to other ids are skipped, and reading continues.
            if ((int?)respuesta["id"] != id) continue;
            if (respuesta["error"] is { } error) throw new InvalidOperationException(error.ToJsonString());
            return respuesta["result"];
        }
    }

    /// <summary>Evaluates an expression in the page (promises awaited) and returns its value.</summary>
    public async Task<JsonNode?> EvaluarAsync(string expresion)
    {
        // returnByValue returns the JSON value instead of a remote object handle, and awaitPromise
        // waits for promises to settle.
        var r = await EnviarAsync("Runtime.evaluate", new { expression = expresion, returnByValue = true, awaitPromise = true });
        // An exception thrown by the page's script becomes an InvalidOperationException.
        if (r?["exceptionDetails"] is { } ex) throw new InvalidOperationException(ex.ToJsonString());
        return r?["result"]?["value"];
    }

    /// <summary>Waits until the expression is true in the page; fails after the time limit.</summary>
    public async Task EsperarAsync(string condicion, int segundos = 30)
    {
        var limite = DateTime.UtcNow.AddSeconds(segundos);
        while (true)
        {
            // The !! wrapper turns any truthy value into true.
            try { if ((bool?)await EvaluarAsync("!!(" + condicion + ")") == true) return; }
            catch (InvalidOperationException) when (DateTime.UtcNow < limite) { }
            // The timeout message includes the page's visible text.
            if (DateTime.UtcNow > limite)
                throw new TimeoutException($"No se cumplió: {condicion}\n{await EvaluarAsync("document.body.innerText")}");
            await Task.Delay(200);
        }
    }

    public async Task CapturarAsync(string archivo)
    {
        // The PNG arrives base64-encoded in the reply's data field.
        var r = await EnviarAsync("Page.captureScreenshot", new { format = "png" });
        await File.WriteAllBytesAsync(archivo, Convert.FromBase64String((string)r!["data"]!));
    }

    public async ValueTask DisposeAsync()
    {
        _ws.Dispose();
        // Kill(true) ends the whole process tree; InvalidOperationException is ignored when the
        // process has already exited.
        try { _proceso.Kill(true); await _proceso.WaitForExitAsync(); } catch (InvalidOperationException) { }
        // If the profile's files are still locked, the IOException is ignored and the folder
        // stays.
        try { Directory.Delete(_perfil, true); } catch (IOException) { }
    }
}
