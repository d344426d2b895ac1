/*
 * A sealed record bundling a name, an icon value and an asynchronous callback, set once through
 * the constructor or init accessors.
 */
using System;
using System.Threading.Tasks;

namespace Administracion.Components.Pages.Utilidades;

public sealed record MobileAction
{
    public MobileAction(string Nombre, string Icono, Func<Task> Ejecutar)
    {
        this.Nombre = Nombre;
        this.Icono = Icono;
        this.Ejecutar = Ejecutar;
    }

    public string Nombre { get; init; }
    public string Icono { get; init; }
    public Func<Task> Ejecutar { get; init; }

    /// <summary>
    /// Returns the three values in constructor order, so callers can write var (nombre, icono,
    /// ejecutar) = action.
    /// </summary>
    public void Deconstruct(out string Nombre, out string Icono, out Func<Task> Ejecutar)
    {
        Nombre = this.Nombre;
        Icono = this.Icono;
        Ejecutar = this.Ejecutar;
    }
}
