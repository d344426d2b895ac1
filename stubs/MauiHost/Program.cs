// Stand-in for the MAUI host's start of the app (what the platform does on Android or Windows):
// installs the device stand-ins, points the app at the API stand-in (preference "ApiBaseUrl", from
// API_URL, only if it was never set), builds the MauiApp, creates the App through its services and
// serves MainPage's BlazorWebView on a loopback URL (APP_URL, default http://127.0.0.1:5070/).
using Administracion;
using Microsoft.AspNetCore.Components.WebView.Maui;
using Microsoft.Extensions.DependencyInjection;
using Microsoft.Maui;
using Microsoft.Maui.Storage;
using Stubs.Maui;

Dispositivo.Instalar();
if (!Preferences.Default.ContainsKey("ApiBaseUrl"))
    Preferences.Default.Set("ApiBaseUrl", (Environment.GetEnvironmentVariable("API_URL") ?? "http://127.0.0.1:5090").TrimEnd('/') + "/");

var mauiApp = MauiProgram.CreateMauiApp();
var vista = await Dispositivo.Hilo.Ejecutar(() =>
{
    var app = (App)mauiApp.Services.GetRequiredService<IApplication>();
#pragma warning disable CS0618 // App.xaml.cs sets MainPage
    return (BlazorWebView)((MainPage)app.MainPage!).Content;
#pragma warning restore CS0618
});
var url = await vista.ServirAsync(mauiApp.Services, Environment.GetEnvironmentVariable("APP_URL") ?? "http://127.0.0.1:5070/");
Console.WriteLine($"La app está en {url}");
await Task.Delay(Timeout.Infinite);
