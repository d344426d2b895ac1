/*
 * Validates password text and throws with a Spanish message at the first rule broken. Generador
 * also calls it on its own output.
 */
using System.Text.RegularExpressions;

namespace PELDARA.Seguridad
{
    public static class PasswordPolicy
    {
        public const int MinLength = 8;

        // Al menos:
        // - 1 letra
        // - 1 número
        // - 1 carácter especial permitido: $ ! - _
        private static readonly Regex RegexPolicy =
            new Regex(
                @"^(?=.*[a-zA-Z])(?=.*\d)(?=.*[$!\-_]).+$",
                RegexOptions.Compiled);

        /// <summary>
        /// Checks run in order: blank, then length, then content. "abc" fails on length; "abcdefgh"
        /// fails the regex for lacking a digit and a special character; "abc1234$" passes.
        /// </summary>
        public static void Validate(string password)
        {
            if (string.IsNullOrWhiteSpace(password))
                throw new Exception("La contraseña no puede estar vacía.");

            if (password.Length < MinLength)
                throw new Exception($"La contraseña debe tener al menos {MinLength} caracteres.");

            if (!RegexPolicy.IsMatch(password))
                throw new Exception("La contraseña debe contener letras, números y al menos uno de estos caracteres: $ ! - _");
        }
    }
}
