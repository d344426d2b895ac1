/*
 * Starts the app as MauiProgram configures it and checks its services and the MainPage's
 * BlazorWebView root. It then serves that view on a local URL with ServirAsync and drives it in
 * headless Chromium through InicioNavegador. A single test logs in through the real page, checks
 * LoginState in the app's container and saves a screenshot. It then follows the error bar's reload
 * link to confirm a new MainPage is built and served. The shared "Preferencias" collection keeps
 * it from running at the same time as ComponentesTests.
 */
using Administracion;
using Administracion.Components;
using Administracion.Services;
using Microsoft.AspNetCore.Components.WebView.Maui;
using Microsoft.Extensions.DependencyInjection;
using Microsoft.Maui;
using MudBlazor;
using Xunit;
using Xunit.Abstractions;

namespace Tests.App;

/// <summary>
/// The start as the MAUI host stand-in does it: MauiProgram's services, the App and MainPage's
/// BlazorWebView served on loopback, opened in headless Chromium against the API stand-in.
/// </summary>
[Collection("Preferencias")]
public class InicioTests(ITestOutputHelper salida)
{
    /// <summary>
    /// True once a dialog with at least two inputs, the user and password fields, exists.
    /// </summary>
    private const string Dialogo = "document.querySelectorAll('.mud-dialog input').length >= 2";
    /// <summary>
    /// The app bar and drawer mark MainLayout as rendered.
    /// </summary>
    private const string Principal = "document.querySelector('.mud-appbar') && document.querySelector('.mud-drawer')";

    [Fact]
    public async Task La_app_arranca_sirve_Routes_y_un_usuario_ingresa_por_la_pagina()
    {
        // Fresh preferences: no remembered session, so the login form shows.
        Dispositivo.Instalar(Directory.CreateTempSubdirectory("app-inicio-").FullName);
        var servicios = MauiProgram.CreateMauiApp().Services;
        // Points the app at the tests' API before any service makes a call.
        servicios.GetRequiredService<ApiConfigService>().ApiBaseUrl = AppPrueba.ApiUrl;
        foreach (var tipo in new[] { typeof(LoginState), typeof(AndroidUpdateService), typeof(ProductoService), typeof(TipoProductoService),
                     typeof(SystemStateService), typeof(LoginPreferencesService), typeof(AppearanceService), typeof(WhatsAppPreferencesService),
                     typeof(IDialogService), typeof(MudLocalizer) })
            Assert.NotNull(servicios.GetRequiredService(tipo));
        using (var alcance = servicios.CreateScope())
            Assert.NotNull(alcance.ServiceProvider.GetRequiredService<ApiService>());

#pragma warning disable CS0618 // the app sets Application.MainPage
        // MainPage is read inside Dispositivo.Hilo.Ejecutar, and the app and page come back as a
        // tuple.
        var (app, pagina) = await Dispositivo.Hilo.Ejecutar(() =>
        {
            var app = (Administracion.App)servicios.GetRequiredService<IApplication>();
            return (app, (MainPage)app.MainPage!);
        });
        var vista = (BlazorWebView)pagina.Content;
        // The view must have exactly one root component, mounting Routes on "#app".
        var raiz = Assert.Single(vista.RootComponents);
        Assert.Equal(("#app", typeof(Routes)), (raiz.Selector, raiz.ComponentType));

        // Serves the view with the app's own services and returns its base address.
        var url = await vista.ServirAsync(servicios);
        using var http = new HttpClient { BaseAddress = url };
        Assert.Contains("<div id=\"app\">", await http.GetStringAsync("/"));
        // Each static asset must load, and a failure names the resource.
        foreach (var recurso in new[] { "_framework/blazor.webview.js", "_content/MudBlazor/MudBlazor.min.js", "css/app.css" })
            Assert.True((await http.GetAsync(recurso)).IsSuccessStatusCode, recurso);

        await using var navegador = await InicioNavegador.AbrirAsync(url.ToString());
        // La dirección inicial muestra MainLayout (barra y menú) con el diálogo de ingreso.
        await navegador.EsperarAsync($"{Dialogo} && {Principal}");
        Assert.Contains("Iniciar Sesión", (string?)await navegador.EvaluarAsync("document.body.innerText"));
        // Setting the value alone is not seen by Blazor, so input and change events are dispatched
        // after it.
        await navegador.EvaluarAsync("""
            (() => {
              const campos = document.querySelectorAll('.mud-dialog input');
              const poner = (c, v) => { c.value = v; c.dispatchEvent(new Event('input', { bubbles: true })); c.dispatchEvent(new Event('change', { bubbles: true })); };
              poner(campos[0], 'demo'); poner(campos[1], 'Demo_2026'); return true;
            })()
            """);
        // Gives the bound values time to reach the components before the click.
        await Task.Delay(300);
        // innerText follows CSS text-transform, so the label is compared in upper case.
        await navegador.EvaluarAsync("[...document.querySelectorAll('.mud-dialog button')].find(b => b.innerText.trim().toUpperCase() === 'INGRESAR').click()");
        // A successful login navigates to /Home.
        await navegador.EsperarAsync("location.pathname === '/Home'");
        Assert.Equal("demo", servicios.GetRequiredService<LoginState>().CurrentUser?.Nombre);
        // The screenshot goes to the temp folder, and its path is written to the test output.
        var captura = Path.Combine(Path.GetTempPath(), "app-inicio.png");
        await navegador.CapturarAsync(captura);
        salida.WriteLine($"Captura: {captura}");

        // The error bar's app://reload link: MainPage swaps in a new page, whose view is served.
        await navegador.EvaluarAsync("window.__marca = 1; document.querySelector('#blazor-error-ui a.reload').click(); true");
        // A full page reload discards window.__marca, so its absence marks the new document.
        await navegador.EsperarAsync("window.__marca === undefined");
        await navegador.EsperarAsync(Principal);
        // After the reload, the app holds a different MainPage object.
        Assert.NotSame(pagina, await Dispositivo.Hilo.Ejecutar(() => app.MainPage));
#pragma warning restore CS0618
    }
}
