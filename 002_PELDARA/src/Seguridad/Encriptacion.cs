/*
 * Encrypts strings to Base64 text and decrypts them back with AES. Key and IV are read from the
 * environment on every access, so a changed value affects the next call. Encrypt writes UTF-8 text
 * through a CryptoStream into memory; Decrypt runs the same path in reverse. MailConfig uses
 * Decrypt for its stored SMTP credentials.
 */
using System;
using System.IO;
using System.Security.Cryptography;
using System.Text;

namespace PELDARA.Seguridad
{
    /// <summary>
    /// AES-256-CBC with a fixed key and IV, so equal plaintexts always give equal ciphertexts.
    /// Both come from the environment (PELDARA_CLAVE_AES, PELDARA_IV_AES), not from the code; a
    /// missing one makes Encrypt and Decrypt throw.
    /// </summary>
    public class Encriptacion
    {
        private static string Key =>
            Configuracion("PELDARA_CLAVE_AES"); // 32 caracteres → 256 bits

        private static string IV =>
            Configuracion("PELDARA_IV_AES"); // 16 caracteres → 128 bits

        private static string Configuracion(string variable) =>
            Environment.GetEnvironmentVariable(variable)
            ?? throw new InvalidOperationException($"Falta la variable de entorno {variable}.");
        
        public static string Encrypt(string plainText)
        {
            using var aes = Aes.Create();

            // UTF-8 bytes are used directly as the key, so it must encode to exactly 32 bytes. Any
            // other length makes the Key setter throw.
            aes.Key = Encoding.UTF8.GetBytes(Key);
            // The IV must encode to exactly 16 bytes.
            aes.IV = Encoding.UTF8.GetBytes(IV);
            aes.Mode = CipherMode.CBC;
            aes.Padding = PaddingMode.PKCS7;

            using var ms = new MemoryStream();
            using var cs = new CryptoStream(
                ms,
                aes.CreateEncryptor(),
                CryptoStreamMode.Write);

            // Disposing the writer also closes the CryptoStream, which writes the final padded
            // block. Reading ms before this point would miss that block.
            using (var sw = new StreamWriter(cs))
            {
                sw.Write(plainText);
            }

            // MemoryStream.ToArray still works after the stream is closed.
            return Convert.ToBase64String(ms.ToArray());
        }

        public static string Decrypt(string encryptedText)
        {
            using var aes = Aes.Create();

            aes.Key = Encoding.UTF8.GetBytes(Key);
            aes.IV = Encoding.UTF8.GetBytes(IV);
            aes.Mode = CipherMode.CBC;
            aes.Padding = PaddingMode.PKCS7;

            // Input that is not valid Base64 throws FormatException here. A wrong key or altered
            // ciphertext usually fails later, at the padding check while reading.
            var buffer = Convert.FromBase64String(encryptedText);

            using var ms = new MemoryStream(buffer);
            using var cs = new CryptoStream(
                ms,
                aes.CreateDecryptor(),
                CryptoStreamMode.Read);
            using var sr = new StreamReader(cs);

            return sr.ReadToEnd();
        }

    }
}
