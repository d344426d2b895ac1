/*
 * Defines the request bodies for login, password change and recovery, version checks and profile
 * data changes. CambiarClaveRequest, VersionRequest and CambioDatosRequest inherit AccessModel and
 * so carry its UserAcc string; LoginRequest and RecuperoClaveRequest do not.
 */
namespace Modelos
{
    public class AccessModel
    {
        public string? UserAcc { get; set; }
    }

    public class LoginRequest
    {
        public string? Usuario { get; set; }
        public string? Password { get; set; }
        /// <summary>
        /// Plataforma is "Windows" unless the caller sets another value.
        /// </summary>
        public string Plataforma { get; set; } = "Windows";
    }
    public class CambiarClaveRequest : AccessModel
    {
        public string? ClaveActual { get; set; }
        public string? NuevaClave { get; set; }
    }

    public class RecuperoClaveRequest
    {
        public string? Mail { get; set; }
    }
    public class VersionRequest : AccessModel { public string? Version { get; set; } }

    public class CambioDatosRequest : AccessModel
    {
        public string? Nombre { get; set; }
        public string? Mail { get; set; }
    }
}
