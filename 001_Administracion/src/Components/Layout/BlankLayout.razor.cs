/*
 * Code-behind for a layout component that holds one MudTheme, built once per layout instance, with
 * a dark palette setting primary, secondary, background, surface and text colors and a 12px
 * default corner radius.
 */
using Microsoft.AspNetCore.Components;
using MudBlazor;
using System.Net.Http;
using System.Text.Json;

namespace Administracion.Components.Layout
{
    public partial class BlankLayout : LayoutComponentBase
    {
        /// <summary>
        /// Only PaletteDark is assigned, so the light palette keeps MudBlazor's defaults.
        /// </summary>
        private readonly MudTheme Theme = new()
        {
            PaletteDark = new PaletteDark()
            {
                Primary = "#37d2dc",
                Secondary = "#45aeda",
                Background = "#0b2028",
                Surface = "#102b34",
                TextPrimary = "#eafcff",
                TextSecondary = "#89a2aa"
            },
            LayoutProperties = new LayoutProperties()
            {
                DefaultBorderRadius = "12px"
            }
        };
    }
}
