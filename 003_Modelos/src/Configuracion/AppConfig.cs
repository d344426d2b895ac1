namespace Modelos.Configuracion
{
    public class AppConfig
    {
        /// <summary>
        /// Versión de la aplicación.
        /// </summary>
        public static string Version { get; set; } = "1.1.29";
    }
}
