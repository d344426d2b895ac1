/*
 * Shows the system messages held by SystemStateService in a MudBlazor dialog, one coloured card
 * per message, and lets an Android user start an update download from a message that names a
 * target version. Clicking a card runs AbrirMensaje, which asks for confirmation, asks
 * AndroidUpdateService for the release and opens its download, reporting each outcome through
 * snackbars. The DescargandoActualizacion flag stops a second download from starting while one is
 * running. The Cerrar button closes the dialog with an Ok(true) result.
 */
using Administracion.Services;
using Microsoft.AspNetCore.Components;
using Microsoft.AspNetCore.Components.Rendering;
using Microsoft.AspNetCore.Components.Web;
using MudBlazor;
using Modelos.Dto;
using Microsoft.Maui.Devices;

namespace Administracion.Components.Pages.Utilidades
{
    public class NotificacionesSistema : ComponentBase
    {
        [CascadingParameter]
        private IMudDialogInstance MudDialog { get; set; }

        [Inject]
        private SystemStateService SystemState { get; set; }

        [Inject]
        private AndroidUpdateService AndroidUpdates { get; set; }

        [Inject]
        private IDialogService DialogService { get; set; }

        [Inject]
        private ISnackbar Snackbar { get; set; }

        /// <summary>
        /// Calls ObtenerMensajes on every access, so a single render reads it twice: once for the
        /// empty check and once for the loop.
        /// </summary>
        private List<MensajeSistemaDto> Mensajes => SystemState.ObtenerMensajes();

        /// <summary>
        /// Checked at the start of AbrirMensaje so that repeated clicks do not start overlapping
        /// downloads; nothing rendered depends on it.
        /// </summary>
        private bool DescargandoActualizacion { get; set; } = false;

        /// <summary>
        /// Advertencia and Mantenimiento share one colour, and any type not listed falls back to the info style.
        /// </summary>
        private string GetClase(MensajeSistemaDto mensaje)
        {
            return mensaje.Tipo switch
            {
                TipoMensajeSistema.Informativo => "msg-info",
                TipoMensajeSistema.Advertencia => "msg-warning",
                TipoMensajeSistema.Mantenimiento => "msg-warning",
                TipoMensajeSistema.Bloqueante => "msg-error",
                _ => "msg-info"
            };
        }

        /// <summary>
        /// A message counts as an update offer when it carries a non-blank target version: "2.1.0"
        /// qualifies, while null, "" or "  " do not.
        /// </summary>
        private static bool EsActualizacion(MensajeSistemaDto mensaje)
            => !string.IsNullOrWhiteSpace(mensaje.VersionObjetivo);

        /// <summary>
        /// Downloads are offered only on Android; on other platforms an update message still shows
        /// its version but is not clickable.
        /// </summary>
        private static bool EsDescargable(MensajeSistemaDto mensaje)
            => DeviceInfo.Platform == DevicePlatform.Android && EsActualizacion(mensaje);

        /// <summary>
        /// Every card sends its click here, so the early return filters out messages that are not
        /// downloadable as well as clicks made during a running download.
        /// </summary>
        private async Task AbrirMensaje(MensajeSistemaDto mensaje)
        {
            if (!EsDescargable(mensaje) || DescargandoActualizacion)
                return;

            var confirmar = await DialogService.ShowMessageBox(
                "Actualización disponible",
                $"¿Querés descargar e instalar Torrevo {mensaje.VersionObjetivo}?",
                "Descargar",
                null,
                "Cancelar");

            // ShowMessageBox yields null when the box is dismissed without a button, which
            // GetValueOrDefault turns into false, so only an explicit "Descargar" proceeds.
            if (!confirmar.GetValueOrDefault())
                return;

            // Set only after confirmation, so cancelling leaves later clicks free; the finally
            // block clears it on every exit path, including the early return when no update is
            // found.
            DescargandoActualizacion = true;

            try
            {
                var info = await AndroidUpdates.CheckAsync(true);

                if (info is null)
                {
                    Snackbar.Add(
                        "No se encontró una actualización para descargar.",
                        Severity.Info);
                    return;
                }

                Snackbar.Add("Descargando actualización…", Severity.Info);

                await AndroidUpdates.OpenDownloadAsync(info.Release);
            }
            catch (Exception ex)
            {
                // Any failure from the check or the download is shown to the user with its message
                // instead of propagating out of the click handler.
                Snackbar.Add(
                    $"No se pudo descargar la actualización: {ex.Message}",
                    Severity.Error);
            }
            finally
            {
                DescargandoActualizacion = false;
            }
        }

        private void Cerrar()
        {
            // Closes with an Ok(true) result, so a caller awaiting the dialog sees it as not
            // cancelled.
            MudDialog.Close(DialogResult.Ok(true));
        }

        protected override void BuildRenderTree(RenderTreeBuilder builder)
        {
            builder.OpenComponent<MudBlazor.MudDialog>(0);
            builder.AddAttribute(1, "DialogContent", (RenderFragment)(contenido =>
            {
                // With no messages, the content is a single text line and the return skips
                // building the list.
                if (!Mensajes.Any())
                {
                    contenido.OpenComponent<MudText>(2);
                    contenido.AddAttribute(3, "ChildContent", (RenderFragment)(texto =>
                    {
                        texto.AddContent(4, "No hay notificaciones.");
                    }));
                    contenido.CloseComponent();
                    return;
                }

                contenido.OpenComponent<MudStack>(5);
                contenido.AddAttribute(6, "Spacing", 2);
                contenido.AddAttribute(7, "ChildContent", (RenderFragment)(lista =>
                {
                    // Each iteration declares a fresh mensaje, so the click lambda below captures
                    // that card's own message.
                    foreach (var mensaje in Mensajes)
                    {
                        lista.OpenComponent<MudPaper>(8);
                        // Gives, for example, "msg-error pa-3 msg-clickable" for a blocking update
                        // message on Android, or "msg-info pa-3 " for a plain informative one; the
                        // msg-* classes are defined in the style block at the end.
                        lista.AddAttribute(9, "Class",
                            GetClase(mensaje) + " pa-3 " + (EsDescargable(mensaje) ? "msg-clickable" : string.Empty));
                        lista.AddAttribute(10, "Elevation", 0);
                        lista.AddAttribute(11, "onclick",
                            EventCallback.Factory.Create<MouseEventArgs>(this, () => AbrirMensaje(mensaje)));
                        lista.AddAttribute(12, "ChildContent", (RenderFragment)(tarjeta =>
                        {
                            tarjeta.OpenComponent<MudText>(13);
                            tarjeta.AddAttribute(14, "Typo", Typo.subtitle1);
                            tarjeta.AddAttribute(15, "ChildContent", (RenderFragment)(texto =>
                            {
                                texto.AddContent(16, mensaje.Titulo);
                            }));
                            tarjeta.CloseComponent();

                            tarjeta.OpenComponent<MudText>(18);
                            tarjeta.AddAttribute(19, "Typo", Typo.body2);
                            tarjeta.AddAttribute(20, "ChildContent", (RenderFragment)(texto =>
                            {
                                texto.AddContent(21, mensaje.Mensaje);
                            }));
                            tarjeta.CloseComponent();

                            // The version caption depends only on VersionObjetivo, not on the
                            // platform, so users outside Android still see the target version.
                            if (!string.IsNullOrWhiteSpace(mensaje.VersionObjetivo))
                            {
                                tarjeta.OpenComponent<MudText>(22);
                                tarjeta.AddAttribute(23, "Typo", Typo.caption);
                                tarjeta.AddAttribute(24, "Color", MudBlazor.Color.Secondary);
                                tarjeta.AddAttribute(25, "ChildContent", (RenderFragment)(texto =>
                                {
                                    texto.AddMarkupContent(26, "Versión objetivo: ");
                                    texto.AddContent(27, mensaje.VersionObjetivo);
                                }));
                                tarjeta.CloseComponent();
                            }
                        }));
                        lista.CloseComponent();
                    }
                }));
                contenido.CloseComponent();
            }));
            builder.AddAttribute(28, "DialogActions", (RenderFragment)(acciones =>
            {
                acciones.OpenComponent<MudButton>(29);
                // The close icon is set only on Android; elsewhere StartIcon is null and the
                // button shows its text alone.
                acciones.AddAttribute(30, "StartIcon",
                    DeviceInfo.Platform == DevicePlatform.Android ? Icons.Material.Filled.Close : null);
                acciones.AddAttribute(31, "OnClick",
                    EventCallback.Factory.Create<MouseEventArgs>(this, Cerrar));
                acciones.AddAttribute(32, "Color", MudBlazor.Color.Secondary);
                acciones.AddAttribute(33, "ChildContent", (RenderFragment)(texto =>
                {
                    texto.AddContent(34, "Cerrar");
                }));
                acciones.CloseComponent();
            }));
            builder.CloseComponent();

            // Defines the msg-* classes that GetClase and EsDescargable choose from, so the card
            // colours and the pointer cursor depend on this block being rendered alongside the
            // dialog.
            builder.AddMarkupContent(36,
                "<style>\n" +
                "    .msg-info {\n" +
                "        background-color: rgba(33, 150, 243, 0.15);\n" +
                "    }\n\n" +
                "    .msg-warning {\n" +
                "        background-color: rgba(255, 193, 7, 0.25);\n" +
                "    }\n\n" +
                "    .msg-error {\n" +
                "        background-color: rgba(244, 67, 54, 0.25);\n" +
                "    }\n\n" +
                "    .msg-clickable { cursor: pointer; }\n" +
                "    .msg-clickable:hover { filter: brightness(1.08); }\n" +
                "</style>");
        }
    }
}
