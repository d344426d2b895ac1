using Administracion.Components.Layout;
using Microsoft.AspNetCore.Components;

namespace Administracion.Components.Pages.Inicio;

/// <summary>
/// La entrada de Login en / dentro de MainLayout, con su barra y su menú: el diálogo Login se abre
/// en el proveedor de MainLayout. Al vencer la sesión en escritorio MainLayout vuelve aquí sin
/// desarmarse; su propio diálogo lo cierra el proveedor al navegar y queda solo el de esta página.
/// </summary>
[Route("/")]
[Layout(typeof(MainLayout))]
public class Entrada : Login
{
}
