/*
 * Shows a MudBlazor dialog for creating or editing a product, with its render tree built by hand
 * instead of from Razor markup. It copies the incoming product into a working copy and loads the
 * product types through the shared type service. It then renders a name field and a type select
 * bound to that copy. On save it checks both fields and writes the chosen type's id and name into
 * the copy. It then closes the dialog with the copy as the Ok result, so the object passed in
 * stays unchanged. Loading errors open a separate error dialog, while validation errors show as an
 * inline alert.
 */
#nullable disable
using Administracion.Services;
using Microsoft.AspNetCore.Components;
using Microsoft.AspNetCore.Components.Rendering;
using Microsoft.AspNetCore.Components.Web;
using Microsoft.Maui.Devices;
using Modelos.Dto;
using MudBlazor;
using System.Threading.Tasks;

namespace Administracion.Components.Pages.Productos
{
    public class ABM : ComponentBase
    {
        /// <summary>
        /// Cascaded by the dialog host; Guardar closes the dialog through it.
        /// </summary>
        [CascadingParameter] IMudDialogInstance MudDialog { get; set; } = default!;
        [Parameter] public required ProductoDto ProductoModal { get; set; }
        /// <summary>
        /// When false, both fields are disabled and the save button is not rendered, so the dialog
        /// only displays the product.
        /// </summary>
        [Parameter] public bool Editable { get; set; } = true;
        [Inject] private IDialogService DialogService { get; set; }
        [Inject] private TipoProductoService TipoProductoService { get; set; }
        [Inject] private LoginState LoginState { get; set; }

        protected override async Task OnInitializedAsync()
        {
            // Holds the product's current type id so that type stays selectable even if inactive;
            // it remains 0 for a new product.
            int tipo = 0;

            // An Id of 0 marks a new product, which starts from an empty DTO.
            if (ProductoModal.Id != 0)
            {
                ProductoEditable = new ProductoDto
                {
                    Id = ProductoModal.Id,
                    NombreProducto = ProductoModal.NombreProducto,
                    TipoProducto = ProductoModal.TipoProducto
                };
                tipo = ProductoModal.IdTipoProducto;
            }
            else
            {
                ProductoEditable = new ProductoDto();
            }

            // Loading runs on the thread pool, so the re-render must go back through InvokeAsync
            // to run on the renderer's dispatcher.
            await Task.Run(async () =>
            {
                await CargarTipoProductosAsync();
                // Example: with types 1 (active), 2 (inactive) and 3 (active), editing a product
                // of type 2 keeps 1, 2 and 3, while a new product gets only 1 and 3.
                ListaTipos = ListaTipos.Where(x => x.Activo || x.Id == tipo).ToList();
                // If no listed type has this id, the selection stays null and Guardar refuses to
                // save until one is chosen.
                TipoProductoSeleccionado = ListaTipos.Where(x => x.Id == ProductoModal.IdTipoProducto).FirstOrDefault();
            
                await InvokeAsync(StateHasChanged);
            });
        }

        ProductoDto ProductoEditable { get; set; }
        /// <summary>
        /// A non-empty value makes the render tree show an error alert above the fields.
        /// </summary>
        private string Error { get; set; } = String.Empty;
        List<TipoProductoDto> ListaTipos { get; set; } = new List<TipoProductoDto>();
        TipoProductoDto TipoProductoSeleccionado { get; set; }

        private async Task CargarTipoProductosAsync()
        {
            try
            {
                await TipoProductoService.EnsureLoadedAsync(LoginState.CurrentUser.UserAcc);
                // The copy into a new list lets the filter in OnInitializedAsync replace
                // ListaTipos without touching the service's collection.
                ListaTipos = TipoProductoService.TiposProductos.ToList();
            }
            catch (Exception ex)
            {
                // After a failure ListaTipos stays empty, so the select has no options.
                await MostrarError(ex.Message);
            }
        }

        private async Task MostrarError(string mensaje)
        {
            var parametros = new DialogParameters
            {
                ["Title"] = "Error",
                ["Message"] = mensaje
            };
            // The parameters are matched by name to the Title and Message parameters of the Error
            // page component.
            await DialogService.ShowAsync<Pages.Utilidades.Error>("Error", parametros);
        }

        private void Guardar()
        {
            // Cleared on each attempt so only the current failure shows; the type is checked
            // before the name.
            Error = "";
            if (TipoProductoSeleccionado == null)
            {
                Error = "Debe seleccionar un tipo de producto.";
                return;
            }

            if (string.IsNullOrWhiteSpace(ProductoEditable.NombreProducto))
            {
                Error = "El nombre es obligatorio";
                return;
            }
            // The type id and name are copied onto the working copy only here, because the copy
            // made on load leaves IdTipoProducto unset.
            ProductoEditable.IdTipoProducto = TipoProductoSeleccionado.Id;
            ProductoEditable.TipoProducto = TipoProductoSeleccionado.Nombre;

            // The caller receives ProductoEditable as the dialog result data.
            MudDialog.Close(DialogResult.Ok(ProductoEditable));
        }

        protected override void BuildRenderTree(RenderTreeBuilder builder)
        {
            // Sequence numbers are fixed literals tied to each source position, so Blazor can diff
            // renders; loop and conditional items reuse their own numbers.
            builder.OpenComponent<MudBlazor.MudDialog>(0);
            builder.AddComponentParameter(1, "Class", "pt-0");
            builder.AddAttribute(2, "DialogContent", (RenderFragment)(contenido =>
            {
                contenido.OpenElement(3, "MudDialogContent");
                if (!string.IsNullOrWhiteSpace(Error))
                {
                    contenido.OpenComponent<MudAlert>(4);
                    contenido.AddComponentParameter(5, "Severity", Severity.Error);
                    contenido.AddAttribute(6, "ChildContent", (RenderFragment)(alerta => alerta.AddContent(7, Error)));
                    contenido.CloseComponent();
                }

                contenido.OpenComponent<MudTextField<string>>(8);
                contenido.AddComponentParameter(9, "Disabled", !Editable);
                contenido.AddComponentParameter(10, "Label", "Nombre *");
                contenido.AddComponentParameter(11, "Required", true);
                contenido.AddComponentParameter(12, "RequiredError", "El nombre es obligatorio");
                contenido.AddComponentParameter(13, "Variant", Variant.Outlined);
                contenido.AddComponentParameter(14, "Class", "mb-2");
                contenido.AddComponentParameter(15, "spellcheck", "true");
                contenido.AddComponentParameter(16, "Value", ProductoEditable.NombreProducto);
                // Each edit is written straight into the working copy, which Guardar later
                // validates.
                contenido.AddComponentParameter(17, "ValueChanged", EventCallback.Factory.Create<string>(this, (string valor) =>
                {
                    ProductoEditable.NombreProducto = valor;
                }));
                contenido.CloseComponent();

                contenido.OpenComponent<MudSelect<TipoProductoDto>>(18);
                contenido.AddComponentParameter(19, "Disabled", !Editable);
                contenido.AddComponentParameter(20, "Label", "Tipo de Producto *");
                contenido.AddComponentParameter(21, "Required", true);
                contenido.AddComponentParameter(22, "RequiredError", "El tipo es obligatorio");
                contenido.AddComponentParameter(23, "Variant", Variant.Outlined);
                // Prints the type's name and tolerates a null value while nothing is selected.
                contenido.AddComponentParameter(24, "ToStringFunc", new Func<TipoProductoDto, string>(tp => tp?.Nombre));
                contenido.AddComponentParameter(25, "Value", TipoProductoSeleccionado);
                contenido.AddComponentParameter(26, "ValueChanged", EventCallback.Factory.Create<TipoProductoDto>(this, (TipoProductoDto valor) =>
                {
                    TipoProductoSeleccionado = valor;
                }));
                contenido.AddAttribute(27, "ChildContent", (RenderFragment)(opciones =>
                {
                    // Each option's value is the DTO itself, and TipoProductoSeleccionado is taken
                    // from this same list, so the current selection matches one of these objects.
                    foreach (var item in ListaTipos)
                    {
                        opciones.OpenComponent<MudSelectItem<TipoProductoDto>>(28);
                        opciones.AddComponentParameter(29, "Value", item);
                        opciones.AddAttribute(30, "ChildContent", (RenderFragment)(etiqueta => etiqueta.AddContent(31, item.Nombre)));
                        opciones.CloseComponent();
                    }
                }));
                contenido.CloseComponent();
                contenido.CloseElement();

                contenido.AddMarkupContent(32, "<div style=\"height:20px;\"></div>");

                contenido.OpenElement(33, "MudDialogActions");
                contenido.AddAttribute(34, "Class", "mt-2");
                contenido.OpenElement(35, "div");
                contenido.AddAttribute(36, "style", "display:flex; justify-content:end; width:100%;");
                // The save button exists only in editable mode, and it is the only path that
                // returns an Ok result.
                if (Editable)
                {
                    contenido.OpenComponent<MudButton>(37);
                    // The SVG icon markup is supplied only on Android; on other platforms it is
                    // null and the button shows only its text.
                    contenido.AddComponentParameter(38, "StartIcon", DeviceInfo.Platform == DevicePlatform.Android
                        ? "<path d=\"M0 0h24v24H0z\" fill=\"none\"/><path d=\"M17 3H5c-1.11 0-2 .9-2 2v14c0 1.1.89 2 2 2h14c1.1 0 2-.9 2-2V7l-4-4zm-5 16c-1.66 0-3-1.34-3-3s1.34-3 3-3 3 1.34 3 3-1.34 3-3 3zm3-10H5V5h10v4z\"/>"
                        : null);
                    contenido.AddComponentParameter(39, "Variant", Variant.Filled);
                    contenido.AddComponentParameter(40, "Color", Color.Primary);
                    contenido.AddComponentParameter(41, "OnClick", EventCallback.Factory.Create<MouseEventArgs>(this, Guardar));
                    contenido.AddAttribute(42, "ChildContent", (RenderFragment)(boton => boton.AddContent(43, "Guardar")));
                    contenido.CloseComponent();
                }
                contenido.CloseElement();
                contenido.CloseElement();
            }));
            builder.CloseComponent();

            // The style block is emitted outside the dialog and is global CSS, so it tightens the
            // padding of every .mud-dialog-title on the page while this component is rendered.
            builder.AddMarkupContent(44, "<style>\r\n    .mud-dialog-title {\r\n        padding-top: 5px !important;\r\n        padding-bottom: 5px !important;\r\n        margin: 5px !important;\r\n    }\r\n</style>");
        }
    }
}
