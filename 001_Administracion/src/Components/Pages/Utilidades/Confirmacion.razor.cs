using Microsoft.AspNetCore.Components;
using MudBlazor;

namespace Administracion.Components.Pages.Utilidades;

/// <summary>
/// Pregunta de sí o no. Aceptar devuelve Ok(true); quien la abre solo sigue con Data true.
/// </summary>
public partial class Confirmacion
{
    [CascadingParameter] private IMudDialogInstance MudDialog { get; set; } = default!;
    [Parameter] public string Message { get; set; } = string.Empty;

    private void Cancelar() => MudDialog.Cancel();

    private void Aceptar() => MudDialog.Close(DialogResult.Ok(true));
}
