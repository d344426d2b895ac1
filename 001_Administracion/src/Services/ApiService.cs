/*
 * Wraps each API endpoint the app calls in a typed method that either builds a request object or
 * passes a DTO, and hands it to EnviarAsync. EnviarAsync resolves the route against the configured
 * base URL, posts JSON with web defaults (or sends a GET without a body), and turns the outcomes
 * it handles into a ResultadoDto: the API's result, a 401, another HTTP error, a network failure
 * or bad JSON. Callers check Correcto and show Mensaje. CodeReturn.INVALID_CREDENTIALS marks a
 * rejected session, and SesionExpirada lets listeners react to it. The HttpClient and the
 * serializer options are static and shared by all instances.
 */
using System.Net;
using System.Net.Http;
using System.Net.Http.Json;
using System.Text.Json;
using Modelos;
using Modelos.Dto;
using Modelos.Utilidades;

namespace Administracion.Services
{
    /// <summary>
    /// Cliente de la API de la app. Toda llamada va por EnviarAsync sobre ApiConfigService.ApiBaseUrl,
    /// leída en cada llamada. La sesión viaja como UserAcc en los request de Modelos; los DTO que no
    /// la llevan (ClienteDto, EquipoDto, GrupoDto, EstadoEquipoDto) la mandan en el header "UserAcc".
    /// </summary>
    public class ApiService
    {
        /// <summary>
        /// The session Guid goes in this header for DTOs that have no UserAcc field; EnviarAsync
        /// adds it only when a userAcc is passed.
        /// </summary>
        private const string HeaderSesion = "UserAcc";
        /// <summary>
        /// Web defaults write camelCase names and read them case-insensitively. The same options
        /// serialize the bodies and parse both ResultadoDto and ApiError responses.
        /// </summary>
        private static readonly JsonSerializerOptions Json = new(JsonSerializerDefaults.Web);
        /// <summary>
        /// One client serves every instance and every call. A request that runs past 30 seconds
        /// ends in TaskCanceledException, which EnviarAsync turns into a connection-failure result.
        /// </summary>
        private static readonly HttpClient Http = new() { Timeout = TimeSpan.FromSeconds(30) };
        private readonly ApiConfigService _config;

        /// <summary>
        /// Se dispara cuando la API rechaza la sesión (401); puede llegar fuera del hilo de UI.
        /// </summary>
        public event Action? SesionExpirada;

        public ApiService(ApiConfigService config)
        {
            _config = config;
        }

        // ── Usuario ──────────────────────────────────────────────────────
        public Task<ResultadoDto<LoginResponse>> LoginAsync(LoginRequest req)
            => EnviarAsync<LoginResponse>(TipoAsync.Post, "api/usuarios/login", req);

        /// <summary>
        /// Goes through EnviarAsync&lt;object&gt; and is awaited, because Task is not covariant: a
        /// Task&lt;ResultadoDto&lt;object&gt;&gt; cannot be returned as Task&lt;ResultadoDto&gt;,
        /// but the awaited value can.
        /// </summary>
        public async Task<ResultadoDto> CambiarClaveAsync(Guid userAcc, string claveActual, string nuevaClave)
            => await EnviarAsync<object>(TipoAsync.Post, "api/usuarios/cambiar-clave",
                new CambiarClaveRequest { UserAcc = userAcc.ToString(), ClaveActual = claveActual, NuevaClave = nuevaClave });

        public async Task<ResultadoDto> RecuperarClaveAsync(string mail)
            => await EnviarAsync<object>(TipoAsync.Post, "api/usuarios/recuperar-clave", new RecuperoClaveRequest { Mail = mail });

        public async Task<ResultadoDto> CambiarDatosAsync(Guid userAcc, string? nombre, string? mail)
            => await EnviarAsync<object>(TipoAsync.Post, "api/usuarios/cambiar-datos",
                new CambioDatosRequest { UserAcc = userAcc.ToString(), Nombre = nombre, Mail = mail });

        // ── Sistema y tablero ────────────────────────────────────────────
        public Task<ResultadoDto<EstadoSistemaDto>> ObtenerEstadoSistemaAsync()
            => EnviarAsync<EstadoSistemaDto>(TipoAsync.Get, "api/sistema/estado");

        /// <summary>
        /// The Login page also uses this call as a session check: a 401 here comes back with
        /// CodeReturn.INVALID_CREDENTIALS.
        /// </summary>
        public Task<ResultadoDto<DashboardResumenDto>> ObtenerDashboardAsync(Guid userAcc)
            => EnviarAsync<DashboardResumenDto>(TipoAsync.Post, "api/dashboard", Contexto(userAcc));

        // ── Clientes y compras ───────────────────────────────────────────
        public Task<ResultadoDto<List<ClienteDto>>> ObtenerClientesAsync(Guid userAcc)
            => EnviarAsync<List<ClienteDto>>(TipoAsync.Post, "api/clientes/listar", Contexto(userAcc));

        public Task<ResultadoDto<List<ClientePendienteDto>>> ObtenerClientesPendientesAsync(Guid userAcc)
            => EnviarAsync<List<ClientePendienteDto>>(TipoAsync.Post, "api/clientes/pendientes", Contexto(userAcc));

        /// <summary>
        /// The DTO is posted as is, so the session goes in the UserAcc header rather than the body.
        /// </summary>
        public Task<ResultadoDto<IdResponse>> GrabarClienteAsync(Guid userAcc, ClienteDto cliente)
            => EnviarAsync<IdResponse>(TipoAsync.Post, "api/clientes/grabar", cliente, userAcc);

        public Task<ResultadoDto<List<CompraDto>>> ObtenerComprasAsync(Guid userAcc, int idCliente)
            => EnviarAsync<List<CompraDto>>(TipoAsync.Post, "api/compras/listar", Id(userAcc, idCliente));

        /// <summary>
        /// Copies the purchase into a CompraRequest field by field. A purchase without Fecha is
        /// sent with the device's current local time, and Seña travels as Senia. A field added to
        /// CompraDto is not sent unless it is copied here.
        /// </summary>
        public Task<ResultadoDto<IdResponseLong>> GrabarCompraAsync(Guid userAcc, CompraDto compra)
            => EnviarAsync<IdResponseLong>(TipoAsync.Post, "api/compras/grabar", new CompraRequest
            {
                UserAcc = userAcc.ToString(),
                Id = compra.Id,
                IdCliente = compra.IdCliente,
                Fecha = compra.Fecha ?? DateTime.Now,
                TipoPago = compra.TipoPago,
                Senia = compra.Seña,
                Monto = compra.Monto,
                FechaEntrega = compra.FechaEntrega,
                Entregado = compra.Entregado,
                Pagado = compra.Pagado,
                Observaciones = compra.Observaciones,
                Productos = compra.Productos
            });

        public async Task<ResultadoDto<List<SeguimientoClienteDto>>> ObtenerSeguimientosAsync(Guid userAcc, int idCliente)
            => await EnviarAsync<List<SeguimientoClienteDto>>(TipoAsync.Post, "api/clientes/seguimientos/listar", Id(userAcc, idCliente));

        public async Task<ResultadoDto> AgregarSeguimientoAsync(Guid userAcc, SeguimientoClienteRequest req)
        {
            // Writes the session into the caller's own request object, replacing any UserAcc it
            // already had.
            req.UserAcc = userAcc.ToString();
            return await EnviarAsync<object>(TipoAsync.Post, "api/clientes/seguimientos/agregar", req);
        }

        public async Task<ResultadoDto> CompletarSeguimientoAsync(Guid userAcc, int id)
            => await EnviarAsync<object>(TipoAsync.Post, "api/clientes/seguimientos/completar", Id(userAcc, id));

        public async Task<ResultadoDto> EliminarSeguimientoAsync(Guid userAcc, int id)
            => await EnviarAsync<object>(TipoAsync.Post, "api/clientes/seguimientos/eliminar", Id(userAcc, id));

        // ── Equipo ───────────────────────────────────────────────────────
        public Task<ResultadoDto<List<EquipoDto>>> ObtenerEquipoAsync(Guid userAcc)
            => EnviarAsync<List<EquipoDto>>(TipoAsync.Post, "api/equipo/listar", Contexto(userAcc));

        public Task<ResultadoDto<IdResponse>> GrabarMiembroEquipoAsync(Guid userAcc, EquipoDto miembro)
            => EnviarAsync<IdResponse>(TipoAsync.Post, "api/equipo/grabar", miembro, userAcc);

        public async Task<ResultadoDto<List<SeguimientoEquipoDto>>> ObtenerSeguimientosEquipoAsync(Guid userAcc, int idEquipo)
            => await EnviarAsync<List<SeguimientoEquipoDto>>(TipoAsync.Post, "api/equipo/seguimientos/listar", Id(userAcc, idEquipo));

        public async Task<ResultadoDto> AgregarSeguimientoEquipoAsync(Guid userAcc, SeguimientoEquipoRequest req)
        {
            req.UserAcc = userAcc.ToString();
            return await EnviarAsync<object>(TipoAsync.Post, "api/equipo/seguimientos/agregar", req);
        }

        public async Task<ResultadoDto> CompletarSeguimientoEquipoAsync(Guid userAcc, int id)
            => await EnviarAsync<object>(TipoAsync.Post, "api/equipo/seguimientos/completar", Id(userAcc, id));

        public async Task<ResultadoDto> EliminarSeguimientoEquipoAsync(Guid userAcc, int id)
            => await EnviarAsync<object>(TipoAsync.Post, "api/equipo/seguimientos/eliminar", Id(userAcc, id));

        public Task<ResultadoDto<List<EstadoEquipoDto>>> ObtenerEstadosEquipoAsync(Guid userAcc)
            => EnviarAsync<List<EstadoEquipoDto>>(TipoAsync.Post, "api/equipo/estados/listar", Contexto(userAcc));

        /// <summary>
        /// The API answers with an IdResponse, but callers get only the base ResultadoDto: success
        /// and message, not the Id.
        /// </summary>
        public async Task<ResultadoDto> GrabarEstadoEquipoAsync(Guid userAcc, EstadoEquipoDto estado)
            => await EnviarAsync<IdResponse>(TipoAsync.Post, "api/equipo/estados/grabar", estado, userAcc);

        public async Task<ResultadoDto> EliminarEstadoEquipoAsync(Guid userAcc, int id)
            => await EnviarAsync<object>(TipoAsync.Post, "api/equipo/estados/eliminar", Id(userAcc, id));

        // ── Grupos ───────────────────────────────────────────────────────
        public Task<ResultadoDto<List<GrupoDto>>> ObtenerGruposAsync(Guid userAcc)
            => EnviarAsync<List<GrupoDto>>(TipoAsync.Post, "api/grupos/listar", Contexto(userAcc));

        public async Task<ResultadoDto> GrabarGrupoAsync(Guid userAcc, GrupoDto grupo)
            => await EnviarAsync<IdResponse>(TipoAsync.Post, "api/grupos/grabar", grupo, userAcc);

        public async Task<ResultadoDto> EliminarGrupoAsync(Guid userAcc, int id)
            => await EnviarAsync<object>(TipoAsync.Post, "api/grupos/eliminar", Id(userAcc, id));

        // ── Productos ────────────────────────────────────────────────────
        public Task<ResultadoDto<List<ProductoDto>>> ObtenerProductosAsync(Guid userAcc)
            => EnviarAsync<List<ProductoDto>>(TipoAsync.Post, "api/productos/listar", Contexto(userAcc));

        /// <summary>
        /// The flat ProductoDto is reshaped: NombreProducto becomes Nombre, and IdTipoProducto plus
        /// the type's name become a nested TipoProductoDto. A missing type name is sent as an empty
        /// string.
        /// </summary>
        public Task<ResultadoDto<IdResponse>> GrabarProductoAsync(Guid userAcc, ProductoDto producto)
            => EnviarAsync<IdResponse>(TipoAsync.Post, "api/productos/grabar", new ProductoRequest
            {
                UserAcc = userAcc.ToString(),
                Id = producto.Id,
                Nombre = producto.NombreProducto,
                TipoProducto = new TipoProductoDto { Id = producto.IdTipoProducto, Nombre = producto.TipoProducto ?? string.Empty }
            });

        public Task<ResultadoDto<List<TipoProductoDto>>> ObtenerTiposProductoAsync(Guid userAcc)
            => EnviarAsync<List<TipoProductoDto>>(TipoAsync.Post, "api/tipos-producto/listar", Contexto(userAcc));

        public Task<ResultadoDto<IdResponse>> GrabarTipoProductoAsync(Guid userAcc, TipoProductoDto tipo)
            => EnviarAsync<IdResponse>(TipoAsync.Post, "api/tipos-producto/grabar",
                new TipoProductoRequest { UserAcc = userAcc.ToString(), Id = tipo.Id, Nombre = tipo.Nombre, Activo = tipo.Activo });

        // ── Envío ────────────────────────────────────────────────────────
        private static UserContextRequest Contexto(Guid userAcc) => new() { UserAcc = userAcc.ToString() };

        /// <summary>
        /// Shared body for listing by parent and for actions on one row: the session plus one
        /// integer Id.
        /// </summary>
        private static IdRequest Id(Guid userAcc, int id) => new() { UserAcc = userAcc.ToString(), Id = id };

        /// <summary>
        /// Envía la petición y devuelve el ResultadoDto de la API. No lanza: un 401 dispara
        /// SesionExpirada, otro error HTTP toma el Message del ApiError y una falla de red da un
        /// mensaje propio; en todos esos casos Correcto queda en false.
        /// </summary>
        private async Task<ResultadoDto<T>> EnviarAsync<T>(TipoAsync tipo, string ruta, object? cuerpo = null, Guid? userAcc = null)
        {
            try
            {
                // Relative resolution follows URI rules, so a trailing slash on the base matters.
                // A base path /app resolves api/dashboard to /api/dashboard, while /app/ gives
                // /app/api/dashboard. A malformed base throws UriFormatException, which is caught
                // below.
                var url = new Uri(new Uri(_config.ApiBaseUrl), ruta);
                using var peticion = new HttpRequestMessage(tipo == TipoAsync.Post ? HttpMethod.Post : HttpMethod.Get, url);
                // Only a POST carries a body, and a GET ignores cuerpo. The body uses the runtime
                // type, so every property of the actual object is serialized; a null body is
                // written as JSON null.
                if (tipo == TipoAsync.Post)
                    peticion.Content = JsonContent.Create(cuerpo, cuerpo?.GetType() ?? typeof(object), options: Json);
                if (userAcc is Guid sesion)
                    peticion.Headers.Add(HeaderSesion, sesion.ToString());

                // The request and the response are both disposed when the method returns, after
                // the body has been read.
                using var respuesta = await Http.SendAsync(peticion);
                // The 401 check comes before IsSuccessStatusCode so this status gets
                // INVALID_CREDENTIALS instead of INTERNAL_ERROR.
                if (respuesta.StatusCode == HttpStatusCode.Unauthorized)
                {
                    // Raised before the error body is read, on whatever thread the await resumed
                    // on.
                    SesionExpirada?.Invoke();
                    return Fallo<T>(await LeerErrorAsync(respuesta) ?? "La sesión expiró. Ingresá nuevamente.", CodeReturn.INVALID_CREDENTIALS);
                }
                // Any other status outside 2xx returns the ApiError message if the body has one.
                // Otherwise it returns the number and reason, e.g. "El servidor respondió 500
                // (Internal Server Error).".
                if (!respuesta.IsSuccessStatusCode)
                    return Fallo<T>(await LeerErrorAsync(respuesta) ?? $"El servidor respondió {(int)respuesta.StatusCode} ({respuesta.ReasonPhrase}).", CodeReturn.INTERNAL_ERROR);

                // On a 2xx status the body is itself a ResultadoDto<T>, so the API's Correcto
                // decides success, not the status code. A JSON null body gives the fallback, and
                // malformed JSON throws JsonException, which is handled below.
                return await respuesta.Content.ReadFromJsonAsync<ResultadoDto<T>>(Json)
                    ?? Fallo<T>("El servidor no devolvió datos.", CodeReturn.INTERNAL_ERROR);
            }
            catch (Exception ex) when (ex is HttpRequestException or TaskCanceledException or UriFormatException)
            {
                // The exception filter turns only these three exception types into a result; the
                // timeout arrives here as TaskCanceledException.
                return Fallo<T>("No se pudo conectar con el servidor: " + ex.Message, CodeReturn.INTERNAL_ERROR);
            }
            catch (JsonException ex)
            {
                return Fallo<T>("La respuesta del servidor no es válida: " + ex.Message, CodeReturn.INTERNAL_ERROR);
            }
        }

        /// <summary>
        /// Reads the API's error body if it can. An empty, non-JSON or blank-message body yields
        /// null, so each caller falls back to its own text.
        /// </summary>
        private static async Task<string?> LeerErrorAsync(HttpResponseMessage respuesta)
        {
            try
            {
                var error = await respuesta.Content.ReadFromJsonAsync<ApiError>(Json);
                return string.IsNullOrWhiteSpace(error?.Message) ? null : error.Message;
            }
            catch
            {
                // Any failure to read or parse the body counts as no message.
                return null;
            }
        }

        /// <summary>
        /// Correcto is false, and Mensaje and Error carry the same text, so a caller can show
        /// either one.
        /// </summary>
        private static ResultadoDto<T> Fallo<T>(string mensaje, CodeReturn codigo)
            => new() { Correcto = false, Mensaje = mensaje, Error = mensaje, CodeReturn = codigo };
    }
}
