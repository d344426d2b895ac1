/*
 * Lists the clients that have pending purchases and lets the user open one purchase to edit it.
 * Cargar fills Clientes from the API. Abrir looks up the full record among the client's purchases,
 * shows the Compras ABM in editable mode, saves what the dialog returns and then calls Cargar
 * again.
 */
using Administracion.Services;
using Microsoft.AspNetCore.Components;
using Modelos.Dto;
using MudBlazor;

namespace Administracion.Components.Pages.Compras;

public partial class PedidosGrilla : ComponentBase
{
    [Inject] private IDialogService DialogService { get; set; } = default!;
    [Inject] private ISnackbar Snackbar { get; set; } = default!;
    [Inject] private NavigationManager Navigation { get; set; } = default!;
    [Inject] private LoginState LoginState { get; set; } = default!;
    [Inject] private ApiService ApiService { get; set; } = default!;

    private List<ClientePendienteDto> Clientes = new();

    protected override async Task OnInitializedAsync()
    {
        // Without a session the page goes to / and loads nothing.
        if (LoginState.CurrentUser is null) { Navigation.NavigateTo("/", false, false); return; }
        await Cargar();
    }

    private async Task Cargar()
    {
        var r = await ApiService.ObtenerClientesPendientesAsync(LoginState.CurrentUser!.UserAcc);
        if (r.Correcto) Clientes = r.Objeto ?? [];
        else Snackbar.Add(r.Mensaje, Severity.Error);
    }

    /// <summary>
    /// El pendiente no trae la compra entera (forma de pago, entregado, pagado, notas), así que se
    /// busca entre las compras del cliente y se abre editable para entregarla o marcarla pagada.
    /// </summary>
    private async Task Abrir(ClientePendienteDto cliente, CompraPendienteDto pendiente)
    {
        var compras = await ApiService.ObtenerComprasAsync(LoginState.CurrentUser!.UserAcc, cliente.Id);
        // compra is null both when the returned list lacks this Id and when the call returned no
        // list.
        var compra = compras.Objeto?.FirstOrDefault(c => c.Id == pendiente.Id);
        if (compra is null)
        {
            // A successful call means the Id was simply not found; a failed one shows the API's
            // own message instead.
            Snackbar.Add(compras.Correcto ? "No se encontró la compra." : compras.Mensaje, Severity.Error);
            return;
        }

        // The ABM expects a ClienteDto, so the pending record is converted with FromPendiente.
        var p = new DialogParameters
        {
            ["Cliente"] = ClienteDto.FromPendiente(cliente),
            ["CompraModal"] = compra,
            ["Editable"] = true
        };
        var opciones = new DialogOptions { MaxWidth = MaxWidth.Large, FullWidth = true };
        var d = await DialogService.ShowAsync<ABM>("Pedido", p, opciones);
        var res = await d.Result;
        // Cancel, a dismissed dialog or a result that is not a CompraDto saves nothing.
        if (res is null || res.Canceled || res.Data is not CompraDto editada)
            return;

        var r = await ApiService.GrabarCompraAsync(LoginState.CurrentUser!.UserAcc, editada);
        if (!r.Correcto)
        {
            Snackbar.Add(r.Mensaje, Severity.Error);
            return;
        }

        Snackbar.Add("Pedido guardado.", Severity.Success);
        // Reloads the pending list so it reflects what the API now holds after the save.
        await Cargar();
    }
}
