/*
 * Renders the app's dialogs, menu and layout under bUnit. MudBlazor services are registered in the
 * test container, and any other service is resolved from the application provider that
 * AppPrueba.Servicios builds. Each dialog test renders the providers with Proveedor, opens a
 * dialog through IDialogService with Abrir, then fills inputs by position and clicks buttons by
 * visible text. It then awaits either the dialog result or the expected markup. Login and password
 * tests change saved preferences and the API's password, so they put both back before they end.
 */
using Administracion.Components.Layout;
using Administracion.Components.Pages.Usuarios;
using Administracion.Components.Pages.Utilidades;
using Administracion.Components.Utilidades;
using Administracion.Services;
using Bunit;
using Microsoft.AspNetCore.Components;
using Microsoft.AspNetCore.Components.Web;
using Microsoft.Extensions.DependencyInjection;
using Modelos;
using Modelos.Dto;
using MudBlazor;
using MudBlazor.Services;
using PELDARA.Seguridad;
using Xunit;

namespace Tests.App;

/// <summary>
/// Componentes con los servicios de MauiProgram (y los de MudBlazor y bUnit para el navegador).
/// </summary>
[Collection("Preferencias")]
public class ComponentesTests : BunitContext, IAsyncLifetime
{
    /// <summary>
    /// Runs in the field initializer, before the constructor body, so the constructor can register
    /// it as the fallback provider; xUnit builds a new class instance per test.
    /// </summary>
    private readonly IServiceProvider _app = AppPrueba.Servicios();

    public ComponentesTests()
    {
        // In loose mode, JS interop calls that MudBlazor makes without a planned reply return
        // default values instead of failing the render.
        JSInterop.Mode = JSRuntimeMode.Loose;
        // MudBlazor's services come from the bUnit container itself; anything the container lacks
        // is looked up in _app through the fallback on the next line.
        Services.AddMudServices();
        Services.AddFallbackServiceProvider(_app);
    }

    /// <summary>
    /// There is no per-test setup; the method exists only to satisfy IAsyncLifetime.
    /// </summary>
    public Task InitializeAsync() => Task.CompletedTask;

    // Los servicios de MudBlazor solo se liberan de forma asíncrona.
    Task IAsyncLifetime.DisposeAsync() => DisposeAsync().AsTask();

    /// <summary>
    /// The popover provider is rendered before the dialog provider. Dialogs opened later appear in
    /// the returned provider's markup, which is where Escribir and Boton search.
    /// </summary>
    private IRenderedComponent<MudDialogProvider> Proveedor()
    {
        Render<MudPopoverProvider>();
        return Render<MudDialogProvider>();
    }

    /// <summary>
    /// ShowAsync runs through the provider's InvokeAsync so it executes on the renderer's
    /// dispatcher. The reference is captured inside the lambda and returned once that call
    /// completes, and missing parameters become an empty DialogParameters.
    /// </summary>
    private async Task<IDialogReference> Abrir<T>(IRenderedComponent<MudDialogProvider> proveedor, DialogParameters? parametros = null) where T : Microsoft.AspNetCore.Components.IComponent
    {
        IDialogReference dialogo = null!;
        await proveedor.InvokeAsync(async () => dialogo = await Services.GetRequiredService<IDialogService>().ShowAsync<T>("", parametros ?? new DialogParameters()));
        return dialogo;
    }

    // Las versiones async esperan al manejador: el valor ya llegó al componente al seguir.
    private static Task Escribir(IRenderedComponent<MudDialogProvider> proveedor, int campo, string texto)
        => proveedor.FindAll("input")[campo].InputAsync(new ChangeEventArgs { Value = texto });

    /// <summary>
    /// Clicks the first button whose trimmed text equals texto exactly; if no button matches, First
    /// throws and the test fails.
    /// </summary>
    private static Task Boton(IRenderedComponent<MudDialogProvider> proveedor, string texto)
        => proveedor.FindAll("button").First(b => b.TextContent.Trim() == texto).ClickAsync(new MouseEventArgs());

    [Fact]
    public async Task LoginMuestraElMensajeDeLaApiYConRecordarmeEntraYGuardaLaSesion()
    {
        var proveedor = Proveedor();
        var dialogo = await Abrir<Login>(proveedor);
        var estado = Services.GetRequiredService<LoginState>();
        var preferencias = Services.GetRequiredService<LoginPreferencesService>();
        // Clears any remembered session left by earlier runs, so the later check only sees what
        // this login saved.
        preferencias.Logout();

        await Escribir(proveedor, 0, "demo");
        await Escribir(proveedor, 1, "equivocada");
        await Boton(proveedor, "Ingresar");
        // A wrong password keeps the dialog open and shows the API's message; the wait allows up
        // to 10 seconds because the call goes over the network.
        proveedor.WaitForAssertion(() => Assert.Contains("Usuario o contraseña incorrectos.", proveedor.Markup), TimeSpan.FromSeconds(10));
        Assert.Null(estado.CurrentUser);

        // Field 0 still holds "demo", so only the password is typed again.
        await Escribir(proveedor, 1, "Demo_2026");
        // Targets the first checkbox in the provider's markup and sets it to true before the
        // second attempt.
        await proveedor.Find("input[type=checkbox]").ChangeAsync(new ChangeEventArgs { Value = true });
        await Boton(proveedor, "Ingresar");
        // The result task only completes when the dialog closes, which here means a successful
        // login.
        var resultado = await dialogo.Result.WaitAsync(TimeSpan.FromSeconds(10));

        Assert.False(resultado!.Canceled);
        Assert.True(estado.IsLoggedIn);
        Assert.NotEqual(Guid.Empty, estado.CurrentUser!.UserAcc);
        // The saved session carries the same UserAccSt as the logged-in user, which shows the
        // checkbox made the login persist.
        Assert.Equal(estado.CurrentUser.UserAccSt, preferencias.ObtenerSesion()?.UserAccSt);
        // Removes the saved session again so later tests start without one.
        preferencias.Logout();
    }

    [Fact]
    public async Task CambioClaveForzadoRechazaUnaClaveDebilYAlCambiarlaLiberaAlUsuario()
    {
        // "nuevo" es el usuario de la API stand-in que debe cambiar la clave; la API baja la marca
        // en el primer cambio, así que una segunda corrida contra la misma API la pone a mano.
        var usuario = await AppPrueba.Ingresar(_app, "nuevo", "Nuevo_2026");
        var estado = Services.GetRequiredService<LoginState>();
        // The later checks read this flag through estado.CurrentUser.
        usuario.DebeCambiarPass = true;
        // A user who still has to change the password must not count as logged in.
        Assert.False(estado.IsLoggedIn);
        var proveedor = Proveedor();
        // Forzado=true opens the dialog in its forced-change mode.
        var dialogo = await Abrir<CambioClave>(proveedor, new DialogParameters { { "Forzado", true } });

        // Field 0 is the current password, field 1 the new one and field 2 its confirmation.
        // "corta1$" has 7 characters, one short of the 8 in the expected message.
        await Escribir(proveedor, 0, "Nuevo_2026");
        await Escribir(proveedor, 1, "corta1$");
        await Escribir(proveedor, 2, "corta1$");
        await Boton(proveedor, "Guardar");
        proveedor.WaitForAssertion(() => Assert.Contains("La contraseña debe tener al menos 8 caracteres.", proveedor.Markup));
        // A rejected attempt leaves the forced-change flag set.
        Assert.True(estado.CurrentUser!.DebeCambiarPass);

        // The current-password field keeps its value; only the new password and its confirmation
        // change, to an 11-character value.
        await Escribir(proveedor, 1, "Nuevo_2027!");
        await Escribir(proveedor, 2, "Nuevo_2027!");
        await Boton(proveedor, "Guardar");
        var resultado = await dialogo.Result.WaitAsync(TimeSpan.FromSeconds(10));

        Assert.False(resultado!.Canceled);
        // A successful change clears the flag and lets the user in.
        Assert.False(estado.CurrentUser.DebeCambiarPass);
        Assert.True(estado.IsLoggedIn);
        // La clave de la API stand-in vuelve a la de usuarios.json para las demás pruebas.
        var vuelta = await Services.GetRequiredService<ApiService>().CambiarClaveAsync(usuario.UserAcc, "Nuevo_2027!", "Nuevo_2026");
        // If restoring the password fails, the API's message is shown as the assertion text.
        Assert.True(vuelta.Correcto, vuelta.Mensaje);
    }

    [Fact]
    public async Task ConfirmacionDevuelveTrueAlAceptarYNadaAlCancelar()
    {
        var proveedor = Proveedor();
        // The Message parameter is rendered verbatim in the dialog body.
        var dialogo = await Abrir<Confirmacion>(proveedor, new DialogParameters { { "Message", "¿Desea eliminar el grupo Norte?" } });
        Assert.Contains("¿Desea eliminar el grupo Norte?", proveedor.Markup);
        await Boton(proveedor, "Aceptar");
        var resultado = await dialogo.Result;
        Assert.False(resultado!.Canceled);
        // Accepting closes the dialog with Data holding a boxed true.
        Assert.Equal(true, resultado.Data);

        // The same provider hosts the second dialog; no new render is needed.
        dialogo = await Abrir<Confirmacion>(proveedor, new DialogParameters { { "Message", "¿Seguro?" } });
        await Boton(proveedor, "Cancelar");
        Assert.True((await dialogo.Result)!.Canceled);
    }

    [Fact]
    public async Task ProductoSinTiposPorSesionRechazadaMuestraElErrorDeLaApi()
    {
        // Una sesión que la API no conoce: TipoProductoService lanza y Productos/ABM abre Error.
        Services.GetRequiredService<LoginState>().Login(new LoginResponse
        {
            UserAccSt = Encriptacion.Encrypt(Guid.NewGuid().ToString())
        });
        // With the unknown session in LoginState, the product dialog's load of product types fails
        // against the API.
        var proveedor = Proveedor();
        // Opens the dialog with an empty ProductoDto, as if a new product were being created.
        await Abrir<Administracion.Components.Pages.Productos.ABM>(proveedor, new DialogParameters { { "ProductoModal", new ProductoDto() } });

        // FindComponent throws until the Error component exists, so WaitForAssertion keeps
        // retrying until it renders or 10 seconds pass.
        proveedor.WaitForAssertion(() =>
        {
            var error = proveedor.FindComponent<Error>();
            Assert.Equal("Error", error.Instance.Title);
            Assert.Contains("La sesión expiró o no es válida.", error.Markup);
        }, TimeSpan.FromSeconds(10));
    }

    [Fact]
    public async Task MenuMuestraLasNotificacionesCuandoElSistemaTieneAvisos()
    {
        var proveedor = Proveedor();
        // The menu is rendered on its own; dialogs it opens still show up in proveedor's markup.
        var menu = Render<NavMenu>();
        foreach (var ruta in new[] { "/Home", "/ClientesGrilla", "/PedidosGrilla", "/Equipo", "/EstadosEquipo", "/Grupos", "/Productos", "/TipoProductos", "/Configuracion", "/perfil" })
            Assert.NotNull(menu.Find($"a[href='{ruta}']"));
        // Before the system state is loaded, no notifications entry is shown.
        Assert.DoesNotContain("Notificaciones", menu.Markup);

        // Loading the system state gives the menu one notice to show, as the next assertion
        // expects.
        await Services.GetRequiredService<SystemStateService>().CargarAsync();

        menu.WaitForAssertion(() => Assert.Contains("Notificaciones (1)", menu.Markup));
        // The notifications entry is the last nav link, and clicking it opens a dialog in the
        // provider.
        menu.FindAll(".mud-nav-link").Last().Click();
        proveedor.WaitForAssertion(() => Assert.Contains("Nueva versión disponible", proveedor.Markup));
    }

    [Fact]
    public void CancelarDelSpinnerLlamaAlCancelarDeLaPagina()
    {
        var cancelado = false;
        // The hook is static, so the finally block resets it and it cannot leak into other tests.
        MainLayout.OnCancelarExterno = () => { cancelado = true; return Task.CompletedTask; };
        try
        {
            var layout = Render<MainLayout>();
            var spinner = layout.FindComponent<SpinnerProgreso>();
            // With nothing shown, the layout renders no overlay.
            Assert.Empty(layout.FindAll(".mud-overlay"));

            // Mostrar runs on the renderer's dispatcher and is not awaited; the next line waits
            // for the text instead.
            spinner.InvokeAsync(() => spinner.Instance.Mostrar("Exportando…"));
            layout.WaitForAssertion(() => Assert.Contains("Exportando…", layout.Markup));
            layout.FindAll("button").First(b => b.TextContent.Trim() == "Cancelar").Click();

            // The flag is checked right after the click, with no wait.
            Assert.True(cancelado);
            layout.WaitForAssertion(() => Assert.DoesNotContain("Exportando…", layout.Markup));
        }
        finally
        {
            MainLayout.OnCancelarExterno = null;
        }
    }
}
