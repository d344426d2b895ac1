/*
 * Renders a MudBlazor dialog for editing a product-type DTO's name and active flag, and returns
 * the DTO to the caller when the name is valid. The render tree is built by hand in
 * BuildRenderTree. Each input's ValueChanged callback writes straight into TipoProductoModal, so
 * the dialog changes the passed instance in place. Guardar validates that instance, stores any
 * message in Error, and on success closes the cascaded dialog instance with the DTO as its result.
 */
using Microsoft.AspNetCore.Components;
using Microsoft.AspNetCore.Components.Rendering;
using Microsoft.AspNetCore.Components.Web;
using Microsoft.Maui.Devices;
using MudBlazor;
using Modelos.Dto;

namespace Administracion.Components.Pages.TipoProductos
{
    public class ABM : ComponentBase
    {
        /// <summary>
        /// Supplied by the enclosing MudBlazor dialog host; Guardar needs it to close the dialog,
        /// so the component must be opened through the dialog service.
        /// </summary>
        [CascadingParameter] IMudDialogInstance MudDialog { get; set; } = null!;
        [Inject] private IDialogService DialogService { get; set; } = null!;

        /// <summary>
        /// When false, both inputs are disabled and the save button is not rendered, so Guardar
        /// cannot run from this form.
        /// </summary>
        [Parameter] public bool Editable { get; set; } = true;
        /// <summary>
        /// Must be set by the caller, because Guardar and the render tree both read its members
        /// directly.
        /// </summary>
        [Parameter] public TipoProductoDto TipoProductoModal { get; set; }

        private string Error { get; set; } = string.Empty;

        /// <summary>
        /// Clears the previous message first, so a successful retry does not leave a stale alert on
        /// screen.
        /// </summary>
        private void Guardar()
        {
            Error = "";

            // Whitespace counts as empty, so a name of "   " shows the error and keeps the dialog
            // open.
            if (string.IsNullOrWhiteSpace(TipoProductoModal.Nombre))
            {
                Error = "El nombre es obligatorio";
                return;
            }

            // The result carries the same edited instance that the text field and checkbox have
            // been writing into.
            MudDialog.Close(DialogResult.Ok(TipoProductoModal));
        }

        protected override void BuildRenderTree(RenderTreeBuilder builder)
        {
            builder.OpenComponent<MudBlazor.MudDialog>(0);
            builder.AddComponentParameter(1, "Class", "pt-0");
            builder.AddAttribute(2, "DialogContent", (RenderFragment)(contenido =>
            {
                contenido.OpenElement(3, "MudDialogContent");
                // The alert only appears after Guardar has set a non-blank message; the component
                // re-renders after the click callback, which makes it show.
                if (!string.IsNullOrWhiteSpace(Error))
                {
                    contenido.OpenComponent<MudAlert>(4);
                    contenido.AddComponentParameter(5, "Severity", Severity.Error);
                    contenido.AddAttribute(6, "ChildContent", (RenderFragment)(texto =>
                    {
                        texto.AddContent(7, Error);
                    }));
                    contenido.CloseComponent();
                }

                contenido.OpenComponent<MudTextField<string>>(8);
                // The text field and checkbox rebuild from TipoProductoModal on every render, so
                // values typed earlier survive the re-render that shows an error.
                contenido.AddComponentParameter(9, "Disabled", !Editable);
                contenido.AddComponentParameter(10, "Label", "Nombre *");
                contenido.AddComponentParameter(11, "Required", true);
                contenido.AddComponentParameter(12, "RequiredError", "El nombre es obligatorio");
                contenido.AddComponentParameter(13, "Variant", Variant.Outlined);
                contenido.AddComponentParameter(14, "Class", "mb-2");
                contenido.AddAttribute(15, "autofocus", true);
                contenido.AddComponentParameter(16, "Value", TipoProductoModal.Nombre);
                // Passing this as the receiver makes Blazor re-render the component after each
                // change.
                contenido.AddComponentParameter(17, "ValueChanged", EventCallback.Factory.Create<string>(this, valor => TipoProductoModal.Nombre = valor));
                contenido.CloseComponent();

                // Closed at the first CloseComponent after the lambda; the following CloseElement
                // then closes the content element opened at the top of DialogContent.
                contenido.OpenComponent<MudItem>(19);
                contenido.AddComponentParameter(20, "xs", 12);
                contenido.AddComponentParameter(21, "md", 3);
                contenido.AddComponentParameter(22, "Class", "align-bottom");
                contenido.AddAttribute(23, "ChildContent", (RenderFragment)(item =>
                {
                    item.OpenComponent<MudCheckBox<bool>>(24);
                    item.AddComponentParameter(25, "Label", "Activo");
                    item.AddComponentParameter(26, "Disabled", !Editable);
                    item.AddComponentParameter(27, "Color", Color.Primary);
                    item.AddComponentParameter(28, "Value", TipoProductoModal.Activo);
                    item.AddComponentParameter(29, "ValueChanged", EventCallback.Factory.Create<bool>(this, valor => TipoProductoModal.Activo = valor));
                    item.CloseComponent();
                }));
                contenido.CloseComponent();
                contenido.CloseElement();

                contenido.AddMarkupContent(30, "<div style=\"height:20px;\"></div>");

                contenido.OpenElement(31, "MudDialogActions");
                contenido.AddAttribute(32, "Class", "mt-2");
                contenido.OpenElement(33, "div");
                contenido.AddAttribute(34, "style", "display:flex; justify-content:end; width:100%;");
                if (Editable)
                {
                    contenido.OpenComponent<MudButton>(35);
                    // The icon markup is only supplied on Android; on other platforms null is
                    // passed and the button shows no start icon.
                    contenido.AddComponentParameter(36, "StartIcon", DeviceInfo.Platform == DevicePlatform.Android ? "<path d=\"M0 0h24v24H0z\" fill=\"none\"/><path d=\"M17 3H5c-1.11 0-2 .9-2 2v14c0 1.1.89 2 2 2h14c1.1 0 2-.9 2-2V7l-4-4zm-5 16c-1.66 0-3-1.34-3-3s1.34-3 3-3 3 1.34 3 3-1.34 3-3 3zm3-10H5V5h10v4z\"/>" : null);
                    contenido.AddComponentParameter(37, "Variant", Variant.Filled);
                    contenido.AddComponentParameter(38, "Color", Color.Primary);
                    // Guardar is synchronous, so validation and closing happen within this single
                    // click callback.
                    contenido.AddComponentParameter(39, "OnClick", EventCallback.Factory.Create<MouseEventArgs>(this, Guardar));
                    contenido.AddAttribute(40, "ChildContent", (RenderFragment)(texto =>
                    {
                        texto.AddContent(41, "Guardar");
                    }));
                    contenido.CloseComponent();
                }
                contenido.CloseElement();
                contenido.CloseElement();
            }));
            builder.CloseComponent();
            // Emitted as a sibling of the dialog, this global style tightens the padding and
            // margin of dialog titles.
            builder.AddMarkupContent(43, "<style>\r\n    .mud-dialog-title {\r\n        padding-top: 5px !important;\r\n        padding-bottom: 5px !important;\r\n        margin: 5px !important;\r\n    }\r\n</style>");
        }
    }
}
