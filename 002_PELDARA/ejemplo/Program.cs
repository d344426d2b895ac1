// Ejemplo de PELDARA: base de datos (Conexion, Datos), Logger y Mail.
// Uso: dotnet run -- "<cadena de conexión>"  (bash run.sh example la arma con 127.0.0.1)
// Los procedimientos que llama están en Ejemplo.sql y ../src/DataBase/Log.sql.
using System.Data;
using PELDARA.DataBase;
using PELDARA.Seguridad;
using PELDARA.Utilidades;

var cadena = args.Length > 0
    ? args[0]
    : "Server=127.0.0.1,1433;Database=Peaje_PELDARIA;User Id=sa;Password=sa;Encrypt=False";

Conexion.Inicializar(cadena);
var db = Conexion.Obtener();
var codigo = Guid.NewGuid();

// Execute: filas afectadas (la clave va con y sin @; un null se manda como NULL)
var filas = db.Execute("EjemploNota_Insertar", new() { { "@Codigo", codigo }, { "Titulo", "Primera nota" }, { "Importe", 1500.50m } });
filas += db.Execute("EjemploNota_Insertar", new() { { "Codigo", codigo }, { "Titulo", "Segunda nota" }, { "Importe", null } });
Console.WriteLine($"Execute EjemploNota_Insertar x2: {filas} filas");

// ExecuteSql: SQL directo
Console.WriteLine($"ExecuteSql UPDATE: {db.ExecuteSql("UPDATE EjemploNota SET Titulo = Titulo + ' (revisada)' WHERE IdNota = (SELECT MAX(IdNota) FROM EjemploNota)")} filas");

// Scalar
Console.WriteLine($"Scalar EjemploNota_Contar: {db.Scalar<int>("EjemploNota_Contar", new() { { "Codigo", codigo } })}");

// DataTable
var notas = db.DataTable("EjemploNota_Listar", new() { { "Codigo", codigo } });
Console.WriteLine($"DataTable EjemploNota_Listar: {notas.Rows.Count} filas");
Imprimir(notas);

// DataSet + Datos.ObtenerDT
var ds = db.DataSet("EjemploNota_Resumen", new() { { "Codigo", codigo } });
var totales = Datos.ObtenerDT(ds, "Totales");
Console.WriteLine($"DataSet EjemploNota_Resumen: {ds.Tables.Count} tablas; ObtenerDT(\"Totales\"): " +
    $"Cantidad={totales.Rows[0].GetValue<int>("Cantidad")}, Total={totales.Rows[0].GetValue<decimal>("Total")}");

// Logger: escribe con Log_Insertar y nunca lanza
Logger.Info("Ejemplo", $"Notas cargadas para {codigo}", idUsuario: 1);
try { throw new InvalidOperationException("Error de prueba del ejemplo"); }
catch (Exception ex) { Logger.Error("Ejemplo", ex.Message, ex.StackTrace ?? ""); }
Console.WriteLine("Logger.Info y Logger.Error; LogSistema tiene:");
Imprimir(db.DataTable("EjemploLog_Listar", new() { { "Evento", "Ejemplo" } }));

// Mail: usuario y clave encriptados, como los espera MailConfig
var puerto = int.TryParse(Environment.GetEnvironmentVariable("SMTP_PUERTO"), out var p) ? p : 2525;
var config = new MailConfig("127.0.0.1", Encriptacion.Encrypt("ejemplo@peldara.local"),
    Encriptacion.Encrypt("clave-ejemplo"), "Ejemplo PELDARA", puerto);
Mail.EnviarTexto(config, new MailDestino("Destino", "destino@peldara.local"),
    new MailDatos { Asunto = $"Ejemplo PELDARA {codigo}", Cuerpo = "<p>Hola desde <b>PELDARA</b>.</p>", Tipo = TipoMail.HTML });
Console.WriteLine($"Mail.EnviarTexto: enviado a destino@peldara.local por 127.0.0.1:{puerto}");

static void Imprimir(DataTable dt)
{
    foreach (DataRow fila in dt.Rows)
        Console.WriteLine("  " + string.Join(" | ", dt.Columns.Cast<DataColumn>().Select(c => $"{c.ColumnName}={fila[c]}")));
}
