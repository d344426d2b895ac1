/*
 * Holds response bodies for login, version checks and calls that return an id. LoginResponse
 * carries both a Guid UserAcc and a string UserAccSt, while AccessModel.UserAcc in requests is a
 * string.
 */
namespace Modelos
{
    public class LoginResponse
    {
        public int Id { get; set; }
        public string? Nombre { get; set; }
        public string? NombreCompleto { get; set; }
        public string? Mail { get; set; }
        public string Rol { get; set; } = "Usuario";
        public string? UserAccSt { get; set; }
        public bool DebeCambiarPass { get; set; }
        public bool MailVerificado { get; set; }
        /// <summary>
        /// Starts as a new EstadoLicenciaDto: "Sin activar", inactive, with a limit of one device.
        /// </summary>
        public Modelos.Dto.EstadoLicenciaDto Licencia { get; set; } = new();
        public Guid UserAcc { get; set; }
    }
 
    public class VersionResponse
    {
        public string? Version { get; set; }
        public string? UrlDescarga { get; set; }
    }
    public class IdResponse
    {
        public int Id { get; set; }
    }
    public class IdResponseLong
    {
        public long Id { get; set; }
    }
}
