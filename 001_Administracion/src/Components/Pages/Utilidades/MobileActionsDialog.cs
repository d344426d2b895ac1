/*
 * Shows a MudBlazor dialog with a title and one full-width outlined button for each entry in
 * Acciones, followed by inline CSS for the list and its buttons. The caller passes Titulo and
 * Acciones as parameters, and MudBlazor cascades the dialog instance. Clicking a button closes the
 * dialog through that instance, then awaits the entry's Ejecutar delegate if it has one.
 */
using System;
using System.Collections.Generic;
using System.Threading.Tasks;
using Microsoft.AspNetCore.Components;
using Microsoft.AspNetCore.Components.Rendering;
using Microsoft.AspNetCore.Components.Web;
using MudBlazor;

namespace Administracion.Components.Pages.Utilidades
{
    public class MobileActionsDialog : ComponentBase
    {
        /// <summary>
        /// Added as raw markup after the dialog; its selectors must match the class names assigned
        /// to the stack and buttons below.
        /// </summary>
        private const string Estilos =
            "<style>\n" +
            "    .mobile-actions-list { display:grid; grid-template-columns:1fr; gap:10px; padding:4px 0 8px; }\n" +
            "    .mobile-action-button { width:100% !important; min-height:52px; border-radius:16px !important; }\n" +
            "    .mobile-action-button .mud-button-label { width:100%; justify-content:center; font-size:.95rem !important; line-height:1.35 !important; gap:8px; }\n" +
            "    .mobile-action-button .mud-button-icon { margin-inline:0 !important; }\n" +
            "</style>";

        /// <summary>
        /// Ejecutar relies on this to close, so the component only works when opened as a MudBlazor
        /// dialog.
        /// </summary>
        [CascadingParameter] private IMudDialogInstance MudDialog { get; set; } = default!;
        [Inject] private NavigationManager Navigation { get; set; } = default!;

        [Parameter] public string Titulo { get; set; } = "";
        /// <summary>
        /// Buttons appear in list order; an empty list leaves a dialog with only the title.
        /// </summary>
        [Parameter] public List<MobileAction> Acciones { get; set; } = new();

        /// <summary>
        /// Sequence numbers are fixed literals so Blazor's diffing can match frames; the numbers
        /// inside the loop repeat for every action.
        /// </summary>
        protected override void BuildRenderTree(RenderTreeBuilder builder)
        {
            builder.OpenComponent<MudBlazor.MudDialog>(0);
            builder.AddAttribute(1, "DialogContent", (RenderFragment)(contenido =>
            {
                contenido.OpenComponent<MudText>(2);
                contenido.AddComponentParameter(3, "Typo", Typo.h6);
                contenido.AddComponentParameter(4, "Class", "mb-3");
                contenido.AddAttribute(5, "ChildContent", (RenderFragment)(texto => texto.AddContent(6, Titulo)));
                contenido.CloseComponent();
                contenido.AddMarkupContent(7, "\n        ");

                contenido.OpenComponent<MudStack>(8);
                contenido.AddComponentParameter(9, "Spacing", 2);
                contenido.AddComponentParameter(10, "Class", "mobile-actions-list");
                contenido.AddAttribute(11, "ChildContent", (RenderFragment)(lista =>
                {
                    foreach (var accion in Acciones)
                    {
                        // A name like "eliminar registro" matches regardless of case, getting the
                        // error color and the extra mobile-delete-action class; a null Nombre
                        // would throw here.
                        var esEliminar = accion.Nombre.StartsWith("Eliminar", StringComparison.OrdinalIgnoreCase);

                        lista.OpenComponent<MudButton>(12);
                        lista.AddComponentParameter(13, "FullWidth", true);
                        lista.AddComponentParameter(14, "Variant", Variant.Outlined);
                        lista.AddComponentParameter(15, "Color", esEliminar ? Color.Error : Color.Primary);
                        lista.AddComponentParameter(16, "StartIcon", accion.Icono);
                        lista.AddComponentParameter(17, "OnClick",
                            EventCallback.Factory.Create<MouseEventArgs>(this, () => Ejecutar(accion)));
                        lista.AddComponentParameter(18, "Class",
                            esEliminar ? "mobile-action-button mobile-delete-action" : "mobile-action-button");
                        lista.AddComponentParameter(19, "title", accion.Nombre);
                        lista.AddAttribute(20, "ChildContent", (RenderFragment)(etiqueta => etiqueta.AddContent(21, accion.Nombre)));
                        lista.CloseComponent();
                    }
                }));
                contenido.CloseComponent();
            }));
            builder.CloseComponent();
            builder.AddMarkupContent(22, "\n\n");
            builder.AddMarkupContent(23, Estilos);
        }

        /// <summary>
        /// The dialog closes before the action runs, so the action's work happens without the
        /// dialog on screen, and any exception it throws surfaces after the close.
        /// </summary>
        private async Task Ejecutar(MobileAction accion)
        {
            MudDialog.Close();

            if (accion.Ejecutar != null)
            {
                await accion.Ejecutar();
            }
        }
    }
}
