/*
 * Shows a MudBlazor dialog, built by hand in a render tree, that warns the user before opening a
 * new WhatsApp chat less than a minute after the previous one. A checkbox lets the user ask not to
 * see the warning again. Cancel dismisses the dialog. "Abrir igualmente" closes it with an Ok
 * result that carries the checkbox value, which the caller reads.
 */
namespace Administracion.Components.Pages.Mensajeria;

using Microsoft.AspNetCore.Components;
using Microsoft.AspNetCore.Components.Rendering;
using Microsoft.AspNetCore.Components.Web;
using Microsoft.Maui.Devices;
using MudBlazor;

public class AperturaRapidaWhatsAppDialog : ComponentBase
{
    /// <summary>
    /// SVG path markup used as the Cancel button's start icon, and only on Android.
    /// </summary>
    private const string IconoCerrar = "<path d=\"M0 0h24v24H0z\" fill=\"none\"/><path d=\"M19 6.41L17.59 5 12 10.59 6.41 5 5 6.41 10.59 12 5 17.59 6.41 19 12 13.41 17.59 19 19 17.59 13.41 12z\"/>";

    private const string IconoAbrir = "<path d=\"M0 0h24v24H0z\" fill=\"none\"/><path d=\"M19 19H5V5h7V3H5c-1.11 0-2 .9-2 2v14c0 1.1.89 2 2 2h14c1.1 0 2-.9 2-2v-7h-2v7zM14 3v2h3.59l-9.83 9.83 1.41 1.41L19 6.41V10h2V3h-7z\"/>";

    /// <summary>
    /// Supplied by the enclosing MudBlazor dialog; both button handlers act through it.
    /// </summary>
    [CascadingParameter] private IMudDialogInstance Dialog { get; set; } = default!;

    /// <summary>
    /// Starts false and reaches the caller only through Continuar.
    /// </summary>
    private bool NoVolverAMostrar { get; set; }

    protected override void BuildRenderTree(RenderTreeBuilder builder)
    {
        // Sequence numbers are constant literals so Blazor's diff can match frames between
        // renders, so keep each one unique and in order when adding elements.
        builder.OpenComponent<MudDialog>(0);
        builder.AddAttribute(1, "DialogContent", (RenderFragment)(contenido =>
        {
            contenido.OpenComponent<MudAlert>(2);
            contenido.AddAttribute(3, "Severity", Severity.Warning);
            contenido.AddAttribute(4, "Variant", Variant.Outlined);
            contenido.AddAttribute(5, "ChildContent", (RenderFragment)(texto =>
                texto.AddContent(6, "Todavía no pasó un minuto desde que abriste el chat anterior. WhatsApp podría limitar temporalmente la cuenta si iniciás muchos chats nuevos seguidos.")));
            contenido.CloseComponent();

            contenido.OpenComponent<MudCheckBox<bool>>(7);
            contenido.AddAttribute(8, "Color", Color.Primary);
            contenido.AddAttribute(9, "Class", "mt-4");
            contenido.AddAttribute(10, "Value", NoVolverAMostrar);
            // Manual two-way binding: the callback stores the new value, and because it targets
            // this component, the component re-renders and passes the updated Value back.
            contenido.AddAttribute(11, "ValueChanged", EventCallback.Factory.Create<bool>(this, valor => NoVolverAMostrar = valor));
            contenido.AddAttribute(12, "ChildContent", (RenderFragment)(texto =>
                texto.AddContent(13, "No volver a mostrar esta advertencia")));
            contenido.CloseComponent();
        }));
        builder.AddAttribute(14, "DialogActions", (RenderFragment)(acciones =>
        {
            acciones.OpenComponent<MudButton>(15);
            // On other platforms StartIcon is null, so the buttons show text only.
            acciones.AddAttribute(16, "StartIcon", DeviceInfo.Platform == DevicePlatform.Android ? IconoCerrar : null);
            acciones.AddAttribute(17, "OnClick", EventCallback.Factory.Create<MouseEventArgs>(this, Cancelar));
            acciones.AddAttribute(18, "ChildContent", (RenderFragment)(texto => texto.AddContent(19, "Cancelar")));
            acciones.CloseComponent();

            acciones.OpenComponent<MudButton>(20);
            acciones.AddAttribute(21, "StartIcon", DeviceInfo.Platform == DevicePlatform.Android ? IconoAbrir : null);
            acciones.AddAttribute(22, "Variant", Variant.Filled);
            acciones.AddAttribute(23, "Color", Color.Primary);
            acciones.AddAttribute(24, "OnClick", EventCallback.Factory.Create<MouseEventArgs>(this, Continuar));
            acciones.AddAttribute(25, "ChildContent", (RenderFragment)(texto => texto.AddContent(26, "Abrir igualmente")));
            acciones.CloseComponent();
        }));
        builder.CloseComponent();
    }

    /// <summary>
    /// Cancelling discards the checkbox, so ticking it and then cancelling is not reported.
    /// </summary>
    private void Cancelar() => Dialog.Cancel();

    /// <summary>
    /// The Ok data is a bool that is true when the user asked to hide the warning.
    /// </summary>
    private void Continuar() => Dialog.Close(DialogResult.Ok(NoVolverAMostrar));
}
