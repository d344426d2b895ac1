// Stand-in for the NuGet package MudBlazor.Translations (not served here): AddMudTranslations()
// registers a MudLocalizer that gives MudBlazor's own strings in Spanish. Only the strings of the
// components the app's screens use (dialogs, alerts, chips, snackbars, inputs, date pickers,
// tables, nav groups); any other key falls back to MudBlazor's English text.
using Microsoft.Extensions.DependencyInjection;
using Microsoft.Extensions.Localization;

namespace MudBlazor.Translations;

public static class MudTranslationsServiceCollectionExtensions
{
    public static IServiceCollection AddMudTranslations(this IServiceCollection services)
        => services.AddTransient<MudLocalizer, LocalizadorMudEspanol>();
}

internal sealed class LocalizadorMudEspanol : MudLocalizer
{
    private static readonly Dictionary<string, string> Textos = new()
    {
        ["MudAlert_Close"] = "Cerrar",
        ["MudChip_Close"] = "Cerrar",
        ["MudDialog_Close"] = "Cerrar",
        ["MudSnackbar_Close"] = "Cerrar",
        ["MudInput_Clear"] = "Borrar",
        ["MudInput_Increment"] = "Aumentar",
        ["MudInput_Decrement"] = "Disminuir",
        ["MudBaseDatePicker_Open"] = "Abrir",
        ["MudBaseDatePicker_NextMonth"] = "Mes siguiente {0}",
        ["MudBaseDatePicker_PrevMonth"] = "Mes anterior {0}",
        ["MudBaseDatePicker_NextYear"] = "Año siguiente {0}",
        ["MudBaseDatePicker_PrevYear"] = "Año anterior {0}",
        ["MudTablePager_FirstPage"] = "Primera página",
        ["MudTablePager_PreviousPage"] = "Página anterior",
        ["MudTablePager_NextPage"] = "Página siguiente",
        ["MudTablePager_LastPage"] = "Última página",
        ["MudNavGroup_ToggleExpand"] = "Desplegar {0}",
        ["MudDataGrid_Loading"] = "Cargando...",
        ["Converter_InvalidNumber"] = "No es un número válido",
        ["Converter_InvalidDateTime"] = "No es una fecha válida",
        ["Converter_ConversionError"] = "Error de conversión: {0}",
    };

    public override LocalizedString this[string key]
        => Textos.TryGetValue(key, out var texto)
            ? new LocalizedString(key, texto, false)
            : base[key];
}
