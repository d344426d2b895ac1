/*
 * Shows a dialog that asks for an email address and requests a password recovery for it through
 * ApiService. Typing updates Mail through the text field's ValueChanged callback. Clicking
 * "Generar clave" runs Recuperar, which validates the address, calls the API and either closes the
 * dialog with true or shows a message. Recuperar stores that message in Error and tracks the
 * pending request in Cargando, and both buttons are disabled while the request runs. "Cerrar"
 * closes the dialog without passing a result value.
 */
using Administracion.Services;
using Microsoft.AspNetCore.Components;
using Microsoft.AspNetCore.Components.Rendering;
using Microsoft.AspNetCore.Components.Web;
using Microsoft.Maui.Devices;
using Modelos.Dto;
using MudBlazor;

namespace Administracion.Components.Pages.Usuarios
{
    public class RecuperarClave : ComponentBase
    {
        /// <summary>
        /// Cascaded by the MudBlazor dialog host; both Recuperar and Cerrar depend on it to close
        /// the dialog.
        /// </summary>
        [CascadingParameter] IMudDialogInstance MudDialog { get; set; } = null!;

        [Inject] private ApiService ApiService { get; set; } = null!;
        private string Mail { get; set; }

        private string Error { get; set; }



        /// <summary>
        /// True from the start of Recuperar until its finally block, and bound to both buttons'
        /// Disabled state.
        /// </summary>
        private bool Cargando { get; set; }

        private async Task Recuperar()
        {
            try
            {
                // Set before the await, so the render after the handler first yields shows both
                // buttons disabled and a second click cannot start another request.
                Cargando = true;
                Error = null;
                // Only null or "" is rejected here; an address of spaces is still sent to the API.
                if (string.IsNullOrEmpty(Mail))
                {
                    Error = "El campo Email no puede estar vacío";
                    // Returning inside try still runs finally, so Cargando is reset even on this
                    // early exit.
                    return;
                }

                // A completed call can still report failure; Correcto and Mensaje carry the
                // outcome and the text to display.
                var resultado = await ApiService.RecuperarClaveAsync(Mail);
                if (!resultado.Correcto)
                {
                    Error = resultado.Mensaje;
                    return;
                }

                // The caller receives Ok(true) only on a successful request; every other path
                // leaves the dialog open.
                MudDialog.Close(DialogResult.Ok(true));
            }
            catch (Exception e)
            {
                // Network or server exceptions are shown to the user as their message text instead
                // of propagating out of the click handler.
                Error = e.Message;
            }
            finally
            {
                Cargando = false;
            }


        }

        /// <summary>
        /// Calls Close with no value, so the caller does not receive the true that marks success.
        /// </summary>
        private void Cerrar()
        {
            MudDialog.Close();
        }

        protected override void BuildRenderTree(RenderTreeBuilder builder)
        {
            builder.OpenComponent<MudBlazor.MudDialog>(0);
            builder.AddAttribute(1, "DialogContent", (RenderFragment)(contenido =>
            {
                contenido.OpenComponent<MudStack>(2);
                contenido.AddComponentParameter(3, "Spacing", 2);
                contenido.AddAttribute(4, "ChildContent", (RenderFragment)(pila =>
                {
                    pila.OpenComponent<MudText>(5);
                    pila.AddComponentParameter(6, "Typo", Typo.subtitle1);
                    pila.AddAttribute(7, "ChildContent", (RenderFragment)(texto =>
                    {
                        texto.AddContent(8, "Ingresá tu email");
                    }));
                    pila.CloseComponent();

                    pila.OpenComponent<MudTextField<string>>(10);
                    pila.AddComponentParameter(11, "Label", "Email");
                    pila.AddComponentParameter(12, "Required", true);
                    pila.AddComponentParameter(13, "Value", Mail);
                    pila.AddComponentParameter(14, "ValueChanged", EventCallback.Factory.Create<string>(this, valor => Mail = valor));
                    pila.CloseComponent();

                    // Error is either null or a message, and the text is shown only when it is
                    // non-empty.
                    if (!string.IsNullOrEmpty(Error))
                    {
                        pila.OpenComponent<MudText>(15);
                        pila.AddComponentParameter(16, "Color", Color.Error);
                        pila.AddAttribute(17, "ChildContent", (RenderFragment)(texto =>
                        {
                            texto.AddContent(18, Error);
                        }));
                        pila.CloseComponent();
                    }
                }));
                contenido.CloseComponent();
            }));
            // Actions go into the dialog's DialogActions slot rather than the content slot.
            builder.AddAttribute(19, "DialogActions", (RenderFragment)(acciones =>
            {
                acciones.OpenComponent<MudButton>(20);
                acciones.AddComponentParameter(21, "StartIcon", DeviceInfo.Platform == DevicePlatform.Android ? "<path d=\"M0 0h24v24H0z\" fill=\"none\"/><path d=\"M19 6.41L17.59 5 12 10.59 6.41 5 5 6.41 10.59 12 5 17.59 6.41 19 12 13.41 17.59 19 19 17.59 13.41 12z\"/>" : null);
                acciones.AddComponentParameter(22, "Color", Color.Secondary);
                acciones.AddComponentParameter(23, "Variant", Variant.Filled);
                acciones.AddComponentParameter(24, "Disabled", Cargando);
                acciones.AddComponentParameter(25, "OnClick", EventCallback.Factory.Create<MouseEventArgs>(this, Cerrar));
                acciones.AddAttribute(26, "ChildContent", (RenderFragment)(texto =>
                {
                    texto.AddContent(27, "Cerrar");
                }));
                acciones.CloseComponent();

                // The spacer pushes "Cerrar" to the left edge and the recover button to the right
                // edge.
                acciones.OpenComponent<MudSpacer>(29);
                acciones.CloseComponent();

                acciones.OpenComponent<MudButton>(31);
                acciones.AddComponentParameter(32, "StartIcon", DeviceInfo.Platform == DevicePlatform.Android ? "<g><rect fill=\"none\" height=\"24\" width=\"24\"/></g><g><path d=\"M21,10h-8.35C11.83,7.67,9.61,6,7,6c-3.31,0-6,2.69-6,6s2.69,6,6,6c2.61,0,4.83-1.67,5.65-4H13l2,2l2-2l2,2l4-4.04L21,10z M7,15c-1.65,0-3-1.35-3-3c0-1.65,1.35-3,3-3s3,1.35,3,3C10,13.65,8.65,15,7,15z\"/></g>" : null);
                acciones.AddComponentParameter(33, "Color", Color.Primary);
                acciones.AddComponentParameter(34, "Variant", Variant.Filled);
                acciones.AddComponentParameter(35, "Disabled", Cargando);
                // Recuperar returns a Task, so Blazor awaits it and re-renders when it yields and
                // again when it completes.
                acciones.AddComponentParameter(36, "OnClick", EventCallback.Factory.Create<MouseEventArgs>(this, Recuperar));
                acciones.AddAttribute(37, "ChildContent", (RenderFragment)(texto =>
                {
                    texto.AddContent(38, "Generar clave");
                }));
                acciones.CloseComponent();
            }));
            builder.CloseComponent();
        }
    }
}
