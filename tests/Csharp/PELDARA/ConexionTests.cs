/*
 * Integration tests for the process-wide database connection and the logger that writes through
 * it, run against a SQL Server loaded with the sample procedures. The fixture records what happens
 * before initialization, initializes once with the test connection string, then attempts a second
 * initialization. Every test in the class therefore shares one Conexion and can check those
 * recorded outcomes. The data tests call stored procedures through Execute, Scalar, DataTable and
 * DataSet, each using a fresh Guid to keep its rows apart.
 */
using Microsoft.Data.SqlClient;
using PELDARA.DataBase;
using PELDARA.Seguridad;
using Xunit;

namespace Tests.PELDARA;

// Conexion es estática para todo el proceso: solo esta clase la inicializa, y su fixture recorre
// el ciclo (antes de Inicializar, Inicializar, segundo Inicializar) antes de cualquier prueba de la clase.
public class ConexionFixture
{
    /// <summary>
    /// The port comes from SQL_PUERTO when it is set, and Encrypt=False keeps the client from
    /// requiring TLS to reach the server.
    /// </summary>
    public readonly string Cadena = $"Server=127.0.0.1,{Environment.GetEnvironmentVariable("SQL_PUERTO") ?? "1433"};" +
        "Database=Peaje_PELDARIA;User Id=sa;Password=sa;Encrypt=False";
    public readonly Exception? ObtenerAntes, LoggerAntes, SegundoInicializar;
    public readonly Conexion Db;

    public ConexionFixture()
    {
        // Record.Exception captures the outcome instead of failing the fixture, and the assertions
        // in SeInicializaUnaSolaVez check it.
        ObtenerAntes = Record.Exception(() => Conexion.Obtener());
        LoggerAntes = Record.Exception(() => Logger.Error("Prueba", "sin conexión", ""));
        Conexion.Inicializar(Cadena);
        // A different server string would show if the second call replaced the first; the test
        // checks that Db still holds the original string.
        SegundoInicializar = Record.Exception(() => Conexion.Inicializar("Server=127.0.0.2"));
        Db = Conexion.Obtener();
    }
}

// Contra el stand-in de SQL Server de run.sh (SQL_PUERTO) con DataBase/Log.sql y ejemplo/Ejemplo.sql.
public class ConexionTests(ConexionFixture f) : IClassFixture<ConexionFixture>
{
    [Fact]
    public void SeInicializaUnaSolaVez()
    {
        Assert.Equal("No se inicializó la conexión", f.ObtenerAntes?.Message);
        Assert.Null(f.LoggerAntes);
        Assert.Equal("La conexión ya fue inicializada", f.SegundoInicializar?.Message);
        Assert.Equal(f.Cadena, f.Db.Cadena);
    }

    [Fact]
    public void ProcedimientoPorExecuteScalarDataTableYDataSet()
    {
        var codigo = Guid.NewGuid();

        // Parameter names are passed both with and without the @ prefix, and both forms are
        // expected to work. A null value is expected to reach the table as NULL, as row 2's DBNull
        // Importe shows.
        Assert.Equal(1, f.Db.Execute("EjemploNota_Insertar", new() { { "@Codigo", codigo }, { "Titulo", "Con importe" }, { "@Importe", 12.5m } }));
        Assert.Equal(1, f.Db.Execute("EjemploNota_Insertar", new() { { "Codigo", codigo }, { "@Titulo", "Sin importe" }, { "Importe", null } }));
        Assert.Equal(2, f.Db.Scalar<int>("EjemploNota_Contar", new() { { "Codigo", codigo } }));

        var notas = f.Db.DataTable("EjemploNota_Listar", new() { { "@Codigo", codigo } });
        Assert.Equal(2, notas.Rows.Count);
        // Rows are read by index, so the listing procedure is expected to return them in insertion
        // order.
        Assert.Equal(codigo, notas.Rows[0]["Codigo"]);
        Assert.Equal(["Con importe", 12.5m], [notas.Rows[0]["Titulo"], notas.Rows[0]["Importe"]]);
        Assert.Equal(["Sin importe", DBNull.Value], [notas.Rows[1]["Titulo"], notas.Rows[1]["Importe"]]);

        var ds = f.Db.DataSet("EjemploNota_Resumen", new() { { "Codigo", codigo } });
        Assert.Equal(2, ds.Tables.Count);
        // The totals table is found by its TBN marker, not by its position in the DataSet.
        var totales = Datos.ObtenerDT(ds, "Totales");
        Assert.Equal((2, 12.5m), (totales.Rows[0].GetValue<int>("Cantidad"), totales.Rows[0].GetValue<decimal>("Total")));
    }

    [Fact]
    public void DataTableDeProcedimientoSinResultadosEsVacia()
    {
        var codigo = Guid.NewGuid();
        f.Db.Execute("EjemploNota_Insertar", new() { { "Codigo", codigo }, { "Titulo", "A borrar" }, { "Importe", 1m } });

        // A procedure that returns no result set is expected to yield an empty table with no
        // columns, not null or an exception.
        var dt = f.Db.DataTable("EjemploNota_Borrar", new() { { "Codigo", codigo } });

        Assert.Equal((0, 0), (dt.Columns.Count, dt.Rows.Count));
        Assert.Equal(0, f.Db.Scalar<int>("EjemploNota_Contar", new() { { "Codigo", codigo } }));
    }

    [Fact]
    public void LoggerEscribePorLogInsertar()
    {
        var evento = $"Prueba {Guid.NewGuid():N}";

        Logger.Info(evento, "todo bien", 7);
        Logger.Error(evento, "falló", "   at Prueba.Metodo()");

        var filas = f.Db.DataTable("EjemploLog_Listar", new() { { "Evento", evento } }).Rows;
        Assert.Equal(2, filas.Count);
        Assert.Equal([7, 1, "todo bien", DBNull.Value], Fila(filas[0]));
        Assert.Equal([DBNull.Value, 0, "falló", "   at Prueba.Metodo()"], Fila(filas[1]));
        // The ±5 minute window allows for slow runs and for clock differences.
        Assert.InRange((DateTime)filas[1]["Fecha"], DateTime.Now.AddMinutes(-5), DateTime.Now.AddMinutes(5));
    }

    /// <summary>
    /// TipoLog is converted to int because it is passed as a short, and a boxed short does not
    /// equal the int literals in the expected arrays.
    /// </summary>
    private static object[] Fila(System.Data.DataRow r) =>
        [r["IdUsuario"], Convert.ToInt32(r["TipoLog"]), r["Texto"], r["StackTrace"]];

    [Fact]
    public void LoggerNoLanzaSiFallaLaBase()
    {
        // La base rechaza un evento nulo (Evento NOT NULL): por Conexion lanza, por Logger no.
        Assert.Throws<SqlException>(() => f.Db.Execute("Log_Insertar", new()
            { { "IdUsuario", null }, { "TipoLog", (short)1 }, { "Evento", null }, { "Texto", "x" }, { "StackTrace", null } }));

        // Logger is expected to swallow the same database error that the direct Execute call above
        // raises.
        Assert.Null(Record.Exception(() => Logger.Info(null!, "sin evento")));
    }
}
