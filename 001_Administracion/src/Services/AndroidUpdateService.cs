/*
 * Finds and installs newer Android builds from the API server. CheckAsync reads a release
 * description, first from an updater endpoint and then from a static manifest if that fails. It
 * compares the release's build number with the installed version code and returns an update with a
 * priority, or null when nothing is newer or anything fails. OpenDownloadAsync then saves the
 * release's APK under the cache directory and hands it to the system installer through a
 * FileProvider URI. Every request resolves against ApiConfigService's base URL, read when the
 * request is made.
 */
using Android.Content;
using Android.OS;
using AndroidX.Core.Content;
using Microsoft.Maui.Storage;
using System.IO;
using System.Net.Http.Json;
using System.Security.Cryptography;
using System.Text.Json;
using Administracion.Services;

namespace Administracion.Services;

public sealed class AndroidUpdateService
{
    private readonly ApiConfigService _config;
    private readonly HttpClient _http = new();

    public AndroidUpdateService(ApiConfigService config)
    {
        _config = config;
    }

    public async Task<bool> IsServerAvailableAsync()
    {
        try
        {
            // Any exception, such as an unreachable host or a malformed base URL, counts as
            // unavailable.
            using var response = await _http.GetAsync(new Uri(new Uri(_config.ApiBaseUrl), "health"));
            return response.IsSuccessStatusCode;
        }
        catch { return false; }
    }
    public async Task<AndroidUpdate?> CheckAsync(bool includeOptional = false)
    {
        try
        {
            AndroidRelease? release;

            try
            {
                release = await _http.GetFromJsonAsync<AndroidRelease>(
                    new Uri(new Uri(_config.ApiBaseUrl), $"api/updater/android-release?check={DateTimeOffset.UtcNow.ToUnixTimeMilliseconds()}"));
            }
            catch
            {
                // The fallback manifest follows includeOptional: latest when optional updates are
                // wanted, stable otherwise.
                var manifest = includeOptional ? "latest.json" : "stable.json";
                release = await _http.GetFromJsonAsync<AndroidRelease>(
                    new Uri(new Uri(_config.ApiBaseUrl), $"app/{manifest}?check={DateTimeOffset.UtcNow.ToUnixTimeMilliseconds()}"));
            }

            var current = Android.App.Application.Context.PackageManager?.GetPackageInfo(Android.App.Application.Context.PackageName!, 0);
            // Android P and later expose the 64-bit LongVersionCode; earlier versions only have
            // the int VersionCode.
            var currentBuild = Build.VERSION.SdkInt >= BuildVersionCodes.P
                ? current?.LongVersionCode ?? 0
                : current?.VersionCode ?? 0;

            // An equal build is not an update: release build 42 with installed build 42 returns
            // null.
            if (release is null || release.Build <= currentBuild)
                return null;

            // Installed 10 with a minimum of 12 gives Critical; otherwise the result is
            // Recommended for optional checks and Required otherwise.
            AndroidUpdatePriority priority = currentBuild < release.MinimumSupportedBuild
                ? AndroidUpdatePriority.Critical
                : includeOptional ? AndroidUpdatePriority.Recommended : AndroidUpdatePriority.Required;

            return new AndroidUpdate(release, priority);
        }
        catch
        {
            return null;
        }
    }

    public async Task OpenDownloadAsync(AndroidRelease release)
    {
        // A relative URL such as "/app/x.apk" loses its leading slash so it resolves under the
        // base URL's path, not the host root.
        var downloadUri = Uri.TryCreate(release.Url, UriKind.Absolute, out var absolute)
            ? absolute
            : new Uri(new Uri(_config.ApiBaseUrl), release.Url.TrimStart('/'));

        var updatesDirectory = Path.Combine(FileSystem.CacheDirectory, "updates");
        Directory.CreateDirectory(updatesDirectory);
        var updatesRoot = Path.GetFullPath(updatesDirectory);
        // The trailing separator keeps the prefix check from matching a sibling folder such as
        // "updates2".
        if (!updatesRoot.EndsWith(Path.DirectorySeparatorChar))
            updatesRoot += Path.DirectorySeparatorChar;
        var apkPath = Path.GetFullPath(Path.Combine(updatesRoot, $"Torrevo-{release.Version}.apk"));
        // A version containing path segments like ".." that move the file outside the updates
        // folder is rejected.
        if (!apkPath.StartsWith(updatesRoot, StringComparison.Ordinal))
            throw new InvalidOperationException("Invalid release version.");

        using var response = await _http.GetAsync(downloadUri, HttpCompletionOption.ResponseHeadersRead);
        response.EnsureSuccessStatusCode();
        await using (var source = await response.Content.ReadAsStreamAsync())
        await using (var target = File.Create(apkPath))
            await source.CopyToAsync(target);

        var context = Android.App.Application.Context;
        var apkUri = FileProvider.GetUriForFile(context, $"{context.PackageName}.fileprovider", new Java.IO.File(apkPath));
        var installIntent = new Intent(Intent.ActionView);
        installIntent.SetDataAndType(apkUri, "application/vnd.android.package-archive");
        // NewTask is needed because the install screen is started from the application context,
        // not an activity.
        installIntent.AddFlags(ActivityFlags.GrantReadUriPermission | ActivityFlags.NewTask);
        context.StartActivity(installIntent);
    }
}

public sealed class AndroidRelease
{
    [System.Text.Json.Serialization.JsonPropertyName("build")] public long Build { get; set; }
    [System.Text.Json.Serialization.JsonPropertyName("version")] public string Version { get; set; } = "";
    [System.Text.Json.Serialization.JsonPropertyName("url")] public string Url { get; set; } = "";
    [System.Text.Json.Serialization.JsonPropertyName("minimumSupportedBuild")] public long MinimumSupportedBuild { get; set; }
}
