// Namespaces that the code names in using directives (Clientes/ABM.razor, Equipo/ABM.razor.cs) and
// that hold no type yet.
namespace Administracion.Helpers { }
namespace Administracion.Components.Shared { }
