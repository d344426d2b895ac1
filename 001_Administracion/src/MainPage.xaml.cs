using System.Diagnostics.CodeAnalysis;
using Microsoft.AspNetCore.Components.WebView;
using Microsoft.Extensions.DependencyInjection.Extensions;

namespace Administracion;

public partial class MainPage : ContentPage
{
    public MainPage()
    {
        InitializeComponent();

        blazorWebView.UrlLoading += OnBlazorWebViewUrlLoading;
    }

    private void OnBlazorWebViewUrlLoading(object? sender, UrlLoadingEventArgs args)
    {
        if (!string.Equals(args.Url.Scheme, "app", StringComparison.OrdinalIgnoreCase) ||
            !string.Equals(args.Url.Host, "reload", StringComparison.OrdinalIgnoreCase))
        {
            return;
        }

        args.UrlLoadingStrategy = UrlLoadingStrategy.CancelLoad;
        // The swap is queued on the dispatcher instead of done inside the navigation handler of
        // the page being replaced.
        Dispatcher.Dispatch(() =>
        {
            if (Application.Current is not null)
            {
                Application.Current.MainPage = new MainPage();
            }
        });
    }
}
