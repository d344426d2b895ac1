/*
 * Builds random 8-character temporary passwords. It uses the cryptographic random generator for
 * both picking characters and shuffling them. The result is checked against PasswordPolicy before
 * it is returned.
 */
using System;
using System.Collections.Generic;
using System.Runtime.InteropServices;
using System.Security.Cryptography;

namespace PELDARA.Seguridad
{
    public class Generador
    {
        private const string Minusculas = "abcdefghijklmnopqrstuvwxyz";
        private const string Numeros = "0123456789";
        private const string Especiales = "!$_-";

        public static string GenerarClave8DigitosSegura()
        {
            // 1️⃣ Asegurar mínimos
            var caracteres = new List<char>(3);
            // SetCount gives the list three real slots so the span below can write into them
            // before any Add.
            CollectionsMarshal.SetCount(caracteres, 3);

            var span = CollectionsMarshal.AsSpan(caracteres);

            int i = 0;
            span[i++] = GetRandomChar(Minusculas);
            span[i++] = GetRandomChar(Numeros);
            span[i++] = GetRandomChar(Especiales);

            // Pool of 26 + 10 + 4 = 40 characters for the remaining five positions.
            var pool = Minusculas + Numeros + Especiales;

            // 2️⃣ Completar hasta 8
            while (caracteres.Count < 8)
            {
                caracteres.Add(GetRandomChar(pool));
            }

            // 3️⃣ Mezclar con Fisher-Yates criptográfico
            Shuffle(caracteres);

            var resultado = new string(CollectionsMarshal.AsSpan(caracteres));

            // The result is 8 characters and contains one lowercase letter, one digit and one of
            // "!$_-", all of which the policy regex accepts, so generated passwords pass this
            // check.
            PasswordPolicy.Validate(resultado);

            return resultado;
        }

        private static char GetRandomChar(string source)
        {
            int index = RandomNumberGenerator.GetInt32(source.Length);
            return source[index];
        }

        private static void Shuffle(List<char> list)
        {
            for (int i = list.Count - 1; i > 0; i--)
            {
                // j is drawn from 0..i inclusive, which keeps every permutation equally likely.
                int j = RandomNumberGenerator.GetInt32(i + 1);
                (list[i], list[j]) = (list[j], list[i]);
            }
        }
    }
}
