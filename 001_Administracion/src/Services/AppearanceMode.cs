/*
 * Three appearance modes, System, Light and Dark, with underlying values 0, 1 and 2.
 */
using Microsoft.Maui.Storage;
using Microsoft.Maui.Graphics;

namespace Administracion.Services
{
    public enum AppearanceMode
    {
        System,
        Light,
        Dark
    }
}
