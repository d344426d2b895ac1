// Stand-in de la API HTTP de la app (Frostcore), cuyo servidor no está en este repositorio.
// Sirve exactamente los endpoints que llaman Services/ApiService.cs y Services/AndroidUpdateService.cs,
// con los datos en memoria y por usuario. Los usuarios salen de usuarios.json (claves hasheadas al
// cargar con PasswordHasher de PELDARA); el estado del sistema de estado.json; la versión de Android
// de release.json. También hace de servidor de licencias: Licencia.Activa es siempre false.
using System.Collections.Concurrent;
using System.IO.Compression;
using System.Text.Json;
using Microsoft.AspNetCore.Mvc;
using Modelos;
using Modelos.Dto;
using Modelos.Utilidades;
using PELDARA.Seguridad;
using PELDARA.Utilidades;

// Serves the app's HTTP endpoints from memory: at start it reads users from usuarios.json, hashing
// each password, plus the system state and the Android release. A login matches the name or mail
// ignoring case, keeps a new session Guid for that user and returns it encrypted as UserAccSt.
// Each endpoint that needs a session goes through Con, which parses the UserAcc text as a Guid,
// answers 401 with ApiError for an unknown session, and otherwise runs the action while holding a
// lock on that user's Datos, so that user's requests change the lists one at a time. Business
// failures still return HTTP 200, built by Falla with Correcto false and a CodeReturn. Datos keeps
// one counter per user for the ids of all its lists, and its Grabar adds a row with a new id when
// the row's Id is 0 or replaces the row with the same id. The updater routes return release.json,
// and its url serves a small zip holding the version.
var json = new JsonSerializerOptions(JsonSerializerDefaults.Web);
string Archivo(string nombre) => Path.Combine(AppContext.BaseDirectory, nombre);
var usuarios = JsonSerializer.Deserialize<List<Usuario>>(File.ReadAllText(Archivo("usuarios.json")), json)!;
foreach (var u in usuarios) u.FijarClave(u.Password!);
var estado = JsonSerializer.Deserialize<EstadoSistemaDto>(File.ReadAllText(Archivo("estado.json")), json)!;
var release = JsonSerializer.Deserialize<JsonElement>(File.ReadAllText(Archivo("release.json")));
var sesiones = new ConcurrentDictionary<Guid, Usuario>();

// Servidor SMTP (smtp4dev en run.sh); MailConfig espera usuario y clave encriptados.
var smtpPuerto = int.TryParse(Environment.GetEnvironmentVariable("SMTP_PUERTO"), out var p) ? p : 2525;
void EnviarMail(string nombre, string mail, string asunto, string cuerpo) => Mail.EnviarTexto(
    new MailConfig("127.0.0.1", Encriptacion.Encrypt("frostcore@frostcore.test"), Encriptacion.Encrypt("frostcore"), "Frostcore", smtpPuerto),
    new MailDestino(nombre, mail), new MailDatos { Asunto = asunto, Cuerpo = cuerpo, Tipo = TipoMail.TEXTO });

var app = WebApplication.CreateBuilder(args).Build();

IResult Ok<T>(T objeto, string? mensaje = null) => Results.Ok(new ResultadoDto<T> { Correcto = true, Objeto = objeto, Mensaje = mensaje });
IResult Falla(string mensaje, CodeReturn codigo = CodeReturn.VALIDATION_ERROR)
    => Results.Ok(new ResultadoDto { Correcto = false, Mensaje = mensaje, Error = mensaje, CodeReturn = codigo });
// Toda llamada con sesión pasa por aquí: sesión desconocida → 401 con ApiError.
IResult Con(string? userAcc, Func<Usuario, Datos, IResult> accion)
{
    if (!Guid.TryParse(userAcc, out var id) || !sesiones.TryGetValue(id, out var u))
        return Results.Json(new ApiError { Code = "SESION_INVALIDA", Message = "La sesión expiró o no es válida. Ingresá nuevamente." }, json, statusCode: 401);
    lock (u.Datos) return accion(u, u.Datos);
}

// ── Usuarios ─────────────────────────────────────────────────────────
app.MapPost("api/usuarios/login", (LoginRequest r) =>
{
    var u = usuarios.FirstOrDefault(x => string.Equals(x.Nombre, r.Usuario, StringComparison.OrdinalIgnoreCase)
                                      || string.Equals(x.Mail, r.Usuario, StringComparison.OrdinalIgnoreCase));
    if (u is null || string.IsNullOrEmpty(r.Password) || !u.Verificar(r.Password))
        return Falla("Usuario o contraseña incorrectos.", CodeReturn.INVALID_CREDENTIALS);
    var sesion = Guid.NewGuid();
    sesiones[sesion] = u;
    return Ok(new LoginResponse
    {
        Id = u.Id, Nombre = u.Nombre, NombreCompleto = u.NombreCompleto, Mail = u.Mail, Rol = u.Rol,
        MailVerificado = u.MailVerificado, DebeCambiarPass = u.DebeCambiarPass,
        UserAccSt = Encriptacion.Encrypt(sesion.ToString()),
        Licencia = new EstadoLicenciaDto { Activa = false }
    });
});

app.MapPost("api/usuarios/cambiar-clave", (CambiarClaveRequest r) => Con(r.UserAcc, (u, _) =>
{
    if (string.IsNullOrEmpty(r.ClaveActual) || !u.Verificar(r.ClaveActual))
        return Falla("La contraseña actual no es correcta.");
    try { PasswordPolicy.Validate(r.NuevaClave!); }
    catch (Exception ex) { return Falla(ex.Message); }
    u.FijarClave(r.NuevaClave!);
    u.DebeCambiarPass = false;
    return Ok<object?>(null, "La contraseña se cambió correctamente.");
}));

app.MapPost("api/usuarios/recuperar-clave", (RecuperoClaveRequest r) =>
{
    var u = usuarios.FirstOrDefault(x => string.Equals(x.Mail, r.Mail?.Trim(), StringComparison.OrdinalIgnoreCase));
    if (u is null) return Falla("No hay ningún usuario con ese mail.");
    var clave = Generador.GenerarClave8DigitosSegura();
    try
    {
        EnviarMail(u.NombreCompleto, u.Mail, "Recupero de clave",
            $"Hola {u.NombreCompleto}:\n\nTu nueva clave es: {clave}\nAl ingresar vas a tener que cambiarla.");
    }
    catch (Exception ex) { return Falla(ex.Message, CodeReturn.INTERNAL_ERROR); }
    lock (u.Datos) { u.FijarClave(clave); u.DebeCambiarPass = true; }
    return Ok<object?>(null, "Te enviamos una clave nueva por mail.");
});

app.MapPost("api/usuarios/cambiar-datos", (CambioDatosRequest r) => Con(r.UserAcc, (u, _) =>
{
    var mail = r.Mail?.Trim();
    var mailNuevo = !string.IsNullOrEmpty(mail) && !string.Equals(mail, u.Mail, StringComparison.OrdinalIgnoreCase);
    if (mailNuevo && !ContactoValidator.EmailValido(mail)) return Falla("El mail no es válido.");
    if (mailNuevo)
    {
        try
        {
            EnviarMail(u.NombreCompleto, mail!, "Confirmá tu correo",
                $"Hola {u.NombreCompleto}:\n\nTu cuenta de Frostcore ahora usa este correo ({mail}).");
        }
        catch (Exception ex) { return Falla(ex.Message, CodeReturn.INTERNAL_ERROR); }
        u.Mail = mail!;
        u.MailVerificado = false;
    }
    if (!string.IsNullOrWhiteSpace(r.Nombre)) u.Nombre = r.Nombre.Trim();
    return Ok<object?>(null, "Datos actualizados.");
}));

// ── Sistema y tablero ────────────────────────────────────────────────
app.MapGet("api/sistema/estado", () => Ok(new EstadoSistemaDto
{
    ApiDisponible = true, BaseDisponible = true, Version = estado.Version, Mensajes = estado.Mensajes
}));

app.MapPost("api/dashboard", (UserContextRequest r) => Con(r.UserAcc, (u, d) =>
{
    var hoy = DateTime.Today;
    var inicioMes = new DateTime(hoy.Year, hoy.Month, 1);
    var abiertas = d.Compras.Where(c => !c.Entregado).ToList();
    return Ok(new DashboardResumenDto
    {
        VentasMes = d.Compras.Where(c => c.Fecha >= inicioMes && c.Fecha < inicioMes.AddMonths(1)).Sum(c => c.Monto),
        PendienteCobro = d.Compras.Where(c => !c.Pagado).Sum(c => c.Monto - (c.Seña ?? 0)),
        PedidosPendientes = abiertas.Count,
        Clientes = d.Clientes.Count,
        EntregasVencidas = abiertas.Count(c => c.FechaEntrega?.Date < hoy),
        EntregasProximas = abiertas.Count(c => c.FechaEntrega?.Date >= hoy && c.FechaEntrega?.Date <= hoy.AddDays(7)),
        ClientesInactivos = d.Clientes.Count(c => !d.Compras.Any(x => x.IdCliente == c.Id && x.Fecha >= hoy.AddDays(-90))),
        AccionesPendientes = d.SegClientes.Count(s => !s.Completado && s.ProximaAccion != null)
                           + d.SegEquipo.Count(s => !s.Completado && s.ProximaAccion != null),
        EquipoPorEstado = d.EstadosConCantidad()
    });
}));

// ── Clientes, compras y seguimientos de clientes ────────────────────
app.MapPost("api/clientes/listar", (UserContextRequest r) => Con(r.UserAcc, (u, d) =>
{
    foreach (var c in d.Clientes)
    {
        var compras = d.Compras.Where(x => x.IdCliente == c.Id).ToList();
        c.CantidadCompras = compras.Count.ToString();
        c.FechaUltimaCompra = compras.Max(x => x.Fecha);
        c.ComprasNoEntregadas = compras.Count(x => !x.Entregado);
    }
    return Ok(d.Clientes);
}));

app.MapPost("api/clientes/pendientes", (UserContextRequest r) => Con(r.UserAcc, (u, d) => Ok(d.Clientes
    .Select(c => new ClientePendienteDto
    {
        Id = c.Id, Nombres = c.Nombres, Apellidos = c.Apellidos, Email = c.Email, Telefono = c.Telefono,
        Localidad = c.Localidad, Direccion = c.Direccion, Observaciones = c.Observaciones, Alias = c.Alias,
        FechaNacimiento = c.FechaNacimiento,
        FechaUltimaCompra = d.Compras.Where(x => x.IdCliente == c.Id).Max(x => x.Fecha),
        ComprasPendientes = d.Compras.Where(x => x.IdCliente == c.Id && (!x.Entregado || !x.Pagado))
            .Select(x => new CompraPendienteDto
            {
                Id = x.Id, Fecha = x.Fecha, Monto = x.Monto, Seña = x.Seña, TipoPago = x.TipoPago.ToString(),
                FechaEntrega = x.FechaEntrega, Productos = x.Productos
            }).ToList()
    })
    .Where(c => c.ComprasPendientes.Count > 0).ToList())));

app.MapPost("api/clientes/grabar", ([FromHeader(Name = "UserAcc")] string? userAcc, ClienteDto c) => Con(userAcc, (u, d) =>
    d.Grabar(d.Clientes, c, x => x.Id, (x, id) => x.Id = id) is int id ? Ok(new IdResponse { Id = id }) : Falla("El cliente no existe.")));

app.MapPost("api/compras/listar", (IdRequest r) => Con(r.UserAcc, (u, d) =>
    Ok(d.Compras.Where(c => c.IdCliente == r.Id).OrderByDescending(c => c.Fecha).ToList())));

app.MapPost("api/compras/grabar", (CompraRequest r) => Con(r.UserAcc, (u, d) =>
{
    if (!d.Clientes.Any(c => c.Id == r.IdCliente)) return Falla("El cliente no existe.");
    var compra = new CompraDto
    {
        Id = r.Id, IdCliente = r.IdCliente, Fecha = r.Fecha, TipoPago = r.TipoPago, Seña = r.Senia, Monto = r.Monto,
        FechaEntrega = r.FechaEntrega, Entregado = r.Entregado, Pagado = r.Pagado,
        Observaciones = r.Observaciones ?? string.Empty, Productos = r.Productos
    };
    if (compra.Id == 0) { compra.Id = d.Nuevo(); d.Compras.Add(compra); }
    else
    {
        var i = d.Compras.FindIndex(c => c.Id == compra.Id);
        if (i < 0) return Falla("La compra no existe.");
        d.Compras[i] = compra;
    }
    return Ok(new IdResponseLong { Id = compra.Id });
}));

app.MapPost("api/clientes/seguimientos/listar", (IdRequest r) => Con(r.UserAcc, (u, d) =>
    Ok(d.SegClientes.Where(s => s.IdCliente == r.Id).OrderByDescending(s => s.Fecha).ToList())));

app.MapPost("api/clientes/seguimientos/agregar", (SeguimientoClienteRequest r) => Con(r.UserAcc, (u, d) =>
{
    if (!d.Clientes.Any(c => c.Id == r.IdCliente)) return Falla("El cliente no existe.");
    var s = new SeguimientoClienteDto
    {
        Id = d.Nuevo(), IdCliente = r.IdCliente, Fecha = DateTime.Now, Tipo = r.Tipo, Nota = r.Nota,
        ProximaAccion = r.ProximaAccion, Etiquetas = r.Etiquetas
    };
    d.SegClientes.Add(s);
    return Ok(new IdResponse { Id = s.Id });
}));

app.MapPost("api/clientes/seguimientos/completar", (IdRequest r) => Con(r.UserAcc, (u, d) =>
    d.SegClientes.FirstOrDefault(s => s.Id == r.Id) is { } s ? Ok<object?>(s.Completado = true) : Falla("El seguimiento no existe.")));

app.MapPost("api/clientes/seguimientos/eliminar", (IdRequest r) => Con(r.UserAcc, (u, d) =>
    d.SegClientes.RemoveAll(s => s.Id == r.Id) > 0 ? Ok<object?>(null) : Falla("El seguimiento no existe.")));

// ── Equipo, estados y seguimientos del equipo ────────────────────────
app.MapPost("api/equipo/listar", (UserContextRequest r) => Con(r.UserAcc, (u, d) =>
{
    foreach (var m in d.Equipo)
    {
        var e = d.Estados.FirstOrDefault(x => x.Id == m.IdEstado);
        m.Estado = e?.Nombre ?? string.Empty;
        m.EstadoColor = e?.Color ?? string.Empty;
    }
    return Ok(d.Equipo);
}));

app.MapPost("api/equipo/grabar", ([FromHeader(Name = "UserAcc")] string? userAcc, EquipoDto m) => Con(userAcc, (u, d) =>
{
    var iniciales = m.SeguimientosIniciales;
    m.SeguimientosIniciales = [];
    if (d.Grabar(d.Equipo, m, x => x.Id, (x, id) => x.Id = id) is not int id) return Falla("El miembro del equipo no existe.");
    foreach (var s in iniciales)
        d.SegEquipo.Add(new SeguimientoEquipoDto
        {
            Id = d.Nuevo(), IdEquipo = id, Fecha = DateTime.Now, Tipo = s.Tipo, Nota = s.Nota,
            ProximaAccion = s.ProximaAccion, Etiquetas = s.Etiquetas
        });
    return Ok(new IdResponse { Id = id });
}));

app.MapPost("api/equipo/seguimientos/listar", (IdRequest r) => Con(r.UserAcc, (u, d) =>
    Ok(d.SegEquipo.Where(s => s.IdEquipo == r.Id).OrderByDescending(s => s.Fecha).ToList())));

app.MapPost("api/equipo/seguimientos/agregar", (SeguimientoEquipoRequest r) => Con(r.UserAcc, (u, d) =>
{
    if (!d.Equipo.Any(m => m.Id == r.IdEquipo)) return Falla("El miembro del equipo no existe.");
    var s = new SeguimientoEquipoDto
    {
        Id = d.Nuevo(), IdEquipo = r.IdEquipo, Fecha = DateTime.Now, Tipo = r.Tipo, Nota = r.Nota,
        ProximaAccion = r.ProximaAccion, Etiquetas = r.Etiquetas
    };
    d.SegEquipo.Add(s);
    return Ok(new IdResponse { Id = s.Id });
}));

app.MapPost("api/equipo/seguimientos/completar", (IdRequest r) => Con(r.UserAcc, (u, d) =>
    d.SegEquipo.FirstOrDefault(s => s.Id == r.Id) is { } s ? Ok<object?>(s.Completado = true) : Falla("El seguimiento no existe.")));

app.MapPost("api/equipo/seguimientos/eliminar", (IdRequest r) => Con(r.UserAcc, (u, d) =>
    d.SegEquipo.RemoveAll(s => s.Id == r.Id) > 0 ? Ok<object?>(null) : Falla("El seguimiento no existe.")));

app.MapPost("api/equipo/estados/listar", (UserContextRequest r) => Con(r.UserAcc, (u, d) => Ok(d.EstadosConCantidad())));

app.MapPost("api/equipo/estados/grabar", ([FromHeader(Name = "UserAcc")] string? userAcc, EstadoEquipoDto e) => Con(userAcc, (u, d) =>
    d.Grabar(d.Estados, e, x => x.Id, (x, id) => x.Id = id) is int id ? Ok(new IdResponse { Id = id }) : Falla("El estado no existe.")));

app.MapPost("api/equipo/estados/eliminar", (IdRequest r) => Con(r.UserAcc, (u, d) =>
{
    if (d.Estados.RemoveAll(e => e.Id == r.Id) == 0) return Falla("El estado no existe.");
    foreach (var m in d.Equipo.Where(m => m.IdEstado == r.Id)) m.IdEstado = null;
    return Ok<object?>(null);
}));

// ── Grupos ───────────────────────────────────────────────────────────
app.MapPost("api/grupos/listar", (UserContextRequest r) => Con(r.UserAcc, (u, d) => Ok(d.Grupos.OrderBy(g => g.Tipo).ThenBy(g => g.Nombre).ToList())));

app.MapPost("api/grupos/grabar", ([FromHeader(Name = "UserAcc")] string? userAcc, GrupoDto g) => Con(userAcc, (u, d) =>
    d.Grabar(d.Grupos, g, x => x.Id, (x, id) => x.Id = id) is int id ? Ok(new IdResponse { Id = id }) : Falla("El grupo no existe.")));

app.MapPost("api/grupos/eliminar", (IdRequest r) => Con(r.UserAcc, (u, d) =>
{
    if (d.Grupos.RemoveAll(g => g.Id == r.Id) == 0) return Falla("El grupo no existe.");
    foreach (var c in d.Clientes) c.IdsGrupo.Remove(r.Id);
    foreach (var m in d.Equipo) m.IdsGrupo.Remove(r.Id);
    return Ok<object?>(null);
}));

// ── Productos y tipos de producto ────────────────────────────────────
app.MapPost("api/productos/listar", (UserContextRequest r) => Con(r.UserAcc, (u, d) =>
{
    foreach (var x in d.Productos) x.TipoProducto = d.Tipos.FirstOrDefault(t => t.Id == x.IdTipoProducto)?.Nombre;
    return Ok(d.Productos);
}));

app.MapPost("api/productos/grabar", (ProductoRequest r) => Con(r.UserAcc, (u, d) =>
{
    var tipo = d.Tipos.FirstOrDefault(t => t.Id == r.TipoProducto?.Id);
    if (tipo is null) return Falla("El tipo de producto no existe.");
    var x = new ProductoDto { Id = r.Id, NombreProducto = r.Nombre, IdTipoProducto = tipo.Id, TipoProducto = tipo.Nombre };
    return d.Grabar(d.Productos, x, y => y.Id, (y, id) => y.Id = id) is int id ? Ok(new IdResponse { Id = id }) : Falla("El producto no existe.");
}));

app.MapPost("api/tipos-producto/listar", (UserContextRequest r) => Con(r.UserAcc, (u, d) => Ok(d.Tipos)));

app.MapPost("api/tipos-producto/grabar", (TipoProductoRequest r) => Con(r.UserAcc, (u, d) =>
    d.Grabar(d.Tipos, new TipoProductoDto { Id = r.Id, Nombre = r.Nombre ?? string.Empty, Activo = r.Activo }, x => x.Id, (x, id) => x.Id = id) is int id
        ? Ok(new IdResponse { Id = id }) : Falla("El tipo de producto no existe.")));

// ── Actualizador de Android (AndroidUpdateService) ───────────────────
app.MapGet("health", () => Results.Ok("ok"));
app.MapGet("api/updater/android-release", () => Results.Json(release));
app.MapGet("app/latest.json", () => Results.Json(release));
app.MapGet("app/stable.json", () => Results.Json(release));
// El APK de la versión publicada: un zip chico generado con la versión adentro.
app.MapGet("/" + release.GetProperty("url").GetString()!.TrimStart('/'), () =>
{
    using var ms = new MemoryStream();
    using (var zip = new ZipArchive(ms, ZipArchiveMode.Create))
    using (var w = new StreamWriter(zip.CreateEntry("version.txt").Open()))
        w.Write(release.GetProperty("version").GetString());
    return Results.File(ms.ToArray(), "application/vnd.android.package-archive");
});

app.Run();

sealed class Usuario
{
    public int Id { get; set; }
    public string Nombre { get; set; } = string.Empty;
    public string NombreCompleto { get; set; } = string.Empty;
    public string Mail { get; set; } = string.Empty;
    public bool MailVerificado { get; set; }
    public string Rol { get; set; } = "Usuario";
    /// <summary>Solo la trae usuarios.json; al cargar se hashea y se olvida.</summary>
    public string? Password { get; set; }
    public bool DebeCambiarPass { get; set; }
    private byte[] _hash = [], _salt = [];
    private int _iteraciones;
    public Datos Datos { get; } = new();

    public void FijarClave(string clave)
    {
        PasswordHasher.CrearHash(clave, out _hash, out _salt, out _iteraciones);
        Password = null;
    }

    public bool Verificar(string clave) => PasswordHasher.Verificar(clave, _hash, _salt, _iteraciones);
}

/// <summary>Los datos de un usuario, en memoria; los ids son únicos dentro del usuario.</summary>
sealed class Datos
{
    private int _ultimo;
    public int Nuevo() => ++_ultimo;
    public List<ClienteDto> Clientes { get; } = [];
    public List<CompraDto> Compras { get; } = [];
    public List<ProductoDto> Productos { get; } = [];
    public List<TipoProductoDto> Tipos { get; } = [];
    public List<GrupoDto> Grupos { get; } = [];
    public List<EquipoDto> Equipo { get; } = [];
    public List<EstadoEquipoDto> Estados { get; } = [];
    public List<SeguimientoClienteDto> SegClientes { get; } = [];
    public List<SeguimientoEquipoDto> SegEquipo { get; } = [];

    /// <summary>Id 0 agrega con un id nuevo; otro id reemplaza la fila. Null si ese id no existe.</summary>
    public int? Grabar<T>(List<T> lista, T fila, Func<T, int> id, Action<T, int> fijarId)
    {
        if (id(fila) == 0) { fijarId(fila, Nuevo()); lista.Add(fila); return id(fila); }
        var i = lista.FindIndex(x => id(x) == id(fila));
        if (i < 0) return null;
        lista[i] = fila;
        return id(fila);
    }

    public List<EstadoEquipoDto> EstadosConCantidad()
    {
        foreach (var e in Estados) e.Cantidad = Equipo.Count(m => m.IdEstado == e.Id);
        return Estados.OrderBy(e => e.Orden).ToList();
    }
}
