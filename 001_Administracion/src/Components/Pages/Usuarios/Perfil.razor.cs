/*
 * Backs a profile page where the signed-in user edits their name and mail. On init it takes the
 * user from LoginState and copies it into Modelo, the editable copy, which HayCambios compares
 * against Usuario. Saving sends the changes through ApiService, writes them into LoginState's
 * user, calls Actualizar and shows the outcome as a message.
 */
using Microsoft.AspNetCore.Components;
using Modelos;
using Modelos.Dto;
using MudBlazor;
using System.Net.Http.Json;
using Administracion.Services;

namespace Administracion.Components.Pages.Usuarios;

public partial class Perfil
{
    [Inject] 
    private LoginState LoginState { get; set; }
    
    [Inject] 
    private ApiService ApiService { get; set; }

    [Inject] 
    private NavigationManager Navigation { get; set; }
    
    [Parameter] 
    public LoginResponse Usuario { get; set; }
    
    [Inject]
    private IDialogService DialogService { get; set; }

    private LoginResponse Modelo { get; set; }

    private string Mensaje { get; set; }
    private Severity TipoMensaje { get; set; } = Severity.Success;

    /// <summary>
    /// Only name and mail count as changes. Usuario is the same object as LoginState.CurrentUser,
    /// so the writes after a save make this false again.
    /// </summary>
    private bool HayCambios =>
        Modelo.Nombre != Usuario.Nombre ||
        Modelo.Mail != Usuario.Mail;

    protected override async Task OnInitializedAsync()
    {
        if (LoginState?.CurrentUser == null)
        {
            Navigation.NavigateTo("/", false);
            // Empty objects keep HayCambios from reading null while the redirect happens.
            Usuario ??= new LoginResponse();
            Modelo = new LoginResponse();
            return;
        }

        Usuario = LoginState.CurrentUser;
        
        // A separate object, so edits stay apart from Usuario until saved.
        Modelo = new LoginResponse
        {
            Nombre = Usuario.Nombre,
            Mail = Usuario.Mail,
            NombreCompleto = Usuario.NombreCompleto,
            MailVerificado = Usuario.MailVerificado
        };
    }

    private async Task Volver()
    {
        Navigation.NavigateTo("/", false);
    }

    private async Task GuardarCambios()
    {
        try
        {
            Mensaje = null;
            ResultadoDto resultado = await ApiService.CambiarDatosAsync(LoginState.CurrentUser.UserAcc, Modelo.Nombre, Modelo.Mail);
            if (!resultado.Correcto)
            {
                // A failed result is thrown so its message reaches the same error path as a thrown
                // API exception.
                throw new Exception(resultado.Mensaje);
            }
            // Local state changes only after the server accepted the update.
            LoginState.CurrentUser.Nombre = Modelo.Nombre;
            LoginState.CurrentUser.Mail = Modelo.Mail;
            LoginState.Actualizar();
            Mensaje = "Se envió un mail para confirmar el correo.";
            TipoMensaje = Severity.Info;
        }
        catch (Exception e)
        {
            Mensaje = e.Message;
            TipoMensaje = Severity.Error;
        }
    }

    private async Task AbrirCambioClave()
    {
        DialogService.ShowAsync<CambioClave>("Cambiar clave");
    }
}
