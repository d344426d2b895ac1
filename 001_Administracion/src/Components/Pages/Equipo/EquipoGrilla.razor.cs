using Administracion.Services;
using Microsoft.AspNetCore.Components;
using Modelos.Dto;
using MudBlazor;

namespace Administracion.Components.Pages.Equipo;

public partial class EquipoGrilla : ComponentBase
{
    [Inject] private IDialogService DialogService { get; set; } = default!;
    [Inject] private ISnackbar Snackbar { get; set; } = default!;
    [Inject] private NavigationManager Navigation { get; set; } = default!;
    [Inject] private LoginState LoginState { get; set; } = default!;
    [Inject] private ApiService ApiService { get; set; } = default!;

    private List<EquipoDto> Miembros = new();
    private List<GrupoDto> Grupos = new();
    private List<EstadoEquipoDto> Estados = new();

    protected override async Task OnInitializedAsync()
    {
        if (LoginState.CurrentUser is null) { Navigation.NavigateTo("/", false, false); return; }
        // Grupos y estados son los que el diálogo ofrece para elegir.
        var g = await ApiService.ObtenerGruposAsync(LoginState.CurrentUser.UserAcc);
        // Una sesión rechazada ya cerró la sesión (SesionExpirada): no se sigue pidiendo con ella.
        if (!g.Correcto) { Snackbar.Add(g.Mensaje, Severity.Error); return; }
        Grupos = (g.Objeto ?? []).Where(x => x.Tipo == "Equipo").ToList();
        var e = await ApiService.ObtenerEstadosEquipoAsync(LoginState.CurrentUser.UserAcc);
        if (!e.Correcto) { Snackbar.Add(e.Mensaje, Severity.Error); return; }
        Estados = e.Objeto ?? [];
        await Cargar();
    }

    private async Task Cargar()
    {
        var r = await ApiService.ObtenerEquipoAsync(LoginState.CurrentUser!.UserAcc);
        if (r.Correcto) Miembros = r.Objeto ?? [];
        else Snackbar.Add(r.Mensaje, Severity.Error);
    }

    /// <summary>
    /// Graba lo que devuelve el diálogo. Los seguimientos que se anotaron mientras el integrante
    /// era nuevo viajan en SeguimientosIniciales y la API los graba después del integrante, con su Id.
    /// </summary>
    private async Task Abrir(EquipoDto miembro)
    {
        var p = new DialogParameters
        {
            ["MiembroModal"] = miembro,
            ["GruposDisponibles"] = Grupos,
            ["EstadosDisponibles"] = Estados
        };
        var opciones = new DialogOptions { CloseButton = true, MaxWidth = MaxWidth.Medium, FullWidth = true };
        var d = await DialogService.ShowAsync<ABM>(miembro.Id == 0 ? "Nuevo integrante" : "Editar integrante", p, opciones);
        var res = await d.Result;
        if (res is null || res.Canceled || res.Data is not EquipoDto editado)
            return;

        var r = await ApiService.GrabarMiembroEquipoAsync(LoginState.CurrentUser!.UserAcc, editado);
        if (!r.Correcto)
        {
            Snackbar.Add(r.Mensaje, Severity.Error);
            return;
        }

        Snackbar.Add("Integrante guardado.", Severity.Success);
        await Cargar();
    }
}
