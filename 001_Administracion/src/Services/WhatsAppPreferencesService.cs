namespace Administracion.Services;

/// <summary>
/// Preferencias de WhatsApp guardadas en Preferences: abrir los chats con WhatsApp Business y no
/// volver a mostrar la advertencia de AperturaRapidaWhatsAppDialog.
/// </summary>
public class WhatsAppPreferencesService
{
    private const string ClaveBusiness = "whatsapp_business";
    private const string ClaveOmitirAdvertencia = "whatsapp_omitir_advertencia";

    public bool WhatsAppBusiness
    {
        get => Preferences.Get(ClaveBusiness, false);
        set => Preferences.Set(ClaveBusiness, value);
    }

    public bool OmitirAdvertenciaWhatsApp
    {
        get => Preferences.Get(ClaveOmitirAdvertencia, false);
        set => Preferences.Set(ClaveOmitirAdvertencia, value);
    }
}
