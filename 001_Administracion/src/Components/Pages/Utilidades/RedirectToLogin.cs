/*
 * Sends the user to /login as soon as it initializes, forcing a full page reload.
 */
using Microsoft.AspNetCore.Components;

namespace Administracion.Components.Pages.Utilidades
{
    public class RedirectToLogin : ComponentBase
    {
        [Inject]
        private NavigationManager Navigation { get; set; }

        protected override void OnInitialized()
        {
            Navigation.NavigateTo("/login", true);
        }
    }
}
