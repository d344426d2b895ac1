/*
 * Renders the app's Blazor pages with bUnit on top of the service provider from AppPrueba, drives
 * them through the DOM the way a user would, and checks the outcome both in the markup and by
 * reading the data back through ApiService. The bUnit context registers MudBlazor itself and
 * resolves everything else from _app through the fallback provider, so pages, helpers and tests
 * share one ApiService, LoginState and set of preferences per test. Most tests first log in with
 * IngresarConLicencia or Ingresar, then call Proveedores before rendering a page, because dialogs
 * and select lists appear in those providers and not in the page markup. Helpers find inputs by
 * their label text and fire events inside the renderer, and every wait is a WaitForAssertion
 * bounded by Espera. The "Preferencias" collection keeps these tests from running in parallel with
 * other tests in the same xUnit collection.
 */
using Administracion.Components.Layout;
using Administracion.Components.Pages.Clientes;
using Administracion.Components.Pages.Compras;
using Administracion.Components.Pages.Configuracion;
using Administracion.Components.Pages.Utilidades;
using Administracion.Components.Pages.Equipo;
using Administracion.Components.Pages.Inicio;
using Administracion.Components.Pages.Productos;
using Administracion.Components.Pages.TipoProductos;
using Microsoft.Maui.Storage;
using Modelos.Configuracion;
using Modelos.Utilidades;
using Administracion.Services;
using IElement = AngleSharp.Dom.IElement;
using Bunit;
using Microsoft.AspNetCore.Components;
using Microsoft.Extensions.DependencyInjection;
using Modelos;
using Modelos.Dto;
using MudBlazor;
using MudBlazor.Services;
using Xunit;

namespace Tests.App;

/// <summary>
/// Las páginas con los servicios de MauiProgram contra la API stand-in. La licencia activa la
/// pone la prueba en su propio LoginState; la API nunca la da.
/// </summary>
[Collection("Preferencias")]
public class PaginasTests : BunitContext, IAsyncLifetime
{
    /// <summary>
    /// Upper bound for every WaitForAssertion and for the login navigation wait: pages load from
    /// the API asynchronously, so assertions are retried until they pass or this time runs out.
    /// </summary>
    private static readonly TimeSpan Espera = TimeSpan.FromSeconds(10);
    /// <summary>
    /// xUnit builds a new instance for each test, so each test gets its own provider; it backs the
    /// fallback below and is passed directly to AppPrueba.Ingresar.
    /// </summary>
    private readonly IServiceProvider _app = AppPrueba.Servicios();

    public PaginasTests()
    {
        // Loose mode makes JS calls that MudBlazor issues without a planned setup return default
        // values instead of failing the render.
        JSInterop.Mode = JSRuntimeMode.Loose;
        // MudBlazor's dialog, popover and snackbar services are registered in the context itself,
        // so tests can read them, for example ShownSnackbars, from the same instances the pages
        // use.
        Services.AddMudServices();
        // Any service the context does not register is resolved from _app, which is how the pages
        // receive the application's services.
        Services.AddFallbackServiceProvider(_app);
    }

    // Los servicios de MudBlazor solo se liberan en forma asíncrona.
    Task IAsyncLifetime.InitializeAsync() => Task.CompletedTask;
    /// <summary>
    /// Routes xUnit's async teardown to the context's own async disposal.
    /// </summary>
    async Task IAsyncLifetime.DisposeAsync() => await DisposeAsync();

    /// <summary>
    /// Resolved through the context on each access; since the context does not register these, they
    /// come from the fallback provider and are the same instances the rendered pages use.
    /// </summary>
    private ApiService Api => Services.GetRequiredService<ApiService>();
    private LoginState Estado => Services.GetRequiredService<LoginState>();
    private NavigationManager Navegacion => Services.GetRequiredService<NavigationManager>();
    /// <summary>
    /// Appends the first six hex digits of a new Guid ("N" format has no dashes) so names never
    /// clash with rows left in the API by earlier tests; for example "Ana" becomes "Ana 3f9a1c".
    /// </summary>
    private static string Unico(string texto) => $"{texto} {Guid.NewGuid().ToString("N")[..6]}";

    /// <summary>
    /// Sesión de la API para "demo", en un LoginResponse armado aquí con la licencia activa.
    /// </summary>
    private async Task<Guid> IngresarConLicencia()
    {
        // The assertion pins down that the API itself reports an inactive license for this user,
        // so the active license can only come from the response built on the next line.
        var r = await Api.LoginAsync(new LoginRequest { Usuario = "demo", Password = "Demo_2026" });
        Assert.False(r.Objeto!.Licencia.Activa);
        // Only UserAccSt is copied from the real response, so calls to the API still carry a
        // session it accepts while the license seen by the pages is forced active.
        Estado.Login(new LoginResponse { Nombre = "demo", UserAccSt = r.Objeto.UserAccSt, Licencia = new EstadoLicenciaDto { Estado = "Activa", Activa = true } });
        // Returns the account id that tests pass to ApiService calls, read back from LoginState
        // after the login.
        return Estado.CurrentUser!.UserAcc;
    }

    /// <summary>
    /// Set by Proveedores and read by Elegir, so Elegir fails unless Proveedores ran earlier in the
    /// same test.
    /// </summary>
    private IRenderedComponent<MudPopoverProvider> _popovers = null!;

    /// <summary>
    /// Renders the popover provider first and keeps it in _popovers; the returned dialog provider
    /// is where dialogs opened by later pages show up, so tests call this before rendering those
    /// pages.
    /// </summary>
    private IRenderedComponent<MudDialogProvider> Proveedores()
    {
        _popovers = Render<MudPopoverProvider>();
        return Render<MudDialogProvider>();
    }

    /// <summary>
    /// Abre el MudSelect (se abre con mousedown) y elige la opción; la lista vive en los popovers.
    /// </summary>
    private async Task Elegir<T>(IRenderedComponent<T> c, string etiqueta, string opcion) where T : IComponent
    {
        // Picks the first .mud-select whose label text matches exactly and fires mousedown on its
        // input control; First throws if no select carries that label.
        await c.InvokeAsync(() => c.FindAll(".mud-select").First(x => x.QuerySelector("label")?.TextContent.Trim() == etiqueta)
            .QuerySelector(".mud-input-control")!.MouseDown());
        // The option list is rendered into the popover provider after the mousedown, so the test
        // waits for the option text to appear there before clicking.
        _popovers.WaitForAssertion(() => Assert.Contains(opcion, _popovers.Markup), Espera);
        // Clicks the first list item whose trimmed text equals the option exactly, so a longer
        // option that merely contains the text is not chosen.
        await _popovers.InvokeAsync(() => _popovers.FindAll(".mud-list-item").First(i => i.TextContent.Trim() == opcion).Click());
    }

    /// <summary>
    /// Maps a label to its input through the label's for attribute; for example a label "Buscar"
    /// with for="b1" resolves to Find("#b1"). It throws when no label has that text or no element
    /// has that id.
    /// </summary>
    private static IElement Campo<T>(IRenderedComponent<T> c, string etiqueta) where T : IComponent
        => c.Find($"#{c.FindAll("label").First(l => l.TextContent.Trim() == etiqueta).GetAttribute("for")}");

    // Buscar y disparar dentro del renderer, para que un render en el medio no cambie el árbol.
    private static Task Boton<T>(IRenderedComponent<T> c, string texto) where T : IComponent
        => c.InvokeAsync(() => c.FindAll("button").First(b => b.TextContent.Trim() == texto || b.GetAttribute("title") == texto).Click());

    /// <summary>
    /// Chooses the event by inspecting the rendered element: if bUnit shows an onchange handler
    /// attached, Change is fired; otherwise Input is fired, which is what Immediate fields and
    /// editable dates listen to.
    /// </summary>
    private static Task Escribir<T>(IRenderedComponent<T> c, string etiqueta, string valor) where T : IComponent
        => c.InvokeAsync(() =>
        {
            // Los campos Immediate (y las fechas editables) no escuchan onchange, solo oninput.
            var campo = Campo(c, etiqueta);
            if (campo.OuterHtml.Contains("blazor:onchange")) campo.Change(valor); else campo.Input(valor);
        });

    /// <summary>
    /// Logs in as its own "perfil" account through AppPrueba.Ingresar, so renaming the user does
    /// not touch the "demo" account the other tests use.
    /// </summary>
    [Fact]
    public async Task PerfilCambiaNombreYCorreoEnLaApi()
    {
        await AppPrueba.Ingresar(_app, "perfil", "Perfil_2026");
        // Unico separates the suffix with a space; it is replaced so the value works as a user
        // name, for example "perfil_3f9a1c".
        var nombre = Unico("perfil").Replace(' ', '_');
        // Rendered without Proveedores: the confirmation text is expected in the page's own
        // markup.
        var perfil = Render<Administracion.Components.Pages.Usuarios.Perfil>();
        // Los campos se editan en pantalla (bUnit escribiría igual en un campo deshabilitado).
        Assert.All(new[] { "Usuario", "Email" }, c => Assert.False(Campo(perfil, c).HasAttribute("disabled") || Campo(perfil, c).HasAttribute("readonly")));
        await Escribir(perfil, "Usuario", nombre);
        await Escribir(perfil, "Email", $"{nombre}@frostcore.test");
        await Boton(perfil, "Guardar cambios");
        perfil.WaitForAssertion(() => Assert.Contains("Se envió un mail para confirmar el correo.", perfil.Markup), Espera);
        // El nombre nuevo es el usuario con el que se ingresa; el correo nuevo queda sin verificar.
        var r = await Api.LoginAsync(new LoginRequest { Usuario = nombre, Password = "Perfil_2026" });
        Assert.True(r.Correcto, r.Mensaje);
        Assert.Equal($"{nombre}@frostcore.test", r.Objeto!.Mail);
        // Mail shows the address stored by the API, while the new address still waits for the
        // confirmation mail.
        Assert.False(r.Objeto.MailVerificado);
    }

    [Fact]
    public async Task ClienteNuevoDesdeLaGrillaQuedaEnLaApiYSeBusca()
    {
        await IngresarConLicencia();
        var proveedor = Proveedores();
        var nombre = Unico("Ana");
        // "Nuevo" de la barra de Android: la grilla abre el alta y quita el parámetro.
        Navegacion.NavigateTo("/ClientesGrilla?nuevo=true");
        var grilla = Render<ClientesGrilla>();

        // The dialog title appears in the dialog provider, not in the grid.
        proveedor.WaitForAssertion(() => Assert.Contains("Perfil del cliente", proveedor.Markup), Espera);
        // Checks that the grid removed the query parameter after opening the dialog.
        Assert.EndsWith("/ClientesGrilla", Navegacion.Uri);
        await Escribir(proveedor, "Nombres *", nombre);
        await Escribir(proveedor, "Apellidos *", "Paz");
        await Escribir(proveedor, "Teléfono *", "11 5555 1234");
        await Escribir(proveedor, "Fecha de nacimiento *", "01/02/1990");
        await Boton(proveedor, "Guardar");
        // After saving, the open grid must show the new client without being rendered again.
        grilla.WaitForAssertion(() => Assert.Contains(nombre, grilla.Markup), Espera);

        // A second, fresh grid loads from the API, so the name appearing here proves the client
        // was stored and not just added to the first grid's list.
        var otra = Render<ClientesGrilla>();
        otra.WaitForAssertion(() => Assert.Contains(nombre, otra.Markup), Espera);
        // The search text is upper-cased, so a single remaining row shows the search ignores case;
        // the unique suffix guarantees only one matching client.
        await otra.InvokeAsync(() => Campo(otra, "Buscar").Input(nombre.ToUpperInvariant()));
        Assert.Single(otra.FindAll("tbody tr"));
    }

    [Fact]
    public async Task CompraConDosProductosSeVeEnPedidosHastaEntregarla()
    {
        var userAcc = await IngresarConLicencia();
        var nombre = Unico("Beto");
        // The client, the product type and the products are created directly through the API so
        // the test only exercises the orders screen.
        var idCliente = (await Api.GrabarClienteAsync(userAcc, new ClienteDto { Nombres = nombre, Apellidos = "Sosa", Telefono = "1155550000" })).Objeto!.Id;
        var tipo = (await Api.GrabarTipoProductoAsync(userAcc, new TipoProductoDto { Nombre = Unico("Tortas"), Activo = true })).Objeto!.Id;
        var productos = new List<ProductoDto>();
        // Two products with quantities 1 and 2; each is saved first for its id and then added to
        // the purchase list with its quantity.
        foreach (var (producto, cantidad) in new[] { (Unico("Selva negra"), 1), (Unico("Lemon pie"), 2) })
        {
            var id = (await Api.GrabarProductoAsync(userAcc, new ProductoDto { NombreProducto = producto, IdTipoProducto = tipo })).Objeto!.Id;
            productos.Add(new ProductoDto { Id = id, NombreProducto = producto, IdTipoProducto = tipo, Cantidad = cantidad });
        }
        var grabada = await Api.GrabarCompraAsync(userAcc, new CompraDto
        {
            IdCliente = idCliente, Fecha = DateTime.Today, FechaEntrega = DateTime.Today.AddDays(2), TipoPago = TipoPagoDto.Efectivo,
            Monto = 5000, Seña = 1000, Pagado = true, Productos = productos
        });
        Assert.True(grabada.Correcto, grabada.Mensaje);
        var proveedor = Proveedores();

        var pedidos = Render<PedidosGrilla>();
        // The orders grid summarises a purchase as quantity, "×" and product name, joined by ", "
        // in list order; for example "1 × Selva negra 1a2b3c, 2 × Lemon pie 4d5e6f".
        pedidos.WaitForAssertion(() => Assert.Contains($"1 × {productos[0].NombreProducto}, 2 × {productos[1].NombreProducto}", pedidos.Markup), Espera);
        // Single requires exactly one card for this client, which holds because the client's name
        // is unique.
        var tarjeta = pedidos.FindAll(".mud-paper").Single(t => t.TextContent.Contains(nombre));
        await pedidos.InvokeAsync(() => tarjeta.QuerySelector("button[title='Abrir pedido']")!.Click());
        proveedor.WaitForAssertion(() => Assert.Contains("Entregado", proveedor.Markup), Espera);
        // The "Entregado" label wraps its checkbox, so the input is found inside the label and
        // Change(true) marks it.
        await proveedor.InvokeAsync(() => proveedor.FindAll("label").First(l => l.TextContent.Trim() == "Entregado").QuerySelector("input")!.Change(true));
        await Boton(proveedor, "Guardar");

        // Once saved as delivered, the order leaves the pending list, so the client's card
        // disappears.
        pedidos.WaitForAssertion(() => Assert.DoesNotContain(nombre, pedidos.Markup), Espera);
        // The API must hold exactly one purchase for this client, now delivered and still with
        // both products.
        var compra = Assert.Single((await Api.ObtenerComprasAsync(userAcc, idCliente)).Objeto!);
        Assert.True(compra.Entregado);
        Assert.Equal(2, compra.Productos.Count);
    }

    [Fact]
    public async Task EstadoEliminadoDejaSinEstadoASusIntegrantes()
    {
        var userAcc = await IngresarConLicencia();
        var estado = Unico("Capacitación");
        var miembro = Unico("Carla");
        Assert.True((await Api.GrabarEstadoEquipoAsync(userAcc, new EstadoEquipoDto { Nombre = estado, Color = "#336699" })).Correcto);
        // The state's id is looked up by its unique name in the full list of states.
        var idEstado = (await Api.ObtenerEstadosEquipoAsync(userAcc)).Objeto!.Single(e => e.Nombre == estado).Id;
        await Api.GrabarMiembroEquipoAsync(userAcc, new EquipoDto { Nombres = miembro, Apellidos = "Díaz", Email = "carla@equipo.test", IdEstado = idEstado });
        var proveedor = Proveedores();
        var equipo = Render<EquipoGrilla>();
        // Before deletion, the member's row shows the state's name.
        equipo.WaitForAssertion(() => Assert.Contains(estado, equipo.FindAll("tr").Single(f => f.TextContent.Contains(miembro)).TextContent), Espera);

        var estados = Render<EstadosEquipo>();
        estados.WaitForAssertion(() => Assert.Contains(estado, estados.Markup), Espera);
        // The delete action in the state's row opens a confirmation dialog that warns the members
        // will be left without a state.
        await estados.InvokeAsync(() => estados.FindAll("tr").Single(f => f.TextContent.Contains(estado)).QuerySelector(".mobile-delete-action")!.Click());
        proveedor.WaitForAssertion(() => Assert.Contains("quedarán sin estado", proveedor.Markup), Espera);
        await Boton(proveedor, "Aceptar");
        estados.WaitForAssertion(() => Assert.DoesNotContain(estado, estados.Markup), Espera);

        // A fresh grid loads from the API again, so "Sin estado" shows what was stored, not a
        // cached row.
        var despues = Render<EquipoGrilla>();
        despues.WaitForAssertion(() => Assert.Contains("Sin estado", despues.FindAll("tr").Single(f => f.TextContent.Contains(miembro)).TextContent), Espera);
    }

    [Fact]
    public async Task IntegranteNuevoGrabaUnaVezLosSeguimientosAnotadosAntesDeTenerId()
    {
        var userAcc = await IngresarConLicencia();
        var nombre = Unico("Dario");
        var proveedor = Proveedores();
        var equipo = Render<EquipoGrilla>();

        await Boton(equipo, "Nuevo integrante");
        // Campo throws until the dialog has rendered its fields, so WaitForAssertion retries it
        // until the form is there.
        proveedor.WaitForAssertion(() => Campo(proveedor, "Nombres *"), Espera);
        await Escribir(proveedor, "Nombres *", nombre);
        await Escribir(proveedor, "Apellidos *", "Ruiz");
        await Escribir(proveedor, "Fecha de nacimiento *", "01/05/1990");
        await Escribir(proveedor, "Teléfono *", "1155552222");
        await Escribir(proveedor, "Email *", "dario@equipo.test");
        // The follow-up notes live on a separate tab, which must be selected before the "Nota"
        // field exists.
        await proveedor.InvokeAsync(() => proveedor.FindAll(".mud-tab").First(t => t.TextContent.Contains("Seguimiento")).Click());
        proveedor.WaitForAssertion(() => Campo(proveedor, "Nota"), Espera);
        await Escribir(proveedor, "Nota", "Primera reunión");
        // The note is added while the member has no id yet; it must be kept and stored together
        // with the member on save.
        await Boton(proveedor, "Agregar al historial");
        await Boton(proveedor, "Guardar");
        equipo.WaitForAssertion(() => Assert.Contains(nombre, equipo.Markup), Espera);

        var id = (await Api.ObtenerEquipoAsync(userAcc)).Objeto!.Single(m => m.Nombres == nombre).Id;
        // Assert.Single checks the note was stored exactly once, not once when added and again on
        // save.
        var seguimiento = Assert.Single((await Api.ObtenerSeguimientosEquipoAsync(userAcc, id)).Objeto!);
        Assert.Equal("Primera reunión", seguimiento.Nota);
    }

    [Fact]
    public async Task TipoYProductoNuevosDesdeSusGrillas()
    {
        // La lista de tipos ya cargada (por un diálogo anterior) se tiene que volver a pedir.
        await Services.GetRequiredService<TipoProductoService>().EnsureLoadedAsync(await IngresarConLicencia());
        var proveedor = Proveedores();
        var tipo = Unico("Helados");
        var producto = Unico("Palito");

        var tipos = Render<TipoProductosGrilla>();
        await Boton(tipos, "Nuevo tipo");
        proveedor.WaitForAssertion(() => Campo(proveedor, "Nombre *"), Espera);
        await Escribir(proveedor, "Nombre *", tipo);
        await Boton(proveedor, "Guardar");
        // A type created from the grid shows as "Activo" in its row.
        tipos.WaitForAssertion(() => Assert.Contains("Activo", tipos.FindAll("tr").Single(f => f.TextContent.Contains(tipo)).TextContent), Espera);

        var productos = Render<ProductosGrilla>();
        await Boton(productos, "Nuevo producto");
        proveedor.WaitForAssertion(() => Campo(proveedor, "Nombre *"), Espera);
        await Escribir(proveedor, "Nombre *", producto);
        // El tipo recién creado se ofrece: la grilla de tipos invalidó la lista compartida.
        await Elegir(proveedor, "Tipo de Producto *", tipo);
        await Boton(proveedor, "Guardar");
        // The product's row shows the chosen type, confirming it was saved with that type.
        productos.WaitForAssertion(() => Assert.Contains(tipo, productos.FindAll("tr").Single(f => f.TextContent.Contains(producto)).TextContent), Espera);
    }

    /// <summary>
    /// Renders MainLayout with the given body, or with a plain "cuerpo" text when none is passed,
    /// so layout-only tests need no page.
    /// </summary>
    private IRenderedComponent<MainLayout> Layout(RenderFragment? cuerpo = null)
        => Render<MainLayout>(p => p.Add(l => l.Body, cuerpo ?? (b => b.AddContent(0, "cuerpo"))));

    /// <summary>
    /// Uses the API's own LoginResponse unchanged, so the license is the inactive one the API
    /// reports for this user.
    /// </summary>
    private async Task Ingresar()
        => Estado.Login((await Api.LoginAsync(new LoginRequest { Usuario = "demo", Password = "Demo_2026" })).Objeto!);

    /// <summary>
    /// Three cases: an active license reaches the clients grid; an inactive one is sent from the
    /// grid to /Configuracion; the profile page stays reachable without a license.
    /// </summary>
    [Theory]
    [InlineData(true, "/ClientesGrilla", "/ClientesGrilla")]
    [InlineData(false, "/ClientesGrilla", "/Configuracion")]
    [InlineData(false, "/perfil", "/perfil")]
    public async Task LicenciaInactivaLlevaAConfiguracion(bool activa, string destino, string esperado)
    {
        if (activa) await IngresarConLicencia(); else await Ingresar();
        // The body is always ClientesGrilla; only the navigated path decides whether the layout
        // redirects.
        var layout = Layout(b => { b.OpenComponent<ClientesGrilla>(0); b.CloseComponent(); });

        // Navigating inside the renderer lets the layout handle the location change during the
        // dispatch.
        await layout.InvokeAsync(() => Navegacion.NavigateTo(destino));

        // Only the path is compared, so any query string is ignored.
        layout.WaitForAssertion(() => Assert.Equal(esperado, new Uri(Navegacion.Uri).AbsolutePath), Espera);
        // Detrás del control, la página con licencia carga sus clientes de la API.
        if (activa) layout.WaitForAssertion(() => Assert.NotEmpty(layout.FindAll("button[title='Editar cliente']")), Espera);
    }

    [Theory]
    [InlineData("Windows", "/")]
    [InlineData("Android", "/mobile-login")]
    public async Task SesionRechazadaPorLaApiCierraLaSesionYVuelveAlIngreso(string plataforma, string destino)
    {
        // Sets the platform the app sees; it decides where the login ends up and whether the
        // desktop app bar is shown.
        Dispositivo.Instalar(AppPrueba.Datos, plataforma);
        // Una sesión que la API no conoce, con licencia (de la prueba) para llegar a la grilla.
        Estado.Login(new LoginResponse { UserAccSt = global::PELDARA.Seguridad.Encriptacion.Encrypt(Guid.NewGuid().ToString()), Licencia = new EstadoLicenciaDto { Activa = true } });
        // Stored as the remembered session so the end of the test can check it was forgotten.
        Services.GetRequiredService<LoginPreferencesService>().Recordar(Estado.CurrentUser!);
        var avisos = 0;
        // Counts every session-expired notice the API raises.
        Api.SesionExpirada += () => avisos++;
        Navegacion.NavigateTo("/ClientesGrilla");
        // Routes renders the router, so the layout, the page and the redirect behave as in the
        // running app.
        var layout = Render<Administracion.Components.Routes>();

        // La grilla deja de pedir con la sesión rechazada: un solo aviso.
        layout.WaitForAssertion(() => Assert.Equal(1, avisos), Espera);
        layout.WaitForAssertion(() => Assert.Equal(destino, new Uri(Navegacion.Uri).AbsolutePath), Espera);
        // Un solo diálogo Login y sin caída; en escritorio la entrada queda en MainLayout.
        void UnLogin() => Assert.Single(layout.FindAll(".mud-dialog"), d => d.TextContent.Contains("¿Olvidaste tu contraseña?"));
        layout.WaitForAssertion(UnLogin, Espera);
        // No second dialog can be awaited, so the test waits half a second and checks again that
        // still only one login dialog is open.
        await Task.Delay(500);
        UnLogin();
        // The app bar is expected only when the platform is Windows.
        Assert.Equal(plataforma == "Windows", layout.FindAll(".mud-appbar").Any());
        Assert.Null(Estado.CurrentUser);
        Assert.Null(Services.GetRequiredService<LoginPreferencesService>().ObtenerSesion());
    }

    [Fact]
    public void CambioDeClaveForzadoCanceladoCierraLaSesionYPideIngresar()
    {
        // A session flagged to change its password, with a token the API does not know.
        Estado.Login(new LoginResponse { DebeCambiarPass = true, UserAccSt = global::PELDARA.Seguridad.Encriptacion.Encrypt(Guid.NewGuid().ToString()) });
        var layout = Layout();
        layout.WaitForAssertion(() => Assert.Contains("Tenés que cambiar tu contraseña antes de continuar.", layout.Markup), Espera);
        // Otro render del layout con el diálogo abierto no abre un segundo diálogo.
        layout.Render();
        Assert.Single(layout.FindAll(".mud-dialog"));

        // Cancelling the forced change must log out; the next assertion waits for the login
        // dialog.
        layout.InvokeAsync(() => layout.FindAll(".mud-dialog button").First(b => b.TextContent.Trim() == "Cancelar").Click());

        layout.WaitForAssertion(() => Assert.Contains("¿Olvidaste tu contraseña?", layout.Markup), Espera);
        Assert.Null(Estado.CurrentUser);
    }

    [Fact]
    public async Task NovedadesSeMuestranUnaVezPorVersion()
    {
        // Removing the stored version makes the changelog count as not yet seen.
        Preferences.Default.Remove("tca_last_seen_changelog");
        await Ingresar();
        var primero = Layout();
        primero.WaitForAssertion(() => Assert.Single(primero.FindComponents<ChangelogDialog>()), Espera);
        // Showing it stores the current AppConfig.Version under the same key.
        primero.WaitForAssertion(() => Assert.Equal(AppConfig.Version, Preferences.Default.Get("tca_last_seen_changelog", "")), Espera);

        // Disposes the rendered components only; services and stored preferences survive, so the
        // second layout sees the version already stored.
        await DisposeComponentsAsync();
        var segundo = Layout();
        // An absent dialog cannot be awaited, so the test waits a second before checking none was
        // opened.
        await Task.Delay(1000);
        Assert.Empty(segundo.FindComponents<ChangelogDialog>());
    }

    [Fact]
    public async Task BarraInferiorSoloEnAndroidYSinLicenciaApuntaAConfiguracion()
    {
        await Ingresar();
        // With the default platform the layout renders no bottom navigation.
        Assert.Empty(Layout().FindAll("nav.mobile-bottom-nav"));
        await DisposeComponentsAsync();

        Dispositivo.Instalar(AppPrueba.Datos, "Android");
        var layout = Layout();
        var enlaces = layout.FindAll("nav.mobile-bottom-nav a").Select(a => a.GetAttribute("href")).ToList();
        // Five links; without a license every link except Home points to /Configuracion.
        Assert.Equal(["/Home", "/Configuracion", "/Configuracion", "/Configuracion", "/Configuracion"], enlaces);

        // The license is activated after the layout rendered, so the same layout must update its
        // links.
        await IngresarConLicencia();
        layout.WaitForAssertion(() => Assert.Equal(["/Home", "/ClientesGrilla", "/ClientesGrilla?nuevo=true", "/PedidosGrilla", "/Equipo"],
            layout.FindAll("nav.mobile-bottom-nav a").Select(a => a.GetAttribute("href")).ToList()), Espera);
    }

    [Fact]
    public async Task IngresoRetomaLaSesionRecordadaOPideElLoginYLlevaAlInicio()
    {
        await Ingresar();
        var preferencias = Services.GetRequiredService<LoginPreferencesService>();
        // The session is remembered and then logged out so the Login page starts with a remembered
        // session only.
        preferencias.Recordar(Estado.CurrentUser!);
        var guid = Estado.CurrentUser!.UserAcc;
        Estado.Logout();

        // La página valida la sesión con la API antes de ir al inicio; la navegación no vuelve a dibujarla.
        var alInicio = new TaskCompletionSource();
        // Subscribed before rendering so the navigation to /Home is caught; TrySetResult tolerates
        // repeated events.
        Navegacion.LocationChanged += (_, e) => { if (new Uri(e.Location).AbsolutePath == "/Home") alInicio.TrySetResult(); };
        Render<Login>();
        // WaitAsync throws a TimeoutException if the navigation does not happen within Espera.
        await alInicio.Task.WaitAsync(Espera);
        // The resumed session belongs to the same account that was remembered.
        Assert.Equal(guid, Estado.CurrentUser?.UserAcc);

        // Una sesión recordada que la API ya no reconoce se olvida y se pide el ingreso.
        preferencias.Recordar(new LoginResponse { UserAccSt = global::PELDARA.Seguridad.Encriptacion.Encrypt(Guid.NewGuid().ToString()) });
        // Aquí por /, en MainLayout: un solo diálogo Login, en el proveedor de MainLayout.
        Estado.Logout();
        Navegacion.NavigateTo("/");
        var rutas = Render<Administracion.Components.Routes>();
        rutas.WaitForAssertion(() => Assert.Contains("¿Olvidaste tu contraseña?", rutas.Markup), Espera);
        // The unknown remembered session has been removed.
        Assert.Null(preferencias.ObtenerSesion());
        Assert.Equal("/", new Uri(Navegacion.Uri).AbsolutePath);
        Assert.Single(rutas.FindAll(".mud-dialog"), d => d.TextContent.Contains("¿Olvidaste tu contraseña?"));
        // The dialog's first input is the user name and the second the password.
        await rutas.InvokeAsync(() => rutas.FindAll(".mud-dialog input")[0].Input("demo"));
        await rutas.InvokeAsync(() => rutas.FindAll(".mud-dialog input")[1].Input("Demo_2026"));
        await Boton(rutas, "Ingresar");
        rutas.WaitForAssertion(() => Assert.Equal("/Home", new Uri(Navegacion.Uri).AbsolutePath), Espera);
        Assert.True(Estado.IsLoggedIn);
    }

    [Fact]
    public async Task InicioMuestraElResumenDeLaApi()
    {
        var userAcc = await IngresarConLicencia();
        await Api.GrabarClienteAsync(userAcc, new ClienteDto { Nombres = Unico("Eva"), Apellidos = "Gil", Telefono = "1155553333" });
        // The summary is read after adding a client, so it holds the same figures the page will
        // load.
        var resumen = (await Api.ObtenerDashboardAsync(userAcc)).Objeto!;

        var inicio = Render<Home>();

        // The card whose caption is "Clientes" must show the same client count in its h5.
        inicio.WaitForAssertion(() => Assert.Equal(resumen.Clientes.ToString(), inicio.FindAll(".mud-paper")
            .Single(t => t.QuerySelector(".mud-typography-caption")?.TextContent == "Clientes").QuerySelector("h5")!.TextContent), Espera);
        // Monthly sales are formatted as currency with the es-AR culture, which uses "." for
        // thousands and "," for decimals.
        Assert.Contains(resumen.VentasMes.ToString("C", new System.Globalization.CultureInfo("es-AR")), inicio.Markup);
    }

    [Fact]
    public async Task ConfiguracionMuestraLaLicenciaYGuardaLaApariencia()
    {
        await Ingresar();
        // The theme select needs the popover provider; the returned dialog provider is not used.
        Proveedores();
        var apariencia = Services.GetRequiredService<AppearanceService>();
        // The mode starts at System here and is reset at the end, so later tests see the default.
        apariencia.Mode = AppearanceMode.System;

        var configuracion = Render<Principal>();

        // Ingresar leaves the license inactive, so the page shows it as not activated.
        Assert.Contains("Estado: Sin activar", configuracion.Markup);
        Assert.Contains("La licencia no está activa", configuracion.Markup);
        // The API URL field shows the address the test app was configured with.
        Assert.Equal(AppPrueba.ApiUrl, Campo(configuracion, "URL de la API").GetAttribute("value"));
        await Elegir(configuracion, "Tema", "Oscuro");
        // Picking "Oscuro" changes the mode at once, without pressing a save button.
        Assert.Equal(AppearanceMode.Dark, apariencia.Mode);
        apariencia.Mode = AppearanceMode.System;
    }

    [Fact]
    public async Task WhatsAppRechazaUnNumeroInvalidoYAdvierteLaAperturaRapida()
    {
        var userAcc = await IngresarConLicencia();
        var preferencias = Services.GetRequiredService<WhatsAppPreferencesService>();
        // Turns the quick-open warning on so this test sees it regardless of earlier runs.
        preferencias.OmitirAdvertenciaWhatsApp = false;
        var valido = Unico("Fede");
        var invalido = Unico("Gabi");
        // The expected link further down holds the country code, then 9, area 11 and the local
        // number, with the leading 0 and the 15 dropped.
        await Api.GrabarClienteAsync(userAcc, new ClienteDto { Nombres = valido, Apellidos = "Luna", CodigoPais = "+54", Telefono = "011 15 5555 4444" });
        // A four-digit number with this country code must be rejected.
        await Api.GrabarClienteAsync(userAcc, new ClienteDto { Nombres = invalido, Apellidos = "Mar", CodigoPais = "+598", Telefono = "1234" });
        var proveedor = Proveedores();
        var grilla = Render<ClientesGrilla>();
        grilla.WaitForAssertion(() => Assert.Contains(invalido, grilla.Markup), Espera);
        Task WhatsApp(string nombre) => grilla.InvokeAsync(() =>
            grilla.FindAll("tr").Single(f => f.TextContent.Contains(nombre)).QuerySelector("button[title='WhatsApp']")!.Click());

        await WhatsApp(invalido);
        Assert.Contains(Services.GetRequiredService<ISnackbar>().ShownSnackbars, m => m.Message == "El número de WhatsApp no es válido.");
        // The location stays at the context's initial root path because nothing was opened.
        Assert.Equal("/", new Uri(Navegacion.Uri).AbsolutePath);

        await WhatsApp(valido);
        // Opening a valid number navigates to the WhatsApp chat link.
        Assert.Equal("https://wa.me/5491155554444", Navegacion.Uri);
        // Returning to the grid makes a later navigation to the chat link distinguishable.
        Navegacion.NavigateTo("/ClientesGrilla");
        // Otro chat antes del minuto: advierte; "no volver a mostrar" queda guardado.
        await WhatsApp(valido);
        proveedor.WaitForAssertion(() => Assert.Contains("Todavía no pasó un minuto", proveedor.Markup), Espera);
        Assert.EndsWith("/ClientesGrilla", Navegacion.Uri);
        // The dialog's checkbox is the "do not show again" option.
        await proveedor.InvokeAsync(() => proveedor.Find("input[type=checkbox]").Change(true));
        await Boton(proveedor, "Abrir igualmente");
        proveedor.WaitForAssertion(() => Assert.Equal("https://wa.me/5491155554444", Navegacion.Uri), Espera);
        Assert.True(preferencias.OmitirAdvertenciaWhatsApp);
        // Resets the preference so other tests start with the warning enabled.
        preferencias.OmitirAdvertenciaWhatsApp = false;
    }

    [Fact]
    public async Task SeniaMayorQueElMontoNoSeAcepta()
    {
        await IngresarConLicencia();
        var proveedor = Proveedores();
        // Una compra ya grabada (Id > 0) conserva su forma de pago; solo la seña está mal.
        var compra = new CompraDto
        {
            Id = 1, Fecha = DateTime.Today, TipoPago = TipoPagoDto.Tarjeta, Monto = 100, Seña = 150,
            Productos = [new ProductoDto { Id = 1, NombreProducto = "Alfajor", Cantidad = 1 }]
        };
        IDialogReference dialogo = null!;
        // The purchase dialog is opened directly through IDialogService inside the renderer; the
        // reference is kept to check the dialog stays open.
        await proveedor.InvokeAsync(async () => dialogo = await Services.GetRequiredService<IDialogService>().ShowAsync<Administracion.Components.Pages.Compras.ABM>("",
            new DialogParameters { ["Cliente"] = new ClienteDto { Id = 1 }, ["CompraModal"] = compra, ["Editable"] = true }));

        await Boton(proveedor, "Guardar");

        proveedor.WaitForAssertion(() => Assert.Contains("La Seña no puede ser mayor al Monto total.", proveedor.Markup), Espera);
        // An unfinished Result means the dialog did not close, so nothing was saved.
        Assert.False(dialogo.Result.IsCompleted);
    }

    [Fact]
    public async Task GrupoSinNombreNoSeGraba()
    {
        var userAcc = await IngresarConLicencia();
        // Counts the groups before, so the test can check no group was added.
        var antes = (await Api.ObtenerGruposAsync(userAcc)).Objeto!.Count;
        Proveedores();
        var grupos = Render<Administracion.Components.Pages.Grupos.Principal>();
        // A name made only of spaces must count as empty.
        await Escribir(grupos, "Nombre del grupo", "   ");

        await Boton(grupos, "Guardar");

        Assert.Contains(Services.GetRequiredService<ISnackbar>().ShownSnackbars, m => m.Message == "El nombre es obligatorio.");
        // The number of groups in the API is unchanged.
        Assert.Equal(antes, (await Api.ObtenerGruposAsync(userAcc)).Objeto!.Count);
    }

    [Fact]
    public async Task ActualizacionAvisadaEnAndroidSeDescargaYPideInstalarse()
    {
        Dispositivo.Instalar(AppPrueba.Datos, "Android");
        // The system state is loaded before the notifications dialog opens, so the dialog has the
        // update message to show.
        await Services.GetRequiredService<SystemStateService>().CargarAsync();
        var proveedor = Proveedores();
        // Records the activities started so far, so exactly one new one can be detected.
        var intentos = global::Android.App.Application.Context.ActividadesIniciadas;
        var antes = intentos.Count;
        await proveedor.InvokeAsync(() => Services.GetRequiredService<IDialogService>().ShowAsync<NotificacionesSistema>("Notificaciones"));

        await proveedor.InvokeAsync(() => proveedor.Find(".msg-clickable").Click());
        proveedor.WaitForAssertion(() => Assert.Contains("¿Querés descargar e instalar Torrevo 1.1.30?", proveedor.Markup), Espera);
        await Boton(proveedor, "Descargar");

        // Confirming the download starts one more activity.
        proveedor.WaitForAssertion(() => Assert.Equal(antes + 1, intentos.Count), Espera);
        // The package file is saved under the app cache's "updates" folder.
        var apk = Path.Combine(FileSystem.CacheDirectory, "updates", "Torrevo-1.1.30.apk");
        Assert.True(File.Exists(apk));
        // The last started activity carries the Android package MIME type and points at the
        // downloaded file.
        Assert.Equal("application/vnd.android.package-archive", intentos[^1].Type);
        Assert.EndsWith("Torrevo-1.1.30.apk", intentos[^1].Data!.ToString());
    }

    [Fact]
    public async Task EnAndroidElMenuDeLaFilaAbreLasComprasDelClienteYSeGrabanSusCambios()
    {
        Dispositivo.Instalar(AppPrueba.Datos, "Android");
        var userAcc = await IngresarConLicencia();
        var nombre = Unico("Hugo");
        var idCliente = (await Api.GrabarClienteAsync(userAcc, new ClienteDto { Nombres = nombre, Apellidos = "Vera", Telefono = "1155556666" })).Objeto!.Id;
        // A purchase with three units of one product; Pagado is not set here, and the later check
        // expects it true only after editing.
        await Api.GrabarCompraAsync(userAcc, new CompraDto
        {
            IdCliente = idCliente, Fecha = DateTime.Today, TipoPago = TipoPagoDto.Transferencia, Monto = 800,
            Productos = [new ProductoDto { Id = 1, NombreProducto = "Budín", Cantidad = 3 }]
        });
        var proveedor = Proveedores();
        var grilla = Render<ClientesGrilla>();
        grilla.WaitForAssertion(() => Assert.Contains(nombre, grilla.Markup), Espera);

        // On Android the row's "Acciones" button opens a menu rendered in the dialog provider.
        await grilla.InvokeAsync(() => grilla.FindAll("tr").Single(f => f.TextContent.Contains(nombre)).QuerySelector("button[title='Acciones']")!.Click());
        proveedor.WaitForAssertion(() => Assert.Contains("WhatsApp", proveedor.Markup), Espera);
        // "Compras" shows the client's purchases inside the grid, in the .compras-cliente section.
        await Boton(proveedor, "Compras");
        grilla.WaitForAssertion(() => Assert.Contains("3 × Budín", grilla.Find(".compras-cliente").TextContent), Espera);

        // "Ver compra" opens the purchase read-only; "Editar" is needed before the fields can
        // change.
        await Boton(grilla, "Ver compra");
        proveedor.WaitForAssertion(() => Assert.Contains("Editar Compra", proveedor.Markup), Espera);
        await Boton(proveedor, "Editar");
        // The "Pago" label wraps its checkbox, so the input is found inside the label and marked.
        await proveedor.InvokeAsync(() => proveedor.FindAll("label").First(l => l.TextContent.Trim() == "Pago").QuerySelector("input")!.Change(true));
        await Boton(proveedor, "Guardar");

        // The fifth cell of the purchase row shows "Sí" once the paid flag is saved.
        grilla.WaitForAssertion(() => Assert.Equal("Sí", grilla.FindAll(".compras-cliente tbody td")[4].TextContent), Espera);
        // The API's single purchase for this client is now paid.
        Assert.True(Assert.Single((await Api.ObtenerComprasAsync(userAcc, idCliente)).Objeto!).Pagado);
    }
}
