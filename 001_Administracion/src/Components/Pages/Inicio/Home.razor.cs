/*
 * Shows the dashboard summary. Without a session it redirects to /; otherwise it requests
 * DashboardResumenDto once on init, and Indicadores turns it into label and text pairs for the
 * cards.
 */
using Administracion.Services;
using Microsoft.AspNetCore.Components;
using Modelos.Dto;
using MudBlazor;

namespace Administracion.Components.Pages.Inicio;

public partial class Home : ComponentBase
{
    [Inject] private ISnackbar Snackbar { get; set; } = default!;
    [Inject] private NavigationManager Navigation { get; set; } = default!;
    [Inject] private LoginState LoginState { get; set; } = default!;
    [Inject] private ApiService ApiService { get; set; } = default!;

    /// <summary>
    /// Starts as an empty summary, so the cards render both before the answer arrives and after a
    /// failed request.
    /// </summary>
    private DashboardResumenDto Resumen = new();

    /// <summary>
    /// Las tarjetas del resumen, en el orden en que se muestran.
    /// </summary>
    private IEnumerable<(string, string)> Indicadores =>
    [
        ("Ventas del mes", Resumen.VentasMes.ToString("C")),
        ("Pendiente de cobro", Resumen.PendienteCobro.ToString("C")),
        ("Pedidos pendientes", Resumen.PedidosPendientes.ToString()),
        ("Clientes", Resumen.Clientes.ToString()),
        ("Entregas vencidas", Resumen.EntregasVencidas.ToString()),
        ("Entregas próximas", Resumen.EntregasProximas.ToString()),
        ("Clientes inactivos", Resumen.ClientesInactivos.ToString()),
        ("Acciones pendientes", Resumen.AccionesPendientes.ToString()),
        ("Campañas completadas", $"{Resumen.TasaCampanas} %")
    ];

    protected override async Task OnInitializedAsync()
    {
        if (LoginState.CurrentUser is null) { Navigation.NavigateTo("/", false, false); return; }
        var r = await ApiService.ObtenerDashboardAsync(LoginState.CurrentUser.UserAcc);
        // A success without an object also leaves an empty summary. The money cards use the "C"
        // format, the current culture's currency.
        if (r.Correcto) Resumen = r.Objeto ?? new();
        else Snackbar.Add(r.Mensaje, Severity.Error);
    }
}
