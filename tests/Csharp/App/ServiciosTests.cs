/*
 * Exercises the client app's services as its real startup builds them, pointed at the API whose
 * address comes from API_URL. AppPrueba.Servicios installs one preferences folder for the whole
 * run and builds a fresh container on each call, so two calls act like two launches of the app
 * that share stored preferences. Ingresar logs in through ApiService and pushes the user into
 * LoginState; the catalog tests need it before they call the API. Every test here reads or writes
 * that one folder, so the Preferencias collection runs them in series.
 */
using Administracion;
using Administracion.Services;
using Microsoft.Extensions.DependencyInjection;
using Modelos;
using Modelos.Dto;
using Xunit;

namespace Tests.App;

/// <summary>
/// La app tal como la arma MauiProgram, apuntada a la API stand-in de run.sh (API_URL).
/// </summary>
internal static class AppPrueba
{
    /// <summary>
    /// Trailing slashes are trimmed and exactly one is appended, so the value gets the same base
    /// whether or not it ends in a slash.
    /// </summary>
    public static string ApiUrl => (Environment.GetEnvironmentVariable("API_URL") ?? "http://127.0.0.1:5090").TrimEnd('/') + "/";

    // Una carpeta de preferencias por corrida: cada Servicios() es un arranque nuevo sobre ella.
    public static readonly string Datos = Directory.CreateTempSubdirectory("app-pruebas-").FullName;

    public static IServiceProvider Servicios()
    {
        // This runs before CreateMauiApp, so the container built next starts over the shared Datos
        // folder.
        Dispositivo.Instalar(Datos);
        var servicios = MauiProgram.CreateMauiApp().Services;
        // The API base is overridden after the app is built, which replaces whatever default the
        // startup configured.
        servicios.GetRequiredService<ApiConfigService>().ApiBaseUrl = ApiUrl;
        return servicios;
    }

    public static async Task<LoginResponse> Ingresar(IServiceProvider servicios, string usuario, string clave)
    {
        var r = await servicios.GetRequiredService<ApiService>().LoginAsync(new LoginRequest { Usuario = usuario, Password = clave });
        // A rejected login fails the test with the API's own message instead of going on with a
        // null Objeto.
        Assert.True(r.Correcto, r.Mensaje);
        servicios.GetRequiredService<LoginState>().Login(r.Objeto!);
        return r.Objeto!;
    }
}

// Las preferencias son un solo almacén: las pruebas que lo tocan van en serie.
[CollectionDefinition("Preferencias")]
public class ColeccionPreferencias { }

[Collection("Preferencias")]
public class ServiciosTests
{
    [Fact]
    public void AparienciaSeGuardaYAvisaElCambio()
    {
        var apariencia = AppPrueba.Servicios().GetRequiredService<AppearanceService>();
        var avisos = 0;
        // Each Mode assignment is expected to raise Changed exactly once: Dark makes the count 1,
        // and Light then System bring it to 3.
        apariencia.Changed += () => avisos++;

        apariencia.Mode = AppearanceMode.Dark;
        Assert.True(apariencia.IsDarkMode);
        Assert.Equal(1, avisos);
        // El próximo arranque la lee de Preferences.
        Assert.Equal(AppearanceMode.Dark, AppPrueba.Servicios().GetRequiredService<AppearanceService>().Mode);

        apariencia.Mode = AppearanceMode.Light;
        Assert.False(apariencia.IsDarkMode);
        apariencia.Mode = AppearanceMode.System;
        Assert.Equal(3, avisos);
        _ = apariencia.IsDarkMode;  // sigue al dispositivo sin lanzar
    }

    [Fact]
    public async Task SesionRecordadaSeRecuperaAlArrancarYSeOlvidaAlSalir()
    {
        var servicios = AppPrueba.Servicios();
        var usuario = await AppPrueba.Ingresar(servicios, "demo", "Demo_2026");
        servicios.GetRequiredService<LoginPreferencesService>().Recordar(usuario);

        // A second container is a second launch over the same Datos folder, so the remembered
        // session has to come back from stored preferences and not from the first container's
        // LoginState.
        var otroArranque = AppPrueba.Servicios();
        var preferencias = otroArranque.GetRequiredService<LoginPreferencesService>();
        var sesion = preferencias.ObtenerSesion();
        Assert.NotNull(sesion);
        var estado = otroArranque.GetRequiredService<LoginState>();
        estado.Login(sesion);
        Assert.Equal(usuario.UserAcc, estado.CurrentUser!.UserAcc);
        Assert.Equal("demo", estado.CurrentUser.Nombre);

        // Logout on the preferences service is expected to erase the stored session, so
        // ObtenerSesion then returns null.
        preferencias.Logout();
        Assert.Null(preferencias.ObtenerSesion());
    }

    [Fact]
    public async Task CatalogosSeCarganDeLaApiYLaListaDeProductosSeComparte()
    {
        var servicios = AppPrueba.Servicios();
        var userAcc = (await AppPrueba.Ingresar(servicios, "demo", "Demo_2026")).UserAcc;
        var api = servicios.GetRequiredService<ApiService>();
        // A random six-character suffix keeps the names unique across runs against the same
        // database, so the Contains checks can't match rows left by earlier runs.
        var nombre = "Helado " + Guid.NewGuid().ToString("N")[..6];
        var tipo = new TipoProductoDto { Nombre = "Tipo " + nombre, Activo = true };
        // The type is saved first because the product refers to it by Id, and the Id the API
        // assigns is copied back into tipo.
        tipo.Id = (await api.GrabarTipoProductoAsync(userAcc, tipo)).Objeto!.Id;
        await api.GrabarProductoAsync(userAcc, new ProductoDto { NombreProducto = nombre, IdTipoProducto = tipo.Id });

        var tipos = servicios.GetRequiredService<TipoProductoService>();
        await tipos.EnsureLoadedAsync(userAcc);
        Assert.Contains(tipos.TiposProductos, t => t.Id == tipo.Id && t.Nombre == tipo.Nombre);

        var productos = servicios.GetRequiredService<ProductoService>();
        await productos.EnsureLoadedAsync(userAcc);
        var lista = productos.Productos;
        // Each product in the list is expected to carry its type's name as well as the type's Id.
        Assert.Contains(lista, p => p.NombreProducto == nombre && p.TipoProducto == tipo.Nombre);

        // Ya cargada no se vuelve a pedir; invalidada, se recarga en la misma lista.
        await api.GrabarProductoAsync(userAcc, new ProductoDto { NombreProducto = nombre + " 2", IdTipoProducto = tipo.Id });
        await productos.EnsureLoadedAsync(userAcc);
        // The check runs on the list captured earlier, and the product saved after loading is
        // absent, which shows that EnsureLoadedAsync made no new request.
        Assert.DoesNotContain(lista, p => p.NombreProducto == nombre + " 2");
        productos.Invalidar();
        await productos.EnsureLoadedAsync(userAcc);
        Assert.Same(lista, productos.Productos);
        Assert.Contains(lista, p => p.NombreProducto == nombre + " 2");
    }

    [Fact]
    public async Task SesionRechazadaLanzaElMensajeDeLaApi()
    {
        var servicios = AppPrueba.Servicios();
        // A random Guid matches no session. The API is expected to reject it, and
        // EnsureLoadedAsync to throw with the API's message, which mentions the session.
        var error = await Assert.ThrowsAsync<Exception>(() => servicios.GetRequiredService<TipoProductoService>().EnsureLoadedAsync(Guid.NewGuid()));
        Assert.Contains("sesión", error.Message);
        // A failed load must leave the catalog empty rather than partly filled.
        Assert.Empty(servicios.GetRequiredService<TipoProductoService>().TiposProductos);
    }

    [Fact]
    public async Task EstadoDelSistemaTraeLosAvisosDeLaApi()
    {
        var estado = AppPrueba.Servicios().GetRequiredService<SystemStateService>();
        var avisado = false;
        estado.OnChange += () => avisado = true;
        Assert.Empty(estado.ObtenerMensajes());

        // Messages start empty. CargarAsync is expected to raise OnChange and add at least one
        // update notice that names a target version.
        await estado.CargarAsync();

        Assert.True(avisado);
        Assert.Contains(estado.ObtenerMensajes(), m => m.Tipo == TipoMensajeSistema.ActualizacionDisponible && !string.IsNullOrEmpty(m.VersionObjetivo));
    }
}
