/*
 * Lists product types and opens the type ABM on a copy of the row. Cargar fills Tipos from the
 * API. Abrir saves what the dialog returns, invalidates TipoProductoService's shared list and
 * reloads the grid.
 */
using Administracion.Services;
using Microsoft.AspNetCore.Components;
using Modelos.Dto;
using MudBlazor;

namespace Administracion.Components.Pages.TipoProductos;

public partial class TipoProductosGrilla : ComponentBase
{
    [Inject] private IDialogService DialogService { get; set; } = default!;
    [Inject] private ISnackbar Snackbar { get; set; } = default!;
    [Inject] private NavigationManager Navigation { get; set; } = default!;
    [Inject] private LoginState LoginState { get; set; } = default!;
    [Inject] private ApiService ApiService { get; set; } = default!;
    /// <summary>
    /// Holds the list of types the dialogs share; it is cleared only after a successful save.
    /// </summary>
    [Inject] private TipoProductoService TipoProductoService { get; set; } = default!;

    private List<TipoProductoDto> Tipos = new();

    protected override async Task OnInitializedAsync()
    {
        // Without a session the page goes to / and loads nothing.
        if (LoginState.CurrentUser is null) { Navigation.NavigateTo("/", false, false); return; }
        await Cargar();
    }

    private async Task Cargar()
    {
        var r = await ApiService.ObtenerTiposProductoAsync(LoginState.CurrentUser!.UserAcc);
        if (r.Correcto) Tipos = r.Objeto ?? [];
        else Snackbar.Add(r.Mensaje, Severity.Error);
    }

    /// <summary>
    /// El diálogo edita en el lugar el objeto que recibe, así que se le pasa una copia: cerrar sin
    /// guardar deja la fila como estaba.
    /// </summary>
    private async Task Abrir(TipoProductoDto tipo)
    {
        // Only Id, Nombre and Activo are copied, so a property added to TipoProductoDto would
        // reach the dialog with its default value.
        var copia = new TipoProductoDto { Id = tipo.Id, Nombre = tipo.Nombre, Activo = tipo.Activo };
        var p = new DialogParameters { ["TipoProductoModal"] = copia };
        var opciones = new DialogOptions { CloseButton = true, MaxWidth = MaxWidth.Small, FullWidth = true };
        // An Id of 0 selects the "new" title; GrabarTipoProductoAsync sends that same Id to the
        // API.
        var d = await DialogService.ShowAsync<ABM>(tipo.Id == 0 ? "Nuevo tipo de producto" : "Editar tipo de producto", p, opciones);
        var res = await d.Result;
        if (res is null || res.Canceled || res.Data is not TipoProductoDto editado)
            return;

        // A failed save shows the API's message and keeps both the shared list and the grid as
        // they were.
        var r = await ApiService.GrabarTipoProductoAsync(LoginState.CurrentUser!.UserAcc, editado);
        if (!r.Correcto)
        {
            Snackbar.Add(r.Mensaje, Severity.Error);
            return;
        }

        // La lista compartida que usan los diálogos se vuelve a pedir la próxima vez.
        TipoProductoService.Invalidar();
        Snackbar.Add("Tipo de producto guardado.", Severity.Success);
        await Cargar();
    }
}
