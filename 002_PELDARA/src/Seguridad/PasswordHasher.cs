/*
 * Hashes and checks passwords with PBKDF2-SHA512. CrearHash returns a random salt, the derived
 * hash and the iteration count, and all three must be stored. Verificar needs those stored values
 * to derive the same bytes again. Any failure in either method is rethrown with a Spanish message
 * that keeps the original as the inner exception.
 */
using System.Security.Cryptography;
using System.Text;

namespace PELDARA.Seguridad
{
    public class PasswordHasher
    {
        /// <summary>
        /// Size of the random salt in bytes.
        /// </summary>
        private const int SaltSize = 32;   // 256 bits
        private const int HashSize = 64;   // 512 bits → más largo = más seguro
        private const int IteracionesActuales = 100000;

        /// <summary>
        /// Crea hash, salt e indica si el hash fue generado con iteraciones antiguas.
        /// </summary>
        public static void CrearHash(string password, out byte[] hash, out byte[] salt, out int iteraciones)
        {
            try
            {
                // The count is returned with the hash so that Verificar can still check hashes
                // stored under an older count after this constant changes.
                iteraciones = IteracionesActuales; // Siempre usar iteraciones actuales

                using (var rng = RandomNumberGenerator.Create())
                {
                    salt = new byte[SaltSize];
                    rng.GetBytes(salt);
                }

                using (var pbkdf2 = new Rfc2898DeriveBytes(
                    password,
                    salt,
                    iteraciones,
                    HashAlgorithmName.SHA512))
                {
                    // Derives 64 bytes of hash from the password, the salt and the iteration
                    // count.
                    hash = pbkdf2.GetBytes(HashSize);
                }
            }
            catch (Exception ex)
            {
                throw new Exception("Error al crear el hash de la contraseña.", ex);
            }
        }

        /// <summary>
        /// Verifica la contraseña contra hash guardado.
        /// </summary>
        public static bool Verificar(string password, byte[] hashGuardado, byte[] salt, int iteraciones)
        {
            try
            {
                using (var pbkdf2 = new Rfc2898DeriveBytes(
                    password,
                    salt,
                    iteraciones,
                    HashAlgorithmName.SHA512))
                {
                    // The length is taken from the stored hash, so hashes saved with another size
                    // are still compared byte for byte.
                    var hashCalculado = pbkdf2.GetBytes(hashGuardado.Length);
                    // The comparison time does not depend on where the first differing byte is.
                    return CryptographicOperations.FixedTimeEquals(hashCalculado, hashGuardado);
                }
            }
            catch (Exception ex)
            {
                throw new Exception("Error al verificar la contraseña.", ex);
            }
        }
    }
}
