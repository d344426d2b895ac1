/*
 * A MudBlazor dialog for creating, viewing and editing a client and for managing that client's
 * follow-up notes. On initialization it clones the incoming client twice: one copy is bound to the
 * form, and the other is a snapshot used to undo edits on cancel. Follow-ups are loaded from the
 * API only for an existing client with a logged-in user, and adding, completing or deleting a note
 * reloads the list. Saving makes no API call; it closes the dialog and hands the edited copy back
 * to the caller once validation passes.
 */
using Administracion.Services;
using Microsoft.AspNetCore.Components;
using Microsoft.AspNetCore.Components.Web;
using Microsoft.Maui.Devices;
using Modelos;
using Modelos.Dto;
using MudBlazor;

namespace Administracion.Components.Pages.Clientes;

public partial class ABM : ComponentBase
{
    [CascadingParameter]
    private IMudDialogInstance MudDialog { get; set; } = default!;

    [Parameter]
    public ClienteDto? ClienteModal { get; set; }

    [Parameter]
    public bool Editable { get; set; } = true;

    [Parameter]
    public List<GrupoDto> GruposDisponibles { get; set; } = new();
    [Inject]
    private ApiService ApiService { get; set; } = default!;

    [Inject]
    private LoginState LoginState { get; set; } = default!;

    [Inject]
    private IDialogService DialogService { get; set; } = default!;

    private ClienteDto ClienteEditable { get; set; } = default!;
    private ClienteDto ClienteOriginal { get; set; } = default!;

    public bool Guardando { get; set; }

    private MudForm Formulario { get; set; } = default!;

    private List<SeguimientoClienteDto> Seguimientos { get; set; } = new();

    private SeguimientoClienteRequest NuevoSeguimiento { get; set; } = new();

    /// <summary>
    /// Each selected value becomes a group name when it parses as an id of an available group;
    /// otherwise the raw text is kept. Zero selections show a placeholder, one to three are joined
    /// with " | ", and more show a count. For example, ["2","x"] with group 2 named "VIP" gives
    /// "VIP | x", and five selections give "5 grupos".
    /// </summary>
    private string FormatoGruposSeleccionados(List<string> grupos) =>
    grupos
        .Select(valor =>
        {
            if (!int.TryParse(valor, out var id))
                return valor;
            return GruposDisponibles
                .FirstOrDefault(x => x.Id == id)?.Nombre
                ?? valor;
        })
        .ToList()
        .Count switch
        {
            0 => "Seleccionar grupos",
            <= 3 => string.Join(
                " | ",
                grupos.Select(valor =>
                {
                    if (!int.TryParse(valor, out var id))
                        return valor;
                    return GruposDisponibles
                        .FirstOrDefault(x => x.Id == id)?.Nombre
                        ?? valor;
                })
            ),
            _ => $"{grupos.Count} grupos"
        };

    protected override async Task OnInitializedAsync()
    {
        // The form works on a clone, so the caller's object stays unchanged until Guardar returns
        // the copy; a null parameter starts a blank client.
        ClienteEditable = ClienteModal != null
            ? ClonarCliente(ClienteModal)
            : new ClienteDto();

        // This snapshot is what CancelarEdicion restores.
        ClienteOriginal = ClonarCliente(ClienteEditable);

        // New clients (Id 0) have no follow-ups yet, and the API calls need the logged-in user's
        // account.
        if (ClienteEditable.Id > 0 && LoginState.CurrentUser != null)
        {
            await CargarSeguimientos();
        }
    }

    private async Task CargarSeguimientos()
    {
        // On failure the previous list is kept; a successful null result becomes an empty list.
        var resultado = await ApiService.ObtenerSeguimientosAsync(LoginState.CurrentUser.UserAcc, ClienteEditable.Id);

        if (resultado.Correcto)
            Seguimientos = resultado.Objeto ?? new();
    }

    private async Task AgregarSeguimiento()
    {
        // A blank note stops here before any API call and shows the message.
        if (string.IsNullOrWhiteSpace(NuevoSeguimiento.Nota))
        {
            ErrorMensaje = "La nota de seguimiento es obligatoria";
            return;
        }

        NuevoSeguimiento.IdCliente = ClienteEditable.Id;
        var resultado = await ApiService.AgregarSeguimientoAsync(LoginState.CurrentUser.UserAcc, NuevoSeguimiento);

        if (!resultado.Correcto)
        {
            ErrorMensaje = resultado.Mensaje;
            return;
        }

        // The input is reset only after success, so a rejected note stays in the field for
        // correction.
        NuevoSeguimiento = new();
        await CargarSeguimientos();
    }

    private async Task CompletarSeguimiento(SeguimientoClienteDto seguimiento)
    {
        await ApiService.CompletarSeguimientoAsync(LoginState.CurrentUser.UserAcc, seguimiento.Id);
        await CargarSeguimientos();
    }

    private async Task EliminarSeguimiento(SeguimientoClienteDto seguimiento)
    {
        var confirmado = await DialogService.ShowMessageBox(
            "Eliminar seguimiento",
            "¿Eliminar este seguimiento del historial?",
            yesText: "Eliminar",
            cancelText: "Cancelar"
        );

        // Both a dismissed dialog (null) and Cancelar (false) leave the note untouched.
        if (confirmado != true)
            return;

        var resultado = await ApiService.EliminarSeguimientoAsync(LoginState.CurrentUser.UserAcc, seguimiento.Id);

        if (!resultado.Correcto)
        {
            ErrorMensaje = resultado.Mensaje;
            return;
        }

        ErrorMensaje = string.Empty;
        await CargarSeguimientos();
    }
    /// <summary>
    /// Copies field by field, with a new list for IdsGrupo so that changing the copy's groups
    /// leaves the source unchanged. A blank country code becomes "+54".
    /// </summary>
    private ClienteDto ClonarCliente(ClienteDto c) =>
        new()
        {
            Id = c.Id,
            Nombres = c.Nombres,
            Apellidos = c.Apellidos,
            Telefono = c.Telefono,
            CodigoPais = string.IsNullOrWhiteSpace(c.CodigoPais)? "+54" : c.CodigoPais,
            Email = c.Email,
            Direccion = c.Direccion,
            Localidad = c.Localidad,
            FechaNacimiento = c.FechaNacimiento,
            Observaciones = c.Observaciones,
            CantidadCompras = c.CantidadCompras,
            Alias = c.Alias,
            IdsGrupo = c.IdsGrupo.ToList()
        };

    public string ErrorMensaje { get; set; } = string.Empty;

    private async Task Guardar()
    {
        ErrorMensaje = string.Empty;

        // MudForm field rules run first; ValidarFormulario then checks required fields and sets
        // ErrorMensaje.
        await Formulario.Validate();

        if (!Formulario.IsValid || !ValidarFormulario())
            return;

        Guardando = true;
        // The edited copy is the dialog result; the caller decides what to do with it.
        MudDialog.Close(DialogResult.Ok(ClienteEditable));

        Guardando = false;
    }

    /// <summary>
    /// Stops at the first missing field, checking name, surname, phone and birth date in that
    /// order, so only one message shows at a time.
    /// </summary>
    private bool ValidarFormulario()
    {
        if (string.IsNullOrWhiteSpace(ClienteEditable.Nombres))
            return Error("El nombre es obligatorio");

        if (string.IsNullOrWhiteSpace(ClienteEditable.Apellidos))
            return Error("El apellido es obligatorio");

        if (string.IsNullOrWhiteSpace(ClienteEditable.Telefono))
            return Error("El teléfono es obligatorio");

        if (!ClienteEditable.FechaNacimiento.HasValue)
            return Error("Debe seleccionar fecha de nacimiento");

        return true;
    }

    /// <summary>
    /// Lets each validation check set the message and return false in one expression.
    /// </summary>
    private bool Error(string mensaje)
    {
        ErrorMensaje = mensaje;
        return false;
    }

    /// <summary>
    /// An empty email is accepted; otherwise only an "@" is required. Returns null when valid, or
    /// the message to display.
    /// </summary>
    private string? ValidarEmail(string email)
    {
        if (string.IsNullOrWhiteSpace(email))
            return null;

        if (!email.Contains("@"))
            return "Email inválido";

        return null;
    }

    private void ActivarEdicion()
    {
        Editable = true;
    }

    private void CancelarEdicion()
    {
        // Restores from a fresh clone so that later edits cannot alter the snapshot itself.
        ClienteEditable = ClonarCliente(ClienteOriginal);
        ErrorMensaje = string.Empty;
        Editable = false;
    }
}
