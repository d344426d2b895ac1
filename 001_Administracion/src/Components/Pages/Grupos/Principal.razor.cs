/*
 * Manages the signed-in user's groups: it loads them through the API, keeps one group in an edit
 * buffer that a row can fill and that is saved or reset, and deletes a group after a confirmation
 * dialog. A successful save or delete reloads the whole list, and API failures show the returned
 * message.
 */
using Administracion.Services;
using Administracion.Components.Pages.Utilidades;
using Microsoft.AspNetCore.Components;
using Microsoft.AspNetCore.Components.Web;
using Microsoft.Maui.Devices;
using MudBlazor;
using Modelos;
using Modelos.Dto;

namespace Administracion.Components.Pages.Grupos;

public partial class Principal : ComponentBase
{
    [Inject] private IDialogService DialogService { get; set; } = default!;
    [Inject] private ISnackbar Snackbar { get; set; } = default!;
    [Inject] private NavigationManager Navigation { get; set; } = default!;
    [Inject] private LoginState LoginState { get; set; } = default!;
    [Inject] private ApiService ApiService { get; set; } = default!;

    private List<GrupoDto> Grupos = new();
    private GrupoDto GrupoEdicion = new();

    protected override async Task OnInitializedAsync()
    {
        // Without a signed-in user the page redirects and skips loading, so later uses of
        // CurrentUser! rely on this guard having run.
        if (LoginState.CurrentUser is null) { Navigation.NavigateTo("/", false, false); return; }
        await Cargar();
    }

    private async Task Cargar()
    {
        var r = await ApiService.ObtenerGruposAsync(LoginState.CurrentUser!.UserAcc);
        // A null payload becomes an empty list; on failure the previous list stays.
        if (r.Correcto) Grupos = r.Objeto ?? [];
        else Snackbar.Add(r.Mensaje, Severity.Error);
    }

    private async Task Guardar()
    {
        if (string.IsNullOrWhiteSpace(GrupoEdicion.Nombre))
        {
            Snackbar.Add("El nombre es obligatorio.", Severity.Warning);
            return;
        }

        var r = await ApiService.GrabarGrupoAsync(LoginState.CurrentUser!.UserAcc, GrupoEdicion);
        if (!r.Correcto)
        {
            Snackbar.Add(r.Mensaje, Severity.Error);
            return;
        }

        Snackbar.Add("Grupo guardado.", Severity.Success);
        // The buffer is replaced with a blank group before reloading, so the form starts empty
        // again.
        GrupoEdicion = new GrupoDto();
        await Cargar();
    }

    private void Editar(GrupoDto g)
    {
        // A copy is made so that editing in the form does not change the row in Grupos until a
        // save succeeds and the list reloads.
        GrupoEdicion = new GrupoDto
        {
            Id = g.Id,
            Nombre = g.Nombre,
            Tipo = g.Tipo
        };
    }

    private void Cancelar()
    {
        GrupoEdicion = new GrupoDto();
    }

    private async Task Eliminar(GrupoDto g)
    {
        var p = new DialogParameters { ["Message"] = $"¿Desea eliminar el grupo {g.Nombre}?" };
        var d = await DialogService.ShowAsync<Confirmacion>("Confirmación", p);
        var res = await d.Result;

        // Deletion continues only when the dialog returns Data equal to true; a cancel, a null
        // result or any other data stops here.
        if (res is { Canceled: true } || res?.Data is not true)
            return;

        var r = await ApiService.EliminarGrupoAsync(LoginState.CurrentUser!.UserAcc, g.Id);
        if (!r.Correcto)
        {
            Snackbar.Add(r.Mensaje, Severity.Error);
            return;
        }

        Snackbar.Add("Grupo eliminado.", Severity.Success);
        await Cargar();
    }
}
