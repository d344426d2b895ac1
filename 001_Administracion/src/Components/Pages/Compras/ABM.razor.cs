/*
 * Shows a single purchase (CompraDto) for a client inside a MudBlazor dialog, so the user can view
 * it, edit it or create it; the render tree is built by hand in C#. On initialization the incoming
 * CompraModal is cloned into CompraEditable and the product catalog is loaded through
 * ProductoService. From then on every input writes only to that clone. The Datos tab binds the
 * purchase fields, and the Productos tab adds, recounts and removes product lines, picking
 * products from the catalog through an autocomplete. Guardar validates the clone and closes the
 * dialog with it as the Ok result. CancelarEdicion either closes with Cancel or reverts the clone
 * to CompraModal.
 */
using MudBlazor;
using Administracion.Components.Pages.Utilidades;
using Administracion.Services;
using Microsoft.AspNetCore.Components;
using Microsoft.AspNetCore.Components.Rendering;
using Microsoft.AspNetCore.Components.Web;
using Modelos.Dto;
using Modelos.Utilidades;

namespace Administracion.Components.Pages.Compras {
    public partial class ABM : ComponentBase {
        /// <summary>
        /// Whitespace markup emitted between grid items so the rendered HTML keeps the same spacing
        /// between siblings; it has no effect on layout logic.
        /// </summary>
        private const string Separador = "\r\n                                    ";
        /// <summary>
        /// Same purpose as Separador but placed between the table header and row cells, one
        /// indentation level deeper.
        /// </summary>
        private const string SeparadorTabla = "\r\n                                                    ";

        /// <summary>
        /// CSS for the products table; its selectors target the "productos-paper" class given to
        /// the MudPaper that wraps the MudTable in RenderCamposProductos.
        /// </summary>
        private const string EstiloProductos = "<style>\r\n    .productos-paper {\r\n        border: 1px solid rgba(0,0,0,0.12);\r\n        border-radius: 6px;\r\n    }\r\n\r\n    .productos-paper .mud-table-cell {\r\n        padding: 6px 10px;\r\n    }\r\n\r\n    .productos-paper .mud-table-head {\r\n        background-color: var(--mud-palette-background-grey);\r\n    }\r\n\r\n    .productos-paper .mud-table-row {\r\n        border-bottom: 1px solid rgba(0,0,0,0.12);\r\n    }\r\n</style>\r\n\r\n";

        /// <summary>
        /// CSS for the tab strip, the "tabs-container" class set in RenderPestanas, the
        /// "tab-content-paper" class used by both tab bodies, and the dialog title padding.
        /// </summary>
        private const string EstiloPestanas = "<style>\r\n    .mud-tabs-toolbar {\r\n        gap: 8px;\r\n        padding-bottom: 8px;\r\n    }\r\n\r\n    .mud-tab {\r\n        border-radius: 6px 6px 0 0;\r\n        min-height: 42px;\r\n    }\r\n\r\n        .mud-tab.mud-tab-active {\r\n            font-weight: 600;\r\n        }\r\n\r\n    .mud-tabs-slider {\r\n        height: 3px;\r\n        border-radius: 2px;\r\n    }\r\n\r\n    .tabs-container {\r\n        margin-top: 12px;\r\n    }\r\n\r\n        .tabs-container .mud-tabs-panels {\r\n            margin-top: 4px;\r\n        }\r\n\r\n    .tab-content-paper {\r\n        padding: 20px;\r\n        border: 1px solid var(--mud-palette-divider);\r\n        border-radius: 10px;\r\n        background-color: var(--mud-palette-surface);\r\n    }\r\n\r\n    .mud-dialog-title {\r\n        padding-top: 5px !important;\r\n        padding-bottom: 5px !important;\r\n        margin: 5px !important;\r\n    }\r\n</style>";

        /// <summary>
        /// SVG path markup passed as the Icon string of the MudIcon in the dialog title; MudBlazor
        /// renders icon strings that contain SVG markup directly.
        /// </summary>
        private const string IconoCompra = "<path d=\"M0 0h24v24H0z\" fill=\"none\"/><path d=\"M16 6V4c0-1.11-.89-2-2-2h-4c-1.11 0-2 .89-2 2v2H2v13c0 1.11.89 2 2 2h16c1.11 0 2-.89 2-2V6h-6zm-6-2h4v2h-4V4zM9 18V9l7.5 4L9 18z\"/>";
        /// <summary>
        /// SVG path markup used as the StartIcon of the "Agregar Producto" button.
        /// </summary>
        private const string IconoAgregar = "<path d=\"M0 0h24v24H0z\" fill=\"none\"/><path d=\"M19 13h-6v6h-2v-6H5v-2h6V5h2v6h6v2z\"/>";
        /// <summary>
        /// SVG path markup used as the Icon of the per-row delete button in RenderFilaProducto.
        /// </summary>
        private const string IconoEliminar = "<path d=\"M0 0h24v24H0z\" fill=\"none\"/><path d=\"M6 19c0 1.1.9 2 2 2h8c1.1 0 2-.9 2-2V7H6v12zM19 4h-3.5l-1-1h-5l-1 1H5v2h14V4z\"/>";

        /// <summary>
        /// Product catalog the autocomplete searches; it is assigned from ProductoService.Productos
        /// after loading and stays an empty list if loading fails.
        /// </summary>
        private List<ProductoDto> Productos { get; set; } = new();
        /// <summary>
        /// Quantity typed next to the autocomplete; AgregarProducto adds it to a line and then
        /// resets it to 1.
        /// </summary>
        private int Cantidad { get; set; } = 1;
        /// <summary>
        /// Validation or input message shown in the MudAlert at the top of the content; an empty or
        /// whitespace value hides the alert.
        /// </summary>
        private string ErrorMensaje { get; set; } = string.Empty;
        [Inject] private IDialogService DialogService { get; set; }
        /// <summary>
        /// Supplied by the surrounding MudBlazor dialog host; Guardar uses it to Close with a
        /// result and CancelarEdicion uses it to Cancel.
        /// </summary>
        [CascadingParameter] private IMudDialogInstance MudDialog { get; set; }
        /// <summary>
        /// Only its Id is read, in Guardar, where it is stamped onto CompraEditable.IdCliente
        /// before the dialog closes.
        /// </summary>
        [Parameter] public ClienteDto Cliente { get; set; }
        /// <summary>
        /// Source purchase; it is read by ClonarCompra and is not modified by this component,
        /// because all edits go to CompraEditable.
        /// </summary>
        [Parameter] public CompraDto? CompraModal { get; set; }
        /// <summary>
        /// Controls whether every input, the product table controls and the Guardar/Editar button
        /// choice are enabled; ActivarEdicion and CancelarEdicion also set it locally.
        /// </summary>
        [Parameter] public bool Editable { get; set; }
        [Inject]
        private LoginState LoginState { get; set; } = default!;
        [Inject]
        private ProductoService ProductoService { get; set; } = default!;
        /// <summary>
        /// Set true only by ActivarEdicion, so it records that the dialog was switched from
        /// read-only into edit mode; CancelarEdicion uses it to choose between reverting and
        /// closing.
        /// </summary>
        public bool CambioEstado { get; set; }
        /// <summary>
        /// Working copy that every bound field writes to and that Guardar returns; it is rebuilt
        /// from CompraModal whenever CancelarEdicion reverts.
        /// </summary>
        private CompraDto CompraEditable { get; set; }
        /// <summary>
        /// Autocomplete selection; while it is null the Agregar button is disabled and
        /// AgregarProducto refuses to add.
        /// </summary>
        private ProductoDto? ProductoSeleccionado { get; set; }
        /// <summary>
        /// Drives the Visible flag of the progress overlay in RenderContenido.
        /// </summary>
        public bool Guardando { get; set; }
        /// <summary>
        /// Title text shown by RenderTitulo, chosen once during initialization.
        /// </summary>
        private string TextoCompra { get; set; }
        /// <summary>
        /// Clones first and sets the title before awaiting the catalog load, so the dialog has a
        /// working copy and a title even if loading throws. Any exception, including one from a
        /// null CompraModal while cloning, is caught and shown through the Error dialog instead of
        /// breaking the component.
        /// </summary>
        protected override async Task OnInitializedAsync()
		{
            try {
                CompraEditable = ClonarCompra(CompraModal);
                // An Id of 0 marks a purchase not yet stored, so it gets the "Nueva Compra" title;
                // any other Id is treated as an edit.
                if (CompraEditable.Id != 0) {
                    TextoCompra = "Editar Compra";
                }
                else {
                    TextoCompra = "Nueva Compra";
                }
                // Loads the catalog for the current user's account through the service; Productos
                // then refers to the service's list rather than a copy.
                await ProductoService.EnsureLoadedAsync(LoginState.CurrentUser.UserAcc);
                Productos = ProductoService.Productos;
            }
            catch (Exception ex) {
                await MostrarError(ex.Message);
            }
        }
        /// <summary>
        /// Builds a detached copy of CompraModal (the properties are read from CompraModal itself),
        /// with new ProductoDto objects for each line so that editing quantities in the table never
        /// changes the caller's items until Guardar returns the copy. For a new purchase (Id 0)
        /// TipoPago is reset to NoDefinido, which forces the user to pick a payment type before
        /// Guardar accepts it. Only Id, NombreProducto, Cantidad, TipoProducto and IdTipoProducto
        /// are copied per product. A null product list becomes an empty list, so later Any, Add and
        /// Sum calls need no null checks.
        /// </summary>
        private CompraDto ClonarCompra(CompraDto c) => new CompraDto {
            Id = CompraModal.Id,
            IdCliente = CompraModal.IdCliente,
            Fecha = CompraModal.Fecha,
            TipoPago = (CompraModal.Id == 0) ? TipoPagoDto.NoDefinido : CompraModal.TipoPago,
            FechaEntrega = CompraModal.FechaEntrega,
            Monto = CompraModal.Monto,
            Seña = CompraModal.Seña,
            Entregado = CompraModal.Entregado,
            Observaciones = CompraModal.Observaciones,
            Pagado = CompraModal.Pagado,
            Productos = CompraModal.Productos?.Select(p => new ProductoDto {
                Id = p.Id,
                NombreProducto = p.NombreProducto,
                Cantidad = p.Cantidad,
                TipoProducto = p.TipoProducto,
                IdTipoProducto = p.IdTipoProducto,
            }).ToList() ?? new List<ProductoDto>()
        };
        /// <summary>
        /// Opens the shared Error component as a separate dialog, passing the text through its
        /// Title and Message parameters; this dialog stays open while the error is shown.
        /// </summary>
        private async Task MostrarError(string mensaje) {
            var parameters = new DialogParameters {
                ["Title"] = "Error",
                ["Message"] = mensaje
            };
            await DialogService.ShowAsync<Error>("Error", parameters);
        }
        /// <summary>
        /// Search callback for the autocomplete. Blank or whitespace input returns the whole
        /// catalog. Otherwise it keeps products whose name contains the text, ignoring case; for
        /// example "mes" matches "Mesa" and "MESADA". The filter runs in memory, so the result is
        /// wrapped in a completed task and the cancellation token is not consulted.
        /// </summary>
        private Task<IEnumerable<ProductoDto>> BuscarProductos(string value, CancellationToken cancellationToken) {
            IEnumerable<ProductoDto> result;
            if (string.IsNullOrWhiteSpace(value))
                result = Productos;
            else
                result = Productos.Where(p => p.NombreProducto.Contains(value, StringComparison.OrdinalIgnoreCase));
            return Task.FromResult(result);
        }
        /// <summary>
        /// Adds the selected product to the purchase, or merges it into an existing line with the
        /// same Id. For example, if product Id 7 already has Cantidad 2 and the user adds 3 more,
        /// the line becomes 5 instead of a second line appearing. Afterwards the selection,
        /// quantity and message are reset so the next product starts from a clean entry.
        /// </summary>
        private void AgregarProducto() {
            if (ProductoSeleccionado == null) {
                ErrorMensaje = "Debe seleccionar un producto.";
                return;
            }
            // Lines are matched only by Id, so two catalog entries with different names but the
            // same Id would merge.
            var productoExistente = CompraEditable.Productos.FirstOrDefault(x => x.Id == ProductoSeleccionado.Id);
            if (productoExistente != null)
                productoExistente.Cantidad += Cantidad;
            else {
                // A new ProductoDto is created rather than adding the catalog object, so later
                // quantity edits in the table do not change the shared catalog held by
                // ProductoService.
                CompraEditable.Productos.Add(new ProductoDto {
                    Id = ProductoSeleccionado.Id,
                    NombreProducto = ProductoSeleccionado.NombreProducto,
                    Cantidad = Cantidad,
                    TipoProducto = ProductoSeleccionado.TipoProducto,
                    IdTipoProducto = ProductoSeleccionado.IdTipoProducto
                });
            }
            ProductoSeleccionado = null;
            Cantidad = 1;
            ErrorMensaje = string.Empty;
            // Forces a re-render so the cleared autocomplete, the reset quantity, the total and
            // the table reflect the change.
            StateHasChanged();
        }
        /// <summary>
        /// Removes the given line from the working copy; the table is bound to this same list, so
        /// the row disappears on the next render.
        /// </summary>
        private void EliminarItem(ProductoDto item) {
            CompraEditable.Productos.Remove(item);
        }
        /// <summary>
        /// Validates the working copy and, if it passes, returns it to the dialog's caller. The
        /// checks run in order and only the first failure sets ErrorMensaje, so the user sees one
        /// message at a time.
        /// </summary>
        private async Task Guardar() {
            try {
                ErrorMensaje = string.Empty;
                // =============================
                // VALIDACIONES
                // =============================
                if (!CompraEditable.Productos.Any()) {
                    ErrorMensaje = "Debe agregar al menos un producto.";
                }
                else if (CompraEditable.TipoPago == TipoPagoDto.NoDefinido) {
                    ErrorMensaje = "Debe asignar una Forma de Pago.";
                }
                else if (CompraEditable.Entregado && CompraEditable.FechaEntrega == null) {
                    ErrorMensaje = "Debe asignar una Fecha de Entrega.";
                }
                else if (CompraEditable.Monto < CompraEditable.Seña) {
                    ErrorMensaje = "La Seña no puede ser mayor al Monto total.";
                }
                // Si hay error → mostrar y salir
                if (!string.IsNullOrEmpty(ErrorMensaje)) {
                    // Re-renders so the MudAlert shows the new message while the dialog stays
                    // open.
                    StateHasChanged();
                    return;
                }
                Guardando = true;
                // The client Id comes from the Cliente parameter rather than from CompraModal, so
                // the returned purchase always belongs to the client the dialog was opened for.
                CompraEditable.IdCliente = Cliente.Id;
                // Closing with Ok hands CompraEditable to whoever awaited the dialog; storing the
                // purchase is left to that caller.
                MudDialog.Close(DialogResult.Ok(CompraEditable));
                Guardando = false;
            }
            catch (Exception ex) {
                await MostrarError(ex.Message);
            }
        }
        /// <summary>
        /// Switches the open dialog into edit mode and records the switch, so a later Cancelar
        /// reverts the changes instead of closing the dialog.
        /// </summary>
        private void ActivarEdicion()
        {
            Editable = true;
            CambioEstado = true;
        }
        /// <summary>
        /// If the dialog never went through ActivarEdicion (it was opened read-only, or already
        /// editable), Cancelar closes it with a Cancel result. Otherwise it discards the edits by
        /// re-cloning CompraModal, clears any message and returns to read-only mode with the dialog
        /// still open.
        /// </summary>
        private void CancelarEdicion()
        {
            if (!CambioEstado) {
                MudDialog.Cancel();
                return;
            }
            CompraEditable = ClonarCompra(CompraModal);
            ErrorMensaje = string.Empty;
            Editable = false;
        }

        /// <summary>
        /// Root of the hand-built render tree: a style block, the MudDialog with its three
        /// fragments, then the tab styles. Sequence numbers are fixed per source position and jump
        /// (4, 13, 296) to leave room for the numbers the nested fragments use, which keeps
        /// Blazor's diffing stable between renders.
        /// </summary>
        protected override void BuildRenderTree(RenderTreeBuilder builder) {
            builder.AddMarkupContent(0, EstiloProductos);
            builder.OpenComponent<MudBlazor.MudDialog>(1);
            builder.AddComponentParameter(2, "MaxWidth", "MaxWidth.ExtraLarge");
            builder.AddComponentParameter(3, "FullWidth", "true");
            builder.AddAttribute(4, "TitleContent", (RenderFragment)RenderTitulo);
            builder.AddAttribute(13, "DialogContent", (RenderFragment)RenderContenido);
            builder.AddAttribute(296, "DialogActions", (RenderFragment)RenderDialogActions);
            builder.CloseComponent();
            builder.AddMarkupContent(320, "\r\n\r\n");
            builder.AddMarkupContent(321, EstiloPestanas);
        }

        /// <summary>
        /// Cancelar goes through CancelarEdicion; the second button is Guardar while Editable and
        /// Editar (ActivarEdicion) otherwise.
        /// </summary>
        private void RenderDialogActions(RenderTreeBuilder builder) {
            builder.OpenComponent<MudButton>(297);
            builder.AddComponentParameter(298, "Color", MudBlazor.Color.Primary);
            builder.AddComponentParameter(299, "Variant", Variant.Text);
            builder.AddComponentParameter(300, "OnClick", EventCallback.Factory.Create<MouseEventArgs>(this, CancelarEdicion));
            builder.AddAttribute(301, "ChildContent", (RenderFragment)(b => b.AddContent(302, "Cancelar")));
            builder.CloseComponent();
            // The two buttons use different sequence numbers (303 and 309), so switching Editable
            // makes Blazor replace one button with the other instead of reusing it with new
            // parameters.
            if (Editable) {
                builder.OpenComponent<MudButton>(303);
                builder.AddComponentParameter(304, "Color", MudBlazor.Color.Primary);
                builder.AddComponentParameter(305, "Variant", Variant.Filled);
                builder.AddComponentParameter(306, "OnClick", EventCallback.Factory.Create<MouseEventArgs>(this, Guardar));
                builder.AddAttribute(307, "ChildContent", (RenderFragment)(b => b.AddContent(308, "Guardar")));
                builder.CloseComponent();
            }
            else {
                builder.OpenComponent<MudButton>(309);
                builder.AddComponentParameter(310, "Color", MudBlazor.Color.Primary);
                builder.AddComponentParameter(311, "Variant", Variant.Filled);
                builder.AddComponentParameter(312, "OnClick", EventCallback.Factory.Create<MouseEventArgs>(this, ActivarEdicion));
                builder.AddAttribute(313, "ChildContent", (RenderFragment)(b => b.AddContent(314, "Editar")));
                builder.CloseComponent();
            }
        }

        /// <summary>
        /// Title bar: the purchase icon followed by TextoCompra, which reads "Nueva Compra" or
        /// "Editar Compra".
        /// </summary>
        private void RenderTitulo(RenderTreeBuilder builder) {
            builder.OpenComponent<MudPaper>(5);
            builder.AddComponentParameter(6, "Class", "mud-typography mud-typography-h6");
            builder.AddAttribute(7, "ChildContent", (RenderFragment)(b => {
                b.OpenComponent<MudIcon>(8);
                b.AddComponentParameter(9, "Icon", IconoCompra);
                b.AddComponentParameter(10, "Class", "mr-2");
                b.CloseComponent();
                b.AddMarkupContent(11, "\r\n            ");
                b.AddContent(12, TextoCompra);
            }));
            builder.CloseComponent();
        }

        /// <summary>
        /// Dialog body: an optional error alert, the tabbed form, and an overlay with a spinner
        /// that is shown whenever Guardando is true.
        /// </summary>
        private void RenderContenido(RenderTreeBuilder builder) {
            // The alert is only added while ErrorMensaje has non-blank text, so clearing the
            // message removes it on the next render.
            if (!string.IsNullOrWhiteSpace(ErrorMensaje)) {
                builder.OpenComponent<MudAlert>(14);
                builder.AddComponentParameter(15, "Severity", Severity.Error);
                builder.AddComponentParameter(16, "Dense", true);
                builder.AddComponentParameter(17, "Class", "mb-3");
                builder.AddAttribute(18, "ChildContent", (RenderFragment)(b => b.AddContent(19, ErrorMensaje)));
                builder.CloseComponent();
            }
            builder.OpenComponent<MudPaper>(20);
            builder.AddComponentParameter(21, "Elevation", 0);
            builder.AddAttribute(22, "ChildContent", (RenderFragment)RenderPestanas);
            builder.CloseComponent();
            builder.AddMarkupContent(287, "\r\n\r\n        ");
            builder.OpenComponent<MudOverlay>(288);
            builder.AddComponentParameter(289, "Visible", Guardando);
            builder.AddComponentParameter(290, "DarkBackground", true);
            builder.AddAttribute(291, "ChildContent", (RenderFragment)(b => {
                b.OpenComponent<MudProgressCircular>(292);
                b.AddComponentParameter(293, "Indeterminate", true);
                b.AddComponentParameter(294, "Size", MudBlazor.Size.Medium);
                b.AddComponentParameter(295, "Color", MudBlazor.Color.Primary);
                b.CloseComponent();
            }));
            builder.CloseComponent();
        }

        /// <summary>
        /// Two tab panels, Datos and Productos. Both read and write CompraEditable, so switching
        /// tabs keeps whatever was entered in the other tab.
        /// </summary>
        private void RenderPestanas(RenderTreeBuilder builder) {
            builder.OpenComponent<MudTabs>(23);
            builder.AddComponentParameter(24, "Rounded", true);
            builder.AddComponentParameter(25, "Border", true);
            builder.AddComponentParameter(26, "Color", MudBlazor.Color.Primary);
            builder.AddComponentParameter(27, "Centered", true);
            builder.AddComponentParameter(28, "Outlined", true);
            builder.AddComponentParameter(29, "ApplyEffectsToContainer", true);
            builder.AddComponentParameter(30, "Class", "tabs-container");
            builder.AddAttribute(31, "ChildContent", (RenderFragment)(b => {
                b.OpenComponent<MudTabPanel>(32);
                b.AddComponentParameter(33, "Text", "Datos");
                b.AddAttribute(34, "ChildContent", (RenderFragment)RenderDatos);
                b.CloseComponent();
                b.AddMarkupContent(161, "\r\n                \r\n                ");
                b.OpenComponent<MudTabPanel>(162);
                b.AddComponentParameter(163, "Text", "Productos");
                b.AddAttribute(164, "ChildContent", (RenderFragment)RenderProductos);
                b.CloseComponent();
            }));
            builder.CloseComponent();
        }

        /// <summary>
        /// Wraps content in a MudItem that spans the full width on extra-small screens and sm
        /// columns otherwise. It uses four consecutive sequence numbers (secuencia to secuencia+3),
        /// so callers reserve four numbers per item: AgregarItem(builder, 45, ...) uses 45 to 48,
        /// and its content starts at 49.
        /// </summary>
        private static void AgregarItem(RenderTreeBuilder builder, int secuencia, int sm, RenderFragment contenido) {
            builder.OpenComponent<MudItem>(secuencia);
            builder.AddComponentParameter(secuencia + 1, "xs", 12);
            builder.AddComponentParameter(secuencia + 2, "sm", sm);
            builder.AddAttribute(secuencia + 3, "ChildContent", contenido);
            builder.CloseComponent();
        }

        /// <summary>
        /// Datos tab body: a MudPaper styled by tab-content-paper holding a two-spaced MudGrid of
        /// purchase fields.
        /// </summary>
        private void RenderDatos(RenderTreeBuilder builder) {
            builder.OpenElement(35, "MudFadeTransition");
            builder.OpenElement(36, "MudSlideTransition");
            builder.OpenComponent<MudPaper>(37);
            builder.AddComponentParameter(38, "Class", "tab-content-paper");
            builder.AddComponentParameter(39, "Width", "100%");
            builder.AddComponentParameter(40, "Elevation", 0);
            builder.AddAttribute(41, "ChildContent", (RenderFragment)(b => {
                b.OpenComponent<MudGrid>(42);
                b.AddComponentParameter(43, "Spacing", 2);
                b.AddAttribute(44, "ChildContent", (RenderFragment)RenderCamposDatos);
                b.CloseComponent();
            }));
            builder.CloseComponent();
            builder.CloseElement();
            builder.CloseElement();
        }

        private void RenderCamposDatos(RenderTreeBuilder builder) {
            // The Required flags on this picker and the fields below only drive MudBlazor's own
            // field validation messages; the checks that block closing the dialog are the ones in
            // Guardar.
            AgregarItem(builder, 45, 5, b => {
                b.OpenComponent<MudDatePicker>(49);
                b.AddComponentParameter(50, "Disabled", !Editable);
                b.AddComponentParameter(51, "Label", "Fecha *");
                b.AddComponentParameter(52, "Required", true);
                b.AddComponentParameter(53, "RequiredError", "La fecha es obligatoria");
                b.AddComponentParameter(54, "Variant", Variant.Outlined);
                b.AddComponentParameter(55, "Dense", "true");
                b.AddComponentParameter(56, "Date", CompraEditable.Fecha);
                b.AddComponentParameter(57, "DateChanged", EventCallback.Factory.Create<DateTime?>(this, valor => { CompraEditable.Fecha = valor; }));
                b.CloseComponent();
            });
            builder.AddMarkupContent(58, Separador);
            // Clearable lets the user remove the delivery date again, which Guardar rejects only
            // if Entregado is checked.
            AgregarItem(builder, 59, 5, b => {
                b.OpenComponent<MudDatePicker>(63);
                b.AddComponentParameter(64, "Disabled", !Editable);
                b.AddComponentParameter(65, "Label", "Fecha prevista de entrega");
                b.AddComponentParameter(66, "Variant", Variant.Outlined);
                b.AddComponentParameter(67, "Dense", "true");
                b.AddComponentParameter(68, "Clearable", true);
                b.AddComponentParameter(69, "HelperText", "Podés definirla antes de marcar el pedido como entregado.");
                b.AddComponentParameter(70, "Date", CompraEditable.FechaEntrega);
                b.AddComponentParameter(71, "DateChanged", EventCallback.Factory.Create<DateTime?>(this, valor => { CompraEditable.FechaEntrega = valor; }));
                b.CloseComponent();
            });
            builder.AddMarkupContent(72, Separador);
            AgregarItem(builder, 73, 2, b => {
                b.OpenComponent<MudCheckBox<bool>>(77);
                b.AddComponentParameter(78, "Disabled", !Editable);
                b.AddComponentParameter(79, "Label", "Entregado");
                b.AddComponentParameter(80, "Color", MudBlazor.Color.Primary);
                b.AddComponentParameter(81, "Value", CompraEditable.Entregado);
                b.AddComponentParameter(82, "ValueChanged", EventCallback.Factory.Create<bool>(this, valor => { CompraEditable.Entregado = valor; }));
                b.CloseComponent();
            });
            builder.AddMarkupContent(83, Separador);
            AgregarItem(builder, 84, 4, b => {
                b.OpenComponent<MudSelect<TipoPagoDto>>(88);
                b.AddComponentParameter(89, "Disabled", !Editable);
                b.AddComponentParameter(90, "Label", "Forma de Pago *");
                b.AddComponentParameter(91, "Required", true);
                b.AddComponentParameter(92, "RequiredError", "La forma de pago es obligatoria");
                b.AddComponentParameter(93, "Variant", Variant.Outlined);
                b.AddComponentParameter(94, "Value", CompraEditable.TipoPago);
                b.AddComponentParameter(95, "ValueChanged", EventCallback.Factory.Create<TipoPagoDto>(this, valor => { CompraEditable.TipoPago = valor; }));
                // The first option shows a prompt for NoDefinido. The loop then adds one option
                // per TipoPagoDto value, labelled by the enum value's name, and reuses sequence
                // 101 on every pass as Blazor expects for items generated in a loop.
                b.AddAttribute(96, "ChildContent", (RenderFragment)(opciones => {
                    opciones.OpenComponent<MudSelectItem<TipoPagoDto>>(97);
                    opciones.AddComponentParameter(98, "Value", TipoPagoDto.NoDefinido);
                    opciones.AddAttribute(99, "ChildContent", (RenderFragment)(t => t.AddMarkupContent(100, "Seleccione una opción")));
                    opciones.CloseComponent();
                    foreach (var item in Enum.GetValues(typeof(TipoPagoDto)).Cast<TipoPagoDto>()) {
                        opciones.OpenComponent<MudSelectItem<TipoPagoDto>>(101);
                        opciones.AddComponentParameter(102, "Value", item);
                        opciones.AddAttribute(103, "ChildContent", (RenderFragment)(t => t.AddContent(104, item)));
                        opciones.CloseComponent();
                    }
                }));
                b.CloseComponent();
            });
            builder.AddMarkupContent(105, Separador);
            // StringFormat "0.00" shows two decimals, so 1234.5 is displayed as 1234.50.
            AgregarItem(builder, 106, 3, b => {
                b.OpenComponent<MudTextField<decimal>>(110);
                b.AddComponentParameter(111, "Disabled", !Editable);
                b.AddComponentParameter(112, "Label", "Monto *");
                b.AddComponentParameter(113, "Required", true);
                b.AddComponentParameter(114, "RequiredError", "El monto es obligatorio");
                b.AddComponentParameter(115, "Variant", Variant.Outlined);
                b.AddComponentParameter(116, "Class", "mb-2");
                b.AddComponentParameter(117, "Dense", "true");
                b.AddComponentParameter(118, "StringFormat", "0.00");
                b.AddComponentParameter(119, "Value", CompraEditable.Monto);
                b.AddComponentParameter(120, "ValueChanged", EventCallback.Factory.Create<decimal>(this, valor => { CompraEditable.Monto = valor; }));
                b.CloseComponent();
            });
            builder.AddMarkupContent(121, Separador);
            // Bound to a nullable decimal, so clearing the field stores null, which Guardar's
            // Monto/Seña comparison lets through.
            AgregarItem(builder, 122, 3, b => {
                b.OpenComponent<MudTextField<decimal?>>(126);
                b.AddComponentParameter(127, "Disabled", !Editable);
                b.AddComponentParameter(128, "Label", "Seña");
                b.AddComponentParameter(129, "Variant", Variant.Outlined);
                b.AddComponentParameter(130, "Class", "mb-2");
                b.AddComponentParameter(131, "Dense", "true");
                b.AddComponentParameter(132, "StringFormat", "0.00");
                b.AddComponentParameter(133, "Value", CompraEditable.Seña);
                b.AddComponentParameter(134, "ValueChanged", EventCallback.Factory.Create<decimal?>(this, valor => { CompraEditable.Seña = valor; }));
                b.CloseComponent();
            });
            builder.AddMarkupContent(135, Separador);
            AgregarItem(builder, 136, 2, b => {
                b.OpenComponent<MudCheckBox<bool>>(140);
                b.AddComponentParameter(141, "Disabled", !Editable);
                b.AddComponentParameter(142, "Label", "Pago");
                b.AddComponentParameter(143, "Color", MudBlazor.Color.Primary);
                b.AddComponentParameter(144, "Value", CompraEditable.Pagado);
                b.AddComponentParameter(145, "ValueChanged", EventCallback.Factory.Create<bool>(this, valor => { CompraEditable.Pagado = valor; }));
                b.CloseComponent();
            });
            builder.AddMarkupContent(146, Separador);
            // A full-width, three-line notes field capped at 500 characters by the input itself.
            AgregarItem(builder, 147, 12, b => {
                b.OpenComponent<MudTextField<string>>(151);
                b.AddComponentParameter(152, "Disabled", !Editable);
                b.AddComponentParameter(153, "Label", "Observaciones");
                b.AddComponentParameter(154, "Variant", Variant.Outlined);
                b.AddComponentParameter(155, "Dense", "true");
                b.AddComponentParameter(156, "Lines", 3);
                b.AddComponentParameter(157, "MaxLength", 500);
                b.AddComponentParameter(158, "Placeholder", "Observaciones adicionales sobre la compra...");
                b.AddComponentParameter(159, "Value", CompraEditable.Observaciones);
                b.AddComponentParameter(160, "ValueChanged", EventCallback.Factory.Create<string>(this, valor => { CompraEditable.Observaciones = valor; }));
                b.CloseComponent();
            });
        }

        /// <summary>
        /// Productos tab body, built with the same paper and grid wrapper as RenderDatos.
        /// </summary>
        private void RenderProductos(RenderTreeBuilder builder) {
            builder.OpenElement(165, "MudFadeTransition");
            builder.OpenElement(166, "MudSlideTransition");
            builder.OpenComponent<MudPaper>(167);
            builder.AddComponentParameter(168, "Class", "tab-content-paper");
            builder.AddComponentParameter(169, "Width", "100%");
            builder.AddComponentParameter(170, "Elevation", 0);
            builder.AddAttribute(171, "ChildContent", (RenderFragment)(b => {
                b.OpenComponent<MudGrid>(172);
                b.AddComponentParameter(173, "Spacing", 2);
                b.AddAttribute(174, "ChildContent", (RenderFragment)RenderCamposProductos);
                b.CloseComponent();
            }));
            builder.CloseComponent();
            builder.CloseElement();
            builder.CloseElement();
        }

        /// <summary>
        /// Product editor: running total, autocomplete, quantity, add button and the table of
        /// lines, all reading CompraEditable.Productos and the selection state.
        /// </summary>
        private void RenderCamposProductos(RenderTreeBuilder builder) {
            AgregarItem(builder, 175, 12, b => {
                b.OpenComponent<MudText>(179);
                b.AddComponentParameter(180, "Class", "mt-2");
                b.AddComponentParameter(181, "Typo", Typo.caption);
                b.AddAttribute(182, "ChildContent", (RenderFragment)(t => {
                    t.AddMarkupContent(183, "\r\n                                            Total de productos: ");
                    // Sums Cantidad over all lines on every render; lines of 2 and 5 show 7, and
                    // an empty list shows 0.
                    t.AddContent(184, CompraEditable.Productos.Sum(p => p.Cantidad));
                }));
                b.CloseComponent();
            });
            builder.AddMarkupContent(185, Separador);
            AgregarItem(builder, 186, 8, b => {
                b.OpenComponent<MudAutocomplete<ProductoDto>>(190);
                b.AddComponentParameter(191, "Label", "Producto");
                b.AddComponentParameter(192, "Variant", Variant.Outlined);
                b.AddComponentParameter(193, "Dense", true);
                // Text shown for a selected product; a null selection shows an empty string
                // instead of throwing.
                b.AddComponentParameter(194, "ToStringFunc", new Func<ProductoDto, string>(p => p != null ? p.NombreProducto : string.Empty));
                b.AddComponentParameter(195, "Clearable", true);
                // With ResetValueOnEmptyText, erasing the text resets the selected value, which
                // disables the add button again.
                b.AddComponentParameter(196, "ResetValueOnEmptyText", true);
                b.AddComponentParameter(197, "SearchFunc", new Func<string, CancellationToken, Task<IEnumerable<ProductoDto>>>(BuscarProductos));
                b.AddComponentParameter(198, "CoerceText", true);
                b.AddComponentParameter(199, "Disabled", !Editable);
                b.AddComponentParameter(200, "Value", ProductoSeleccionado);
                // Only records the choice; nothing is added to the purchase until the Agregar
                // button runs AgregarProducto.
                b.AddComponentParameter(201, "ValueChanged", EventCallback.Factory.Create<ProductoDto>(this, valor => { ProductoSeleccionado = valor; }));
                b.CloseComponent();
            });
            builder.AddMarkupContent(202, Separador);
            AgregarItem(builder, 203, 4, b => {
                b.OpenComponent<MudNumericField<int>>(207);
                b.AddComponentParameter(208, "Disabled", !Editable);
                b.AddComponentParameter(209, "Label", "Cantidad");
                // Min 1 keeps the quantity entry at 1 or more.
                b.AddComponentParameter(210, "Min", 1);
                b.AddComponentParameter(211, "Dense", "true");
                b.AddComponentParameter(212, "Value", Cantidad);
                b.AddComponentParameter(213, "ValueChanged", EventCallback.Factory.Create<int>(this, valor => { Cantidad = valor; }));
                b.CloseComponent();
            });
            builder.AddMarkupContent(214, Separador);
            AgregarItem(builder, 215, 12, b => {
                b.OpenComponent<MudButton>(219);
                b.AddComponentParameter(220, "StartIcon", IconoAgregar);
                b.AddComponentParameter(221, "Color", MudBlazor.Color.Primary);
                // Enabled only in edit mode with a product selected and a positive quantity, which
                // matches the check inside AgregarProducto.
                b.AddComponentParameter(222, "Disabled", !Editable || ProductoSeleccionado == null || !(Cantidad > 0));
                b.AddComponentParameter(223, "OnClick", EventCallback.Factory.Create<MouseEventArgs>(this, AgregarProducto));
                b.AddComponentParameter(224, "Class", "mb-3");
                b.AddAttribute(225, "ChildContent", (RenderFragment)(t => t.AddMarkupContent(226, "\r\n                                            Agregar Producto\r\n                                        ")));
                b.CloseComponent();
            });
            builder.AddMarkupContent(227, Separador);
            AgregarItem(builder, 228, 12, b => {
                b.OpenComponent<MudPaper>(232);
                b.AddComponentParameter(233, "Elevation", 0);
                b.AddComponentParameter(234, "Class", "pa-2 productos-paper");
                b.AddAttribute(235, "ChildContent", (RenderFragment)(tabla => {
                    tabla.OpenComponent<MudTable<ProductoDto>>(236);
                    tabla.AddComponentParameter(237, "Dense", true);
                    // Items is the working copy's own list, so additions, removals and quantity
                    // edits appear without rebuilding any separate collection.
                    tabla.AddComponentParameter(238, "Items", CompraEditable.Productos);
                    tabla.AddComponentParameter(239, "Disabled", "!Editable");
                    tabla.AddAttribute(240, "HeaderContent", (RenderFragment)RenderEncabezadoProductos);
                    tabla.AddAttribute(254, "RowTemplate", (RenderFragment<ProductoDto>)RenderFilaProducto);
                    tabla.CloseComponent();
                }));
                b.CloseComponent();
            });
        }

        /// <summary>
        /// Three header cells: product name, a 100px quantity column and a 60px column with no
        /// title that holds the delete button.
        /// </summary>
        private void RenderEncabezadoProductos(RenderTreeBuilder builder) {
            builder.OpenComponent<MudTh>(241);
            builder.AddAttribute(242, "ChildContent", (RenderFragment)(t => t.AddContent(243, "Producto")));
            builder.CloseComponent();
            builder.AddMarkupContent(244, SeparadorTabla);
            builder.OpenComponent<MudTh>(245);
            builder.AddComponentParameter(246, "Align", "Align.Center");
            builder.AddComponentParameter(247, "Style", "width:100px;");
            builder.AddAttribute(248, "ChildContent", (RenderFragment)(t => t.AddContent(249, "Cantidad")));
            builder.CloseComponent();
            builder.AddMarkupContent(250, SeparadorTabla);
            builder.OpenComponent<MudTh>(251);
            builder.AddComponentParameter(252, "Align", "Align.Center");
            builder.AddComponentParameter(253, "Style", "width:60px;");
            builder.CloseComponent();
        }

        /// <summary>
        /// Row template called once per line with that line as context. In edit mode the quantity
        /// cell is a numeric field that writes straight into context.Cantidad (the cloned line), so
        /// the total above updates on the next render. In read-only mode it shows plain text. The
        /// delete cell holds a button only in edit mode and stays empty otherwise.
        /// </summary>
        private RenderFragment RenderFilaProducto(ProductoDto context) => builder => {
            builder.OpenComponent<MudTd>(255);
            builder.AddComponentParameter(256, "DataLabel", "Producto");
            builder.AddAttribute(257, "ChildContent", (RenderFragment)(celda => {
                celda.OpenComponent<MudText>(258);
                celda.AddComponentParameter(259, "Typo", Typo.body2);
                celda.AddAttribute(260, "ChildContent", (RenderFragment)(t => t.AddContent(261, context.NombreProducto)));
                celda.CloseComponent();
            }));
            builder.CloseComponent();
            builder.AddMarkupContent(262, SeparadorTabla);
            builder.OpenComponent<MudTd>(263);
            builder.AddComponentParameter(264, "Align", "Align.Center");
            builder.AddComponentParameter(265, "DataLabel", "Cantidad");
            builder.AddAttribute(266, "ChildContent", (RenderFragment)(celda => {
                if (Editable) {
                    celda.OpenComponent<MudNumericField<int>>(267);
                    celda.AddComponentParameter(268, "Min", 1);
                    celda.AddComponentParameter(269, "Dense", "true");
                    celda.AddComponentParameter(270, "Variant", Variant.Outlined);
                    celda.AddComponentParameter(271, "Style", "width:70px;");
                    celda.AddComponentParameter(272, "Value", context.Cantidad);
                    // Writes into the row object itself rather than a copy, so the change is
                    // already part of CompraEditable when Guardar returns it.
                    celda.AddComponentParameter(273, "ValueChanged", EventCallback.Factory.Create<int>(this, valor => { context.Cantidad = valor; }));
                    celda.CloseComponent();
                    return;
                }
                celda.OpenComponent<MudText>(274);
                celda.AddAttribute(275, "ChildContent", (RenderFragment)(t => t.AddContent(276, context.Cantidad)));
                celda.CloseComponent();
            }));
            builder.CloseComponent();
            builder.AddMarkupContent(277, SeparadorTabla);
            builder.OpenComponent<MudTd>(278);
            builder.AddComponentParameter(279, "Align", "Align.Center");
            builder.AddAttribute(280, "ChildContent", (RenderFragment)(celda => {
                if (Editable) {
                    celda.OpenComponent<MudIconButton>(281);
                    celda.AddComponentParameter(282, "Class", "mobile-delete-action");
                    celda.AddComponentParameter(283, "Icon", IconoEliminar);
                    celda.AddComponentParameter(284, "Color", MudBlazor.Color.Error);
                    celda.AddComponentParameter(285, "Size", MudBlazor.Size.Small);
                    // The lambda captures this row's context, so each button removes its own line
                    // through EliminarItem.
                    celda.AddComponentParameter(286, "OnClick", EventCallback.Factory.Create<MouseEventArgs>(this, () => EliminarItem(context)));
                    celda.CloseComponent();
                }
            }));
            builder.CloseComponent();
        };
    }
}
