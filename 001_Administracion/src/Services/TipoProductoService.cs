using Microsoft.Extensions.DependencyInjection;
using Modelos.Dto;

namespace Administracion.Services;

/// <summary>
/// Tipos de producto del usuario, cargados una vez desde la API. Se llama desde Task.Run, así
/// que la carga va bajo un semáforo y TiposProductos entrega una copia que no cambia.
/// </summary>
public class TipoProductoService
{
    private readonly IServiceScopeFactory _scopes;
    private readonly SemaphoreSlim _bloqueo = new(1, 1);
    // Usuario para el que se cargaron los tipos; null obliga a cargarlos de nuevo.
    private Guid? _cargadoPara;
    private TipoProductoDto[] _tipos = [];

    public IEnumerable<TipoProductoDto> TiposProductos => _tipos;

    public TipoProductoService(IServiceScopeFactory scopes) => _scopes = scopes;

    /// <summary>
    /// Carga los tipos si todavía no están cargados para este usuario. Si la API los rechaza,
    /// lanza una excepción con su mensaje.
    /// </summary>
    public async Task EnsureLoadedAsync(Guid userAcc)
    {
        await _bloqueo.WaitAsync();
        try
        {
            if (_cargadoPara == userAcc) return;
            // ApiService es scoped: este singleton usa uno propio, de un scope que dura la llamada.
            using var scope = _scopes.CreateScope();
            var r = await scope.ServiceProvider.GetRequiredService<ApiService>().ObtenerTiposProductoAsync(userAcc);
            if (!r.Correcto) throw new Exception(r.Mensaje);
            _tipos = (r.Objeto ?? []).ToArray();
            _cargadoPara = userAcc;
        }
        finally
        {
            _bloqueo.Release();
        }
    }

    /// <summary>
    /// Marca los tipos como viejos (por ejemplo, después de grabar uno); el próximo
    /// EnsureLoadedAsync los vuelve a pedir.
    /// </summary>
    public void Invalidar() => _cargadoPara = null;
}
