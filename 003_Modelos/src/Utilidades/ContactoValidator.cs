/*
 * Builds and checks client contact data. It turns the country code and phone into a digits-only
 * WhatsApp number, tests that number's length for each country, and parses emails through
 * MailAddress.
 */
using System.Net.Mail;
using Modelos.Dto;

namespace Modelos.Utilidades
{
    public static class ContactoValidator
    {
        /// <summary>
        /// Mantiene exacta la nomenclatura de WhatsApp:
        /// Argentina inserta el 9 posterior al código de país;
        /// Uruguay no lo necesita.
        /// </summary>
        public static string NormalizarWhatsApp(ClienteDto cliente)
        {
            string pais = new((cliente.CodigoPais ?? "+54").Where(char.IsDigit).ToArray());
            string numero = new((cliente.Telefono ?? "").Where(char.IsDigit).ToArray());

            if (numero.StartsWith(pais)) numero = numero[pais.Length..];
            if (numero.StartsWith('0')) numero = numero[1..];

            // Example: code "+54" and phone "011 15 1234-5678" give the digits "0111512345678".
            // Dropping the leading 0 gives "111512345678". The "15" found at index 2 is removed,
            // leaving "1112345678". Prepending 9 gives "91112345678", and the method returns
            // "5491112345678".
            if (pais == "54" && !numero.StartsWith('9'))
            {
                int indice15 = numero.IndexOf("15", StringComparison.Ordinal);
                // The "15" is removed only when it follows a two- to four-digit area code; found
                // at index 0 or 1, it is kept.
                if (indice15 is > 1 and <= 4) numero = numero.Remove(indice15, 2);
                numero = "9" + numero;
            }

            return pais + numero;
        }

        public static bool WhatsAppValido(ClienteDto cliente)
        {
            string pais = new((cliente.CodigoPais ?? "+54").Where(char.IsDigit).ToArray());
            string numero = NormalizarWhatsApp(cliente);

            // 13 digits for Argentina is 54, 9 and a ten-digit number; 11 digits for Uruguay is
            // 598 and eight digits. Any other country code returns false.
            return (pais == "54" && numero.Length == 13)
                || (pais == "598" && numero.Length == 11);
        }

        public static bool EmailValido(string? email)
        {
            return MailAddress.TryCreate(email, out _);
        }
    }
}
