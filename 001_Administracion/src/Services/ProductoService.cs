using Microsoft.Extensions.DependencyInjection;
using Modelos.Dto;

namespace Administracion.Services;

/// <summary>
/// Catálogo de productos del usuario, cargado una vez desde la API y compartido por las pantallas.
/// La lista es siempre la misma instancia: una recarga la vacía y la vuelve a llenar, así quien
/// la tomó por referencia ve los datos nuevos.
/// </summary>
public class ProductoService
{
    private readonly IServiceScopeFactory _scopes;
    private readonly SemaphoreSlim _bloqueo = new(1, 1);
    // Usuario para el que se cargó la lista; null obliga a cargarla de nuevo.
    private Guid? _cargadoPara;

    public List<ProductoDto> Productos { get; } = new();

    public ProductoService(IServiceScopeFactory scopes) => _scopes = scopes;

    /// <summary>
    /// Carga la lista si todavía no está cargada para este usuario. Si la API la rechaza, lanza
    /// una excepción con su mensaje y la lista queda como estaba.
    /// </summary>
    public async Task EnsureLoadedAsync(Guid userAcc)
    {
        await _bloqueo.WaitAsync();
        try
        {
            if (_cargadoPara == userAcc) return;
            // ApiService es scoped: este singleton usa uno propio, de un scope que dura la llamada.
            using var scope = _scopes.CreateScope();
            var r = await scope.ServiceProvider.GetRequiredService<ApiService>().ObtenerProductosAsync(userAcc);
            if (!r.Correcto) throw new Exception(r.Mensaje);
            Productos.Clear();
            Productos.AddRange(r.Objeto ?? []);
            _cargadoPara = userAcc;
        }
        finally
        {
            _bloqueo.Release();
        }
    }

    /// <summary>
    /// Marca la lista como vieja (por ejemplo, después de grabar un producto); el próximo
    /// EnsureLoadedAsync la vuelve a pedir.
    /// </summary>
    public void Invalidar() => _cargadoPara = null;
}
