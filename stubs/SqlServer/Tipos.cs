// Stand-in de Microsoft SQL Server: esta parte convierte valores entre los tipos de T-SQL, lo que
// guarda SQLite (fechas como texto 'yyyy-MM-dd HH:mm:ss', bit como 0/1, uniqueidentifier como texto)
// y los tipos TDS con que salen las columnas.
using System.Globalization;
using System.Text;

namespace SqlServer;

static class Tipos
{
    static readonly CultureInfo Inv = CultureInfo.InvariantCulture;

    public static string Base(string? tipo)
    {
        if (string.IsNullOrEmpty(tipo)) return "";
        var t = tipo.Trim().ToLowerInvariant();
        int p = t.IndexOfAny(new[] { '(', ' ' });
        return p < 0 ? t : t[..p];
    }

    /// <summary>
    /// The time type falls under texto here, so its values are kept and returned as strings,
    /// whereas SQL Server treats time as a type of its own.
    /// </summary>
    public static string Categoria(string? tipo) => Base(tipo) switch
    {
        "int" or "integer" or "bigint" or "smallint" or "tinyint" => "entero",
        "bit" => "bit",
        "decimal" or "numeric" or "money" or "smallmoney" => "decimal",
        "float" or "real" or "double" => "real",
        "datetime" or "datetime2" or "smalldatetime" or "date" or "datetimeoffset" => "fecha",
        "uniqueidentifier" => "guid",
        "varbinary" or "binary" or "image" or "blob" or "timestamp" or "rowversion" => "binario",
        "char" or "varchar" or "nchar" or "nvarchar" or "text" or "ntext" or "sysname" or "xml" or "time" => "texto",
        _ => "",
    };

    /// <summary>
    /// Up to seven fraction digits are kept, unlike SQL Server's datetime type, which rounds its
    /// time to steps of .000, .003 or .007 seconds.
    /// </summary>
    public static string Fecha(DateTime d) =>
        d.ToString(d.Ticks % TimeSpan.TicksPerSecond == 0 ? "yyyy-MM-dd HH:mm:ss" : "yyyy-MM-dd HH:mm:ss.FFFFFFF", Inv);

    /// <summary>Forma canónica 'yyyy-MM-dd HH:mm:ss[.f]' de un texto de fecha, para comparar como SQL Server.</summary>
    public static string NormalFecha(string s)
    {
        var t = s.Trim();
        if (t.Length >= 10 && t[4] == '-' && t[7] == '-')
        {
            var hora = t[10..].TrimStart('T', ' ');
            if (hora.Length == 0) hora = "00:00:00";
            else if (hora.Length == 5) hora += ":00";
            if (hora.Contains('.')) hora = hora.TrimEnd('0').TrimEnd('.');
            return t[..10] + " " + hora;
        }
        return LeerFecha(t, out var d) ? Fecha(d) : t;
    }

    public static int CompararFechas(string? a, string? b) => string.CompareOrdinal(NormalFecha(a ?? ""), NormalFecha(b ?? ""));

    public static int CompararDias(string? a, string? b)
    {
        var x = NormalFecha(a ?? ""); var y = NormalFecha(b ?? "");
        return string.CompareOrdinal(x.Length > 10 ? x[..10] : x, y.Length > 10 ? y[..10] : y);
    }

    public static bool LeerFecha(string s, out DateTime d) =>
        DateTime.TryParse(s.Trim(), Inv, DateTimeStyles.AllowWhiteSpaces, out d);

    static int? Largo(string tipo)
    {
        int a = tipo.IndexOf('('), b = tipo.IndexOf(')');
        if (a < 0 || b < a) return null;
        return int.TryParse(tipo[(a + 1)..b].Split(',')[0], NumberStyles.Integer, Inv, out var n) ? n : null;
    }

    /// <summary>Valor (CLR o de SQLite) → lo que SQLite guarda para una variable o parámetro del tipo T-SQL dado.</summary>
    public static object? ParaSqlite(object? v, string? tipo)
    {
        if (v == null || v is DBNull) return null;
        try
        {
            switch (Categoria(tipo))
            {
                case "entero":
                    return v switch
                    {
                        long l => l, int i => (long)i, bool b => b ? 1L : 0L, double d => (long)Math.Truncate(d), decimal m => (long)Math.Truncate(m),
                        string s when long.TryParse(s.Trim(), NumberStyles.Integer, Inv, out var l2) => l2,
                        _ => throw new ErrorTsql(245, $"Conversion failed when converting the {Nombre(v)} value '{v}' to data type {Base(tipo)}."),
                    };
                case "bit":
                    return v switch
                    {
                        bool b => b ? 1L : 0L, long l => l != 0 ? 1L : 0L, double d => d != 0 ? 1L : 0L, decimal m => m != 0 ? 1L : 0L,
                        string s when s.Trim().Equals("true", StringComparison.OrdinalIgnoreCase) || s.Trim() == "1" => 1L,
                        string s when s.Trim().Equals("false", StringComparison.OrdinalIgnoreCase) || s.Trim() == "0" => 0L,
                        _ => throw new ErrorTsql(245, $"Conversion failed when converting the {Nombre(v)} value '{v}' to data type bit."),
                    };
                // Values of the decimal, numeric and money types are stored as double here, so
                // they lose the exact fixed-point arithmetic SQL Server keeps for them.
                case "decimal":
                case "real":
                    return v switch
                    {
                        double d => d, long l => (double)l, decimal m => (double)m, bool b => b ? 1.0 : 0.0,
                        string s when double.TryParse(s.Trim(), NumberStyles.Float, Inv, out var d2) => d2,
                        _ => throw new ErrorTsql(8114, $"Error converting data type {Nombre(v)} to {Base(tipo)}."),
                    };
                case "fecha":
                    {
                        DateTime f;
                        if (v is DateTime dt) f = dt;
                        else if (v is string s && LeerFecha(s, out var d2)) f = d2;
                        else throw new ErrorTsql(241, "Conversion failed when converting date and/or time from character string.");
                        return Base(tipo) == "date" ? f.ToString("yyyy-MM-dd", Inv) : Fecha(f);
                    }
                case "guid":
                    if (v is Guid g) return g.ToString("D").ToUpperInvariant();
                    if (v is string sg && Guid.TryParse(sg, out var g2)) return g2.ToString("D").ToUpperInvariant();
                    throw new ErrorTsql(8169, "Conversion failed when converting from a character string to uniqueidentifier.");
                case "binario":
                    return v is byte[] ? v : v is string sb ? Encoding.Unicode.GetBytes(sb) : throw new ErrorTsql(257, $"Implicit conversion from data type {Nombre(v)} to varbinary is not allowed.");
                case "texto":
                    {
                        var s = Natural(v) switch { string x => x, byte[] b => Encoding.Latin1.GetString(b), var x => Convert.ToString(x, Inv) ?? "" };
                        var n = Largo(tipo!);
                        return n is > 0 && s.Length > n ? s[..n.Value] : s;
                    }
                default:
                    return Natural(v);
            }
        }
        catch (FormatException) { throw new ErrorTsql(245, $"Conversion failed when converting the value '{v}' to data type {Base(tipo)}."); }
        catch (OverflowException) { throw new ErrorTsql(8115, $"Arithmetic overflow error converting to data type {Base(tipo)}."); }
    }

    static string Nombre(object v) => v is string ? "varchar" : v is long ? "int" : v is double ? "float" : v.GetType().Name;

    /// <summary>Valor CLR → almacenamiento natural en SQLite.</summary>
    public static object? Natural(object? v) => v switch
    {
        null or DBNull => null,
        bool b => b ? 1L : 0L,
        int i => (long)i,
        short s => (long)s,
        byte y => (long)y,
        decimal m => (double)m,
        float f => (double)f,
        DateTime d => Fecha(d),
        Guid g => g.ToString("D").ToUpperInvariant(),
        _ => v,
    };

    /// <summary>Decide el tipo TDS de una columna y convierte sus valores.</summary>
    public static Columna Decidir(string nombre, string? declarado, List<object?[]> filas, int i)
    {
        var col = new Columna { Nombre = nombre };
        if (!string.IsNullOrEmpty(declarado) && Probar(col, declarado, filas, i)) return col;
        Inferir(col, filas, i);
        return col;
    }

    static bool Probar(Columna col, string decl, List<object?[]> filas, int i)
    {
        var b = Base(decl);
        TipoTds tipo;
        switch (Categoria(decl))
        {
            case "entero": tipo = b switch { "bigint" => TipoTds.BigInt, "smallint" => TipoTds.SmallInt, "tinyint" => TipoTds.TinyInt, _ => TipoTds.Int }; break;
            case "bit": tipo = TipoTds.Bit; break;
            case "decimal":
                tipo = TipoTds.Decimal;
                if (b is "money") { col.Precision = 19; col.Escala = 4; }
                else if (b is "smallmoney") { col.Precision = 10; col.Escala = 4; }
                else
                {
                    int a = decl.IndexOf('('), c = decl.IndexOf(')');
                    var partes = a >= 0 && c > a ? decl[(a + 1)..c].Split(',') : Array.Empty<string>();
                    col.Precision = partes.Length > 0 && byte.TryParse(partes[0].Trim(), out var p) ? p : (byte)18;
                    col.Escala = partes.Length > 1 && byte.TryParse(partes[1].Trim(), out var e) ? e : (byte)0;
                }
                break;
            case "real": tipo = TipoTds.Float; break;
            case "fecha": tipo = TipoTds.Fecha; break;
            case "guid": tipo = TipoTds.Guid; break;
            case "binario": tipo = TipoTds.Binario; break;
            case "texto": tipo = TipoTds.Texto; break;
            default: return false;
        }
        var conv = new object?[filas.Count];
        for (int f = 0; f < filas.Count; f++)
        {
            var v = filas[f][i];
            if (v == null) continue;
            object? r = null;
            switch (tipo)
            {
                case TipoTds.Int: case TipoTds.BigInt: case TipoTds.SmallInt: case TipoTds.TinyInt:
                    long l;
                    if (v is long x) l = x;
                    else if (v is double d && d == Math.Floor(d) && Math.Abs(d) < 9e18) l = (long)d;
                    else if (v is string s && long.TryParse(s.Trim(), NumberStyles.Integer, Inv, out var l2)) l = l2;
                    else return false;
                    if (tipo == TipoTds.TinyInt && (l < 0 || l > 255)) tipo = TipoTds.SmallInt;
                    if (tipo == TipoTds.SmallInt && (l < short.MinValue || l > short.MaxValue)) tipo = TipoTds.Int;
                    if (tipo == TipoTds.Int && (l < int.MinValue || l > int.MaxValue)) tipo = TipoTds.BigInt;
                    r = l;
                    break;
                case TipoTds.Bit:
                    if (v is long lb) r = lb != 0;
                    else if (v is double db) r = db != 0;
                    else if (v is string sb && (sb.Trim().Equals("true", StringComparison.OrdinalIgnoreCase) || sb.Trim() == "1")) r = true;
                    else if (v is string sb2 && (sb2.Trim().Equals("false", StringComparison.OrdinalIgnoreCase) || sb2.Trim() == "0")) r = false;
                    else return false;
                    break;
                case TipoTds.Decimal:
                    try
                    {
                        if (v is long ld) r = (decimal)ld;
                        else if (v is double dd) r = (decimal)dd;
                        else if (v is string sd && decimal.TryParse(sd.Trim(), NumberStyles.Float, Inv, out var md)) r = md;
                        else return false;
                    }
                    catch (OverflowException) { return false; }
                    break;
                case TipoTds.Float:
                    if (v is long lf) r = (double)lf;
                    else if (v is double df) r = df;
                    else if (v is string sf && double.TryParse(sf.Trim(), NumberStyles.Float, Inv, out var d3)) r = d3;
                    else return false;
                    break;
                case TipoTds.Fecha:
                    if (v is string st && LeerFecha(st, out var fe)) r = b == "date" ? fe.Date : fe; else return false;
                    break;
                case TipoTds.Guid:
                    if (v is string sg && Guid.TryParse(sg, out var g)) r = g;
                    else if (v is byte[] bg && bg.Length == 16) r = new Guid(bg);
                    else return false;
                    break;
                case TipoTds.Binario:
                    if (v is byte[] bb) r = bb; else return false;
                    break;
                default:
                    r = ComoTexto(v);
                    break;
            }
            conv[f] = r;
        }
        col.Tipo = tipo;
        for (int f = 0; f < filas.Count; f++)
        {
            var r = conv[f];
            filas[f][i] = r == null ? null : tipo switch
            {
                TipoTds.Int => (object)(int)(long)r,
                TipoTds.SmallInt => (short)(long)r,
                TipoTds.TinyInt => (byte)(long)r,
                _ => r,
            };
        }
        Largos(col, filas, i);
        return true;
    }

    static string ComoTexto(object v) => v switch
    {
        string s => s,
        long l => l.ToString(Inv),
        double d => d.ToString("R", Inv),
        byte[] b => "0x" + Convert.ToHexString(b),
        _ => Convert.ToString(v, Inv) ?? "",
    };

    static void Inferir(Columna col, List<object?[]> filas, int i)
    {
        bool hayTexto = false, hayReal = false, hayBlob = false, hayEntero = false;
        long min = 0, max = 0;
        foreach (var f in filas)
        {
            switch (f[i])
            {
                case null: break;
                case long l: hayEntero = true; min = Math.Min(min, l); max = Math.Max(max, l); break;
                case double: hayReal = true; break;
                case byte[]: hayBlob = true; break;
                default: hayTexto = true; break;
            }
        }
        if (hayTexto || (hayBlob && (hayEntero || hayReal)) || !(hayBlob || hayEntero || hayReal))
        {
            col.Tipo = TipoTds.Texto;
            foreach (var f in filas) if (f[i] != null) f[i] = ComoTexto(f[i]!);
        }
        else if (hayBlob) col.Tipo = TipoTds.Binario;
        else if (hayReal)
        {
            col.Tipo = TipoTds.Float;
            foreach (var f in filas) if (f[i] is long l) f[i] = (double)l;
        }
        else if (min >= int.MinValue && max <= int.MaxValue)
        {
            col.Tipo = TipoTds.Int;
            foreach (var f in filas) if (f[i] is long l) f[i] = (int)l;
        }
        else col.Tipo = TipoTds.BigInt;
        Largos(col, filas, i);
    }

    static void Largos(Columna col, List<object?[]> filas, int i)
    {
        if (col.Tipo == TipoTds.Texto) col.Max = filas.Any(f => f[i] is string s && s.Length > 4000);
        else if (col.Tipo == TipoTds.Binario) col.Max = filas.Any(f => f[i] is byte[] b && b.Length > 8000);
    }

    /// <summary>CONVERT/CAST a varchar (con estilo de fecha 120, 121, 23…) y largo.</summary>
    public static object? Texto(object? x, object? estilo, object? largo)
    {
        if (x == null || x is DBNull) return null;
        string s = ComoTexto(x);
        if (estilo is long e && x is string && LeerFecha(s, out var f))
        {
            // Only the styles listed here change the text; any other style leaves it as ComoTexto
            // gave it, whereas SQL Server formats each valid style its own way and rejects styles
            // it does not know.
            var formato = e switch
            {
                120 or 20 => "yyyy-MM-dd HH:mm:ss",
                121 or 21 => "yyyy-MM-dd HH:mm:ss.fff",
                126 => "yyyy-MM-ddTHH:mm:ss.fff",
                23 => "yyyy-MM-dd",
                101 => "MM/dd/yyyy",
                103 => "dd/MM/yyyy",
                112 => "yyyyMMdd",
                108 or 8 => "HH:mm:ss",
                _ => null,
            };
            if (formato != null) s = f.ToString(formato, Inv);
        }
        if (largo is long n && n > 0 && s.Length > n) s = s[..(int)n];
        return s;
    }

    public static object? FechaSql(object? x) =>
        x is string s && LeerFecha(s, out var f) ? Fecha(f) : x is DBNull ? null : x;
}
