/*
 * Keeps the API base URL in app preferences, returning a fixed default until one is saved.
 */
namespace Administracion.Services;
public class ApiConfigService
{ private const string ApiUrlKey = "ApiBaseUrl";
    public string ApiBaseUrl {
            get => Preferences.Get(ApiUrlKey, GetDefault());
            set => Preferences.Set(ApiUrlKey, value);
    }
    private string GetDefault() {
        return "https://api.example/";
    }
}
