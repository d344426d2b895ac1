/*
 * Builds the app shell from code: theme, popover, dialog and snackbar providers, a shared progress
 * spinner, the app bar, the drawer with the nav menu, the page body and, on Android for a
 * logged-in user, a five-link bottom bar. OnInitialized subscribes to login, appearance,
 * navigation and session-expiry events, and Dispose removes the same four handlers. After each
 * render it opens the forced password-change dialog when the current user requires it. On the
 * first render it loads system state and then shows the changelog once per app version. While a
 * user is logged in without an active license, navigation is pushed back to /Configuracion unless
 * the route is one of a few allowed ones.
 */
using MudBlazor;
using Administracion.Components.Pages.Utilidades;
using Administracion.Services;
using Administracion.Components.Utilidades;
using Modelos.Configuracion;
using Microsoft.AspNetCore.Components;
using Microsoft.AspNetCore.Components.Rendering;
using Microsoft.AspNetCore.Components.Web;

namespace Administracion.Components.Layout;

public class MainLayout : Microsoft.AspNetCore.Components.LayoutComponentBase, IDisposable
{
    /// <summary>
    /// Set once the changelog check gets past the login test, so the check runs at most once per
    /// layout instance, even when the stored version already matches.
    /// </summary>
    private bool _novedadesRevisadas;
    /// <summary>
    /// OnAfterRenderAsync runs after every render, and renders can happen while the password dialog
    /// is still awaited. This flag keeps a second copy of the dialog from opening in that window.
    /// </summary>
    private bool _cambioClaveAbierto;

    [Microsoft.AspNetCore.Components.Inject]
    public LoginState LoginState { get; set; }

    [Microsoft.AspNetCore.Components.Inject]
    public Administracion.Services.SystemStateService SystemState { get; set; }

    [Microsoft.AspNetCore.Components.Inject]
    public MudBlazor.IDialogService DialogService { get; set; }

    readonly MudTheme AppTheme;

    [Microsoft.AspNetCore.Components.Inject]
    public Administracion.Services.AppearanceService Appearance { get; set; }

    [Microsoft.AspNetCore.Components.Inject]
    public Microsoft.AspNetCore.Components.NavigationManager Navigation { get; set; }

    [Microsoft.AspNetCore.Components.Inject]
    public ApiService ApiService { get; set; }

    [Microsoft.AspNetCore.Components.Inject]
    public LoginPreferencesService LoginPreferences { get; set; }

    /// <summary>
    /// Filled by the reference capture in BuildRenderTree, together with the static
    /// SpinnerInstance.
    /// </summary>
    private SpinnerProgreso spinner { get; set; }
    /// <summary>
    /// Drawer visibility. It is set in OnInitialized, flipped by ToggleDrawer, written back by the
    /// drawer's OpenChanged callback, and forced closed on Android after each navigation.
    /// </summary>
    private bool _open { get; set; } = false;

    /// <summary>
    /// Read on every render. AparienciaCambiada triggers the rerender when the appearance changes.
    /// </summary>
    private bool IsDarkMode => Appearance.IsDarkMode;

    /// <summary>
    /// Non-null while a login dialog is taken to be open, which blocks duplicates. It is cleared
    /// only when RevisarLogin sees a logged-in user.
    /// </summary>
    private MudBlazor.IDialogReference _loginDialog { get; set; }

    /// <summary>
    /// Static, so every caller in the process sees the spinner most recently captured by any
    /// MainLayout render.
    /// </summary>
    public static SpinnerProgreso SpinnerInstance { get; private set; }

    /// <summary>
    /// Static hook that receives the spinner's cancel. When it is null, a cancel click does
    /// nothing.
    /// </summary>
    public static Func<Task>? OnCancelarExterno { get; set; }

    /// <summary>
    /// The password check runs on every render, not only the first. A user who logs in later with
    /// DebeCambiarPass set is caught on the next render.
    /// </summary>
    protected override async Task OnAfterRenderAsync(bool firstRender)
    {
        if (LoginState.CurrentUser?.DebeCambiarPass ?? false)
        {
            await ForzarCambioClave();
        }
        if (firstRender)
        {
            // System state is loaded before the changelog check, and both run only on the first
            // render.
            await SystemState.CargarAsync();
            await MostrarNovedadesSiCorresponde();
        }
    }

    /// <summary>
    /// Shows a password-change dialog that backdrop click and Escape cannot close. Cancelling logs
    /// the user out. The guard flag is reset after the result, so a later render can reopen the
    /// dialog if the change is still required.
    /// </summary>
    private async Task ForzarCambioClave()
    {
        if (_cambioClaveAbierto)
            return;
        _cambioClaveAbierto = true;
        var parameters = new DialogParameters { { "Forzado", true } };
        var options = new DialogOptions
        {
            BackdropClick = false,
            CloseOnEscapeKey = false,
            MaxWidth = MaxWidth.Small,
            FullWidth = true
        };

        var dialog = await DialogService.ShowAsync<Administracion.Components.Pages.Usuarios.CambioClave>("Cambiar contraseña", parameters, options);
        var result = await dialog.Result;
        _cambioClaveAbierto = false;

        if (result.Canceled)
        {
            LoginState.Logout();
        }
    }

    /// <summary>
    /// Bound as the spinner's OnCancelar parameter and forwards the cancel to the external hook.
    /// </summary>
    private async Task OnCancelarClick()
    {
        if (OnCancelarExterno != null)
            await OnCancelarExterno.Invoke();
    }

    /// <summary>
    /// Wired to the app bar menu button through an EventCallback created with this component as
    /// receiver, so Blazor rerenders after the toggle.
    /// </summary>
    void ToggleDrawer()
    {
        _open = !_open;
    }

    /// <summary>
    /// Decides the mobile layout: the mobile-shell class, the title in the app bar and the bottom
    /// navigation.
    /// </summary>
    private bool IsAndroid => Microsoft.Maui.Devices.DeviceInfo.Platform == Microsoft.Maui.Devices.DevicePlatform.Android;

    /// <summary>
    /// The drawer starts open except on Android. The four subscriptions here must stay paired with
    /// the removals in Dispose, or the handlers outlive the component.
    /// </summary>
    protected override void OnInitialized()
    {
        _open = Microsoft.Maui.Devices.DeviceInfo.Platform != Microsoft.Maui.Devices.DevicePlatform.Android;
        LoginState.OnChange += RevisarLogin;
        Appearance.Changed += AparienciaCambiada;
        Navigation.LocationChanged += UbicacionCambiada;
        ApiService.SesionExpirada += SesionExpirada;
    }

    /// <summary>
    /// Runs from an ApiService event, so the work is marshalled onto the renderer through
    /// InvokeAsync. It clears stored login preferences and in-memory login state, then navigates
    /// without force-loading and replaces the current history entry.
    /// </summary>
    private void SesionExpirada()
    {
        _ = InvokeAsync(() =>
        {
            LoginPreferences.Logout();
            LoginState.Logout();
            Navigation.NavigateTo(Microsoft.Maui.Devices.DeviceInfo.Platform == Microsoft.Maui.Devices.DevicePlatform.Android ? "/mobile-login" : "/", false, true);
        });
    }

    /// <summary>
    /// Handles both Android drawer closing and the license gate. The gate applies only to a
    /// logged-in user whose license is inactive.
    /// </summary>
    private void UbicacionCambiada(object sender, Microsoft.AspNetCore.Components.Routing.LocationChangedEventArgs e)
    {
        if (Microsoft.Maui.Devices.DeviceInfo.Platform == Microsoft.Maui.Devices.DevicePlatform.Android)
        {
            _open = false;
            _ = InvokeAsync(StateHasChanged);
        }
        if (!LoginState.IsLoggedIn || LoginState.LicenciaActiva)
        {
            return;
        }

        // Example: a location that resolves to "Perfil/?tab=1#top" relative to the base is split
        // at ? or #, giving "Perfil/". Trimming and lowercasing then gives "perfil".
        var ruta = Navigation.ToBaseRelativePath(e.Location).Split('?', '#')[0].Trim('/').ToLowerInvariant();
        // The empty route is the app root. These four routes stay reachable without an active
        // license.
        if (ruta is "" or "home" or "configuracion" or "perfil")
        {
            return;
        }

        // The redirect itself raises LocationChanged again. "configuracion" is in the allowed
        // list, so the second pass returns early and there is no loop.
        Navigation.NavigateTo("/Configuracion", forceLoad: false);
    }

    /// <summary>
    /// Appearance events can arrive outside the renderer, hence InvokeAsync around StateHasChanged.
    /// </summary>
    private void AparienciaCambiada()
    {
        _ = InvokeAsync(StateHasChanged);
    }

    /// <summary>
    /// On logout, opens the login modal unless one is already tracked. On login, it forgets the
    /// dialog reference and tries the changelog. Both paths request a rerender so the bottom bar
    /// follows the login state.
    /// </summary>
    private void RevisarLogin()
    {
        if (!LoginState.IsLoggedIn)
        {
            if (_loginDialog == null)
                AbrirLoginModal();
        }
        else
        {
            _ = InvokeAsync(() =>
            {
                _loginDialog = null;
                _ = MostrarNovedadesSiCorresponde();
            });
        }
        _ = InvokeAsync(StateHasChanged);
    }

    /// <summary>
    /// Repeats the null check because the caller's check and the assignment below are separated by
    /// an await. The dialog options block dismissal by backdrop or Escape.
    /// </summary>
    private async Task AbrirLoginModal()
    {
        if (_loginDialog != null)
        {
            return;
        }

        var options = new DialogOptions
        {
            BackdropClick = false,
            CloseOnEscapeKey = false,
            MaxWidth = MaxWidth.Small,
            FullWidth = true
        };

        _loginDialog = await DialogService.ShowAsync<Login>("Iniciar Sesión", options);
    }

    /// <summary>
    /// Detaches exactly the handlers attached in OnInitialized. The static spinner and hook
    /// properties are left as they are.
    /// </summary>
    public void Dispose()
    {
        LoginState.OnChange -= RevisarLogin;
        Appearance.Changed -= AparienciaCambiada;
        Navigation.LocationChanged -= UbicacionCambiada;
        ApiService.SesionExpirada -= SesionExpirada;
    }

    /// <summary>
    /// Compares the stored last-seen version with AppConfig.Version. On first run the stored value
    /// defaults to an empty string, so the dialog shows. The new version is stored once ShowAsync
    /// returns the dialog reference, without awaiting the dialog's Result.
    /// </summary>
    private async Task MostrarNovedadesSiCorresponde()
    {
        if (_novedadesRevisadas || !LoginState.IsLoggedIn)
            return;
        _novedadesRevisadas = true;
        var visto = Microsoft.Maui.Storage.Preferences.Default.Get("tca_last_seen_changelog", string.Empty);
        if (visto == Modelos.Configuracion.AppConfig.Version)
            return;
        var options = new DialogOptions { MaxWidth = MaxWidth.Medium, FullWidth = true, BackdropClick = false };
        await DialogService.ShowAsync<Administracion.Components.Pages.Configuracion.ChangelogDialog>("Novedades", options);
        Microsoft.Maui.Storage.Preferences.Default.Set("tca_last_seen_changelog", Modelos.Configuracion.AppConfig.Version);
    }

    /// <summary>
    /// Inner SVG markup handed to MudBlazor as icon strings.
    /// </summary>
    private const string IconoMenu = "<path d=\"M0 0h24v24H0z\" fill=\"none\"/><path d=\"M3 18h18v-2H3v2zm0-5h18v-2H3v2zm0-7v2h18V6H3z\"/>";
    private const string IconoInicio = "<path d=\"M0 0h24v24H0z\" fill=\"none\"/><path d=\"M10 20v-6h4v6h5v-8h3L12 3 2 12h3v8z\"/>";
    private const string IconoClientes = "<path d=\"M0 0h24v24H0z\" fill=\"none\"/><path d=\"M16 11c1.66 0 2.99-1.34 2.99-3S17.66 5 16 5c-1.66 0-3 1.34-3 3s1.34 3 3 3zm-8 0c1.66 0 2.99-1.34 2.99-3S9.66 5 8 5C6.34 5 5 6.34 5 8s1.34 3 3 3zm0 2c-2.33 0-7 1.17-7 3.5V19h14v-2.5c0-2.33-4.67-3.5-7-3.5zm8 0c-.29 0-.62.02-.97.05 1.16.84 1.97 1.97 1.97 3.45V19h6v-2.5c0-2.33-4.67-3.5-7-3.5z\"/>";
    private const string IconoNuevo = "<path d=\"M0 0h24v24H0z\" fill=\"none\"/><path d=\"M19 13h-6v6h-2v-6H5v-2h6V5h2v6h6v2z\"/>";
    private const string IconoPedidos = "<path d=\"M0,0h24v24H0V0z\" fill=\"none\"/><g><path d=\"M19.5,3.5L18,2l-1.5,1.5L15,2l-1.5,1.5L12,2l-1.5,1.5L9,2L7.5,3.5L6,2v14H3v3c0,1.66,1.34,3,3,3h12c1.66,0,3-1.34,3-3V2 L19.5,3.5z M19,19c0,0.55-0.45,1-1,1s-1-0.45-1-1v-3H8V5h11V19z\"/><rect height=\"2\" width=\"6\" x=\"9\" y=\"7\"/><rect height=\"2\" width=\"2\" x=\"16\" y=\"7\"/><rect height=\"2\" width=\"6\" x=\"9\" y=\"10\"/><rect height=\"2\" width=\"2\" x=\"16\" y=\"10\"/></g>";
    private const string IconoEquipo = "<g><rect fill=\"none\" height=\"24\" width=\"24\"/></g><g><path d=\"M20,7h-5V4c0-1.1-0.9-2-2-2h-2C9.9,2,9,2.9,9,4v3H4C2.9,7,2,7.9,2,9v11c0,1.1,0.9,2,2,2h16c1.1,0,2-0.9,2-2V9 C22,7.9,21.1,7,20,7z M9,12c0.83,0,1.5,0.67,1.5,1.5S9.83,15,9,15s-1.5-0.67-1.5-1.5S8.17,12,9,12z M12,18H6v-0.75c0-1,2-1.5,3-1.5 s3,0.5,3,1.5V18z M13,9h-2V4h2V9z M18,16.5h-4V15h4V16.5z M18,13.5h-4V12h4V13.5z\"/></g>";

    /// <summary>
    /// Appended after the component tree. The mobile-shell rules apply only when MudLayout carries
    /// that class, which happens only on Android. The bottom bar is hidden unless inside
    /// mobile-shell, where its grid has five columns for the five links.
    /// </summary>
    private const string EstilosLayout = "<style b-jz0ons5i8b>\r\n    .app-content {\n        background: var(--mud-palette-background);\n        color: var(--mud-palette-text-primary);\n        padding: 20px 24px 24px;\n        box-sizing: border-box;\n    }\n\n    @media (max-width: 600px) {\n        .app-content {\n            padding: 12px 10px 16px;\n        }\n\n        .app-content .mud-toolbar {\n            min-height: 48px;\n            padding: 0 2px;\n        }\n\n        .app-content .mud-toolbar .mud-button-label {\n            font-size: .78rem;\n        }\n    }\n\n    .mobile-app-title { display:flex; align-items:center; gap:8px; font-size:1.05rem; font-weight:700; }\n    .mobile-app-mark { color:#73f1f5; font-size:1.2rem; }\n    .mobile-bottom-nav { display:none; }\n\n    .mobile-shell .mud-appbar { padding-top:env(safe-area-inset-top); height:calc(56px + env(safe-area-inset-top)); }\n    .mobile-shell .app-content {\n        box-sizing:border-box;\n        height:100vh !important;\n        padding:calc(56px + env(safe-area-inset-top) + 14px) 12px calc(92px + env(safe-area-inset-bottom));\n        overflow-y:auto;\n        scroll-padding-top:calc(56px + env(safe-area-inset-top) + 14px);\n    }\n    .mobile-shell .mobile-bottom-nav { position:fixed; display:grid; grid-template-columns:repeat(5,1fr); align-items:end; left:0; right:0; bottom:0; z-index:1200; min-height:68px; padding:7px 5px calc(7px + env(safe-area-inset-bottom)); background:color-mix(in srgb,var(--mud-palette-surface) 96%,transparent); border-top:1px solid var(--mud-palette-divider); box-shadow:0 -8px 28px rgba(0,0,0,.10); }\n    .mobile-bottom-nav a, .mobile-bottom-nav button { border:0; background:transparent; color:var(--mud-palette-text-secondary); text-decoration:none; display:flex; flex-direction:column; justify-content:center; align-items:center; gap:2px; min-height:48px; font:inherit; font-size:.68rem; }\n    .mobile-bottom-nav .mud-icon-root { font-size:1.4rem; }\n    .mobile-bottom-nav .mobile-nav-main { color:var(--mud-palette-primary); transform:translateY(-8px); }\n    .mobile-nav-main > span { display:grid; place-items:center; width:48px; height:48px; border-radius:16px; color:#042027; background:linear-gradient(135deg,#65edf0,#22becb); box-shadow:0 7px 20px rgba(34,190,203,.32); }\n    .mobile-nav-main small { font-size:.68rem; font-weight:700; }\n\r\n    .app-content .mud-typography-h4,\r\n    .app-content .mud-typography-h5,\r\n    .app-content .mud-typography-h6 {\r\n        color: var(--mud-palette-text-primary) !important;\r\n    }\r\n\r\n    .mud-paper:not(.mud-drawer):not(.mud-appbar) {\r\n        border-radius: 12px;\r\n    }\r\n\r\n    .mud-elevation-1 {\r\n        box-shadow: 0 4px 18px rgba(20, 28, 55, .06) !important;\r\n        border: 1px solid rgba(20, 28, 55, .06);\r\n    }\r\n\r\n    .mud-snackbar-content {\r\n        background: var(--mud-palette-surface) !important;\r\n        color: var(--mud-palette-text-primary) !important;\r\n        border-radius: 10px !important;\r\n        box-shadow: 0 8px 28px rgba(15,23,42,.14) !important;\r\n    }\r\n\r\n    .mud-snackbar-content-message, .mud-snackbar-content-action {\r\n        color: inherit !important;\r\n    }\r\n</style>";

    /// <summary>
    /// Sequence numbers are literal and unique so the renderer can diff frames across renders. Any
    /// structural edit must keep them unique and stable.
    /// </summary>
    protected override void BuildRenderTree(RenderTreeBuilder builder)
    {
        builder.OpenComponent<MudRTLProvider>(0);
        builder.AddAttribute(1, "ChildContent", (RenderFragment)(proveedor =>
        {
            proveedor.OpenComponent<MudThemeProvider>(2);
            proveedor.AddComponentParameter(3, "Theme", AppTheme);
            proveedor.AddComponentParameter(4, "IsDarkMode", IsDarkMode);
            proveedor.CloseComponent();
            proveedor.AddMarkupContent(5, "\r\n    ");
            proveedor.OpenComponent<MudPopoverProvider>(6);
            proveedor.CloseComponent();
            proveedor.AddMarkupContent(7, "\r\n    ");
            proveedor.OpenComponent<MudDialogProvider>(8);
            proveedor.CloseComponent();
            proveedor.AddMarkupContent(9, "\r\n    ");
            proveedor.OpenComponent<MudSnackbarProvider>(10);
            proveedor.CloseComponent();
            proveedor.AddMarkupContent(11, "\r\n\r\n    ");

            // The spinner is rendered outside MudLayout, alongside the providers rather than
            // inside the page content.
            proveedor.OpenComponent<SpinnerProgreso>(12);
            proveedor.AddComponentParameter(13, "OnCancelar", EventCallback.Factory.Create(this, OnCancelarClick));
            // Assigns the instance field and the static SpinnerInstance in one expression whenever
            // the reference is captured.
            proveedor.AddComponentReferenceCapture(14, referencia => SpinnerInstance = spinner = (SpinnerProgreso)referencia);
            proveedor.CloseComponent();
            proveedor.AddMarkupContent(15, "\r\n\r\n    ");

            proveedor.OpenComponent<MudLayout>(16);
            proveedor.AddComponentParameter(17, "Style", "height:100vh;");
            // A null Class leaves the layout without the mobile-shell class, so the mobile CSS
            // stays inactive on other platforms.
            proveedor.AddComponentParameter(18, "Class", IsAndroid ? "mobile-shell" : null);
            proveedor.AddAttribute(19, "ChildContent", (RenderFragment)(layout =>
            {
                layout.OpenComponent<MudAppBar>(20);
                layout.AddComponentParameter(21, "Elevation", 0);
                layout.AddComponentParameter(22, "Dense", true);
                layout.AddComponentParameter(23, "Style", "background: linear-gradient(135deg,#07171d,#08748d)");
                layout.AddAttribute(24, "ChildContent", (RenderFragment)(barra =>
                {
                    barra.OpenComponent<MudIconButton>(25);
                    barra.AddComponentParameter(26, "Icon", IconoMenu);
                    barra.AddComponentParameter(27, "Color", Color.Inherit);
                    barra.AddComponentParameter(28, "Edge", Edge.Start);
                    barra.AddComponentParameter(29, "OnClick", EventCallback.Factory.Create<MouseEventArgs>(this, ToggleDrawer));
                    barra.CloseComponent();
                    if (IsAndroid)
                    {
                        barra.AddMarkupContent(30, "<div class=\"mobile-app-title\" b-jz0ons5i8b><span class=\"mobile-app-mark\" b-jz0ons5i8b>❄</span><span b-jz0ons5i8b>Frostcore</span></div>");
                    }
                    barra.OpenComponent<MudSpacer>(31);
                    barra.CloseComponent();
                }));
                layout.CloseComponent();
                layout.AddMarkupContent(32, "\r\n\r\n        ");

                layout.OpenComponent<MudDrawer>(33);
                layout.AddComponentParameter(34, "Elevation", 0);
                layout.AddComponentParameter(35, "Open", _open);
                // Together with Open, this forms a two-way binding, so closing the drawer from its
                // overlay updates _open.
                layout.AddComponentParameter(36, "OpenChanged", EventCallback.Factory.Create<bool>(this, valor => _open = valor));
                layout.AddAttribute(37, "ChildContent", (RenderFragment)(menu =>
                {
                    menu.OpenComponent<NavMenu>(38);
                    menu.CloseComponent();
                }));
                layout.CloseComponent();
                layout.AddMarkupContent(39, "\r\n\r\n        ");

                layout.OpenComponent<MudMainContent>(40);
                layout.AddComponentParameter(41, "Class", "app-content");
                layout.AddAttribute(42, "ChildContent", (RenderFragment)(contenido =>
                {
                    contenido.OpenElement(43, "div");
                    contenido.AddAttribute(44, "style", "width:100%; display:flex; flex-direction:column;");
                    contenido.AddAttribute(45, "b-jz0ons5i8b");
                    // Body is the routed page content supplied by LayoutComponentBase.
                    contenido.AddContent(46, Body);
                    contenido.CloseElement();
                }));
                layout.CloseComponent();

                // The bar appears or disappears on login and logout through the rerender requested
                // in RevisarLogin.
                if (IsAndroid && LoginState.IsLoggedIn)
                {
                    layout.OpenElement(47, "nav");
                    layout.AddAttribute(48, "class", "mobile-bottom-nav");
                    layout.AddAttribute(49, "aria-label", "Navegación principal");
                    layout.AddAttribute(50, "b-jz0ons5i8b");

                    layout.OpenElement(51, "a");
                    layout.AddAttribute(52, "href", "/Home");
                    layout.AddAttribute(53, "b-jz0ons5i8b");
                    layout.OpenComponent<MudIcon>(54);
                    layout.AddComponentParameter(55, "Icon", IconoInicio);
                    layout.CloseComponent();
                    layout.AddMarkupContent(56, "<span b-jz0ons5i8b>Inicio</span>");
                    layout.CloseElement();
                    layout.AddMarkupContent(57, "\n                ");

                    layout.OpenElement(58, "a");
                    // Without a license the link targets /Configuracion, which UbicacionCambiada
                    // already allows. Inicio keeps /Home because "home" is allowed too.
                    layout.AddAttribute(59, "href", LoginState.LicenciaActiva ? "/ClientesGrilla" : "/Configuracion");
                    layout.AddAttribute(60, "b-jz0ons5i8b");
                    layout.OpenComponent<MudIcon>(61);
                    layout.AddComponentParameter(62, "Icon", IconoClientes);
                    layout.CloseComponent();
                    layout.AddMarkupContent(63, "<span b-jz0ons5i8b>Clientes</span>");
                    layout.CloseElement();
                    layout.AddMarkupContent(64, "\n                ");

                    layout.OpenElement(65, "a");
                    layout.AddAttribute(66, "class", "mobile-nav-main");
                    // The query string is ignored by the route check, which strips it before
                    // comparing, so this path is judged as "clientesgrilla".
                    layout.AddAttribute(67, "href", LoginState.LicenciaActiva ? "/ClientesGrilla?nuevo=true" : "/Configuracion");
                    layout.AddAttribute(68, "b-jz0ons5i8b");
                    layout.OpenElement(69, "span");
                    layout.AddAttribute(70, "b-jz0ons5i8b");
                    layout.OpenComponent<MudIcon>(71);
                    layout.AddComponentParameter(72, "Icon", IconoNuevo);
                    layout.CloseComponent();
                    layout.CloseElement();
                    layout.AddMarkupContent(73, "<small b-jz0ons5i8b>Nuevo</small>");
                    layout.CloseElement();
                    layout.AddMarkupContent(74, "\n                ");

                    layout.OpenElement(75, "a");
                    layout.AddAttribute(76, "href", LoginState.LicenciaActiva ? "/PedidosGrilla" : "/Configuracion");
                    layout.AddAttribute(77, "b-jz0ons5i8b");
                    layout.OpenComponent<MudIcon>(78);
                    layout.AddComponentParameter(79, "Icon", IconoPedidos);
                    layout.CloseComponent();
                    layout.AddMarkupContent(80, "<span b-jz0ons5i8b>Pedidos</span>");
                    layout.CloseElement();
                    layout.AddMarkupContent(81, "\n                ");

                    layout.OpenElement(82, "a");
                    layout.AddAttribute(83, "href", LoginState.LicenciaActiva ? "/Equipo" : "/Configuracion");
                    layout.AddAttribute(84, "b-jz0ons5i8b");
                    layout.OpenComponent<MudIcon>(85);
                    layout.AddComponentParameter(86, "Icon", IconoEquipo);
                    layout.CloseComponent();
                    layout.AddMarkupContent(87, "<span b-jz0ons5i8b>Equipo</span>");
                    layout.CloseElement();

                    layout.CloseElement();
                }
            }));
            proveedor.CloseComponent();
        }));
        builder.CloseComponent();
        // The style block sits at the root after the provider, outside the themed layout tree.
        builder.AddMarkupContent(88, "\r\n\r\n");
        builder.AddMarkupContent(89, EstilosLayout);
    }
}
