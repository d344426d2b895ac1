namespace Administracion.Services;

/// <summary>
/// Apariencia elegida por el usuario (System, Light o Dark), guardada en Preferences.
/// </summary>
public class AppearanceService
{
    private const string ClaveApariencia = "apariencia";

    public event Action? Changed;

    /// <summary>
    /// Se guarda con el nombre del valor ("System", como PreferenciasTransferenciaDto.Apariencia).
    /// </summary>
    public AppearanceMode Mode
    {
        get => Enum.TryParse<AppearanceMode>(Preferences.Get(ClaveApariencia, nameof(AppearanceMode.System)), out var modo) ? modo : AppearanceMode.System;
        set
        {
            Preferences.Set(ClaveApariencia, value.ToString());
            Changed?.Invoke();
        }
    }

    /// <summary>
    /// System sigue el tema del dispositivo; un tema desconocido cuenta como claro.
    /// </summary>
    public bool IsDarkMode => Mode switch
    {
        AppearanceMode.Dark => true,
        AppearanceMode.Light => false,
        _ => Microsoft.Maui.ApplicationModel.AppInfo.RequestedTheme == Microsoft.Maui.ApplicationModel.AppTheme.Dark
    };
}
