// Stand-in for the Android platform (.NET for Android / AndroidX / Java bindings), which these
// machines lack: only the members that MainActivity.cs, Services/AndroidUpdateService.cs and
// Resource.Designer.cs use. The installed package's version code comes from the setting
// ANDROID_VERSION_CODE (environment, default 0) and the SDK level from ANDROID_SDK_INT (default 34);
// StartActivity records the intents it is given; FileProvider returns a file:// URI.
#pragma warning disable CA1822
using Android.Content;
using Android.Content.PM;
using Android.OS;

namespace Android.App
{
    [AttributeUsage(AttributeTargets.Class)]
    public sealed class ActivityAttribute : Attribute
    {
        public string? Theme { get; set; }
        public bool MainLauncher { get; set; }
        public ConfigChanges ConfigurationChanges { get; set; }
    }

    public class Activity : Context
    {
        public Android.Views.Window? Window { get; } = new();
        protected virtual void OnCreate(Bundle? savedInstanceState) { }
    }

    public static class Application
    {
        public static Context Context { get; } = new();
    }
}

namespace Android.Content
{
    public class Context
    {
        /// <summary>The intents handed to StartActivity, in order (the installer that would open).</summary>
        public List<Intent> ActividadesIniciadas { get; } = new();
        public string? PackageName { get; } = "com.frostcore.administracion";
        public PackageManager? PackageManager { get; } = new();
        public void StartActivity(Intent intent) { lock (ActividadesIniciadas) ActividadesIniciadas.Add(intent); }
    }

    public class Intent(string action)
    {
        public const string ActionView = "android.intent.action.VIEW";
        public string Action { get; } = action;
        public Android.Net.Uri? Data { get; private set; }
        public string? Type { get; private set; }
        public ActivityFlags Flags { get; private set; }
        public Intent SetDataAndType(Android.Net.Uri? data, string? type) { Data = data; Type = type; return this; }
        public Intent AddFlags(ActivityFlags flags) { Flags |= flags; return this; }
    }

    [Flags]
    public enum ActivityFlags { GrantReadUriPermission = 1, NewTask = 268435456 }
}

namespace Android.Content.PM
{
    [Flags]
    public enum ConfigChanges { Orientation = 128, ScreenLayout = 256, UiMode = 512, ScreenSize = 1024, SmallestScreenSize = 2048, Density = 4096 }

    public class PackageManager
    {
        /// <summary>
        /// Both arguments are ignored here, so any package name returns an info object. The real
        /// PackageManager throws NameNotFoundException for a package that is not installed.
        /// </summary>
        public PackageInfo? GetPackageInfo(string packageName, int flags)
        {
            long.TryParse(Environment.GetEnvironmentVariable("ANDROID_VERSION_CODE"), out var codigo);
            return new PackageInfo { LongVersionCode = codigo, VersionCode = (int)codigo };
        }
    }

    public class PackageInfo
    {
        public long LongVersionCode { get; set; }
        public int VersionCode { get; set; }
    }
}

namespace Android.OS
{
    public class Bundle { }

    public enum BuildVersionCodes { P = 28 }

    public static class Build
    {
        public static class VERSION
        {
            public static BuildVersionCodes SdkInt =>
                (BuildVersionCodes)(int.TryParse(Environment.GetEnvironmentVariable("ANDROID_SDK_INT"), out var n) ? n : 34);
        }
    }
}

namespace Android.Net
{
    public class Uri(string texto)
    {
        public static Uri Parse(string texto) => new(texto);
        public override string ToString() => texto;
    }
}

namespace Android.Graphics
{
    public readonly record struct Color(int Argb)
    {
        /// <summary>
        /// Every result is forced opaque, so an eight-digit #AARRGGBB string loses its alpha. A
        /// colour name such as "red" makes Convert throw a FormatException, whereas Android's
        /// parseColor keeps the given alpha and accepts such names.
        /// </summary>
        public static Color ParseColor(string texto) =>
            new(unchecked((int)(0xFF000000u | Convert.ToUInt32(texto.TrimStart('#'), 16))));
    }
}

namespace Android.Views
{
    [Flags]
    public enum WindowManagerFlags { TranslucentStatus = 67108864, DrawsSystemBarBackgrounds = int.MinValue }
    [Flags]
    public enum SystemUiFlags { Visible = 0, LightStatusBar = 8192 }
    [Flags]
    public enum StatusBarVisibility { Visible = 0 }

    public class View
    {
        public StatusBarVisibility SystemUiVisibility { get; set; }
    }

    public class Window
    {
        public WindowManagerFlags Flags { get; private set; }
        public Android.Graphics.Color StatusBarColor { get; private set; }
        public Android.Graphics.Color NavigationBarColor { get; private set; }
        public View DecorView { get; } = new();
        public void ClearFlags(WindowManagerFlags flags) => Flags &= ~flags;
        public void AddFlags(WindowManagerFlags flags) => Flags |= flags;
        public void SetStatusBarColor(Android.Graphics.Color color) => StatusBarColor = color;
        public void SetNavigationBarColor(Android.Graphics.Color color) => NavigationBarColor = color;
    }
}

namespace AndroidX.Core.Content
{
    public static class FileProvider
    {
        /// <summary>
        /// The context and authority are ignored. The real FileProvider builds a content URI under
        /// that authority and throws if the file lies outside its configured paths.
        /// </summary>
        public static Android.Net.Uri GetUriForFile(Context context, string authority, Java.IO.File file)
            => Android.Net.Uri.Parse(new System.Uri(file.Path).AbsoluteUri);
    }
}

namespace Java.IO
{
    public class File(string path)
    {
        public string Path { get; } = path;
    }
}

namespace Microsoft.Maui
{
    /// <summary>Stand-in for MAUI's Android activity base class.</summary>
    public class MauiAppCompatActivity : Android.App.Activity { }
}

namespace _Microsoft.Android.Resource.Designer
{
    /// <summary>Stand-in for the resource constants that the .NET for Android build generates.</summary>
    public class ResourceConstant { }
}
