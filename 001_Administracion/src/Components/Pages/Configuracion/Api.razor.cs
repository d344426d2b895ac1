/*
 * Renders a settings card where the API base URL can be viewed and changed. On initialization the
 * URL is copied from the injected ApiConfigService into a local field. The text field edits only
 * that field. Pressing the save button writes the field back to the service and then forces a full
 * reload of the root page. The markup is built by hand with RenderTreeBuilder, and a scoped style
 * block is appended after the card.
 */
using Microsoft.AspNetCore.Components;
using Microsoft.AspNetCore.Components.Rendering;
using Microsoft.AspNetCore.Components.Web;
using MudBlazor;

namespace Administracion.Components.Pages.Configuracion;

public class Api : ComponentBase
{
    /// <summary>
    /// SVG path markup passed directly as MudBlazor icon values. MudIcon and the Adornment and
    /// StartIcon parameters accept raw path strings as well as the built-in icon constants.
    /// </summary>
    private const string ServerIcon = "<path d=\"M0 0h24v24H0z\" fill=\"none\"/><path d=\"M20 13H4c-.55 0-1 .45-1 1v6c0 .55.45 1 1 1h16c.55 0 1-.45 1-1v-6c0-.55-.45-1-1-1zM7 19c-1.1 0-2-.9-2-2s.9-2 2-2 2 .9 2 2-.9 2-2 2zM20 3H4c-.55 0-1 .45-1 1v6c0 .55.45 1 1 1h16c.55 0 1-.45 1-1V4c0-.55-.45-1-1-1zM7 9c-1.1 0-2-.9-2-2s.9-2 2-2 2 .9 2 2-.9 2-2 2z\"/>";
    private const string LinkIcon = "<path d=\"M0 0h24v24H0z\" fill=\"none\"/><path d=\"M3.9 12c0-1.71 1.39-3.1 3.1-3.1h4V7H7c-2.76 0-5 2.24-5 5s2.24 5 5 5h4v-1.9H7c-1.71 0-3.1-1.39-3.1-3.1zM8 13h8v-2H8v2zm9-6h-4v1.9h4c1.71 0 3.1 1.39 3.1 3.1s-1.39 3.1-3.1 3.1h-4V17h4c2.76 0 5-2.24 5-5s-2.24-5-5-5z\"/>";
    private const string SaveIcon = "<path d=\"M0 0h24v24H0z\" fill=\"none\"/><path d=\"M17 3H5c-1.11 0-2 .9-2 2v14c0 1.1.89 2 2 2h14c1.1 0 2-.9 2-2V7l-4-4zm-5 16c-1.66 0-3-1.34-3-3s1.34-3 3-3 3 1.34 3 3-1.34 3-3 3zm3-10H5V5h10v4z\"/>";

    [Inject]
    private Administracion.Services.ApiConfigService ApiConfig { get; set; } = null!;
    [Inject]
    private Microsoft.AspNetCore.Components.NavigationManager Navigation { get; set; } = null!;
    /// <summary>
    /// Working copy of the URL. Typing in the field changes only this value, so the service is not
    /// touched until Guardar runs.
    /// </summary>
    private string? apiUrl { get; set; }

    /// <summary>
    /// Reads the service once when the component starts. Values the service gets later are not
    /// shown unless the component is created again.
    /// </summary>
    protected override void OnInitialized()
    {
        apiUrl = ApiConfig.ApiBaseUrl;
    }
    
    /// <summary>
    /// Commits the edited value to the service as it stands, including a cleared field.
    /// </summary>
    private void Guardar()
    {
        ApiConfig.ApiBaseUrl = apiUrl;
        // forceLoad true makes the browser load "/" from the server instead of using in-app
        // routing. This throws away the current in-memory component state.
        Navigation.NavigateTo("/", true);
    }

    /// <summary>
    /// Sequence numbers must stay unique and constant across renders. Blazor diffs trees by these
    /// numbers, so reusing one or renumbering by hand breaks the update matching.
    /// </summary>
    protected override void BuildRenderTree(RenderTreeBuilder builder)
    {
        builder.OpenComponent<MudPaper>(0);
        builder.AddComponentParameter(1, "Class", "settings-card pa-5");
        builder.AddComponentParameter(2, "Elevation", 1);
        // ChildContent is given as nested RenderFragment lambdas. Each lambda gets its own
        // builder, so every Open call must be closed inside the same lambda.
        builder.AddAttribute(3, "ChildContent", (RenderFragment)(card =>
        {
            card.OpenElement(4, "div");
            card.AddAttribute(5, "class", "card-heading");
            card.OpenElement(6, "div");
            card.AddAttribute(7, "class", "setting-icon");
            card.OpenComponent<MudIcon>(8);
            card.AddComponentParameter(9, "Icon", ServerIcon);
            card.CloseComponent();
            card.CloseElement();
            card.OpenElement(10, "div");
            card.OpenComponent<MudText>(11);
            card.AddComponentParameter(12, "Typo", Typo.h6);
            card.AddAttribute(13, "ChildContent", (RenderFragment)(text => text.AddMarkupContent(14, "Conexión")));
            card.CloseComponent();
            card.OpenComponent<MudText>(15);
            card.AddComponentParameter(16, "Typo", Typo.button);
            card.AddComponentParameter(17, "Color", Color.Primary);
            card.AddAttribute(18, "ChildContent", (RenderFragment)(text => text.AddMarkupContent(19, "Servidor utilizado por la aplicación.")));
            card.CloseComponent();
            card.CloseElement();
            card.CloseElement();
            card.AddMarkupContent(20, "\r\n    ");

            card.OpenComponent<MudTextField<string>>(21);
            card.AddComponentParameter(22, "Label", "URL de la API");
            card.AddComponentParameter(23, "Clearable", true);
            // With Immediate set to true, ValueChanged fires on each keystroke rather than on
            // blur. apiUrl is therefore already current when the button is clicked.
            card.AddComponentParameter(24, "Immediate", true);
            card.AddComponentParameter(25, "Variant", Variant.Outlined);
            card.AddComponentParameter(26, "Class", "mt-4");
            card.AddComponentParameter(27, "Adornment", Adornment.Start);
            card.AddComponentParameter(28, "AdornmentIcon", LinkIcon);
            // Value and ValueChanged together form a manual two-way binding. Creating the callback
            // with "this" as receiver makes the component re-render after each change.
            card.AddComponentParameter(29, "Value", apiUrl);
            card.AddComponentParameter(30, "ValueChanged", EventCallback.Factory.Create<string>(this, value => apiUrl = value));
            card.CloseComponent();
            card.AddMarkupContent(31, "\r\n    ");

            card.OpenComponent<MudAlert>(32);
            card.AddComponentParameter(33, "Severity", Severity.Info);
            card.AddComponentParameter(34, "Variant", Variant.Outlined);
            card.AddComponentParameter(35, "Dense", true);
            card.AddComponentParameter(36, "Class", "mt-3");
            card.AddAttribute(37, "ChildContent", (RenderFragment)(alert => alert.AddMarkupContent(38, "En Debug se utiliza automáticamente la API de producción.")));
            card.CloseComponent();
            card.AddMarkupContent(39, "\n    ");

            card.OpenComponent<MudStack>(40);
            card.AddComponentParameter(41, "Row", true);
            card.AddComponentParameter(42, "Justify", Justify.FlexEnd);
            card.AddComponentParameter(43, "Class", "mt-4");
            card.AddAttribute(44, "ChildContent", (RenderFragment)(stack =>
            {
                stack.OpenComponent<MudButton>(45);
                stack.AddComponentParameter(46, "Color", Color.Primary);
                stack.AddComponentParameter(47, "Variant", Variant.Filled);
                stack.AddComponentParameter(48, "StartIcon", SaveIcon);
                // Binding to this component means a render is queued after the click. In practice
                // the forced navigation replaces the page right away.
                stack.AddComponentParameter(49, "OnClick", EventCallback.Factory.Create<MouseEventArgs>(this, Guardar));
                stack.AddAttribute(50, "ChildContent", (RenderFragment)(button => button.AddMarkupContent(51, "Guardar conexión")));
                stack.CloseComponent();
            }));
            card.CloseComponent();
        }));
        builder.CloseComponent();
        builder.AddMarkupContent(52, "\r\n\r\n");
        // Inline style block that defines the card, heading and icon classes used above. It is
        // emitted with every render of this component.
        builder.AddMarkupContent(53, "<style>\r\n    .settings-card { height:100%; border-top:4px solid var(--mud-palette-primary); }\r\n    .card-heading { display:flex; align-items:center; gap:14px; }\r\n    .setting-icon { width:44px; height:44px; display:grid; place-items:center; border-radius:12px; color:var(--mud-palette-primary); background:rgba(60,15,78,.1); }\r\n</style>");
    }
}
