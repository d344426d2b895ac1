/*
 * Lists products and opens the product ABM to add or edit one. Cargar fills Productos from the
 * API. Abrir passes the row to the dialog, saves the ProductoDto it returns, invalidates
 * ProductoService's shared list and reloads the grid.
 */
using Administracion.Services;
using Microsoft.AspNetCore.Components;
using Modelos.Dto;
using MudBlazor;

namespace Administracion.Components.Pages.Productos;

public partial class ProductosGrilla : ComponentBase
{
    [Inject] private IDialogService DialogService { get; set; } = default!;
    [Inject] private ISnackbar Snackbar { get; set; } = default!;
    [Inject] private NavigationManager Navigation { get; set; } = default!;
    [Inject] private LoginState LoginState { get; set; } = default!;
    [Inject] private ApiService ApiService { get; set; } = default!;
    /// <summary>
    /// Holds the product list the dialogs share; Abrir invalidates it only after a successful save.
    /// </summary>
    [Inject] private ProductoService ProductoService { get; set; } = default!;

    private List<ProductoDto> Productos = new();

    protected override async Task OnInitializedAsync()
    {
        // Without a session the page goes to / and loads nothing.
        if (LoginState.CurrentUser is null) { Navigation.NavigateTo("/", false, false); return; }
        await Cargar();
    }

    private async Task Cargar()
    {
        var r = await ApiService.ObtenerProductosAsync(LoginState.CurrentUser!.UserAcc);
        if (r.Correcto) Productos = r.Objeto ?? [];
        else Snackbar.Add(r.Mensaje, Severity.Error);
    }

    /// <summary>
    /// El diálogo trabaja sobre una copia y devuelve el producto con su tipo; recién entonces se
    /// graba. Un Id 0 da de alta.
    /// </summary>
    private async Task Abrir(ProductoDto producto)
    {
        // The row object itself is passed here; making the copy is left to the dialog.
        var p = new DialogParameters { ["ProductoModal"] = producto };
        var opciones = new DialogOptions { CloseButton = true, MaxWidth = MaxWidth.Small, FullWidth = true };
        var d = await DialogService.ShowAsync<ABM>(producto.Id == 0 ? "Nuevo producto" : "Editar producto", p, opciones);
        var res = await d.Result;
        // Cancel or a result that is not a ProductoDto leaves both the API and the shared list
        // untouched.
        if (res is null || res.Canceled || res.Data is not ProductoDto editado)
            return;

        // ApiService reshapes the DTO into a ProductoRequest with a nested product type before
        // sending it.
        var r = await ApiService.GrabarProductoAsync(LoginState.CurrentUser!.UserAcc, editado);
        if (!r.Correcto)
        {
            Snackbar.Add(r.Mensaje, Severity.Error);
            return;
        }

        // La lista compartida que usan los diálogos se vuelve a pedir la próxima vez.
        ProductoService.Invalidar();
        Snackbar.Add("Producto guardado.", Severity.Success);
        await Cargar();
    }
}
