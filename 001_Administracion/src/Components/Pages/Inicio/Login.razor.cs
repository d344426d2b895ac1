using Administracion.Services;
using Microsoft.AspNetCore.Components;
using MudBlazor;

namespace Administracion.Components.Pages.Inicio;

/// <summary>
/// Entrada de la app (/login en escritorio, /mobile-login en Android; / es Entrada, en MainLayout). Retoma la sesión
/// recordada; si no hay, pide el ingreso con el diálogo Login. Con sesión, / es el inicio.
/// </summary>
public partial class Login : ComponentBase
{
    [Inject] private IDialogService DialogService { get; set; } = default!;
    [Inject] private NavigationManager Navigation { get; set; } = default!;
    [Inject] private LoginState LoginState { get; set; } = default!;
    [Inject] private LoginPreferencesService LoginPreferences { get; set; } = default!;
    [Inject] private ApiService ApiService { get; set; } = default!;

    protected override async Task OnAfterRenderAsync(bool firstRender)
    {
        // Después del primer render, cuando el proveedor de diálogos del layout ya existe.
        if (!firstRender) return;
        // Si se llegó navegando, el proveedor de diálogos cierra todos los diálogos en esa misma
        // navegación; se espera a que termine para no abrir uno que se cierre enseguida.
        await Task.Yield();

        if (LoginState.CurrentUser is null && LoginPreferences.ObtenerSesion() is { } recordada)
        {
            LoginState.Login(recordada);
            // La sesión guardada se valida de nuevo: si la API ya no la reconoce,
            // se olvida aquí y se pide el ingreso, antes de que MainLayout la use.
            if ((await ApiService.ObtenerDashboardAsync(recordada.UserAcc)).CodeReturn == Modelos.Utilidades.CodeReturn.INVALID_CREDENTIALS)
            {
                LoginPreferences.Logout();
                LoginState.Logout();
            }
        }

        if (LoginState.CurrentUser is null)
        {
            var opciones = new DialogOptions { BackdropClick = false, CloseOnEscapeKey = false, MaxWidth = MaxWidth.Small, FullWidth = true };
            var d = await DialogService.ShowAsync<Administracion.Components.Utilidades.Login>("Iniciar Sesión", opciones);
            await d.Result;
        }

        // Un usuario que debe cambiar la clave también entra: MainLayout le pide el cambio.
        if (LoginState.CurrentUser is not null)
            Navigation.NavigateTo("/Home", false, true);
    }
}
