/*
 * Runs as the launcher activity of the MAUI app. After base setup it gives the status and
 * navigation bars one opaque dark color and clears the light-status-bar flag, so the bar icons
 * draw light on that dark background.
 */
using Android.App;
using Android.Content.PM;
using Android.Graphics;
using Android.OS;
using Android.Views;

namespace Administracion;

/// <summary>
/// The listed configuration changes are handled by the running activity instead of recreating it.
/// </summary>
[Activity(Theme = "@style/Maui.SplashTheme", MainLauncher = true, ConfigurationChanges = ConfigChanges.ScreenSize | ConfigChanges.Orientation | ConfigChanges.UiMode | ConfigChanges.ScreenLayout | ConfigChanges.SmallestScreenSize | ConfigChanges.Density)]
public class MainActivity : MauiAppCompatActivity
{
    protected override void OnCreate(Bundle? savedInstanceState)
    {
        base.OnCreate(savedInstanceState);

        // Translucent status is cleared and bar backgrounds enabled so the colors set below
        // actually show.
        Window?.ClearFlags(WindowManagerFlags.TranslucentStatus);
        Window?.AddFlags(WindowManagerFlags.DrawsSystemBarBackgrounds);

        if (Window is not null)
        {
            var dark = Android.Graphics.Color.ParseColor("#07171D");
            Window.SetStatusBarColor(dark);
            Window.SetNavigationBarColor(dark);
            var visibility = (SystemUiFlags)Window.DecorView.SystemUiVisibility;
            visibility &= ~SystemUiFlags.LightStatusBar;
            Window.DecorView.SystemUiVisibility = (StatusBarVisibility)visibility;
        }
    }
}
