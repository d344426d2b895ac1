/*
 * Renders a page for creating, editing and deleting team states, built directly as a render tree.
 * OnInitializedAsync sends visitors without a CurrentUser to the root route. Otherwise Cargar
 * fills Estados from ApiService, and each successful save or delete calls Cargar again so the list
 * and the count chip show the server's data. The left card edits the Edicion draft, where an Id of
 * zero marks a new state. Editar swaps in a copy of a listed row, and Cancelar swaps back to a
 * blank draft with the default color. The right card shows Estados twice: as a MudTable, and as a
 * card list that stays visible only on Android, with both wiring their buttons to Editar and
 * Eliminar.
 */
using Administracion.Services;
using Microsoft.AspNetCore.Components;
using Microsoft.AspNetCore.Components.Forms;
using Microsoft.AspNetCore.Components.Rendering;
using Microsoft.AspNetCore.Components.Routing;
using Microsoft.AspNetCore.Components.Web;
using Microsoft.Maui.Devices;
using Modelos;
using Modelos.Dto;
using MudBlazor;

namespace Administracion.Components.Pages.Equipo
{
    /// <summary>
    /// Reached at /EstadosEquipo through the router; all of the component's output comes from the
    /// BuildRenderTree override below.
    /// </summary>
    [Route("/EstadosEquipo")]
    public class EstadosEquipo : ComponentBase
    {
        /// <summary>
        /// Inline SVG markup for the header chip and for each mobile card's icon; MudBlazor draws
        /// an Icon string like this as the content of an svg element.
        /// </summary>
        private const string IconoEstados = "<g><rect fill=\"none\" height=\"24\" width=\"24\"/></g><g><g><g><path d=\"M11,5.08V2C6,2.5,2,6.81,2,12s4,9.5,9,10v-3.08c-3-0.48-6-3.4-6-6.92S8,5.56,11,5.08z M18.97,11H22c-0.47-5-4-8.53-9-9 v3.08C16,5.51,18.54,8,18.97,11z M13,18.92V22c5-0.47,8.53-4,9-9h-3.03C18.54,16,16,18.49,13,18.92z\"/></g></g></g>";

        /// <summary>
        /// SVG markup used as the StartIcon of the Cancelar button, which receives it only on
        /// Android.
        /// </summary>
        private const string IconoCerrar = "<path d=\"M0 0h24v24H0z\" fill=\"none\"/><path d=\"M19 6.41L17.59 5 12 10.59 6.41 5 5 6.41 10.59 12 5 17.59 6.41 19 12 13.41 17.59 19 19 17.59 13.41 12z\"/>";

        /// <summary>
        /// SVG markup shown as the start icon of the Guardar button on every platform.
        /// </summary>
        private const string IconoGuardar = "<path d=\"M0 0h24v24H0z\" fill=\"none\"/><path d=\"M17 3H5c-1.11 0-2 .9-2 2v14c0 1.1.89 2 2 2h14c1.1 0 2-.9 2-2V7l-4-4zm-5 16c-1.66 0-3-1.34-3-3s1.34-3 3-3 3 1.34 3 3-1.34 3-3 3zm3-10H5V5h10v4z\"/>";

        /// <summary>
        /// SVG markup for the icon buttons that call Editar, in both the table rows and the mobile
        /// cards.
        /// </summary>
        private const string IconoEditar = "<path d=\"M0 0h24v24H0z\" fill=\"none\"/><path d=\"M3 17.25V21h3.75L17.81 9.94l-3.75-3.75L3 17.25zM20.71 7.04c.39-.39.39-1.02 0-1.41l-2.34-2.34c-.39-.39-1.02-.39-1.41 0l-1.83 1.83 3.75 3.75 1.83-1.83z\"/>";

        /// <summary>
        /// SVG markup for the icon buttons that call Eliminar, in both the table rows and the
        /// mobile cards.
        /// </summary>
        private const string IconoEliminar = "<path d=\"M0 0h24v24H0V0z\" fill=\"none\"/><path d=\"M6 19c0 1.1.9 2 2 2h8c1.1 0 2-.9 2-2V7H6v12zM8 9h8v10H8V9zm7.5-5l-1-1h-5l-1 1H5v2h14V4z\"/>";

        /// <summary>
        /// Opens the confirmation dialog in Eliminar; the null! initializers only silence nullable
        /// warnings, because Blazor sets [Inject] properties before any lifecycle method runs.
        /// </summary>
        [Inject]
        private IDialogService DialogService { get; set; } = null!;

        /// <summary>
        /// Shows the outcome of loading, saving and deleting with Error, Warning or Success
        /// severity.
        /// </summary>
        [Inject]
        private ISnackbar Snackbar { get; set; } = null!;

        /// <summary>
        /// Used only to leave the page when nobody is logged in.
        /// </summary>
        [Inject]
        private NavigationManager Navigation { get; set; } = null!;

        /// <summary>
        /// Supplies CurrentUser, whose UserAcc is sent with every API call on this page.
        /// </summary>
        [Inject]
        private LoginState LoginState { get; set; } = null!;

        /// <summary>
        /// Each call returns an object whose Correcto decides between using the result and showing
        /// Mensaje; only the load reads Objeto.
        /// </summary>
        [Inject]
        private ApiService ApiService { get; set; } = null!;

        /// <summary>
        /// Rows shown in the table, the mobile cards and the count chip; Cargar replaces the whole
        /// list rather than changing it in place, and after a failed load the previous list stays.
        /// </summary>
        private List<EstadoEquipoDto> Estados = new List<EstadoEquipoDto>();

        /// <summary>
        /// Draft bound to the editor card. Id stays 0 for a new state, which sets the card title
        /// and hides the Cancelar button; Cancelar recreates the draft with this same default
        /// color.
        /// </summary>
        private EstadoEquipoDto Edicion = new EstadoEquipoDto
        {
            Color = "#607D8B"
        };

        /// <summary>
        /// Builds the page by hand. Sequence numbers are fixed per call site so Blazor's diff can
        /// match nodes between renders, and each RenderFragment lambda runs at render time, so
        /// Estados and Edicion are read fresh on every render.
        /// </summary>
        protected override void BuildRenderTree(RenderTreeBuilder builder)
        {
            builder.OpenComponent<MudStack>(0);
            builder.AddComponentParameter(1, "Spacing", 3);
            builder.AddComponentParameter(2, "Class", "page-shell");
            // The stack holds the heading row followed by the two-column grid.
            builder.AddAttribute(3, "ChildContent", (RenderFragment)(pagina =>
            {
                // Heading row: title and subtitle in an inner div, with the count chip beside
                // them, laid out by the page-heading flex rule in the style block.
                pagina.OpenElement(4, "div");
                pagina.AddAttribute(5, "class", "page-heading");
                pagina.OpenElement(6, "div");

                pagina.OpenComponent<MudText>(7);
                pagina.AddComponentParameter(8, "Typo", Typo.h4);
                pagina.AddAttribute(9, "ChildContent", (RenderFragment)(titulo =>
                {
                    titulo.AddContent(10, "Estados del Equipo");
                }));
                pagina.CloseComponent();

                pagina.OpenComponent<MudText>(11);
                pagina.AddComponentParameter(12, "Typo", Typo.body2);
                pagina.AddComponentParameter(13, "Color", Color.Primary);
                pagina.AddAttribute(14, "ChildContent", (RenderFragment)(subtitulo =>
                {
                    // Added with AddMarkupContent, so the string is inserted as HTML rather than
                    // encoded text.
                    subtitulo.AddMarkupContent(15, "Definí las etapas de tu negocio y asignalas manualmente a cada integrante.");
                }));
                pagina.CloseComponent();

                pagina.CloseElement();

                pagina.OpenComponent<MudChip<string>>(16);
                pagina.AddComponentParameter(17, "Icon", IconoEstados);
                pagina.AddComponentParameter(18, "Color", Color.Primary);
                pagina.AddComponentParameter(19, "Variant", Variant.Outlined);
                pagina.AddAttribute(20, "ChildContent", (RenderFragment)(chip =>
                {
                    // Shows the current count, e.g. three loaded states render as 3 followed by
                    // the separate " estados" text node; it changes only after Cargar replaces
                    // Estados and the page re-renders.
                    chip.AddContent(21, Estados.Count);
                    chip.AddContent(22, " estados");
                }));
                pagina.CloseComponent();

                pagina.CloseElement();

                pagina.OpenComponent<MudGrid>(23);
                pagina.AddComponentParameter(24, "Spacing", 3);
                pagina.AddAttribute(25, "ChildContent", (RenderFragment)(grilla =>
                {
                    // Editor column: full width on extra-small screens (xs 12) and 4 of 12 columns
                    // from md up, leaving 8 for the list.
                    grilla.OpenComponent<MudItem>(26);
                    grilla.AddComponentParameter(27, "xs", 12);
                    grilla.AddComponentParameter(28, "md", 4);
                    grilla.AddAttribute(29, "ChildContent", (RenderFragment)(columnaEditor =>
                    {
                        columnaEditor.OpenComponent<MudPaper>(30);
                        columnaEditor.AddComponentParameter(31, "Class", "editor-card pa-5");
                        columnaEditor.AddComponentParameter(32, "Elevation", 2);
                        columnaEditor.AddAttribute(33, "ChildContent", (RenderFragment)(editor =>
                        {
                            editor.OpenComponent<MudText>(34);
                            editor.AddComponentParameter(35, "Typo", Typo.h6);
                            editor.AddAttribute(36, "ChildContent", (RenderFragment)(tituloEditor =>
                            {
                                // Id 0 means the draft has not been saved yet, so the title reads
                                // Nuevo estado; a copy made by Editar carries the row's Id.
                                tituloEditor.AddContent(37, Edicion.Id == 0 ? "Nuevo estado" : "Editar estado");
                            }));
                            editor.CloseComponent();

                            editor.OpenComponent<MudTextField<string>>(38);
                            editor.AddComponentParameter(39, "Label", "Nombre");
                            editor.AddComponentParameter(40, "Variant", Variant.Outlined);
                            editor.AddComponentParameter(41, "Class", "mt-4");
                            editor.AddComponentParameter(42, "Value", Edicion.Nombre);
                            // Value plus ValueChanged gives two-way binding. Each change writes
                            // into Edicion, and because the callback targets this component it
                            // re-renders afterward.
                            editor.AddComponentParameter(43, "ValueChanged", EventCallback.Factory.Create<string>(this, valor => Edicion.Nombre = valor));
                            editor.CloseComponent();

                            editor.OpenComponent<MudGrid>(44);
                            editor.AddComponentParameter(45, "Class", "mt-2");
                            editor.AddAttribute(46, "ChildContent", (RenderFragment)(grillaColor =>
                            {
                                // The color row pairs a free-text field (8 of 12 columns) with a
                                // native color picker (4 of 12); both write Edicion.Color, so a
                                // change in one appears in the other on the next render.
                                grillaColor.OpenComponent<MudItem>(47);
                                grillaColor.AddComponentParameter(48, "xs", 8);
                                grillaColor.AddAttribute(49, "ChildContent", (RenderFragment)(campoColor =>
                                {
                                    campoColor.OpenComponent<MudTextField<string>>(50);
                                    campoColor.AddComponentParameter(51, "Label", "Color hexadecimal");
                                    campoColor.AddComponentParameter(52, "Variant", Variant.Outlined);
                                    campoColor.AddComponentParameter(53, "Value", Edicion.Color);
                                    campoColor.AddComponentParameter(54, "ValueChanged", EventCallback.Factory.Create<string>(this, valor => Edicion.Color = valor));
                                    campoColor.CloseComponent();
                                }));
                                grillaColor.CloseComponent();

                                grillaColor.OpenComponent<MudItem>(55);
                                grillaColor.AddComponentParameter(56, "xs", 4);
                                grillaColor.AddAttribute(57, "ChildContent", (RenderFragment)(selectorColor =>
                                {
                                    selectorColor.OpenElement(58, "input");
                                    selectorColor.AddAttribute(59, "type", "color");
                                    selectorColor.AddAttribute(60, "style", "width:100%;height:56px;border:0;background:transparent");
                                    // Writes the current color as the input's value; a browser
                                    // color input expects the #rrggbb form of the default #607D8B.
                                    selectorColor.AddAttribute(61, "value", BindConverter.FormatValue(Edicion.Color, culture: null));
                                    // CreateBinder converts the change event's string back into
                                    // Edicion.Color; it is attached to onchange, not oninput.
                                    selectorColor.AddAttribute(62, "onchange", EventCallback.Factory.CreateBinder(this, valor => Edicion.Color = valor, Edicion.Color, culture: null));
                                    // Tells the renderer that the binder updates the value
                                    // attribute, so the diff treats the DOM value as set by the
                                    // browser and keeps it in step.
                                    selectorColor.SetUpdatesAttributeName("value");
                                    selectorColor.CloseElement();
                                }));
                                grillaColor.CloseComponent();
                            }));
                            editor.CloseComponent();

                            // Orden is edited as an int and sent as is; the page does not sort
                            // Estados itself and shows the rows in the order Cargar receives them.
                            editor.OpenComponent<MudNumericField<int>>(63);
                            editor.AddComponentParameter(64, "Label", "Orden");
                            editor.AddComponentParameter(65, "Variant", Variant.Outlined);
                            editor.AddComponentParameter(66, "Class", "mt-3");
                            editor.AddComponentParameter(67, "Value", Edicion.Orden);
                            editor.AddComponentParameter(68, "ValueChanged", EventCallback.Factory.Create<int>(this, valor => Edicion.Orden = valor));
                            editor.CloseComponent();

                            editor.OpenComponent<MudStack>(69);
                            editor.AddComponentParameter(70, "Row", true);
                            editor.AddComponentParameter(71, "Justify", Justify.FlexEnd);
                            editor.AddComponentParameter(72, "Class", "mt-4");
                            editor.AddAttribute(73, "ChildContent", (RenderFragment)(botones =>
                            {
                                // Cancelar appears only while a saved state is being edited; a new
                                // draft has nothing to revert, and Guardar's success path calls
                                // Cancelar itself.
                                if (Edicion.Id != 0)
                                {
                                    botones.OpenComponent<MudButton>(74);
                                    // The start icon is set only on Android; on other platforms
                                    // null leaves the button text-only.
                                    botones.AddComponentParameter(75, "StartIcon", DeviceInfo.Platform == DevicePlatform.Android ? IconoCerrar : null);
                                    botones.AddComponentParameter(76, "OnClick", EventCallback.Factory.Create<MouseEventArgs>(this, Cancelar));
                                    botones.AddAttribute(77, "ChildContent", (RenderFragment)(texto =>
                                    {
                                        texto.AddContent(78, "Cancelar");
                                    }));
                                    botones.CloseComponent();
                                }

                                botones.OpenComponent<MudButton>(79);
                                // Guardar validates and saves the current draft, whether it is new
                                // or edited.
                                botones.AddComponentParameter(80, "OnClick", EventCallback.Factory.Create<MouseEventArgs>(this, Guardar));
                                botones.AddComponentParameter(81, "StartIcon", IconoGuardar);
                                botones.AddComponentParameter(82, "Variant", Variant.Filled);
                                botones.AddAttribute(83, "ChildContent", (RenderFragment)(texto =>
                                {
                                    texto.AddContent(84, "Guardar");
                                }));
                                botones.CloseComponent();
                            }));
                            editor.CloseComponent();
                        }));
                        columnaEditor.CloseComponent();
                    }));
                    grilla.CloseComponent();

                    // List column: full width on small screens, 8 of 12 columns from md up.
                    grilla.OpenComponent<MudItem>(85);
                    grilla.AddComponentParameter(86, "xs", 12);
                    grilla.AddComponentParameter(87, "md", 8);
                    grilla.AddAttribute(88, "ChildContent", (RenderFragment)(columnaLista =>
                    {
                        columnaLista.OpenComponent<MudPaper>(89);
                        columnaLista.AddComponentParameter(90, "Class", "pa-4");
                        columnaLista.AddAttribute(91, "ChildContent", (RenderFragment)(lista =>
                        {
                            // The table sits in a desktop-grid div and is followed by a separate
                            // card list; both are fed from the same Estados list.
                            lista.OpenElement(92, "div");
                            lista.AddAttribute(93, "class", "desktop-grid");

                            lista.OpenComponent<MudTable<EstadoEquipoDto>>(94);
                            // The table gets the list reference, so after Cargar assigns a new
                            // list the table shows the new rows on the next render.
                            lista.AddComponentParameter(95, "Items", Estados);
                            lista.AddComponentParameter(96, "Hover", true);
                            lista.AddComponentParameter(97, "Dense", true);
                            lista.AddComponentParameter(98, "HeaderContent", (RenderFragment)(cabecera =>
                            {
                                cabecera.OpenComponent<MudTh>(99);
                                cabecera.AddAttribute(100, "ChildContent", (RenderFragment)(texto =>
                                {
                                    texto.AddContent(101, "Estado");
                                }));
                                cabecera.CloseComponent();

                                cabecera.OpenComponent<MudTh>(102);
                                cabecera.AddAttribute(103, "ChildContent", (RenderFragment)(texto =>
                                {
                                    texto.AddContent(104, "Integrantes");
                                }));
                                cabecera.CloseComponent();

                                cabecera.OpenComponent<MudTh>(105);
                                cabecera.AddComponentParameter(106, "Style", "text-align:right");
                                cabecera.AddAttribute(107, "ChildContent", (RenderFragment)(texto =>
                                {
                                    texto.AddContent(108, "Acciones");
                                }));
                                cabecera.CloseComponent();
                            }));
                            // RowTemplate runs once per item, with context being that row's
                            // EstadoEquipoDto.
                            lista.AddComponentParameter(109, "RowTemplate", (RenderFragment<EstadoEquipoDto>)(context => fila =>
                            {
                                fila.OpenComponent<MudTd>(110);
                                fila.AddAttribute(111, "ChildContent", (RenderFragment)(celda =>
                                {
                                    celda.OpenComponent<MudChip<string>>(112);
                                    // The row's Color string is copied into the style as is, e.g.
                                    // background:#607D8B;color:white.
                                    celda.AddComponentParameter(113, "Style", "background:" + context.Color + ";color:white");
                                    celda.AddAttribute(114, "ChildContent", (RenderFragment)(texto =>
                                    {
                                        texto.AddContent(115, context.Nombre);
                                    }));
                                    celda.CloseComponent();
                                }));
                                fila.CloseComponent();

                                fila.OpenComponent<MudTd>(116);
                                fila.AddAttribute(117, "ChildContent", (RenderFragment)(celda =>
                                {
                                    // Cantidad is only displayed; Editar does not copy it into the
                                    // draft.
                                    celda.AddContent(118, context.Cantidad);
                                }));
                                fila.CloseComponent();

                                fila.OpenComponent<MudTd>(119);
                                fila.AddComponentParameter(120, "Style", "text-align:right");
                                fila.AddAttribute(121, "ChildContent", (RenderFragment)(celda =>
                                {
                                    celda.OpenComponent<MudIconButton>(122);
                                    celda.AddComponentParameter(123, "Icon", IconoEditar);
                                    // Each lambda closes over its own context, so the button acts
                                    // on the row it was rendered in.
                                    celda.AddComponentParameter(124, "OnClick", EventCallback.Factory.Create<MouseEventArgs>(this, () => Editar(context)));
                                    celda.CloseComponent();

                                    celda.OpenComponent<MudIconButton>(125);
                                    celda.AddComponentParameter(126, "Class", "mobile-delete-action");
                                    celda.AddComponentParameter(127, "Icon", IconoEliminar);
                                    celda.AddComponentParameter(128, "Color", Color.Error);
                                    celda.AddComponentParameter(129, "OnClick", EventCallback.Factory.Create<MouseEventArgs>(this, () => Eliminar(context)));
                                    celda.CloseComponent();
                                }));
                                fila.CloseComponent();
                            }));
                            lista.CloseComponent();

                            lista.CloseElement();

                            lista.OpenElement(130, "div");
                            lista.AddAttribute(131, "class", "mobile-card-list");
                            // The card list keeps its normal display on Android and gets an
                            // !important display:none everywhere else; DeviceInfo is read on each
                            // render.
                            lista.AddAttribute(132, "style", DeviceInfo.Platform == DevicePlatform.Android ? null : "display:none !important");

                            // Each iteration reuses the same sequence numbers, the usual pattern
                            // for loops in a render tree; with no key set, cards are matched to
                            // the previous render by position.
                            foreach (var estado in Estados)
                            {
                                lista.OpenElement(133, "div");
                                lista.AddAttribute(134, "class", "mobile-list-card");
                                lista.OpenElement(135, "div");
                                lista.AddAttribute(136, "class", "mobile-list-card__row");

                                lista.OpenElement(137, "span");
                                lista.AddAttribute(138, "class", "mobile-list-card__icon");
                                // Appending 20 turns a six-digit color into an eight-digit CSS hex
                                // color whose last pair is alpha, e.g. #607D8B becomes #607D8B20,
                                // a faint tint behind an icon drawn in the full color.
                                lista.AddAttribute(139, "style", $"color:{estado.Color};background:{estado.Color}20");
                                lista.OpenComponent<MudIcon>(140);
                                lista.AddComponentParameter(141, "Icon", IconoEstados);
                                lista.CloseComponent();
                                lista.CloseElement();

                                lista.OpenElement(142, "div");
                                lista.AddAttribute(143, "class", "mobile-list-card__body");
                                lista.OpenElement(144, "span");
                                lista.AddAttribute(145, "class", "mobile-list-card__title");
                                lista.AddContent(146, estado.Nombre);
                                lista.CloseElement();
                                lista.OpenElement(147, "span");
                                lista.AddAttribute(148, "class", "mobile-list-card__subtitle");
                                // Count and suffix are two text nodes, e.g. 5 and " integrantes".
                                lista.AddContent(149, estado.Cantidad);
                                lista.AddContent(150, " integrantes");
                                lista.CloseElement();
                                lista.CloseElement();

                                lista.OpenComponent<MudIconButton>(151);
                                lista.AddComponentParameter(152, "Icon", IconoEditar);
                                // The foreach variable is new for each iteration, so each card's
                                // lambdas capture their own estado.
                                lista.AddComponentParameter(153, "OnClick", EventCallback.Factory.Create<MouseEventArgs>(this, () => Editar(estado)));
                                lista.CloseComponent();

                                lista.OpenComponent<MudIconButton>(154);
                                lista.AddComponentParameter(155, "Class", "mobile-delete-action");
                                lista.AddComponentParameter(156, "Icon", IconoEliminar);
                                lista.AddComponentParameter(157, "Color", Color.Error);
                                lista.AddComponentParameter(158, "OnClick", EventCallback.Factory.Create<MouseEventArgs>(this, () => Eliminar(estado)));
                                lista.CloseComponent();

                                lista.CloseElement();
                                lista.CloseElement();
                            }

                            lista.CloseElement();
                        }));
                        columnaLista.CloseComponent();
                    }));
                    grilla.CloseComponent();
                }));
                pagina.CloseComponent();
            }));
            builder.CloseComponent();
            // The style block follows the stack as raw markup; it is re-added on each render, but
            // the diff leaves the DOM alone while the string is unchanged.
            builder.AddMarkupContent(159, "\n");
            // Defines the page-shell, page-heading and editor-card classes used above, plus a rule
            // for widths up to 600px that top-aligns the heading, shrinks the title and reduces
            // the editor padding.
            builder.AddMarkupContent(160, "<style>.page-shell{width:100%;padding:8px}.page-heading{display:flex;align-items:center;justify-content:space-between;gap:16px}.editor-card{border-top:4px solid var(--mud-palette-primary);border-radius:12px}@media(max-width:600px){.page-heading{align-items:flex-start}.page-heading .mud-typography-h4{font-size:1.5rem}.editor-card{padding:16px!important}}</style>");
        }

        /// <summary>
        /// Runs once when the component starts.
        /// </summary>
        protected override async Task OnInitializedAsync()
        {
            // Without a logged-in user the page navigates to the root inside the app and returns
            // before any API call, since every call here reads CurrentUser.UserAcc.
            if (LoginState.CurrentUser == null)
            {
                Navigation.NavigateTo("/", forceLoad: false);
                return;
            }

            // The first render can happen before this await finishes, so the page may briefly show
            // an empty list and a count of 0.
            await Cargar();
        }

        /// <summary>
        /// Fetches the account's states and replaces Estados. It does not render by itself; the
        /// lifecycle method or event handler that awaited it re-renders afterward.
        /// </summary>
        private async Task Cargar()
        {
            var resultado = await ApiService.ObtenerEstadosEquipoAsync(LoginState.CurrentUser.UserAcc);

            if (resultado.Correcto)
            {
                // A successful result with a null Objeto becomes an empty list, so the render
                // loops and Count never see null.
                Estados = resultado.Objeto ?? new List<EstadoEquipoDto>();
            }
            else
            {
                // On failure Estados keeps its previous rows and only the server's message is
                // shown.
                Snackbar.Add(resultado.Mensaje, Severity.Error);
            }
        }

        /// <summary>
        /// Saves the draft; only on success does it reset the editor and reload the list.
        /// </summary>
        private async Task Guardar()
        {
            // Only the name is checked here: a null, empty or whitespace-only name stops the save
            // with a warning and no API call.
            if (string.IsNullOrWhiteSpace(Edicion.Nombre))
            {
                Snackbar.Add("El nombre es obligatorio.", Severity.Warning);
                return;
            }

            // The draft object itself is sent, with Id 0 for a new state or the copied Id for an
            // edit.
            var resultado = await ApiService.GrabarEstadoEquipoAsync(
                LoginState.CurrentUser.UserAcc,
                Edicion);

            // On failure the draft is kept so the user can correct it and save again.
            if (!resultado.Correcto)
            {
                Snackbar.Add(resultado.Mensaje, Severity.Error);
                return;
            }

            Snackbar.Add("Estado guardado.", Severity.Success);
            // Resetting before reloading clears the form even if the reload then fails and only
            // shows an error.
            Cancelar();
            await Cargar();
        }

        /// <summary>
        /// Copies Id, Nombre, Color and Orden into a new object. Because the form is bound to this
        /// copy, typing does not change the row shown in the list until Guardar succeeds and the
        /// list is reloaded.
        /// </summary>
        private void Editar(EstadoEquipoDto e)
        {
            Edicion = new EstadoEquipoDto
            {
                Id = e.Id,
                Nombre = e.Nombre,
                Color = e.Color,
                Orden = e.Orden
            };
        }

        private void Cancelar()
        {
            // Returns to a new, empty draft with the same default color as the field initializer,
            // which also hides the Cancelar button.
            Edicion = new EstadoEquipoDto { Color = "#607D8B" };
        }

        /// <summary>
        /// Asks for confirmation, then deletes the state by its Id and reloads the list on success.
        /// </summary>
        private async Task Eliminar(EstadoEquipoDto e)
        {
            // The Message key must match a parameter name on the dialog component; the text warns
            // that members assigned to this state are left without one.
            var parametros = new DialogParameters
            {
                {
                    "Message",
                    $"¿Eliminar el estado {e.Nombre}? Los integrantes asignados quedarán sin estado."
                }
            };

            var dialog = await DialogService.ShowAsync<Administracion.Components.Pages.Utilidades.Confirmacion>(
                "Confirmación",
                parametros);

            // Waits until the dialog is closed.
            var resultado = await dialog.Result;

            // Deletion goes ahead only when the dialog was not canceled and its Data is the
            // boolean true; null, false or any other type return without an API call.
            if (resultado.Canceled || !(resultado.Data is bool confirmado && confirmado))
                return;

            var respuesta = await ApiService.EliminarEstadoEquipoAsync(LoginState.CurrentUser.UserAcc, e.Id);

            // On success the list is reloaded; on failure the current list stays and the server's
            // message is shown.
            if (respuesta.Correcto)
            {
                Snackbar.Add("Estado eliminado.", Severity.Success);
                await Cargar();
            }
            else
            {
                Snackbar.Add(respuesta.Mensaje, Severity.Error);
            }
        }
    }
}
