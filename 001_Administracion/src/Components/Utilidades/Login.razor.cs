using Administracion.Components.Pages.Usuarios;
using Administracion.Services;
using Microsoft.AspNetCore.Components;
using Microsoft.Maui.Devices;
using Modelos;
using MudBlazor;

namespace Administracion.Components.Utilidades;

/// <summary>
/// Diálogo de inicio de sesión que MainLayout abre al cerrarse la sesión. Se cierra solo cuando
/// la API acepta el usuario; si no, muestra el mensaje de la API y queda abierto.
/// </summary>
public partial class Login
{
    [CascadingParameter] private IMudDialogInstance MudDialog { get; set; } = default!;
    [Inject] private ApiService ApiService { get; set; } = default!;
    [Inject] private LoginState LoginState { get; set; } = default!;
    [Inject] private LoginPreferencesService LoginPreferences { get; set; } = default!;
    [Inject] private IDialogService DialogService { get; set; } = default!;

    private string? Usuario { get; set; }
    private string? Clave { get; set; }
    private bool Recordarme { get; set; }
    private string? Error { get; set; }
    private bool Cargando { get; set; }

    private async Task Ingresar()
    {
        if (Cargando) return;
        try
        {
            Cargando = true;
            Error = null;
            var r = await ApiService.LoginAsync(new LoginRequest
            {
                Usuario = Usuario,
                Password = Clave,
                Plataforma = DeviceInfo.Platform == DevicePlatform.Android ? "Android" : "Windows"
            });
            if (!r.Correcto || r.Objeto == null)
            {
                Error = r.Mensaje;
                return;
            }
            // La sesión se guarda antes de entrar, con el token tal como lo mandó la API.
            if (Recordarme) LoginPreferences.Recordar(r.Objeto);
            LoginState.Login(r.Objeto);
            MudDialog.Close(DialogResult.Ok(true));
        }
        catch (Exception e)
        {
            Error = e.Message;
        }
        finally
        {
            Cargando = false;
        }
    }

    private async Task AbrirRecuperarClave()
    {
        await DialogService.ShowAsync<RecuperarClave>("Recuperar contraseña");
    }
}
