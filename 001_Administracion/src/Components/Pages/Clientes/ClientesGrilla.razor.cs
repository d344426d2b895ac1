using Administracion.Components.Pages.Mensajeria;
using Administracion.Components.Pages.Utilidades;
using Administracion.Services;
using Microsoft.AspNetCore.Components;
using Modelos.Dto;
using Modelos.Utilidades;
using MudBlazor;

namespace Administracion.Components.Pages.Clientes;

public partial class ClientesGrilla : ComponentBase
{
    [Inject] private IDialogService DialogService { get; set; } = default!;
    [Inject] private ISnackbar Snackbar { get; set; } = default!;
    [Inject] private NavigationManager Navigation { get; set; } = default!;
    [Inject] private LoginState LoginState { get; set; } = default!;
    [Inject] private ApiService ApiService { get; set; } = default!;
    [Inject] private WhatsAppPreferencesService WhatsAppPreferences { get; set; } = default!;

    /// <summary>
    /// "Nuevo" de la barra inferior de Android llega como /ClientesGrilla?nuevo=true.
    /// </summary>
    [SupplyParameterFromQuery(Name = "nuevo")] public bool Nuevo { get; set; }

    private List<ClienteDto> Clientes = new();
    private List<GrupoDto> Grupos = new();
    private string Busqueda = string.Empty;
    private ClienteDto? ClienteCompras;
    private List<CompraDto> Compras = new();

    /// <summary>
    /// Hora del último chat abierto: la advertencia de AperturaRapidaWhatsAppDialog corresponde
    /// cuando todavía no pasó un minuto.
    /// </summary>
    private static DateTime? UltimaAperturaWhatsApp;

    private IEnumerable<ClienteDto> Filtrados => string.IsNullOrWhiteSpace(Busqueda)
        ? Clientes
        : Clientes.Where(c => new[] { c.Nombres, c.Apellidos, c.Alias, c.Telefono, c.Email }
            .Any(x => x?.Contains(Busqueda.Trim(), StringComparison.OrdinalIgnoreCase) == true));

    protected override async Task OnInitializedAsync()
    {
        if (LoginState.CurrentUser is null) { Navigation.NavigateTo("/", false, false); return; }
        var g = await ApiService.ObtenerGruposAsync(LoginState.CurrentUser.UserAcc);
        // Una sesión rechazada ya cerró la sesión (SesionExpirada): no se sigue pidiendo con ella.
        if (!g.Correcto) { Snackbar.Add(g.Mensaje, Severity.Error); return; }
        Grupos = (g.Objeto ?? []).Where(x => x.Tipo == "Clientes").ToList();
        await Cargar();
    }

    protected override async Task OnParametersSetAsync()
    {
        if (!Nuevo || LoginState.CurrentUser is null) return;
        // Se quita el parámetro para que la misma dirección pueda volver a pedir un alta.
        Navigation.NavigateTo("/ClientesGrilla", false, true);
        await Abrir(null);
    }

    private async Task Cargar()
    {
        var r = await ApiService.ObtenerClientesAsync(LoginState.CurrentUser!.UserAcc);
        if (r.Correcto) Clientes = r.Objeto ?? [];
        else Snackbar.Add(r.Mensaje, Severity.Error);
    }

    /// <summary>
    /// Alta (null) o edición: el diálogo devuelve el cliente y aquí se graba.
    /// </summary>
    private async Task Abrir(ClienteDto? cliente)
    {
        var p = new DialogParameters { ["ClienteModal"] = cliente, ["GruposDisponibles"] = Grupos };
        var opciones = new DialogOptions { MaxWidth = MaxWidth.Medium, FullWidth = true };
        var d = await DialogService.ShowAsync<ABM>(cliente is null ? "Nuevo cliente" : "Editar cliente", p, opciones);
        var res = await d.Result;
        if (res is null || res.Canceled || res.Data is not ClienteDto editado)
            return;

        var r = await ApiService.GrabarClienteAsync(LoginState.CurrentUser!.UserAcc, editado);
        if (!r.Correcto)
        {
            Snackbar.Add(r.Mensaje, Severity.Error);
            return;
        }

        Snackbar.Add("Cliente guardado.", Severity.Success);
        await Cargar();
    }

    private async Task VerCompras(ClienteDto cliente)
    {
        ClienteCompras = cliente;
        await CargarCompras();
    }

    private async Task CargarCompras()
    {
        var r = await ApiService.ObtenerComprasAsync(LoginState.CurrentUser!.UserAcc, ClienteCompras!.Id);
        if (r.Correcto) Compras = r.Objeto ?? [];
        else Snackbar.Add(r.Mensaje, Severity.Error);
    }

    /// <summary>
    /// Una compra nueva se abre editable; una existente, para ver, con su botón Editar.
    /// </summary>
    private async Task AbrirCompra(CompraDto compra)
    {
        var p = new DialogParameters { ["Cliente"] = ClienteCompras, ["CompraModal"] = compra, ["Editable"] = compra.Id == 0 };
        var opciones = new DialogOptions { MaxWidth = MaxWidth.Large, FullWidth = true };
        var d = await DialogService.ShowAsync<Pages.Compras.ABM>(compra.Id == 0 ? "Nueva compra" : "Compra", p, opciones);
        var res = await d.Result;
        if (res is null || res.Canceled || res.Data is not CompraDto editada)
            return;

        var r = await ApiService.GrabarCompraAsync(LoginState.CurrentUser!.UserAcc, editada);
        if (!r.Correcto)
        {
            Snackbar.Add(r.Mensaje, Severity.Error);
            return;
        }

        Snackbar.Add("Compra guardada.", Severity.Success);
        await CargarCompras();
        await Cargar();
    }

    /// <summary>
    /// Abre el chat con el número normalizado. Si el anterior se abrió hace menos de un minuto,
    /// advierte antes, salvo que el usuario haya pedido no volver a verlo.
    /// </summary>
    private async Task AbrirWhatsApp(ClienteDto cliente)
    {
        if (!ContactoValidator.WhatsAppValido(cliente))
        {
            Snackbar.Add("El número de WhatsApp no es válido.", Severity.Warning);
            return;
        }

        if (!WhatsAppPreferences.OmitirAdvertenciaWhatsApp && UltimaAperturaWhatsApp > DateTime.Now.AddMinutes(-1))
        {
            var d = await DialogService.ShowAsync<AperturaRapidaWhatsAppDialog>("Apertura rápida");
            var res = await d.Result;
            if (res is null || res.Canceled)
                return;
            if (res.Data is true) WhatsAppPreferences.OmitirAdvertenciaWhatsApp = true;
        }

        UltimaAperturaWhatsApp = DateTime.Now;
        // Fuera de la app: el BlazorWebView la abre en el sistema (WhatsApp).
        Navigation.NavigateTo($"https://wa.me/{ContactoValidator.NormalizarWhatsApp(cliente)}");
    }

    /// <summary>
    /// En Android la fila abre el menú de acciones; cada acción corre con el menú ya cerrado.
    /// </summary>
    private async Task Acciones(ClienteDto cliente)
    {
        Func<Task> EnPagina(Func<Task> accion) => async () => { await accion(); StateHasChanged(); };
        var p = new DialogParameters
        {
            ["Titulo"] = $"{cliente.Nombres} {cliente.Apellidos}",
            ["Acciones"] = new List<MobileAction>
            {
                new("Editar", Icons.Material.Filled.Edit, EnPagina(() => Abrir(cliente))),
                new("Compras", Icons.Material.Filled.ShoppingBag, EnPagina(() => VerCompras(cliente))),
                new("WhatsApp", Icons.Custom.Brands.WhatsApp, EnPagina(() => AbrirWhatsApp(cliente)))
            }
        };
        // El diálogo muestra el título en su contenido.
        await DialogService.ShowAsync<MobileActionsDialog>(string.Empty, p, new DialogOptions { NoHeader = true, FullWidth = true });
    }
}
