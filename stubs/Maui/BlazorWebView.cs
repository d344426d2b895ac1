// Stand-in for Microsoft.AspNetCore.Components.WebView.Maui (not served here; no native web view on
// these machines): BlazorWebView, RootComponent, UrlLoadingEventArgs, UrlLoadingStrategy,
// AddMauiBlazorWebView and the XAML namespace mapping. The BlazorWebView is a WebViewManager (the
// served Microsoft.AspNetCore.Components.WebView) fed by the MauiApp's services; instead of drawing
// into a native web view it serves its HostPage, the files beside it and _framework/blazor.webview.js
// on a loopback URL, and bridges the page's messages over a WebSocket: the host page gets a script
// that gives it window.external.sendMessage/receiveMessage, as the native web views inject. Links
// that leave the app raise UrlLoading; when the application swaps in another page, that page's
// BlazorWebView is served at the same URL and the browser reloads.
using System.ComponentModel;
using System.Net.WebSockets;
using System.Text;
using System.Threading.Channels;
using Microsoft.AspNetCore.Builder;
using Microsoft.AspNetCore.Hosting;
using Microsoft.AspNetCore.Components.Web;
using Microsoft.AspNetCore.Hosting.Server;
using Microsoft.AspNetCore.Hosting.Server.Features;
using Microsoft.AspNetCore.Http;
using Microsoft.Extensions.DependencyInjection;
using Microsoft.Extensions.FileProviders;
using Microsoft.Extensions.Hosting;
using Microsoft.Extensions.Logging;
using Microsoft.Maui.Controls;

[assembly: XmlnsDefinition("http://schemas.microsoft.com/dotnet/2021/maui", "Microsoft.AspNetCore.Components.WebView.Maui")]

namespace Microsoft.AspNetCore.Components.WebView
{
    public enum UrlLoadingStrategy { OpenExternally, OpenInWebView, CancelLoad }

    public class UrlLoadingEventArgs : EventArgs
    {
        public UrlLoadingEventArgs(Uri url, UrlLoadingStrategy urlLoadingStrategy)
        {
            Url = url;
            UrlLoadingStrategy = urlLoadingStrategy;
        }

        public Uri Url { get; }
        public UrlLoadingStrategy UrlLoadingStrategy { get; set; }

        public static UrlLoadingEventArgs CreateWithDefaultLoadingStrategy(Uri urlToLoad, Uri appOriginUri) =>
            new(urlToLoad, appOriginUri.IsBaseOf(urlToLoad) ? UrlLoadingStrategy.OpenInWebView : UrlLoadingStrategy.OpenExternally);
    }
}

namespace Microsoft.AspNetCore.Components.WebView.Maui
{
    public static class BlazorWebViewServiceCollectionExtensions
    {
        public static IServiceCollection AddMauiBlazorWebView(this IServiceCollection services)
        {
            services.AddBlazorWebView();
            return services;
        }
    }

    public class RootComponent
    {
        public string? Selector { get; set; }
        public Type? ComponentType { get; set; }
        public IDictionary<string, object?>? Parameters { get; set; }
    }

    public class RootComponentsCollection : System.Collections.ObjectModel.ObservableCollection<RootComponent> { }

    public class BlazorWebView : View
    {
        public string? HostPage { get; set; }
        public string StartPath { get; set; } = "/";
        public RootComponentsCollection RootComponents { get; } = new();
        public event EventHandler<UrlLoadingEventArgs>? UrlLoading;

        internal GestorWebView? Gestor { get; set; }

        /// <summary>
        /// Serves this view on a loopback URL (url: "http://127.0.0.1:PORT/", port 0 = any free one)
        /// with the MauiApp's services, and follows Application.Current's page swaps. Returns the URL.
        /// </summary>
        public Task<Uri> ServirAsync(IServiceProvider servicios, string url = "http://127.0.0.1:0/") =>
            ServidorWebView.ServirAsync(this, servicios, url);

        internal void RaiseUrlLoading(UrlLoadingEventArgs args) => UrlLoading?.Invoke(this, args);
    }

    /// <summary>The WebViewManager of one BlazorWebView; the page talks to it over one WebSocket.</summary>
    internal sealed class GestorWebView : WebViewManager
    {
        private const string Control = "__stand_in:";
        private readonly BlazorWebView _vista;
        private readonly Uri _base;
        private Channel<string> _salida = Channel.CreateUnbounded<string>();

        public GestorWebView(BlazorWebView vista, IServiceProvider servicios, Uri appBase, IFileProvider archivos, string paginaHost)
            : base(servicios, Dispatcher.CreateDefault(), appBase, archivos, new JSComponentConfigurationStore(), paginaHost)
        {
            _vista = vista;
            _base = appBase;
        }

        public static GestorWebView Crear(BlazorWebView vista, IServiceProvider servicios, Uri appBase)
        {
            var hostPage = vista.HostPage ?? "wwwroot/index.html";
            var raiz = Path.Combine(AppContext.BaseDirectory, Path.GetDirectoryName(hostPage) ?? "");
            var gestor = new GestorWebView(vista, servicios, appBase, new PhysicalFileProvider(raiz), Path.GetFileName(hostPage));
            foreach (var rc in vista.RootComponents)
            {
                var parametros = rc.Parameters is null ? ParameterView.Empty : ParameterView.FromDictionary(rc.Parameters);
                _ = gestor.Dispatcher.InvokeAsync(() => gestor.AddRootComponentAsync(rc.ComponentType!, rc.Selector!, parametros));
            }
            vista.Gestor = gestor;
            return gestor;
        }

        public bool Contenido(string url, out int estado, out string mensaje, out Stream contenido, out IDictionary<string, string> cabeceras) =>
            TryGetResponseContent(url, true, out estado, out mensaje, out contenido, out cabeceras);

        protected override void NavigateCore(Uri absoluteUri) => _salida.Writer.TryWrite(Control + "navegar:" + absoluteUri);

        protected override void SendMessage(string message) => _salida.Writer.TryWrite(message);

        public void PedirRecarga() => _salida.Writer.TryWrite(Control + "recargar");

        /// <summary>Runs one page's connection: messages in go to the manager, messages out to the page.</summary>
        public async Task AtenderAsync(WebSocket socket, CancellationToken cerrada)
        {
            // Messages queued for an earlier page are dropped: a new page starts from AttachPage.
            var salida = _salida = Channel.CreateUnbounded<string>();
            using var fin = CancellationTokenSource.CreateLinkedTokenSource(cerrada);
            var envio = Task.Run(async () =>
            {
                await foreach (var msg in salida.Reader.ReadAllAsync(fin.Token))
                    await socket.SendAsync(Encoding.UTF8.GetBytes(msg), WebSocketMessageType.Text, true, fin.Token);
            });
            var buffer = new byte[64 * 1024];
            var mensaje = new MemoryStream();
            try
            {
                while (socket.State == WebSocketState.Open)
                {
                    var r = await socket.ReceiveAsync(buffer, fin.Token);
                    if (r.MessageType == WebSocketMessageType.Close) break;
                    mensaje.Write(buffer, 0, r.Count);
                    if (!r.EndOfMessage) continue;
                    var texto = Encoding.UTF8.GetString(mensaje.GetBuffer(), 0, (int)mensaje.Length);
                    mensaje.SetLength(0);
                    if (texto.StartsWith(Control + "urlloading:"))
                        _ = Task.Run(() => CargarUrl(new Uri(texto[(Control.Length + "urlloading:".Length)..])));
                    else
                        MessageReceived(_base, texto);
                }
            }
            catch (OperationCanceledException) { }
            catch (WebSocketException) { }
            fin.Cancel();
            try { await envio; } catch (OperationCanceledException) { } catch (WebSocketException) { }
        }

        /// <summary>A link that leaves the app: UrlLoading decides whether the page follows it.</summary>
        private void CargarUrl(Uri url)
        {
            var args = UrlLoadingEventArgs.CreateWithDefaultLoadingStrategy(url, _base);
            Stubs.Maui.Dispositivo.Hilo.Ejecutar(() => { _vista.RaiseUrlLoading(args); return 0; }).Wait();
            if (args.UrlLoadingStrategy == UrlLoadingStrategy.OpenInWebView)
                _salida.Writer.TryWrite(Control + "navegar:" + url);
            else if (args.UrlLoadingStrategy == UrlLoadingStrategy.OpenExternally)
                _salida.Writer.TryWrite(Control + "abrir:" + url);
        }
    }

    internal sealed class SinCicloDeVida : IHostLifetime
    {
        public Task WaitForStartAsync(CancellationToken cancellationToken) => Task.CompletedTask;
        public Task StopAsync(CancellationToken cancellationToken) => Task.CompletedTask;
    }

    /// <summary>The loopback server; it serves whichever BlazorWebView is current.</summary>
    internal static class ServidorWebView
    {
        private static WebApplication? _app;
        private static Uri? _url;
        private static IServiceProvider? _servicios;
        private static volatile BlazorWebView? _actual;
        private static Application? _aplicacion;

        private const string Puente = """
<script>
(function () {
  var C = '__stand_in:', recibir = [], pendientes = [];
  var ws = new WebSocket(location.origin.replace(/^http/, 'ws') + '/__stand_in/ws');
  ws.onopen = function () { pendientes.forEach(function (m) { ws.send(m); }); pendientes = []; };
  ws.onmessage = function (e) {
    var m = e.data;
    if (m.indexOf(C) !== 0) { recibir.forEach(function (f) { f(m); }); return; }
    m = m.substring(C.length);
    if (m === 'recargar') location.reload();
    else if (m.indexOf('navegar:') === 0) location.href = m.substring(8);
    else if (m.indexOf('abrir:') === 0) window.open(m.substring(6), '_blank');
  };
  window.external = {
    sendMessage: function (m) { if (ws.readyState === 1) ws.send(m); else pendientes.push(m); },
    receiveMessage: function (f) { recibir.push(f); }
  };
  window.addEventListener('click', function (e) {
    var a = e.target && e.target.closest ? e.target.closest('a[href]') : null;
    if (!a || e.defaultPrevented) return;
    var u = new URL(a.getAttribute('href'), document.baseURI);
    if (u.origin === location.origin) return;
    e.preventDefault();
    window.external.sendMessage(C + 'urlloading:' + u.href);
  });
})();
</script>
""";

        public static async Task<Uri> ServirAsync(BlazorWebView vista, IServiceProvider servicios, string url)
        {
            _servicios = servicios;
            if (_app is null)
            {
                var builder = WebApplication.CreateSlimBuilder();
                builder.Logging.ClearProviders();
                // A view does not own the process: Ctrl+C and SIGTERM keep their usual effect.
                builder.Services.AddSingleton<IHostLifetime, SinCicloDeVida>();
                builder.WebHost.UseUrls(url);
                _app = builder.Build();
                _app.UseWebSockets();
                _app.Run(Atender);
                await _app.StartAsync();
                var direccion = _app.Services.GetRequiredService<IServer>().Features.Get<IServerAddressesFeature>()!.Addresses.First();
                _url = new Uri(direccion.Replace("[::]", "127.0.0.1").TrimEnd('/') + "/");
            }
            Activar(vista);
            if (_aplicacion is null && Application.Current is { } app)
            {
                _aplicacion = app;
                app.PropertyChanged += PaginaCambiada;
            }
            return _url!;
        }

        private static void Activar(BlazorWebView vista)
        {
            var anterior = _actual;
            GestorWebView.Crear(vista, _servicios!, _url!);
            _actual = vista;
            if (anterior?.Gestor is { } viejo)
            {
                viejo.PedirRecarga();
                _ = Task.Delay(2000).ContinueWith(_ => viejo.DisposeAsync().AsTask());
            }
        }

        /// <summary>Application.MainPage was replaced: its BlazorWebView is served in place of the old one.</summary>
        private static void PaginaCambiada(object? sender, PropertyChangedEventArgs e)
        {
#pragma warning disable CS0618 // MainPage is what the app sets
            if (e.PropertyName == nameof(Application.MainPage) && (sender as Application)?.MainPage is ContentPage { Content: BlazorWebView nueva } && nueva != _actual)
#pragma warning restore CS0618
                Activar(nueva);
        }

        private static async Task Atender(HttpContext ctx)
        {
            var gestor = _actual?.Gestor;
            if (gestor is null) { ctx.Response.StatusCode = 503; return; }
            if (ctx.Request.Path == "/__stand_in/ws" && ctx.WebSockets.IsWebSocketRequest)
            {
                using var socket = await ctx.WebSockets.AcceptWebSocketAsync();
                await gestor.AtenderAsync(socket, ctx.RequestAborted);
                return;
            }
            var url = new Uri(_url!, ctx.Request.Path.Value!.TrimStart('/') + ctx.Request.QueryString).ToString();
            if (!gestor.Contenido(url, out var estado, out _, out var contenido, out var cabeceras))
            {
                ctx.Response.StatusCode = 404;
                return;
            }
            var html = cabeceras.TryGetValue("Content-Type", out var tipo) && tipo.StartsWith("text/html");
            // As the native web view, a page load starts at the view's StartPath (the app's own routes, and its
            // licence check, then lead on from there): the host page asked for at another address goes there.
            if (html && ctx.Request.Path != _actual!.StartPath) { contenido.Dispose(); ctx.Response.Redirect(_actual.StartPath); return; }
            ctx.Response.StatusCode = estado;
            foreach (var (k, v) in cabeceras)
                if (!(html && k.Equals("Content-Length", StringComparison.OrdinalIgnoreCase)))
                    ctx.Response.Headers[k] = v;
            await using (contenido)
            {
                if (!html) { await contenido.CopyToAsync(ctx.Response.Body); return; }
                var pagina = await new StreamReader(contenido).ReadToEndAsync();
                var i = pagina.IndexOf("<head>", StringComparison.OrdinalIgnoreCase);
                pagina = i < 0 ? Puente + pagina : pagina.Insert(i + "<head>".Length, Puente);
                await ctx.Response.WriteAsync(pagina);
            }
        }
    }
}
