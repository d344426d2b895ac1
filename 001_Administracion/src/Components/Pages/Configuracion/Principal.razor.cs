using Administracion.Services;
using Microsoft.AspNetCore.Components;
using Modelos.Dto;

namespace Administracion.Components.Pages.Configuracion;

/// <summary>
/// /Configuracion: la URL de la API (tarjeta Api), el estado de la licencia del usuario y la
/// apariencia. Es el destino de MainLayout cuando la licencia no está activa, y no pide sesión
/// para poder corregir la URL de la API antes de ingresar.
/// </summary>
public partial class Principal : ComponentBase
{
    [Inject] private LoginState LoginState { get; set; } = default!;
    [Inject] private AppearanceService Appearance { get; set; } = default!;

    private EstadoLicenciaDto? Licencia => LoginState.CurrentUser?.Licencia;
}
