/*
 * Runs server-free unit tests on the shared model library. They cover how phone numbers are
 * normalized and checked for WhatsApp, email checks, a JSON round trip of the generic result
 * wrapper, campaign progress derived from counts, and copying a pending client into a client DTO.
 * Each test builds its input in place and checks the result directly.
 */
using System.Text.Json;
using Modelos.Dto;
using Modelos.Utilidades;
using Xunit;

namespace Tests.Modelos;

public class ContactoValidatorTests
{
    /// <summary>
    /// The normalized number is checked even for invalid rows. "1234" still becomes 549 followed by
    /// 1234, so the country code and the mobile 9 are added before length is judged. In the first
    /// row, spaces and the dash go, the leading 0 and the 15 after area 11 are dropped, and 54 and
    /// 9 are prefixed, which gives 5491112345678.
    /// </summary>
    [Theory]
    [InlineData("+54", "011 15 1234-5678", "5491112345678", true)]   // 0 de larga distancia y 15 del celular
    [InlineData("+54", "+54 9 11 1234-5678", "5491112345678", true)] // código de país tipeado, ya con el 9
    [InlineData("+54", "351 155 123456", "5493515123456", true)]     // 15 después de un área de 3 dígitos
    [InlineData("+598", "099 123 456", "59899123456", true)]         // Uruguay: sin 9, solo se quita el 0
    [InlineData("+54", "1234", "5491234", false)]                    // largo inválido
    [InlineData("+598", "099 123", "59899123", false)]
    [InlineData("+1", "555 123 4567", "15551234567", false)]         // solo Argentina y Uruguay valen
    public void NormalizaYValidaWhatsApp(string pais, string telefono, string esperado, bool valido)
    {
        var cliente = new ClienteDto { CodigoPais = pais, Telefono = telefono };

        Assert.Equal(esperado, ContactoValidator.NormalizarWhatsApp(cliente));
        Assert.Equal(valido, ContactoValidator.WhatsAppValido(cliente));
    }

    [Fact]
    public void ValidaEmail()
    {
        Assert.True(ContactoValidator.EmailValido("cliente@peldara.com.ar"));
        Assert.False(ContactoValidator.EmailValido("cliente.peldara.com.ar"));
        // Empty and null input must give false rather than throw.
        Assert.False(ContactoValidator.EmailValido(""));
        Assert.False(ContactoValidator.EmailValido(null));
    }
}

public class DtoTests
{
    [Fact]
    public void ResultadoGenericoViajaPorJson()
    {
        // The Web defaults use camelCase property names and read names without regard to case, the
        // same settings HTTP JSON clients use, so this round trip mirrors API traffic.
        var opciones = new JsonSerializerOptions(JsonSerializerDefaults.Web);
        // CodeReturn gets a value that doesn't fit Correcto = true, so the check proves the field
        // really travels and is not just left at its default.
        var original = new ResultadoDto<List<ProductoDto>>
        {
            Correcto = true,
            Mensaje = "ok",
            CodeReturn = CodeReturn.VALIDATION_ERROR,
            Objeto = [new ProductoDto { Id = 3, NombreProducto = "Torta", IdTipoProducto = 2, Cantidad = 4 }]
        };

        var json = JsonSerializer.Serialize(original, opciones);
        var leido = JsonSerializer.Deserialize<ResultadoDto<List<ProductoDto>>>(json, opciones)!;

        Assert.True(leido.Correcto);
        Assert.Equal("ok", leido.Mensaje);
        Assert.Equal(CodeReturn.VALIDATION_ERROR, leido.CodeReturn);
        var producto = Assert.Single(leido.Objeto!);
        Assert.Equal((3, "Torta", 2, 4), (producto.Id, producto.NombreProducto, producto.IdTipoProducto, producto.Cantidad));
    }

    /// <summary>
    /// The rows trace the expected rule. With 20 recipients, 7 attempted gives 7 × 100 / 20 = 35
    /// percent and "En curso". Zero recipients must report 0 and "Pendiente" rather than fail, and
    /// more attempts than recipients is capped at 100 and "Enviada".
    /// </summary>
    [Theory]
    [InlineData(0, 0, "Pendiente", 0)]
    [InlineData(20, 0, "Pendiente", 0)]
    [InlineData(20, 7, "En curso", 35)]
    [InlineData(20, 20, "Enviada", 100)]
    [InlineData(20, 25, "Enviada", 100)]
    public void CampanaCalculaEstadoYPorcentaje(int destinatarios, int intentados, string estado, int porcentaje)
    {
        var campana = new CampanaMensajeDto { CantidadDestinatarios = destinatarios, CantidadIntentados = intentados };

        Assert.Equal(estado, campana.Estado);
        Assert.Equal(porcentaje, campana.PorcentajeCompletado);
    }

    [Fact]
    public void ClienteDesdePendienteCopiaSusDatos()
    {
        // Every copied field gets a distinct value, so a field assigned to the wrong property
        // would show up in the tuple comparison below.
        var pendiente = new ClientePendienteDto
        {
            Id = 9, Nombres = "Ana", Apellidos = "Paz", Email = "ana@x.com", Telefono = "1155556666",
            Localidad = "Tigre", Direccion = "Sarmiento 1", Observaciones = "llamar", Alias = "Anita",
            FechaNacimiento = new DateTime(1990, 5, 1), FechaUltimaCompra = new DateTime(2026, 3, 2),
            ComprasPendientes = [new CompraPendienteDto()]
        };

        var c = ClienteDto.FromPendiente(pendiente);

        Assert.Equal((9, "Ana", "Paz", "ana@x.com", "1155556666", "Tigre", "Sarmiento 1", "llamar", "Anita"),
            (c.Id, c.Nombres, c.Apellidos, c.Email, c.Telefono, c.Localidad, c.Direccion, c.Observaciones, c.Alias));
        Assert.Equal(new DateTime(1990, 5, 1), c.FechaNacimiento);
        Assert.Equal(new DateTime(2026, 3, 2), c.FechaUltimaCompra);
        // The pending record sets no country code, so the copy is expected to default to +54 and
        // to start with an empty group list.
        Assert.Equal("+54", c.CodigoPais);
        Assert.Empty(c.IdsGrupo);
    }
}
