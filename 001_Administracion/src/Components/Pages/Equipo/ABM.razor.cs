/*
 * Shows a dialog for viewing and editing one team member, with a follow-up history alongside. The
 * whole render tree is built by hand: BuildRenderTree places the title, content and action
 * fragments in the dialog slots, and each tab is a method that writes straight into the working
 * copy Miembro. OnInitializedAsync must run first, because it clones the incoming parameter into
 * Miembro and Original and, for a member that already exists, loads its follow-ups. Guardar
 * returns Miembro as the dialog result. Follow-ups for a member with Id 0 stay in memory with
 * negative keys until then; for a stored member they go straight to ApiService.
 */
using Administracion.Components.Shared;
using Administracion.Services;
using Microsoft.AspNetCore.Components;
using Microsoft.AspNetCore.Components.Rendering;
using Microsoft.AspNetCore.Components.Web;
using MudBlazor;
using Modelos;
using Modelos.Dto;
using Microsoft.Maui.Devices;
using System.Globalization;

namespace Administracion.Components.Pages.Equipo;

public class ABM : ComponentBase
{
    /// <summary>
    /// Cascaded by the dialog host. Guardar closes the dialog through it.
    /// </summary>
    [CascadingParameter] public IMudDialogInstance MudDialog { get; set; } = default!;
    [Inject] private IDialogService DialogService { get; set; } = default!;
    [Inject] private LoginState LoginState { get; set; } = default!;
    [Inject] private ApiService ApiService { get; set; } = default!;

    /// <summary>
    /// Input only. OnInitializedAsync clones it, so edits never touch this instance; the caller
    /// receives the edited copy through the dialog result.
    /// </summary>
    [Parameter] public EquipoDto MiembroModal { get; set; } = new();
    /// <summary>
    /// Also changed by the component itself: Editar sets it to true and CancelarEdicion sets it
    /// back to false. Every input that disables on it re-renders when it changes.
    /// </summary>
    [Parameter] public bool Editable { get; set; } = true;
    [Parameter] public List<GrupoDto> GruposDisponibles { get; set; } = new();
    [Parameter] public List<EstadoEquipoDto> EstadosDisponibles { get; set; } = new();

    /// <summary>
    /// Working copy that every field reads and writes. Guardar returns it as the dialog result.
    /// </summary>
    private EquipoDto Miembro = new();
    /// <summary>
    /// Snapshot taken at initialisation. CancelarEdicion clones it again, so it stays untouched
    /// across repeated cancels.
    /// </summary>
    private EquipoDto Original = new();
    private MudForm Formulario = default!;
    /// <summary>
    /// Shown as an alert above the form whenever it is not blank. Guardar, CancelarEdicion and the
    /// follow-up actions clear it or set it.
    /// </summary>
    private string Error = "";
    /// <summary>
    /// Timeline source. It holds rows from the server, or local rows with negative Ids for a member
    /// not yet saved.
    /// </summary>
    private List<SeguimientoEquipoDto> Seguimientos = new();
    /// <summary>
    /// Follow-ups for an unsaved member, keyed by the same negative Id as their row in
    /// Seguimientos. That shared key is what lets EliminarSeguimiento remove both.
    /// </summary>
    private Dictionary<int, SeguimientoEquipoRequest> Pendientes = new();
    /// <summary>
    /// Counts down on each local add, so keys run -1, -2, -3 and never repeat within the dialog.
    /// </summary>
    private int SiguienteIdPendiente = -1;
    /// <summary>
    /// Backs the follow-up entry fields. It is replaced with a fresh instance after each successful
    /// add.
    /// </summary>
    private SeguimientoEquipoRequest Nuevo = new();

    /// <summary>
    /// Shared by completed timeline items and by the Android "Marcar completado" button.
    /// </summary>
    private const string IconoCompletado = "<path d=\"M0 0h24v24H0z\" fill=\"none\"/><path d=\"M9 16.17L4.83 12l-1.42 1.41L9 19 21 7l-1.41-1.41z\"/>";

    /// <summary>
    /// The dialog takes three named RenderFragment parameters. The style block is emitted as
    /// sibling markup after the dialog and defines the classes used by Titulo and Pestanias.
    /// </summary>
    protected override void BuildRenderTree(RenderTreeBuilder builder)
    {
        builder.OpenComponent<MudDialog>(0);
        builder.AddComponentParameter(1, "FullWidth", "true");
        builder.AddAttribute(2, "TitleContent", (RenderFragment)Titulo);
        builder.AddAttribute(3, "DialogContent", (RenderFragment)Contenido);
        builder.AddAttribute(4, "DialogActions", (RenderFragment)Acciones);
        builder.CloseComponent();
        builder.AddMarkupContent(5, "<style>.member-title{display:flex;align-items:center;gap:12px}.member-avatar{width:42px;height:42px;display:grid;place-items:center;border-radius:12px;color:white;background:linear-gradient(145deg,#07171d,#08748d)}.tabs-container{margin-top:12px;border:1px solid var(--mud-palette-divider);border-radius:12px;overflow:hidden}.tab-content-paper{padding:20px;border:1px solid var(--mud-palette-divider);border-radius:10px;background:var(--mud-palette-surface)}</style>");
    }

    /// <summary>
    /// Header with an avatar icon box and two lines of text, laid out by the member-title and
    /// member-avatar classes.
    /// </summary>
    private void Titulo(RenderTreeBuilder b)
    {
        b.OpenElement(0, "div");
        b.AddAttribute(1, "class", "member-title");
        b.OpenElement(2, "div");
        b.AddAttribute(3, "class", "member-avatar");
        b.OpenComponent<MudIcon>(4);
        b.AddComponentParameter(5, "Icon", "<g><rect fill=\"none\" height=\"24\" width=\"24\"/></g><g><path d=\"M20,7h-5V4c0-1.1-0.9-2-2-2h-2C9.9,2,9,2.9,9,4v3H4C2.9,7,2,7.9,2,9v11c0,1.1,0.9,2,2,2h16c1.1,0,2-0.9,2-2V9 C22,7.9,21.1,7,20,7z M9,12c0.83,0,1.5,0.67,1.5,1.5S9.83,15,9,15s-1.5-0.67-1.5-1.5S8.17,12,9,12z M12,18H6v-0.75c0-1,2-1.5,3-1.5 s3,0.5,3,1.5V18z M13,9h-2V4h2V9z M18,16.5h-4V15h4V16.5z M18,13.5h-4V12h4V13.5z\"/></g>");
        b.CloseComponent();
        b.CloseElement();
        b.OpenElement(6, "div");
        b.OpenComponent<MudText>(7);
        b.AddComponentParameter(8, "Typo", Typo.h6);
        b.AddAttribute(9, "ChildContent", Texto("Perfil del integrante"));
        b.CloseComponent();
        b.OpenComponent<MudText>(10);
        b.AddComponentParameter(11, "Typo", Typo.caption);
        b.AddComponentParameter(12, "Color", Color.Primary);
        b.AddAttribute(13, "ChildContent", Texto("Datos personales, contacto y seguimiento"));
        b.CloseComponent();
        b.CloseElement();
        b.CloseElement();
    }

    /// <summary>
    /// The state select sits outside the MudForm, so Formulario.Validate does not include it. The
    /// error alert is rendered only while Error has text.
    /// </summary>
    private void Contenido(RenderTreeBuilder b)
    {
        if (!string.IsNullOrWhiteSpace(Error))
        {
            b.OpenComponent<MudAlert>(0);
            b.AddComponentParameter(1, "Severity", Severity.Error);
            b.AddComponentParameter(2, "Dense", true);
            b.AddComponentParameter(3, "Class", "mb-3");
            b.AddAttribute(4, "ChildContent", Texto(Error));
            b.CloseComponent();
        }

        b.OpenComponent<MudSelect<int?>>(5);
        b.AddComponentParameter(6, "Label", "Estado del integrante");
        b.AddComponentParameter(7, "Disabled", !Editable);
        b.AddComponentParameter(8, "Variant", Variant.Outlined);
        b.AddComponentParameter(9, "Clearable", true);
        b.AddComponentParameter(10, "Class", "mb-3");
        b.AddComponentParameter(11, "Value", Miembro.IdEstado);
        // Value and ValueChanged are passed explicitly instead of bound. The callback is the only
        // place the selection reaches Miembro, and creating it with this as receiver makes the
        // dialog re-render after the change.
        b.AddComponentParameter(12, "ValueChanged", EventCallback.Factory.Create<int?>(this, v => Miembro.IdEstado = v));
        b.AddAttribute(13, "ChildContent", (RenderFragment)(items =>
        {
            // The explicit int? type argument is needed because the null literal has no type of
            // its own. It keeps every item a MudSelectItem<int?> that matches the MudSelect<int?>.
            // The null entry and Clearable both leave IdEstado null.
            Opcion<int?>(items, null, "Sin estado");
            foreach (var estado in EstadosDisponibles)
            {
                Opcion<int?>(items, estado.Id, estado.Nombre);
            }
        }));
        b.CloseComponent();

        b.OpenComponent<MudForm>(14);
        b.AddAttribute(15, "ChildContent", (RenderFragment)Pestanias);
        // Formulario is assigned only after the first render. Guardar relies on it being set,
        // which holds because the Guardar button only exists once rendering has happened.
        b.AddComponentReferenceCapture(16, r => Formulario = (MudForm)r);
        b.CloseComponent();
    }

    /// <summary>
    /// Four tabs, each wrapped by Pestania in a bordered paper. The first tab passes no icon.
    /// </summary>
    private void Pestanias(RenderTreeBuilder b)
    {
        b.OpenComponent<MudTabs>(0);
        b.AddComponentParameter(1, "Rounded", true);
        b.AddComponentParameter(2, "Border", true);
        b.AddComponentParameter(3, "Color", Color.Primary);
        b.AddComponentParameter(4, "Centered", true);
        b.AddComponentParameter(5, "Outlined", true);
        b.AddComponentParameter(6, "ApplyEffectsToContainer", true);
        b.AddComponentParameter(7, "Class", "tabs-container mobile-swipe-tabs");
        b.AddAttribute(8, "ChildContent", (RenderFragment)(t =>
        {
            Pestania(t, "Datos personales", null, DatosPersonales);
            Pestania(t, "Dirección", "<path d=\"M0 0h24v24H0z\" fill=\"none\"/><path d=\"M12 2C8.13 2 5 5.13 5 9c0 5.25 7 13 7 13s7-7.75 7-13c0-3.87-3.13-7-7-7zm0 9.5c-1.38 0-2.5-1.12-2.5-2.5s1.12-2.5 2.5-2.5 2.5 1.12 2.5 2.5-1.12 2.5-2.5 2.5z\"/>", DatosDireccion);
            Pestania(t, "Observaciones", "<path d=\"M0 0h24v24H0V0z\" fill=\"none\"/><path d=\"M3 18h12v-2H3v2zM3 6v2h18V6H3zm0 7h18v-2H3v2z\"/>", DatosObservaciones);
            Pestania(t, "Seguimiento", "<path d=\"M0 0h24v24H0z\" fill=\"none\"/><path d=\"M13 3c-4.97 0-9 4.03-9 9H1l3.89 3.89.07.14L9 12H6c0-3.87 3.13-7 7-7s7 3.13 7 7-3.13 7-7 7c-1.93 0-3.68-.79-4.94-2.06l-1.42 1.42C8.27 19.99 10.51 21 13 21c4.97 0 9-4.03 9-9s-4.03-9-9-9zm-1 5v5l4.28 2.54.72-1.21-3.5-2.08V8H12z\"/>", DatosSeguimiento);
        }));
        b.CloseComponent();
    }

    /// <summary>
    /// Columna widths add up to 12 per row on small screens: 6+6, 6+6, then 3+3+6. On extra-small
    /// screens every column takes the full 12.
    /// </summary>
    private void DatosPersonales(RenderTreeBuilder b)
    {
        Grilla(b, g =>
        {
            Columna(g, 6, c => CampoTexto(c, "Nombres *", Miembro.Nombres, v => Miembro.Nombres = v, "El nombre es obligatorio"));
            Columna(g, 6, c => CampoTexto(c, "Apellidos *", Miembro.Apellidos, v => Miembro.Apellidos = v, "El apellido es obligatorio"));
            Columna(g, 6, c => CampoTexto(c, "Alias", Miembro.Alias, v => Miembro.Alias = v));
            Columna(g, 6, c =>
            {
                c.OpenComponent<MudDatePicker>(0);
                c.AddComponentParameter(1, "Label", "Fecha de nacimiento *");
                c.AddComponentParameter(2, "Required", true);
                c.AddComponentParameter(3, "RequiredError", "La fecha es obligatoria");
                c.AddComponentParameter(4, "ConversionErrorMessage", "Ingresá una fecha válida con formato día/mes/año");
                // The mask and DateFormat both use day/month/year. Together with the es-AR
                // culture, typed text is parsed in that order, and ImmediateText updates the value
                // while the user types.
                c.AddComponentParameter(5, "Mask", new DateMask("dd/MM/yyyy", 'y', 'M', 'd'));
                c.AddComponentParameter(6, "Editable", true);
                c.AddComponentParameter(7, "ImmediateText", true);
                c.AddComponentParameter(8, "Culture", CultureInfo.GetCultureInfo("es-AR"));
                c.AddComponentParameter(9, "DateFormat", "dd/MM/yyyy");
                c.AddComponentParameter(10, "Placeholder", "dd/mm/aaaa");
                c.AddComponentParameter(11, "Disabled", !Editable);
                c.AddComponentParameter(12, "Variant", Variant.Outlined);
                c.AddComponentParameter(13, "Date", Miembro.FechaNacimiento);
                c.AddComponentParameter(14, "DateChanged", EventCallback.Factory.Create<DateTime?>(this, v => Miembro.FechaNacimiento = v));
                c.CloseComponent();
            });
            Columna(g, 3, c =>
            {
                c.OpenComponent<MudSelect<string>>(0);
                c.AddComponentParameter(1, "Label", "País");
                c.AddComponentParameter(2, "Disabled", !Editable);
                c.AddComponentParameter(3, "Variant", Variant.Outlined);
                c.AddComponentParameter(4, "Value", Miembro.CodigoPais);
                c.AddComponentParameter(5, "ValueChanged", EventCallback.Factory.Create<string>(this, v => Miembro.CodigoPais = v));
                c.AddAttribute(6, "ChildContent", (RenderFragment)(items =>
                {
                    // Only two dial codes are offered. Clonar fills in +54 when the code is blank,
                    // so the select always starts on a listed option.
                    Opcion(items, "+54", "Argentina (+54)");
                    Opcion(items, "+598", "Uruguay (+598)");
                }));
                c.CloseComponent();
            });
            Columna(g, 3, c => CampoTexto(c, "Teléfono *", Miembro.Telefono, v => Miembro.Telefono = v, "El teléfono es obligatorio"));
            Columna(g, 6, c => CampoTexto(c, "Email *", Miembro.Email, v => Miembro.Email = v, "El email es obligatorio", validacion: ValidarEmail));
        });

        b.OpenComponent<MudSelect<int>>(10);
        b.AddComponentParameter(11, "Label", "Grupos");
        b.AddComponentParameter(12, "MultiSelection", true);
        // SelectedValues is read from IdsGrupo. The change callback materialises the incoming
        // sequence into a new list, so Miembro does not keep MudSelect's own enumerable.
        b.AddComponentParameter(13, "SelectedValues", Miembro.IdsGrupo);
        b.AddComponentParameter(14, "SelectedValuesChanged", EventCallback.Factory.Create<IEnumerable<int>>(this, x => Miembro.IdsGrupo = x.ToList()));
        // MudSelect passes the selected values as text. FormatoGrupos turns them back into group
        // names for the closed display.
        b.AddComponentParameter(15, "MultiSelectionTextFunc", new Func<List<string>, string>(FormatoGrupos));
        b.AddComponentParameter(16, "Disabled", !Editable);
        b.AddComponentParameter(17, "Variant", Variant.Outlined);
        b.AddComponentParameter(18, "Class", "mt-3");
        b.AddAttribute(19, "ChildContent", (RenderFragment)(items =>
        {
            foreach (var grupo in GruposDisponibles)
            {
                Opcion(items, grupo.Id, grupo.Nombre);
            }
        }));
        b.CloseComponent();
    }

    private void DatosDireccion(RenderTreeBuilder b)
    {
        Grilla(b, g =>
        {
            Columna(g, 8, c => CampoTexto(c, "Dirección *", Miembro.Direccion, v => Miembro.Direccion = v, "La dirección es obligatoria"));
            Columna(g, 4, c => CampoTexto(c, "Localidad *", Miembro.Localidad, v => Miembro.Localidad = v, "La localidad es obligatoria"));
        });
    }

    private void DatosObservaciones(RenderTreeBuilder b)
    {
        b.OpenComponent<MudTextField<string>>(0);
        b.AddComponentParameter(1, "Label", "Observaciones");
        b.AddComponentParameter(2, "Disabled", !Editable);
        b.AddComponentParameter(3, "Variant", Variant.Outlined);
        b.AddComponentParameter(4, "Lines", 5);
        b.AddComponentParameter(5, "MaxLength", 500);
        b.AddComponentParameter(6, "Counter", 500);
        b.AddComponentParameter(7, "Value", Miembro.Observaciones);
        b.AddComponentParameter(8, "ValueChanged", EventCallback.Factory.Create<string>(this, v => Miembro.Observaciones = v));
        b.CloseComponent();
    }

    /// <summary>
    /// The entry controls here never receive Disabled, so follow-ups can be added and removed even
    /// while the profile is read-only.
    /// </summary>
    private void DatosSeguimiento(RenderTreeBuilder b)
    {
        // An Id of 0 marks a member not yet saved. The notice tells the user that follow-ups are
        // held until Guardar.
        if (Miembro.Id == 0)
        {
            b.OpenComponent<MudAlert>(0);
            b.AddComponentParameter(1, "Severity", Severity.Info);
            b.AddComponentParameter(2, "Variant", Variant.Outlined);
            b.AddComponentParameter(3, "Dense", true);
            b.AddComponentParameter(4, "Class", "mb-3");
            b.AddAttribute(5, "ChildContent", Texto("Los seguimientos que agregues se guardarán junto con el nuevo integrante."));
            b.CloseComponent();
        }

        Grilla(b, g =>
        {
            Columna(g, 3, c =>
            {
                c.OpenComponent<MudSelect<string>>(0);
                c.AddComponentParameter(1, "Label", "Tipo");
                c.AddComponentParameter(2, "Variant", Variant.Outlined);
                c.AddComponentParameter(3, "Value", Nuevo.Tipo);
                c.AddComponentParameter(4, "ValueChanged", EventCallback.Factory.Create<string>(this, v => Nuevo.Tipo = v));
                c.AddAttribute(5, "ChildContent", (RenderFragment)(items =>
                {
                    Opcion(items, "Nota", "Nota");
                    Opcion(items, "Llamada", "Llamada");
                    Opcion(items, "WhatsApp", "WhatsApp");
                    Opcion(items, "Email", "Email");
                }));
                c.CloseComponent();
            });
            // bloqueable false leaves out the Disabled parameter, so these fields ignore Editable.
            Columna(g, 5, c => CampoTexto(c, "Nota", Nuevo.Nota, v => Nuevo.Nota = v, bloqueable: false));
            Columna(g, 4, c => CampoTexto(c, "Etiquetas", Nuevo.Etiquetas, v => Nuevo.Etiquetas = v, bloqueable: false));
            Columna(g, 6, c =>
            {
                c.OpenComponent<MudDatePicker>(0);
                c.AddComponentParameter(1, "Label", "Próxima acción");
                c.AddComponentParameter(2, "Variant", Variant.Outlined);
                c.AddComponentParameter(3, "Clearable", true);
                c.AddComponentParameter(4, "Date", Nuevo.ProximaAccion);
                c.AddComponentParameter(5, "DateChanged", EventCallback.Factory.Create<DateTime?>(this, v => Nuevo.ProximaAccion = v));
                c.CloseComponent();
            });
            Columna(g, 6, c =>
            {
                c.OpenComponent<MudButton>(0);
                c.AddComponentParameter(1, "OnClick", EventCallback.Factory.Create<MouseEventArgs>(this, AgregarSeguimiento));
                c.AddComponentParameter(2, "StartIcon", "<path d=\"M0 0h24v24H0z\" fill=\"none\"/><path d=\"M19 13h-6v6h-2v-6H5v-2h6V5h2v6h6v2z\"/>");
                c.AddComponentParameter(3, "Variant", Variant.Filled);
                c.AddAttribute(4, "ChildContent", Texto("Agregar al historial"));
                c.CloseComponent();
            });
        });

        // Items appear in list order. Local adds are inserted at index 0, so they show newest
        // first; server rows appear in the order CargarSeguimientos received them.
        b.OpenComponent<MudTimeline>(10);
        b.AddComponentParameter(11, "TimelinePosition", TimelinePosition.Right);
        b.AddComponentParameter(12, "Class", "mt-4");
        b.AddAttribute(13, "ChildContent", (RenderFragment)(t =>
        {
            foreach (var s in Seguimientos)
            {
                ItemSeguimiento(t, s);
            }
        }));
        b.CloseComponent();
    }

    private void ItemSeguimiento(RenderTreeBuilder b, SeguimientoEquipoDto s)
    {
        b.OpenComponent<MudTimelineItem>(0);
        // Completed items get the success colour and the check icon. Pending ones get the primary
        // colour and the clock icon.
        b.AddComponentParameter(1, "Color", s.Completado ? Color.Success : Color.Primary);
        b.AddComponentParameter(2, "Icon", s.Completado
            ? IconoCompletado
            : "<path d=\"M0 0h24v24H0z\" fill=\"none\"/><path d=\"M11.99 2C6.47 2 2 6.48 2 12s4.47 10 9.99 10C17.52 22 22 17.52 22 12S17.52 2 11.99 2zM12 20c-4.42 0-8-3.58-8-8s3.58-8 8-8 8 3.58 8 8-3.58 8-8 8z\"/><path d=\"M12.5 7H11v6l5.25 3.15.75-1.23-4.5-2.67z\"/>");
        b.AddAttribute(3, "ChildContent", (RenderFragment)(item =>
        {
            item.OpenComponent<MudPaper>(4);
            item.AddComponentParameter(5, "Class", "pa-3");
            item.AddAttribute(6, "ChildContent", (RenderFragment)(p =>
            {
                p.OpenComponent<MudText>(7);
                p.AddComponentParameter(8, "Typo", Typo.subtitle2);
                p.AddAttribute(9, "ChildContent", (RenderFragment)(x =>
                {
                    x.AddContent(10, s.Tipo);
                    x.AddMarkupContent(11, " · ");
                    // Fecha is formatted with day, month, year and 24-hour time. ProximaAccion
                    // further down shows the date only.
                    x.AddContent(12, s.Fecha.ToString("dd/MM/yyyy HH:mm"));
                }));
                p.CloseComponent();

                p.OpenComponent<MudText>(13);
                p.AddAttribute(14, "ChildContent", Texto(s.Nota));
                p.CloseComponent();

                // The tag chip is rendered only when Etiquetas has non-blank text.
                if (!string.IsNullOrWhiteSpace(s.Etiquetas))
                {
                    p.OpenComponent<MudChip<string>>(15);
                    p.AddComponentParameter(16, "Size", Size.Small);
                    p.AddAttribute(17, "ChildContent", Texto(s.Etiquetas));
                    p.CloseComponent();
                }

                if (s.ProximaAccion.HasValue)
                {
                    p.OpenComponent<MudText>(18);
                    p.AddComponentParameter(19, "Typo", Typo.caption);
                    p.AddAttribute(20, "ChildContent", (RenderFragment)(x =>
                    {
                        x.AddMarkupContent(21, "Próxima acción: ");
                        x.AddContent(22, s.ProximaAccion.Value.ToString("dd/MM/yyyy"));
                    }));
                    p.CloseComponent();
                }

                // Completing needs a stored member, because it calls the server by follow-up Id.
                // Local rows of a new member, and rows already completed, get no button.
                if (Miembro.Id > 0 && !s.Completado)
                {
                    p.OpenComponent<MudButton>(23);
                    // DeviceInfo comes from MAUI. The check icon is added only on Android; every
                    // other platform gets a text-only button.
                    p.AddComponentParameter(24, "StartIcon", DeviceInfo.Platform == DevicePlatform.Android ? IconoCompletado : null);
                    p.AddComponentParameter(25, "Size", Size.Small);
                    p.AddComponentParameter(26, "OnClick", EventCallback.Factory.Create<MouseEventArgs>(this, () => Completar(s)));
                    p.AddAttribute(27, "ChildContent", Texto("Marcar completado"));
                    p.CloseComponent();
                }

                // Every row gets a delete button. EliminarSeguimiento decides from the sign of the
                // Id whether this is a local removal or a server call.
                p.OpenComponent<MudButton>(28);
                p.AddComponentParameter(29, "Class", "mobile-delete-action");
                p.AddComponentParameter(30, "Size", Size.Small);
                p.AddComponentParameter(31, "Color", Color.Error);
                p.AddComponentParameter(32, "StartIcon", "<path d=\"M0 0h24v24H0V0z\" fill=\"none\"/><path d=\"M6 19c0 1.1.9 2 2 2h8c1.1 0 2-.9 2-2V7H6v12zM8 9h8v10H8V9zm7.5-5l-1-1h-5l-1 1H5v2h14V4z\"/>");
                p.AddComponentParameter(33, "OnClick", EventCallback.Factory.Create<MouseEventArgs>(this, () => EliminarSeguimiento(s)));
                p.AddAttribute(34, "ChildContent", Texto("Eliminar"));
                p.CloseComponent();
            }));
            item.CloseComponent();
        }));
        b.CloseComponent();
    }

    /// <summary>
    /// In edit mode it shows Cancelar and Guardar. In read-only mode it shows a single Editar,
    /// which only flips Editable and lets the re-render enable the fields.
    /// </summary>
    private void Acciones(RenderTreeBuilder b)
    {
        if (Editable)
        {
            b.OpenComponent<MudButton>(0);
            b.AddComponentParameter(1, "OnClick", EventCallback.Factory.Create<MouseEventArgs>(this, CancelarEdicion));
            b.AddAttribute(2, "ChildContent", Texto("Cancelar"));
            b.CloseComponent();

            b.OpenComponent<MudButton>(3);
            b.AddComponentParameter(4, "Color", Color.Primary);
            b.AddComponentParameter(5, "Variant", Variant.Filled);
            b.AddComponentParameter(6, "OnClick", EventCallback.Factory.Create<MouseEventArgs>(this, Guardar));
            b.AddAttribute(7, "ChildContent", Texto("Guardar"));
            b.CloseComponent();
        }
        else
        {
            b.OpenComponent<MudButton>(8);
            b.AddComponentParameter(9, "Color", Color.Primary);
            b.AddComponentParameter(10, "OnClick", EventCallback.Factory.Create<MouseEventArgs>(this, () => Editable = true));
            b.AddAttribute(11, "ChildContent", Texto("Editar"));
            b.CloseComponent();
        }
    }

    /// <summary>
    /// Wraps a possibly null string as child content. AddContent with null renders no text.
    /// </summary>
    private static RenderFragment Texto(string? texto) => b => b.AddContent(0, texto);

    /// <summary>
    /// T must match the enclosing MudSelect&lt;T&gt;, or the item will not register with that
    /// select. That is why callers pass int?, int or string to suit the select they fill.
    /// </summary>
    private static void Opcion<T>(RenderTreeBuilder b, T valor, string? texto)
    {
        b.OpenComponent<MudSelectItem<T>>(0);
        b.AddComponentParameter(1, "Value", valor);
        b.AddAttribute(2, "ChildContent", Texto(texto));
        b.CloseComponent();
    }

    private static void Grilla(RenderTreeBuilder b, RenderFragment contenido)
    {
        b.OpenComponent<MudGrid>(0);
        b.AddComponentParameter(1, "Spacing", 2);
        b.AddAttribute(2, "ChildContent", contenido);
        b.CloseComponent();
    }

    /// <summary>
    /// Columns are full width (12 of 12) on extra-small screens and take sm columns from the small
    /// breakpoint up. For example, sm 8 and sm 4 share one row.
    /// </summary>
    private static void Columna(RenderTreeBuilder b, int sm, RenderFragment contenido)
    {
        b.OpenComponent<MudItem>(0);
        b.AddComponentParameter(1, "xs", 12);
        b.AddComponentParameter(2, "sm", sm);
        b.AddAttribute(3, "ChildContent", contenido);
        b.CloseComponent();
    }

    /// <summary>
    /// A null icon skips the Icon parameter entirely, so the tab keeps the component's default.
    /// </summary>
    private static void Pestania(RenderTreeBuilder b, string texto, string? icono, RenderFragment contenido)
    {
        b.OpenComponent<MudTabPanel>(0);
        b.AddComponentParameter(1, "Text", texto);
        if (icono != null)
            b.AddComponentParameter(2, "Icon", icono);
        b.AddAttribute(3, "ChildContent", (RenderFragment)(p =>
        {
            p.OpenComponent<MudPaper>(4);
            p.AddComponentParameter(5, "Class", "tab-content-paper");
            p.AddComponentParameter(6, "Elevation", 0);
            p.AddAttribute(7, "ChildContent", contenido);
            p.CloseComponent();
        }));
        b.CloseComponent();
    }

    /// <summary>
    /// A non-null errorRequerido turns on Required with that message, and validacion adds a custom
    /// check. bloqueable decides whether the field follows Editable; with false it stays enabled in
    /// read-only mode.
    /// </summary>
    private void CampoTexto(RenderTreeBuilder b, string etiqueta, string valor, Action<string> alCambiar,
        string? errorRequerido = null, bool bloqueable = true, Func<string, string>? validacion = null)
    {
        b.OpenComponent<MudTextField<string>>(0);
        b.AddComponentParameter(1, "Label", etiqueta);
        if (errorRequerido != null)
        {
            b.AddComponentParameter(2, "Required", true);
            b.AddComponentParameter(3, "RequiredError", errorRequerido);
        }
        if (validacion != null)
            b.AddComponentParameter(4, "Validation", validacion);
        if (bloqueable)
            b.AddComponentParameter(5, "Disabled", !Editable);
        b.AddComponentParameter(6, "Variant", Variant.Outlined);
        b.AddComponentParameter(7, "Value", valor);
        b.AddComponentParameter(8, "ValueChanged", EventCallback.Factory.Create<string>(this, alCambiar));
        b.CloseComponent();
    }

    /// <summary>
    /// Runs once per dialog instance. Original is cloned from Miembro rather than from the
    /// parameter, so both start from the same normalised values.
    /// </summary>
    protected override async Task OnInitializedAsync()
    {
        Miembro = Clonar(MiembroModal);
        Original = Clonar(Miembro);

        // Only a stored member has history on the server. A new member starts with an empty
        // timeline.
        if (Miembro.Id > 0)
        {
            await CargarSeguimientos();
        }
    }

    /// <summary>
    /// Normalises nulls: text fields become empty strings, EstadoColor gets a fallback colour and a
    /// blank CodigoPais becomes +54. Both lists are copied with ToList, so the clone's lists can
    /// change without affecting the source lists.
    /// </summary>
    private EquipoDto Clonar(EquipoDto x) => new()
    {
        Id = x.Id,
        IdEstado = x.IdEstado,
        Estado = x.Estado ?? string.Empty,
        EstadoColor = x.EstadoColor ?? "#607D8B",
        Nombres = x.Nombres ?? string.Empty,
        Apellidos = x.Apellidos ?? string.Empty,
        Alias = x.Alias ?? string.Empty,
        FechaNacimiento = x.FechaNacimiento,
        CodigoPais = string.IsNullOrWhiteSpace(x.CodigoPais) ? "+54" : x.CodigoPais,
        Telefono = x.Telefono ?? string.Empty,
        Email = x.Email ?? string.Empty,
        Direccion = x.Direccion ?? string.Empty,
        Localidad = x.Localidad ?? string.Empty,
        Observaciones = x.Observaciones ?? string.Empty,
        IdsGrupo = (x.IdsGrupo ?? new()).ToList()
        , SeguimientosIniciales = (x.SeguimientosIniciales ?? new()).ToList()
    };

    /// <summary>
    /// Each value is parsed as a group Id and looked up in GruposDisponibles; unparsable or unknown
    /// values are shown as they are. For example, "3" and "9" with only group 3 named Coro give
    /// "Coro | 9". No selection gives the placeholder text.
    /// </summary>
    private string FormatoGrupos(List<string> valores)
    {
        var nombres = valores
            .Select(v => int.TryParse(v, out var id)
                ? GruposDisponibles.FirstOrDefault(g => g.Id == id)?.Nombre ?? v
                : v)
            .ToList();

        return nombres.Count == 0 ? "Seleccionar grupos" : string.Join(" | ", nombres);
    }

    /// <summary>
    /// Runs the form's validators first, so required fields and ValidarEmail all report at once. It
    /// also returns, without closing, if no birth date is set.
    /// </summary>
    private async Task Guardar()
    {
        Error = "";
        await Formulario.Validate();

        if (!Formulario.IsValid)
            return;

        if (!Miembro.FechaNacimiento.HasValue)
            return;

        // For a stored member Pendientes is empty, so this replaces the list copied by Clonar with
        // an empty one. For a new member it carries every follow-up that is still pending.
        Miembro.SeguimientosIniciales = Pendientes.Values.ToList();
        MudDialog.Close(DialogResult.Ok(Miembro));
    }

    /// <summary>
    /// Clones Original again instead of assigning it, so later edits cannot alter the snapshot.
    /// Follow-up lists and Nuevo are left as they are, and the dialog stays open in read-only mode.
    /// </summary>
    private void CancelarEdicion()
    {
        Miembro = Clonar(Original);
        Editable = false;
        Error = "";
    }

    /// <summary>
    /// MudBlazor treats a null result as valid. The only format rule is an '@' somewhere:
    /// "ana@club" passes, "ana" returns "Email inválido".
    /// </summary>
    private string ValidarEmail(string email)
    {
        if (string.IsNullOrWhiteSpace(email))
            return "Email obligatorio";

        return email.Contains('@')
            ? null!
            : "Email inválido";
    }

    /// <summary>
    /// Replaces the whole timeline with the server's list, treating a null object as empty. On a
    /// failed call the current list stays on screen.
    /// </summary>
    private async Task CargarSeguimientos()
    {
        var resultado = await ApiService.ObtenerSeguimientosEquipoAsync(LoginState.CurrentUser.UserAcc, Miembro.Id);

        if (resultado.Correcto)
        {
            Seguimientos = resultado.Objeto ?? new();
        }
    }

    /// <summary>
    /// A blank note stops here with an error. After that the path depends on the member: an unsaved
    /// member keeps the entry locally, a stored member sends it to the server.
    /// </summary>
    private async Task AgregarSeguimiento()
    {
        if (string.IsNullOrWhiteSpace(Nuevo.Nota))
        {
            Error = "La nota es obligatoria";
            return;
        }

        if (Miembro.Id == 0)
        {
            // Copies Nuevo's fields into a separate request, so resetting Nuevo afterwards does
            // not empty the pending entry.
            var pendiente = new SeguimientoEquipoRequest
            {
                Tipo = Nuevo.Tipo,
                Nota = Nuevo.Nota,
                Etiquetas = Nuevo.Etiquetas,
                ProximaAccion = Nuevo.ProximaAccion
            };

            // Post-decrement: the first add gets -1 and leaves the counter at -2. The row in
            // Seguimientos uses the same key, so deleting it can find the Pendientes entry.
            var idLocal = SiguienteIdPendiente--;
            Pendientes.Add(idLocal, pendiente);
            Seguimientos.Insert(0, new SeguimientoEquipoDto
            {
                Id = idLocal,
                Tipo = pendiente.Tipo,
                Nota = pendiente.Nota,
                Etiquetas = pendiente.Etiquetas,
                ProximaAccion = pendiente.ProximaAccion,
                Fecha = DateTime.Now
            });
            Nuevo = new();
            Error = "";
            return;
        }

        // The request is linked to the member only here, just before sending, because Nuevo is
        // created without a member Id.
        Nuevo.IdEquipo = Miembro.Id;
        var resultado = await ApiService.AgregarSeguimientoEquipoAsync(LoginState.CurrentUser.UserAcc, Nuevo);
        if (resultado.Correcto)
        {
            Nuevo = new();
            await CargarSeguimientos();
        }
        else
        {
            // On failure Nuevo is kept, so the user can retry without typing the note again.
            Error = resultado.Mensaje;
        }
    }

    /// <summary>
    /// Marks the follow-up done on the server, then reloads so the row's colour, icon and button
    /// reflect the new state.
    /// </summary>
    private async Task Completar(SeguimientoEquipoDto s)
    {
        await ApiService.CompletarSeguimientoEquipoAsync(LoginState.CurrentUser.UserAcc, s.Id);
        await CargarSeguimientos();
    }

    private async Task EliminarSeguimiento(SeguimientoEquipoDto s)
    {
        // Negative Ids are local rows of an unsaved member. They are dropped from both collections
        // with no confirmation and no server call.
        if (s.Id < 0)
        {
            Pendientes.Remove(s.Id);
            Seguimientos.Remove(s);
            return;
        }

        var confirma = await DialogService.ShowMessageBox(
            "Eliminar seguimiento",
            "¿Eliminar este seguimiento del historial?",
            yesText: "Eliminar",
            cancelText: "Cancelar");
        // ShowMessageBox yields a nullable bool, and closing the box without choosing gives null.
        // Comparing to true treats both cancel and dismiss as "keep".
        if (confirma != true)
            return;

        var resultado = await ApiService.EliminarSeguimientoEquipoAsync(
            LoginState.CurrentUser.UserAcc,
            s.Id);

        if (resultado.Correcto)
        {
            Error = "";
            await CargarSeguimientos();
        }
        else
        {
            Error = resultado.Mensaje;
        }
    }
}
