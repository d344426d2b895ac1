using Administracion.Services;
using Microsoft.AspNetCore.Components;
using MudBlazor;
using PELDARA.Seguridad;

namespace Administracion.Components.Pages.Usuarios;

/// <summary>
/// Diálogo de cambio de contraseña. Forzado: lo abre MainLayout mientras el usuario tiene
/// DebeCambiarPass, y cancelarlo cierra la sesión.
/// </summary>
public partial class CambioClave
{
    [CascadingParameter] private IMudDialogInstance MudDialog { get; set; } = default!;
    [Parameter] public bool Forzado { get; set; }
    [Inject] private ApiService ApiService { get; set; } = default!;
    [Inject] private LoginState LoginState { get; set; } = default!;

    private string? ClaveActual { get; set; }
    private string? NuevaClave { get; set; }
    private string? RepetirClave { get; set; }
    private string? Error { get; set; }
    private bool Guardando { get; set; }

    private void Cancelar() => MudDialog.Cancel();

    private async Task Guardar()
    {
        try
        {
            Guardando = true;
            Error = null;
            if (string.IsNullOrEmpty(ClaveActual))
            {
                Error = "Ingresá la contraseña actual.";
                return;
            }
            if (NuevaClave != RepetirClave)
            {
                Error = "Las contraseñas nuevas no coinciden.";
                return;
            }
            // La política lanza una excepción con el mensaje de la primera regla que no se cumple.
            PasswordPolicy.Validate(NuevaClave!);

            var r = await ApiService.CambiarClaveAsync(LoginState.CurrentUser!.UserAcc, ClaveActual, NuevaClave!);
            if (!r.Correcto)
            {
                Error = r.Mensaje;
                return;
            }
            // MainLayout vuelve a abrir este diálogo en cada render mientras DebeCambiarPass siga en true.
            LoginState.CurrentUser.DebeCambiarPass = false;
            LoginState.Actualizar();
            MudDialog.Close(DialogResult.Ok(true));
        }
        catch (Exception e)
        {
            Error = e.Message;
        }
        finally
        {
            Guardando = false;
        }
    }
}
