/*
 * Tests the security helpers: encryption round trip, password hashing and verification, the
 * password policy's messages, and the random password generator checked against that policy. The
 * last class changes PELDARA_CLAVE_AES for the process, so it sits in a collection with
 * parallelization disabled and restores the variable afterwards.
 */
using PELDARA.Seguridad;
using Xunit;

namespace Tests.PELDARA;

public class SeguridadTests
{
    [Fact]
    public void EncriptacionIdaYVuelta()
    {
        var cifrado = Encriptacion.Encrypt("8f1c2a7e-usuario ñandú");

        Assert.NotEqual("8f1c2a7e-usuario ñandú", cifrado);
        Assert.Equal("8f1c2a7e-usuario ñandú", Encriptacion.Decrypt(cifrado));
    }

    [Fact]
    public void HashVerificaSoloLaClaveCorrecta()
    {
        PasswordHasher.CrearHash("Clave-123", out var hash, out var salt, out var iteraciones);

        // The hash is expected to be 64 bytes, the salt 32 bytes and the iteration count 100000;
        // Verificar needs all three back.
        Assert.Equal((64, 32, 100000), (hash.Length, salt.Length, iteraciones));
        Assert.True(PasswordHasher.Verificar("Clave-123", hash, salt, iteraciones));
        Assert.False(PasswordHasher.Verificar("Clave-124", hash, salt, iteraciones));
    }

    /// <summary>
    /// The rows show the order of the checks: blank comes before length, and length before
    /// character classes. # doesn't count as a special character, and a key of exactly 8 characters
    /// ending in - passes.
    /// </summary>
    [Theory]
    [InlineData("   ", "La contraseña no puede estar vacía.")]
    [InlineData("ab1$", "La contraseña debe tener al menos 8 caracteres.")]
    [InlineData("abcdefgh$", "La contraseña debe contener letras, números y al menos uno de estos caracteres: $ ! - _")]
    [InlineData("12345678!", "La contraseña debe contener letras, números y al menos uno de estos caracteres: $ ! - _")]
    [InlineData("abcd1234#", "La contraseña debe contener letras, números y al menos uno de estos caracteres: $ ! - _")]
    [InlineData("Abcd1234_", null)]
    [InlineData("abcd123-", null)]
    public void PoliticaDeClaves(string clave, string? mensaje)
    {
        var error = Record.Exception(() => PasswordPolicy.Validate(clave));

        Assert.Equal(mensaje, error?.Message);
    }

    [Fact]
    public void GeneradorCumpleLaPolitica()
    {
        // 200 runs give the random generator many chances to produce a key that breaks the policy;
        // Validate throws and fails the test if one does.
        for (int i = 0; i < 200; i++)
        {
            var clave = Generador.GenerarClave8DigitosSegura();

            Assert.Equal(8, clave.Length);
            // Generated keys may only contain lowercase letters, digits and the four allowed
            // specials.
            Assert.All(clave, c => Assert.Contains(c, "abcdefghijklmnopqrstuvwxyz0123456789!$_-"));
            PasswordPolicy.Validate(clave);
        }
    }
}

/// <summary>Cambia variables de entorno del proceso, así que corre sola, después de las demás.</summary>
[CollectionDefinition("Entorno", DisableParallelization = true)]
public class EntornoColeccion { }

[Collection("Entorno")]
public class EncriptacionEntornoTests
{
    [Fact]
    public void LaClaveSaleDelEntorno()
    {
        // The original value is saved so the finally block can restore it for the other tests.
        var clave = Environment.GetEnvironmentVariable("PELDARA_CLAVE_AES");
        var cifrado = Encriptacion.Encrypt("8f1c2a7e");
        try
        {
            Environment.SetEnvironmentVariable("PELDARA_CLAVE_AES", "otra-clave-de-32-caracteres-ok!!");
            // Under a different key the same plaintext is expected to encrypt differently, which
            // shows the key is read at each call.
            Assert.NotEqual(cifrado, Encriptacion.Encrypt("8f1c2a7e"));

            // With the variable removed, decrypting is expected to throw
            // InvalidOperationException.
            Environment.SetEnvironmentVariable("PELDARA_CLAVE_AES", null);
            Assert.Equal("Falta la variable de entorno PELDARA_CLAVE_AES.",
                Assert.Throws<InvalidOperationException>(() => Encriptacion.Decrypt(cifrado)).Message);
        }
        finally
        {
            Environment.SetEnvironmentVariable("PELDARA_CLAVE_AES", clave);
        }
    }
}
