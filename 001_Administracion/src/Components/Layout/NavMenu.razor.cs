/*
 * Shows the system messages from SystemStateService in the menu and opens the notifications
 * dialog. It subscribes to OnChange on init so the menu redraws when the state arrives, and
 * Dispose removes that handler.
 */
using Administracion.Components.Pages.Utilidades;
using Administracion.Services;
using Microsoft.AspNetCore.Components;
using Modelos.Dto;
using MudBlazor;

namespace Administracion.Components.Layout;

public partial class NavMenu
{
    [Inject] private SystemStateService SystemState { get; set; } = default!;
    [Inject] private IDialogService DialogService { get; set; } = default!;

    private List<MensajeSistemaDto> Mensajes => SystemState.ObtenerMensajes();

    protected override void OnInitialized()
    {
        // MainLayout carga el estado después del primer render: el menú se redibuja cuando llega.
        SystemState.OnChange += EstadoCambiado;
    }

    /// <summary>
    /// InvokeAsync runs the redraw on the component's dispatcher, whichever thread raised OnChange;
    /// the returned task is discarded.
    /// </summary>
    private void EstadoCambiado() => _ = InvokeAsync(StateHasChanged);

    private async Task AbrirNotificaciones()
    {
        await DialogService.ShowAsync<NotificacionesSistema>("Notificaciones");
    }

    public void Dispose() => SystemState.OnChange -= EstadoCambiado;
}
