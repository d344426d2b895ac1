using Microsoft.AspNetCore.Components;
using MudBlazor;

namespace Administracion.Components.Pages.Utilidades;

/// <summary>
/// Muestra un error con su título; quien lo abre no espera resultado.
/// </summary>
public partial class Error
{
    [CascadingParameter] private IMudDialogInstance MudDialog { get; set; } = default!;
    [Parameter] public string Title { get; set; } = string.Empty;
    [Parameter] public string Message { get; set; } = string.Empty;

    private void Cerrar() => MudDialog.Close();
}
