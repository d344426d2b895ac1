/*
 * Unit tests for the DataSet helpers in Datos, using tables built in memory. ObtenerDT is checked
 * to choose a table by the values in its TBN column, and GetValue to convert a cell or fall back
 * to a default.
 */
using System.Data;
using PELDARA.DataBase;
using Xunit;

namespace Tests.PELDARA;

public class DatosTests
{
    private static DataTable Tabla(string nombre, params object[] tbns)
    {
        var dt = new DataTable(nombre);
        dt.Columns.Add("TBN", typeof(string));
        // Each value becomes one row in the single TBN column; a call with no values gives a table
        // with no rows.
        foreach (var t in tbns) dt.Rows.Add(t);
        return dt;
    }

    [Fact]
    public void ObtenerDTEligePorTBN()
    {
        var ds = new DataSet();
        ds.Tables.Add(Tabla("vacia"));                  // sin filas: se salta
        ds.Tables.Add(Tabla("t1", "Clientes"));
        ds.Tables.Add(Tabla("t2", "Compras", "otra"));

        Assert.Same(ds.Tables["t2"], Datos.ObtenerDT(ds, "Compras"));
        Assert.Same(ds.Tables["t1"], Datos.ObtenerDT(ds, "Clientes"));
        var ninguna = Datos.ObtenerDT(ds, "Productos");
        // When no table matches, an empty table comes back instead of null.
        Assert.Equal((0, 0), (ninguna.Columns.Count, ninguna.Rows.Count));
    }

    [Fact]
    public void GetValueDevuelveElDefectoSiFaltaOEsNulo()
    {
        var dt = new DataTable();
        dt.Columns.Add("Cantidad", typeof(string));
        dt.Columns.Add("Nombre", typeof(string));
        var fila = dt.Rows.Add("42", DBNull.Value);

        // The string "42" is expected to be converted to int. A missing column or DBNull gives the
        // supplied default, or default(T) when none is given.
        Assert.Equal(42, fila.GetValue<int>("Cantidad"));
        Assert.Null(fila.GetValue<string>("Nombre"));
        Assert.Equal("sin nombre", fila.GetValue("Nombre", "sin nombre"));
        Assert.Equal(-1, fila.GetValue("NoExiste", -1));
        Assert.Equal(0, fila.GetValue<int>("NoExiste"));
    }
}
