using Microsoft.AspNetCore.Components;

namespace Administracion.Components.Utilidades;

public partial class SpinnerProgreso
{
    /// <summary>
    /// Lo que hace el botón Cancelar; MainLayout lo reenvía a MainLayout.OnCancelarExterno.
    /// </summary>
    [Parameter] public EventCallback OnCancelar { get; set; }

    private bool Visible { get; set; }
    private string? Texto { get; set; }

    public void Mostrar(string? texto = null)
    {
        Texto = texto;
        Visible = true;
        _ = InvokeAsync(StateHasChanged);
    }

    public void Ocultar()
    {
        Visible = false;
        _ = InvokeAsync(StateHasChanged);
    }

    /// <summary>
    /// El trabajo se da por cancelado: se avisa y el spinner se oculta.
    /// </summary>
    private async Task Cancelar()
    {
        await OnCancelar.InvokeAsync();
        Ocultar();
    }
}
