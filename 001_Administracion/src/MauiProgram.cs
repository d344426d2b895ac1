/*
 * Builds the MAUI app. It fixes the default thread cultures to es-AR, registers the Blazor web
 * view, MudBlazor with its snackbar settings and translations, and the app's own services, then
 * returns the built app.
 */
using Microsoft.AspNetCore.Components.WebView.Maui;
using Microsoft.Extensions.Configuration;
using MudBlazor.Services;
using MudBlazor.Translations;
using System.Globalization;
using Administracion.Services;

namespace Administracion;

public static class MauiProgram
{
    public static MauiApp CreateMauiApp()
    {
        // Set before the builder runs, so threads created later with no culture of their own
        // format dates and numbers as es-AR.
        CultureInfo.DefaultThreadCurrentCulture = new CultureInfo("es-AR");
        CultureInfo.DefaultThreadCurrentUICulture = new CultureInfo("es-AR");

        var builder = MauiApp.CreateBuilder();
        builder
            .UseMauiApp<App>()
            .ConfigureFonts(fonts =>
            {
                fonts.AddFont("OpenSans-Regular.ttf", "OpenSansRegular");
            });

        builder.Services.AddMauiBlazorWebView();
        builder.Services.AddMudServices(config =>
        {
            config.SnackbarConfiguration.PositionClass = MudBlazor.Defaults.Classes.Position.TopRight;
            config.SnackbarConfiguration.SnackbarVariant = MudBlazor.Variant.Outlined;
            config.SnackbarConfiguration.ShowCloseIcon = true;
            // The value is in milliseconds, so each snackbar stays visible for 3.5 seconds.
            config.SnackbarConfiguration.VisibleStateDuration = 3500;
            config.SnackbarConfiguration.PreventDuplicates = true;
        });
        builder.Services.AddMudTranslations();
        // A singleton keeps one instance for the app's lifetime, so state held in these services
        // lasts across pages.
        builder.Services.AddSingleton<LoginState>();
        builder.Services.AddSingleton<ApiConfigService>();
        builder.Services.AddSingleton<AndroidUpdateService>();

        // ApiService: Scoped
        builder.Services.AddScoped<ApiService>();
        builder.Services.AddSingleton<ProductoService>();
        builder.Services.AddSingleton<TipoProductoService>();

        builder.Services.AddSingleton<SystemStateService>();
        builder.Services.AddSingleton<LoginPreferencesService>();
        builder.Services.AddSingleton<AppearanceService>();
        builder.Services.AddSingleton<WhatsAppPreferencesService>();

        return builder.Build();
    }
}
