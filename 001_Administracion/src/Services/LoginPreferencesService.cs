using System.Text.Json;
using Modelos;

namespace Administracion.Services;

/// <summary>
/// Sesión persistente ("Recordarme"): guarda la respuesta del login en Preferences para que el
/// próximo arranque entre sin pedir la clave, hasta que se cierre la sesión.
/// </summary>
public class LoginPreferencesService
{
    private const string ClaveSesion = "sesion_recordada";

    public void Recordar(LoginResponse usuario) => Preferences.Set(ClaveSesion, JsonSerializer.Serialize(usuario));

    /// <summary>
    /// La sesión guardada, o null si no hay ninguna.
    /// </summary>
    public LoginResponse? ObtenerSesion()
    {
        var json = Preferences.Get(ClaveSesion, string.Empty);
        return string.IsNullOrEmpty(json) ? null : JsonSerializer.Deserialize<LoginResponse>(json);
    }

    public void Logout() => Preferences.Remove(ClaveSesion);
}
