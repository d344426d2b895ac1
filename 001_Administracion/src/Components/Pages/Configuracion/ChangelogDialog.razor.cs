/*
 * Shows a MudBlazor dialog with a release-notes history and closes it when its single button is
 * pressed. BuildRenderTree writes the whole markup by hand: a banner with the running version from
 * AppConfig.Version, then a vertical timeline built from the static Versiones table, then an
 * action button and a style block. Every timeline entry renders its version label, its date text
 * and a dense list of its change strings, and the entry whose version equals the running one gets
 * the primary color. The button's click goes to Cerrar, which closes the dialog through the
 * IMudDialogInstance that MudBlazor cascades into the component, so the component works only when
 * it is opened as the content of a MudBlazor dialog.
 */
using Microsoft.AspNetCore.Components;
using Microsoft.AspNetCore.Components.Rendering;
using Microsoft.AspNetCore.Components.Web;
using Microsoft.Maui.Devices;
using Modelos.Configuracion;
using MudBlazor;

namespace Administracion.Components.Pages.Configuracion;

public class ChangelogDialog : ComponentBase
{
    /// <summary>
    /// Supplied as a cascading value when the component is rendered inside a MudBlazor dialog. The
    /// null! initializer only silences the nullable warning, so outside a dialog this stays null
    /// and Cerrar would throw a NullReferenceException.
    /// </summary>
    [CascadingParameter] private IMudDialogInstance Dialog { get; set; } = null!;

    /// <summary>
    /// Written by hand instead of as Razor markup. The sequence numbers are fixed per source
    /// position, and the diffing compares them between renders, so keep them constant and
    /// increasing when inserting calls. A number used inside a loop repeats for every iteration by
    /// design. Each nested RenderFragment lambda does not run here: it runs later, when the child
    /// component renders its ChildContent, ItemContent or similar slot.
    /// </summary>
    protected override void BuildRenderTree(RenderTreeBuilder builder)
    {
        builder.OpenComponent<MudDialog>(0);
        builder.AddComponentParameter(1, "FullWidth", "true");
        // Everything between the dialog's title area and its actions goes in this fragment: the
        // banner first, then the timeline.
        builder.AddAttribute(2, "DialogContent", (RenderFragment)(contenido =>
        {
            contenido.OpenElement(3, "div");
            // The whats-new-hero class is defined only in the style block written at the end of
            // this method, which supplies the banner's gradient, padding, flex layout and icon
            // size.
            contenido.AddAttribute(4, "class", "whats-new-hero");
            contenido.OpenComponent<MudIcon>(5);
            contenido.AddComponentParameter(6, "Icon", "<path d=\"M0 0h24v24H0z\" fill=\"none\"/><path d=\"M19 9l1.25-2.75L23 5l-2.75-1.25L19 1l-1.25 2.75L15 5l2.75 1.25L19 9zm-7.5.5L9 4 6.5 9.5 1 12l5.5 2.5L9 20l2.5-5.5L17 12l-5.5-2.5zM19 15l-1.25 2.75L15 19l2.75 1.25L19 23l1.25-2.75L23 19l-2.75-1.25L19 15z\"/>");
            contenido.AddComponentParameter(7, "Size", Size.Large);
            contenido.CloseComponent();
            // This inner div groups the three text lines, so the banner's flex layout treats them
            // as one block next to the icon. It is closed at the first of the two CloseElement
            // calls below, and the outer banner div is closed at the second.
            contenido.OpenElement(8, "div");
            contenido.OpenComponent<MudText>(9);
            contenido.AddComponentParameter(10, "Typo", Typo.overline);
            contenido.AddAttribute(11, "ChildContent", (RenderFragment)(texto => texto.AddContent(12, "TORREVO")));
            contenido.CloseComponent();
            contenido.OpenComponent<MudText>(13);
            contenido.AddComponentParameter(14, "Typo", Typo.h4);
            contenido.AddAttribute(15, "ChildContent", (RenderFragment)(texto => texto.AddContent(16, "Novedades")));
            contenido.CloseComponent();
            contenido.OpenComponent<MudText>(17);
            contenido.AddComponentParameter(18, "Typo", Typo.subtitle1);
            contenido.AddAttribute(19, "ChildContent", (RenderFragment)(texto =>
            {
                // AddMarkupContent inserts the literal as raw markup, while the version itself
                // goes through AddContent, which HTML-encodes it as text.
                texto.AddMarkupContent(20, "Versión ");
                // AppConfig.Version is the value compared below to choose which timeline entry is
                // highlighted, so the banner and the highlighted entry show the same string when
                // one matches.
                texto.AddContent(21, AppConfig.Version);
            }));
            contenido.CloseComponent();
            contenido.CloseElement();
            contenido.CloseElement();
            // Only whitespace between the banner and the timeline, kept so the rendered output
            // matches markup written in a template.
            contenido.AddMarkupContent(22, "\r\n  ");
            contenido.OpenComponent<MudTimeline>(23);
            contenido.AddComponentParameter(24, "TimelinePosition", TimelinePosition.Top);
            contenido.AddComponentParameter(25, "Class", "mt-5");
            contenido.AddAttribute(26, "ChildContent", (RenderFragment)(linea =>
            {
                // Runs every time the timeline renders its child content, walking Versiones in
                // array order. The table is listed newest first, so the newest release appears at
                // the top. An empty table would render an empty timeline.
                foreach (var version in Versiones)
                {
                    linea.OpenComponent<MudTimelineItem>(27);
                    // An exact string comparison. For example, if AppConfig.Version is "1.1.29",
                    // only the first entry gets Color.Primary and every other entry gets
                    // Color.Default. If the running version is not in the table, no entry is
                    // highlighted.
                    linea.AddComponentParameter(28, "Color", version.Version == AppConfig.Version ? Color.Primary : Color.Default);
                    linea.AddComponentParameter(29, "Variant", Variant.Filled);
                    // This lambda runs later, when the timeline item renders. It still shows its
                    // own release because a C# foreach variable is a new variable on each
                    // iteration, so each closure holds a different version.
                    linea.AddAttribute(30, "ItemContent", (RenderFragment)(item =>
                    {
                        item.OpenComponent<MudPaper>(31);
                        // changelog-entry comes from the style block at the end of this method and
                        // adds the divider-colored border. With Elevation 0 there is no shadow, so
                        // that border is what separates the entries.
                        item.AddComponentParameter(32, "Class", "pa-4 mb-3 changelog-entry");
                        item.AddComponentParameter(33, "Elevation", 0);
                        item.AddAttribute(34, "ChildContent", (RenderFragment)(papel =>
                        {
                            papel.OpenComponent<MudText>(35);
                            papel.AddComponentParameter(36, "Typo", Typo.h6);
                            papel.AddAttribute(37, "ChildContent", (RenderFragment)(texto =>
                            {
                                texto.AddMarkupContent(38, "Versión ");
                                texto.AddContent(39, version.Version);
                            }));
                            papel.CloseComponent();
                            papel.OpenComponent<MudText>(40);
                            papel.AddComponentParameter(41, "Typo", Typo.caption);
                            papel.AddComponentParameter(42, "Color", Color.Secondary);
                            // Fecha is written as plain encoded text without parsing, so any
                            // string in the table is shown exactly as written.
                            papel.AddAttribute(43, "ChildContent", (RenderFragment)(texto => texto.AddContent(44, version.Fecha)));
                            papel.CloseComponent();
                            // The list's item type is string, but no item sets a value. The list
                            // is used only for display and no selection is read back.
                            papel.OpenComponent<MudList<string>>(45);
                            papel.AddComponentParameter(46, "Dense", true);
                            papel.AddAttribute(47, "ChildContent", (RenderFragment)(lista =>
                            {
                                // One list item per change string, in table order. A release with
                                // an empty change array renders an empty list under its heading.
                                foreach (var cambio in version.Cambios)
                                {
                                    lista.OpenComponent<MudListItem<string>>(48);
                                    lista.AddComponentParameter(49, "Icon", "<path d=\"M0 0h24v24H0V0zm0 0h24v24H0V0z\" fill=\"none\"/><path d=\"M16.59 7.58L10 14.17l-3.59-3.58L5 12l5 5 8-8zM12 2C6.48 2 2 6.48 2 12s4.48 10 10 10 10-4.48 10-10S17.52 2 12 2zm0 18c-4.42 0-8-3.58-8-8s3.58-8 8-8 8 3.58 8 8-3.58 8-8 8z\"/>");
                                    // AddContent encodes the change text, so characters such as <
                                    // or & in a note show literally instead of being read as
                                    // markup.
                                    lista.AddAttribute(50, "ChildContent", (RenderFragment)(texto => texto.AddContent(51, cambio)));
                                    lista.CloseComponent();
                                }
                            }));
                            papel.CloseComponent();
                        }));
                        item.CloseComponent();
                    }));
                    linea.CloseComponent();
                }
            }));
            contenido.CloseComponent();
        }));
        // The action area holds a single button, which is the component's only built-in way to
        // close the dialog.
        builder.AddAttribute(52, "DialogActions", (RenderFragment)(acciones =>
        {
            acciones.OpenComponent<MudButton>(53);
            // The start icon is set only when the app runs on Android, as MAUI's DeviceInfo
            // reports it. Every other platform gets null, so the button shows only its text there.
            acciones.AddComponentParameter(54, "StartIcon", DeviceInfo.Platform == DevicePlatform.Android
                ? "<path d=\"M0 0h24v24H0z\" fill=\"none\"/><path d=\"M19 6.41L17.59 5 12 10.59 6.41 5 5 6.41 10.59 12 5 17.59 6.41 19 12 13.41 17.59 19 19 17.59 13.41 12z\"/>"
                : null);
            acciones.AddComponentParameter(55, "Color", Color.Primary);
            acciones.AddComponentParameter(56, "Variant", Variant.Filled);
            // Passing this as the receiver binds Cerrar to this component, so after the click the
            // component's own event handling runs, including the re-render that ComponentBase
            // performs after handled events.
            acciones.AddComponentParameter(57, "OnClick", EventCallback.Factory.Create<MouseEventArgs>(this, Cerrar));
            acciones.AddAttribute(58, "ChildContent", (RenderFragment)(texto => texto.AddContent(59, "Entendido")));
            acciones.CloseComponent();
        }));
        builder.CloseComponent();
        // Like the earlier whitespace, this only separates the dialog from the style block in the
        // output.
        builder.AddMarkupContent(60, "\r\n");
        // Rendered on every BuildRenderTree pass, next to the MudDialog component and not inside
        // its content. It supplies the two class names used above, and whats-new-hero uses fixed
        // colors while changelog-entry uses the MudBlazor palette variable for the divider color.
        builder.AddMarkupContent(61, "<style>.whats-new-hero{min-height:170px;padding:30px;display:flex;gap:24px;align-items:center;color:#fff;border-radius:14px;background:radial-gradient(circle at 85% 15%,#37d2dc 0,transparent 28%),linear-gradient(135deg,#07171d,#08748d)}.whats-new-hero .mud-icon-root{font-size:68px}.changelog-entry{border:1px solid var(--mud-palette-divider)}</style>");
    }

    /// <summary>
    /// Static and read-only, so every instance of the dialog shares one table, built once. Each
    /// entry is (version string, free-text date label, change lines). The array order is the
    /// display order, and the Version text must match AppConfig.Version exactly for an entry to be
    /// highlighted. New releases therefore go at the front with the exact version string.
    /// </summary>
    private static readonly (string Version, string Fecha, string[] Cambios)[] Versiones =
    {
        ("1.1.29", "Septiembre 2026", new[]
        {
            "Clientes informa el resultado de altas, modificaciones, eliminaciones y errores de carga sin perder los datos ingresados.",
            "En Android, la fecha de nacimiento escrita manualmente se acepta en formato día/mes/año.",
            "El panel general recupera las métricas principales aunque falle una sección secundaria y permite reintentar cuando hay un error."
        }),
        ("1.1.28", "Septiembre 2026", new[]
        {
            "La carga de Equipo ya no aplica restricciones de esquema inferidas que podían rechazar filas válidas después de un alta.",
            "Las relaciones de grupos y los campos opcionales se leen sin ocultar el listado completo."
        }),
        ("1.1.27", "Septiembre 2026", new[]
        {
            "Un dato incompleto o con formato histórico en un integrante ya no puede ocultar el listado completo de Equipo.",
            "Los errores al recargar Equipo ahora se muestran en pantalla en lugar de dejar una grilla vacía."
        }),
        ("1.1.26", "Septiembre 2026", new[]
        {
            "El alta de integrantes confirma el guardado y actualiza inmediatamente la grilla.",
            "Si el servidor rechaza un integrante, se muestra el motivo y el formulario vuelve a abrirse sin perder los datos.",
            "Los filtros se limpian después de un alta exitosa para que el nuevo integrante quede visible."
        }),
        ("1.1.25", "Septiembre 2026", new[]
        {
            "Equipo - Personas vuelve a mostrar todos los integrantes aunque existan registros históricos con campos opcionales vacíos.",
            "El alta y la edición de integrantes normalizan los datos opcionales para evitar errores de carga posteriores."
        }),
        ("1.1.24", "Septiembre 2026", new[]
        {
            "Las sesiones permanecen activas durante 30 días desde el último uso y se renuevan automáticamente con la actividad.",
            "Una sesión vencida vuelve al inicio de sesión en lugar de mostrar clientes u otros datos vacíos.",
            "La sesión guardada se valida nuevamente después de actualizar o reconstruir la aplicación."
        }),
        ("1.1.23", "Septiembre 2026", new[]
        {
            "Las actualizaciones Android se descargan desde Torrevo y se abren con el instalador del sistema, sin depender de un navegador.",
            "Al tocar un aviso de nueva versión se solicita confirmación antes de descargar.",
            "El listado de clientes tolera campos opcionales vacíos sin ocultar los demás registros."
        }),
        ("1.1.22", "Septiembre 2026", new[]
        {
            "La vista Clientes - Personas admite datos históricos con campos opcionales vacíos."
        }),
        ("1.1.21", "Septiembre 2026", new[]
        {
            "La recarga ante un error reconstruye correctamente la aplicación en Windows."
        }),
        ("1.1.20", "Septiembre 2026", new[]
        {
            "La descarga de actualizaciones Android muestra errores sin bloquear el inicio de sesión.",
            "Los botones de actualización permanecen visibles y accesibles en el celular."
        }),
        ("1.1.19", "Septiembre 2026", new[]
        {
            "La descarga de Android entrega el APK correcto de esta versión."
        }),
        ("1.1.18", "Septiembre 2026", new[]
        {
            "Controles Android con iconos centrados y colores uniformes.",
            "Filtros en paneles superpuestos y actualización con indicador flotante.",
            "Compras en tarjetas y navegación táctil entre pestañas de clientes y equipo."
        }),
        ("1.1.17", "Septiembre 2026", new[]
        {
            "Menú lateral desplegable para Clientes, Equipo y Productos.",
            "Los seguimientos de clientes y equipo se pueden eliminar con confirmación."
        }),
        ("1.1.16", "Septiembre 2026", new[]
        {
            "Las tarjetas exclusivas de Android dejan de aparecer sobre las grillas de Windows en Estados de Equipo, Grupos, Productos, Tipos de Producto, Pedidos y Mensajería.",
            "Dirección y Localidad dejan de ser obligatorias al guardar clientes.",
            "Las grillas usan un único desplazamiento vertical cuando el contenido excede la ventana."
        }),
        ("1.1.15", "Septiembre 2026", new[]
        {
            "Corrección al eliminar compras.",
            "Las vistas de tarjetas de Android ya no se superponen en Windows.",
            "El email de clientes ahora es opcional."
        }),
        ("1.1.14", "Septiembre 2026", new[]
        {
            "La transferencia de datos ahora incluye tipos, productos, plantillas y campañas de mensajería.",
            "Las preferencias de apariencia y WhatsApp se conservan al migrar.",
            "Filas de la grilla de Equipo alineadas con la presentación compacta de Clientes."
        }),
        ("1.1.13", "Septiembre 2026", new[]
        {
            "Nueva exportación de clientes, compras, equipo y relaciones desde la aplicación de escritorio.",
            "Archivos ZIP con JSON restaurable y planillas compatibles con Excel.",
            "Importación transaccional con vista previa, detección de coincidencias y protección contra archivos repetidos."
        }),
        ("1.1.12", "Septiembre 2026", new[]
        {
            "Inicio de sesión móvil renovado y sesión persistente al volver a abrir la app.",
            "Controles compactos en las grillas y recarga al arrastrar hacia abajo.",
            "Tabs y menús de acciones optimizados para interacción táctil.",
            "Canal de publicación Android independiente preparado para próximas versiones."
        }),
        ("1.1.11", "Septiembre 2026", new[]
        {
            "Sesiones independientes para Windows y Android.",
            "Nuevo inicio móvil con la identidad visual Torrevo.",
            "Listados en tarjetas para todas las grillas de Android.",
            "Grillas de Windows más compactas y uniformes."
        }),
        ("1.1.10", "Septiembre 2026", new[]
        {
            "Primera versión de Torrevo para Android.",
            "Login, navegación y grillas adaptadas para celulares.",
            "Actualizaciones Android opcionales, recomendadas y obligatorias.",
            "Mejoras responsive compartidas con la versión Windows."
        }),
        ("1.1.9", "Septiembre 2026", new[]
        {
            "Verificación manual de actualizaciones desde Configuración.",
            "Migraciones acumulativas para instalaciones que saltan versiones.",
            "El instalador reconoce instalaciones existentes.",
            "Filtro Estado integrado al panel de filtros de Equipo."
        }),
        ("1.1.8", "Septiembre 2026", new[]
        {
            "Grilla de Equipo alineada con el resto de la aplicación, con cabecera fija, desplazamiento interno, columnas redimensionables y paginación."
        }),
        ("1.1.7", "Agosto 2026", new[]
        {
            "Corrección de la ubicación vertical de la grilla de Equipo para que el contenido comience en la parte superior.",
            "Publicación web de paquetes grandes mediante carga segura en múltiples partes."
        }),
        ("1.1.6", "Agosto 2026", new[]
        {
            "Estados del equipo configurables por cuenta, con nombre, color y orden personalizados.",
            "Asignación manual del estado desde el alta o edición de cada integrante.",
            "Nuevo filtro y columna de estado en la grilla de Equipo.",
            "Resumen de integrantes por estado en el panel general."
        }),
        ("1.1.5", "Agosto 2026", new[]
        {
            "Nuevo panel web para publicar versiones sin interrumpir el servicio.",
            "Despliegue blue/green con health check antes de cambiar el tráfico.",
            "Validación de integridad mediante SHA-256, autorización administrativa temporal y rollback automático.",
            "Generación estandarizada de paquetes .frostdeploy con cliente, API, instalador, migración y changelog obligatorio.",
            "Validaciones y calendarios completamente en español.",
            "Grilla de Equipo reorganizada para mostrar primero Alias, Nombre y Apellido.",
            "Seguimientos disponibles desde el alta de un integrante y guardados automáticamente junto con su perfil."
        }),
        ("1.1.4", "Agosto 2026", new[]
        {
            "Nuevo apartado Equipo con altas, modificaciones y bajas.",
            "Datos personales, contacto, dirección, alias, observaciones y seguimiento de integrantes.",
            "Grupos diferenciados para Clientes o Equipo y filtro de integrantes por grupo.",
            "Nueva página de descarga con reintento y guía para desbloquear descargas de Chrome y Microsoft SmartScreen.",
            "Modo claro y oscuro conservado entre la web principal y la página de descarga.",
            "Iconografía de Torrevo unificada en la aplicación, la web y la página de descarga."
        }),
        ("1.1.3", "Agosto 2026", new[]
        {
            "Campañas de WhatsApp más confiables y con mejor seguimiento.",
            "Grillas adaptables mejoradas.",
            "Planificación y visualización de entregas pendientes."
        }),
        ("1.1.2", "Agosto 2026", new[]
        {
            "Mejor contraste del modo oscuro.",
            "Fondos, tarjetas y controles más fáciles de distinguir."
        }),
        ("1.1.1", "Agosto 2026", new[]
        {
            "Nuevo historial de versiones y presentación de novedades después de actualizar.",
            "Validaciones completas y mejoras en clientes, grupos, fechas y acciones.",
            "Historial de mensajería más confiable y advertencias para envíos por WhatsApp.",
            "Mejoras de apariencia, filtros y accesibilidad en las pantallas principales."
        }),
        ("1.1.0", "Agosto 2026", new[]
        {
            "Activación del producto mediante clave y suscripción.",
            "Configuración de activación integrada sin bloquear Home.",
            "Actualización automática con información más clara ante mantenimiento."
        }),
        ("1.0.25", "Agosto 2026", new[]
        {
            "Filtros modernos para clientes, compras y pedidos.",
            "Mejoras visuales en grillas y modo oscuro."
        })
    };

    /// <summary>
    /// Closes the dialog instance that MudBlazor cascaded in, with no result value. It is reached
    /// only from the button's OnClick callback.
    /// </summary>
    private void Cerrar() => Dialog.Close();
}
