/*
 * Carries an error as a code and a message, both optional strings.
 */
namespace Modelos.Utilidades
{
    public class ApiError
    {
        public string? Code { get; set; }
        public string? Message { get; set; }
    }
}
