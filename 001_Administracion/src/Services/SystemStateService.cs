using Microsoft.Extensions.DependencyInjection;
using Modelos.Dto;

namespace Administracion.Services;

/// <summary>
/// Avisos del sistema que informa la API al arrancar (EstadoSistemaDto.Mensajes).
/// </summary>
public class SystemStateService
{
    private readonly IServiceScopeFactory _scopes;

    private List<MensajeSistemaDto> _mensajes = [];

    /// <summary>
    /// Avisa que se cargó un estado nuevo (el menú muestra u oculta las notificaciones).
    /// </summary>
    public event Action? OnChange;

    public SystemStateService(IServiceScopeFactory scopes) => _scopes = scopes;

    public async Task CargarAsync()
    {
        // ApiService es scoped: este singleton usa uno propio, de un scope que dura la llamada.
        using var scope = _scopes.CreateScope();
        var r = await scope.ServiceProvider.GetRequiredService<ApiService>().ObtenerEstadoSistemaAsync();
        // Sin respuesta válida no hay avisos que mostrar.
        _mensajes = r.Correcto ? r.Objeto?.Mensajes ?? [] : [];
        OnChange?.Invoke();
    }

    public List<MensajeSistemaDto> ObtenerMensajes() => _mensajes;
}
