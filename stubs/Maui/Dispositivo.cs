// Stand-in for the MAUI device layer (Microsoft.Maui.Essentials platform code and the UI-thread
// dispatcher), which throws or says Unknown on plain net10.0: Preferences kept in a JSON file,
// FileSystem folders, DeviceInfo whose platform comes from the setting MAUI_PLATAFORMA (desktop,
// i.e. WinUI, by default; "Android" on request), MainThread and a dispatcher on one loop thread.
// Dispositivo.Instalar puts them in place through MAUI's internal setters (reflection).
using System.Collections.Concurrent;
using System.Reflection;
using System.Text.Json;
using Microsoft.Maui.ApplicationModel;
using Microsoft.Maui.Devices;
using Microsoft.Maui.Dispatching;
using Microsoft.Maui.Storage;

namespace Stubs.Maui;

public static class Dispositivo
{
    /// <summary>The loop thread that plays the part of the UI thread.</summary>
    public static HiloPrincipal Hilo { get; } = new();

    /// <summary>
    /// Installs the device stand-ins. carpetaDatos holds preferences.json, data/ and cache/
    /// (default: MAUI_DATOS, else the user's local application data folder + "Administracion");
    /// plataforma overrides MAUI_PLATAFORMA.
    /// </summary>
    public static void Instalar(string? carpetaDatos = null, string? plataforma = null)
    {
        carpetaDatos ??= Environment.GetEnvironmentVariable("MAUI_DATOS")
            ?? Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "Administracion");
        plataforma ??= Environment.GetEnvironmentVariable("MAUI_PLATAFORMA");
        Directory.CreateDirectory(carpetaDatos);
        Fijar(typeof(Preferences), "SetDefault", new PreferenciasEnArchivo(Path.Combine(carpetaDatos, "preferences.json")));
        Fijar(typeof(FileSystem), "SetCurrent", new SistemaDeArchivos(carpetaDatos));
        Fijar(typeof(DeviceInfo), "SetCurrent", new InfoDispositivo(
            string.Equals(plataforma, "Android", StringComparison.OrdinalIgnoreCase) ? DevicePlatform.Android : DevicePlatform.WinUI));
        Fijar(typeof(MainThread), "SetCustomImplementation", (Func<bool>)(() => Hilo.EsActual), (Action<Action>)(a => Hilo.Dispatch(a)));
        DispatcherProvider.SetCurrent(new ProveedorDespachador());
    }

    private static void Fijar(Type tipo, string metodo, params object[] argumentos) =>
        tipo.GetMethod(metodo, BindingFlags.Static | BindingFlags.Public | BindingFlags.NonPublic)!.Invoke(null, argumentos);

    private sealed class ProveedorDespachador : IDispatcherProvider
    {
        /// <summary>
        /// This returns the loop thread's dispatcher on every thread, whereas MAUI gives null on a
        /// thread that has no dispatcher of its own.
        /// </summary>
        public IDispatcher? GetForCurrentThread() => Hilo;
    }
}

/// <summary>One thread that runs queued actions in order, as a UI thread does.</summary>
public sealed class HiloPrincipal : IDispatcher
{
    private readonly BlockingCollection<Action> _cola = new();
    private readonly Thread _hilo;

    public HiloPrincipal()
    {
        _hilo = new Thread(() =>
        {
            foreach (var accion in _cola.GetConsumingEnumerable())
            {
                try { accion(); }
                catch (Exception ex) { Console.Error.WriteLine(ex); }
            }
        }) { IsBackground = true, Name = "Hilo principal" };
        _hilo.Start();
    }

    public bool EsActual => Thread.CurrentThread == _hilo;
    public bool IsDispatchRequired => !EsActual;
    public bool Dispatch(Action action) { _cola.Add(action); return true; }
    public bool DispatchDelayed(TimeSpan delay, Action action)
    {
        _ = Task.Delay(delay).ContinueWith(_ => Dispatch(action));
        return true;
    }
    public IDispatcherTimer CreateTimer() => new Temporizador(this);

    /// <summary>Runs f on the loop thread and waits for its result.</summary>
    public Task<T> Ejecutar<T>(Func<T> f)
    {
        var tcs = new TaskCompletionSource<T>(TaskCreationOptions.RunContinuationsAsynchronously);
        Dispatch(() => { try { tcs.SetResult(f()); } catch (Exception ex) { tcs.SetException(ex); } });
        return tcs.Task;
    }

    private sealed class Temporizador(HiloPrincipal hilo) : IDispatcherTimer
    {
        private Timer? _timer;
        public TimeSpan Interval { get; set; }
        public bool IsRepeating { get; set; } = true;
        public bool IsRunning => _timer is not null;
        public event EventHandler? Tick;
        public void Start()
        {
            Stop();
            _timer = new Timer(_ => hilo.Dispatch(() =>
            {
                if (!IsRepeating) Stop();
                Tick?.Invoke(this, EventArgs.Empty);
            }), null, Interval, IsRepeating ? Interval : Timeout.InfiniteTimeSpan);
        }
        public void Stop() { _timer?.Dispose(); _timer = null; }
    }
}

/// <summary>Preferences in one JSON file; a shared name keeps its own section.</summary>
internal sealed class PreferenciasEnArchivo(string archivo) : IPreferences
{
    private readonly object _bloqueo = new();

    private Dictionary<string, Dictionary<string, JsonElement>> Leer() =>
        File.Exists(archivo)
            ? JsonSerializer.Deserialize<Dictionary<string, Dictionary<string, JsonElement>>>(File.ReadAllText(archivo)) ?? new()
            : new();

    private void Cambiar(Action<Dictionary<string, Dictionary<string, JsonElement>>> cambio)
    {
        lock (_bloqueo)
        {
            var todo = Leer();
            cambio(todo);
            File.WriteAllText(archivo, JsonSerializer.Serialize(todo));
        }
    }

    private static Dictionary<string, JsonElement> Seccion(Dictionary<string, Dictionary<string, JsonElement>> todo, string? sharedName) =>
        todo.TryGetValue(sharedName ?? "", out var s) ? s : todo[sharedName ?? ""] = new();

    public bool ContainsKey(string key, string? sharedName = null)
    {
        lock (_bloqueo) return Seccion(Leer(), sharedName).ContainsKey(key);
    }

    public void Remove(string key, string? sharedName = null) => Cambiar(t => Seccion(t, sharedName).Remove(key));

    public void Clear(string? sharedName = null) => Cambiar(t => t.Remove(sharedName ?? ""));

    /// <summary>
    /// This stores any value that System.Text.Json can serialize, while MAUI's preferences accept
    /// only a fixed set of simple types and throw NotSupportedException for others.
    /// </summary>
    public void Set<T>(string key, T value, string? sharedName = null) => Cambiar(t =>
    {
        if (value is null) Seccion(t, sharedName).Remove(key);
        else Seccion(t, sharedName)[key] = JsonSerializer.SerializeToElement(value);
    });

    public T Get<T>(string key, T defaultValue, string? sharedName = null)
    {
        lock (_bloqueo)
            return Seccion(Leer(), sharedName).TryGetValue(key, out var valor)
                ? valor.Deserialize<T>() ?? defaultValue
                : defaultValue;
    }
}

internal sealed class SistemaDeArchivos(string carpeta) : IFileSystem
{
    public string CacheDirectory => Directory.CreateDirectory(Path.Combine(carpeta, "cache")).FullName;
    public string AppDataDirectory => Directory.CreateDirectory(Path.Combine(carpeta, "data")).FullName;
    /// <summary>
    /// This reads a plain file beside the executable rather than an asset packaged with the app, as
    /// MAUI does.
    /// </summary>
    public Task<Stream> OpenAppPackageFileAsync(string filename) =>
        Task.FromResult<Stream>(File.OpenRead(Path.Combine(AppContext.BaseDirectory, filename)));
    public Task<bool> AppPackageFileExistsAsync(string filename) =>
        Task.FromResult(File.Exists(Path.Combine(AppContext.BaseDirectory, filename)));
}

internal sealed class InfoDispositivo(DevicePlatform plataforma) : IDeviceInfo
{
    public string Model => Environment.MachineName;
    /// <summary>
    /// Manufacturer is always empty and DeviceType always Physical here, where MAUI reports what
    /// the actual device says, including emulators as Virtual.
    /// </summary>
    public string Manufacturer => "";
    public string Name => Environment.MachineName;
    public string VersionString => Environment.OSVersion.VersionString;
    public Version Version => Environment.OSVersion.Version;
    public DevicePlatform Platform => plataforma;
    public DeviceIdiom Idiom => plataforma == DevicePlatform.Android ? DeviceIdiom.Phone : DeviceIdiom.Desktop;
    public DeviceType DeviceType => DeviceType.Physical;
}
