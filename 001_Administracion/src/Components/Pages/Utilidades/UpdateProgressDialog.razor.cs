/*
 * Shows update progress in a MudBlazor dialog by polling a progress.json file under the
 * application's temp folder. A timer started on initialization reads and deserializes the file
 * every half second, then hands each new UpdateProgress to the main thread, where it replaces the
 * displayed state and triggers a re-render. Polling stops once the percentage reaches 100 or when
 * the component is disposed.
 */
using Microsoft.AspNetCore.Components;
using Microsoft.AspNetCore.Components.Rendering;
using Administracion.Updater;
using MudBlazor;
using System.Text.Json;
using Microsoft.Maui.ApplicationModel;

namespace Administracion.Components.Pages.Utilidades
{
    public class UpdateProgressDialog : ComponentBase, IDisposable
    {
        /// <summary>
        /// Starts as a default UpdateProgress so the first render has something to show before the
        /// file is read; it is replaced only on the main thread.
        /// </summary>
        private UpdateProgress progreso = new();
        private Timer? progressTimer;

        protected override void OnInitialized()
        {
            IniciarMonitoreoProgreso();
        }

        private void IniciarMonitoreoProgreso()
        {
            // A due time of 0 and a period of 500 make the first read happen at once and then
            // every 500 ms, on a thread-pool thread rather than the UI thread.
            progressTimer = new Timer(_ =>
            {
                LeerProgreso();
            }, null, 0, 500);
        }

        private void LeerProgreso()
        {
            try
            {
                var path =
                    Path.Combine(
                        Path.Combine(
                            AppContext.BaseDirectory,
                            "temp"),
                        "progress.json");

                // With no file yet there is no progress to show; the timer keeps polling until the
                // file appears.
                if (!File.Exists(path))
                    return;

                string json = File.ReadAllText(path);

                var nuevo =
                    JsonSerializer.Deserialize<UpdateProgress>(json);

                // A JSON "null" literal deserializes to null and is skipped, keeping the previous
                // progress on screen.
                if (nuevo == null)
                    return;

                // The timer callback runs off the UI thread, so the assignment and StateHasChanged
                // are marshalled to the main thread.
                MainThread.BeginInvokeOnMainThread(() =>
                {
                    progreso = nuevo;

                    StateHasChanged();

                    // A Percent of 100 or more stops polling, while the dialog stays open showing
                    // the last step and value.
                    if (progreso.Percent >= 100)
                    {
                        progressTimer?.Dispose();
                    }
                });
            }
            catch
            {
                // ignorar lecturas incompletas
            }
        }

        /// <summary>
        /// Stops the timer if the component is removed before progress reaches 100.
        /// </summary>
        public void Dispose()
        {
            progressTimer?.Dispose();
        }

        protected override void BuildRenderTree(RenderTreeBuilder builder)
        {
            builder.OpenComponent<MudDialog>(0);
            builder.AddAttribute(1, "DialogContent", (RenderFragment)(contenido =>
            {
                contenido.OpenComponent<MudPaper>(2);
                contenido.AddAttribute(3, "Class", "pa-4");
                contenido.AddAttribute(4, "Elevation", 0);
                contenido.AddAttribute(5, "ChildContent", (RenderFragment)(panel =>
                {
                    panel.OpenComponent<MudText>(6);
                    panel.AddAttribute(7, "Typo", Typo.subtitle1);
                    panel.AddAttribute(8, "ChildContent", (RenderFragment)(texto =>
                    {
                        texto.AddMarkupContent(9, "Actualizando sistema");
                    }));
                    panel.CloseComponent();

                    panel.OpenComponent<MudText>(11);
                    panel.AddAttribute(12, "Typo", Typo.body2);
                    panel.AddAttribute(13, "Color", MudBlazor.Color.Secondary);
                    panel.AddAttribute(14, "Class", "mb-2");
                    panel.AddAttribute(15, "ChildContent", (RenderFragment)(texto =>
                    {
                        texto.AddContent(16, progreso.Step);
                    }));
                    panel.CloseComponent();

                    panel.OpenComponent<MudProgressLinear>(18);
                    // Value is a double parameter, so Percent is cast; the caption below shows the
                    // same number, so 45 is displayed as "45 %".
                    panel.AddAttribute(19, "Value", (double)progreso.Percent);
                    panel.AddAttribute(20, "Color", MudBlazor.Color.Primary);
                    panel.AddAttribute(21, "Rounded", true);
                    panel.AddAttribute(22, "Height", "8px");
                    panel.CloseComponent();

                    panel.OpenComponent<MudText>(24);
                    panel.AddAttribute(25, "Typo", Typo.caption);
                    panel.AddAttribute(26, "Class", "mt-1");
                    panel.AddAttribute(27, "ChildContent", (RenderFragment)(texto =>
                    {
                        texto.AddContent(28, progreso.Percent);
                        texto.AddMarkupContent(29, " %");
                    }));
                    panel.CloseComponent();
                }));
                contenido.CloseComponent();
            }));
            builder.CloseComponent();
        }
    }
}
