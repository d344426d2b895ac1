// Stand-in de Microsoft SQL Server: esta parte traduce el subconjunto de T-SQL que usa el producto
// al SQL de SQLite (TOP, IsNull, CONVERT/CAST, '+' de cadenas, [corchetes], dbo., GETDATE, NEWID,
// @@ROWCOUNT…) y guarda los tipos declarados de las columnas para tipar los resultados.
using System.Globalization;
using Microsoft.Data.Sqlite;

namespace SqlServer;

/// <summary>Tipos declarados de las columnas de las tablas (tal como los escribió el script T-SQL).</summary>
static class Esquema
{
    static readonly object Cerrojo = new();
    static Dictionary<string, Dictionary<string, string>> _tablas = new(StringComparer.OrdinalIgnoreCase);
    static Dictionary<string, string?> _columnas = new(StringComparer.OrdinalIgnoreCase);

    public static void Refrescar(SqliteConnection db)
    {
        var tablas = new Dictionary<string, Dictionary<string, string>>(StringComparer.OrdinalIgnoreCase);
        var nombres = new List<string>();
        using (var c = db.CreateCommand())
        {
            c.CommandText = "SELECT name FROM sqlite_master WHERE type IN ('table','view') AND name NOT LIKE 'sqlite_%'";
            using var r = c.ExecuteReader();
            while (r.Read()) nombres.Add(r.GetString(0));
        }
        foreach (var n in nombres)
        {
            var cols = new Dictionary<string, string>(StringComparer.OrdinalIgnoreCase);
            using var c = db.CreateCommand();
            c.CommandText = "SELECT name, type FROM pragma_table_info($t)";
            c.Parameters.AddWithValue("$t", n);
            using var r = c.ExecuteReader();
            while (r.Read()) cols[r.GetString(0)] = r.IsDBNull(1) ? "" : r.GetString(1);
            tablas[n] = cols;
        }
        var columnas = new Dictionary<string, string?>(StringComparer.OrdinalIgnoreCase);
        foreach (var t in tablas.Values)
            foreach (var (col, tipo) in t)
            {
                if (!columnas.TryGetValue(col, out var previo)) columnas[col] = tipo;
                else if (previo != null && Tipos.Categoria(previo) != Tipos.Categoria(tipo)) columnas[col] = null;
            }
        lock (Cerrojo) { _tablas = tablas; _columnas = columnas; }
    }

    public static bool Existe(string nombre) { lock (Cerrojo) return _tablas.ContainsKey(nombre); }

    public static string? Tipo(string? tabla, string? columna)
    {
        if (tabla == null || columna == null) return null;
        lock (Cerrojo) return _tablas.TryGetValue(tabla, out var t) && t.TryGetValue(columna, out var tipo) ? tipo : null;
    }

    public static string? TipoColumna(string columna) { lock (Cerrojo) return _columnas.TryGetValue(columna, out var t) ? t : null; }
}

sealed class Traduccion
{
    public string Sql = "";
    public string?[]? Tipos;
    public string?[]? Nombres;
}

static class Traductor
{
    static Tok Id(string v) => new(TT.Ident, v);
    static Tok Crudo(string v) => new(TT.Crudo, v);

    /// <summary>Quita los prefijos de base y esquema (Peaje_PELDARIA.dbo.X, dbo.X, [dbo].[X]).</summary>
    public static List<Tok> SinEsquema(List<Tok> t)
    {
        var r = new List<Tok>();
        for (int i = 0; i < t.Count; i++)
        {
            if (t[i].T == TT.Ident && i + 2 < t.Count && t[i + 1].Sim(".") && t[i + 2].T == TT.Ident
                && i + 4 < t.Count && t[i + 3].Sim(".") && t[i + 4].T == TT.Ident && (i == 0 || !t[i - 1].Sim(".")))
            { i += 3; r.Add(t[i + 1]); i++; continue; }
            if (t[i].T == TT.Ident && i + 2 < t.Count && t[i + 1].Sim(".") && t[i + 2].Sim(".")) { i += 2; continue; }
            if (t[i].T == TT.Ident && string.Equals(t[i].V, "dbo", StringComparison.OrdinalIgnoreCase) && i + 1 < t.Count && t[i + 1].Sim(".")
                && (i == 0 || !t[i - 1].Sim("."))) { i++; continue; }
            r.Add(t[i]);
        }
        return r;
    }

    public static Traduccion Traducir(List<Tok> entrada, Ambito a, long filas)
    {
        var t = SinEsquema(entrada);
        if (t.Count > 1 && t[0].Es("INSERT") && !t[1].Es("INTO")) t.Insert(1, Id("INTO"));
        if (t.Count > 1 && t[0].Es("DELETE") && !t[1].Es("FROM")) t.Insert(1, Id("FROM"));
        Top(t);
        var res = new Traduccion();
        ListaSelect(t, a, res);
        Mas(t, a);
        res.Sql = Lexico.Unir(Reescribir(t, a, filas));
        return res;
    }

    /// <summary>TOP n / TOP (n) → LIMIT al final de la misma consulta.</summary>
    static void Top(List<Tok> t)
    {
        for (int i = 0; i < t.Count; i++)
        {
            if (!t[i].Es("SELECT")) continue;
            int j = i + 1;
            if (j < t.Count && t[j].EsAlguna("ALL", "DISTINCT")) j++;
            if (j >= t.Count || !t[j].Es("TOP")) continue;
            int k = j + 1, e;
            List<Tok>? lim;
            if (k < t.Count && t[k].Sim("(")) { int c = Lexico.Cierre(t, k); lim = t.GetRange(k, c - k + 1); e = c + 1; }
            else { lim = new() { t[k] }; e = k + 1; }
            // TOP n PERCENT drops the limit entirely, so every row comes back, whereas SQL Server
            // returns only that share of the rows.
            if (e < t.Count && t[e].Es("PERCENT")) { lim = null; e++; }
            // WITH TIES is removed, so rows that tie with the last row inside the limit are not
            // added as SQL Server would add them.
            if (e + 1 < t.Count && t[e].Es("WITH") && t[e + 1].Es("TIES")) e += 2;
            t.RemoveRange(j, e - j);
            if (lim == null) continue;
            int prof = 0, fin = t.Count;
            for (int k2 = j; k2 < t.Count; k2++)
            {
                if (t[k2].Sim("(")) prof++;
                else if (t[k2].Sim(")")) { if (prof == 0) { fin = k2; break; } prof--; }
                else if (prof == 0 && t[k2].EsAlguna("UNION", "EXCEPT", "INTERSECT")) { fin = k2; break; }
            }
            var ins = new List<Tok> { Id("LIMIT") };
            ins.AddRange(lim);
            t.InsertRange(fin, ins);
        }
    }

    static readonly string[] FinLista = { "FROM", "WHERE", "GROUP", "ORDER", "UNION", "EXCEPT", "INTERSECT", "HAVING", "INTO", "LIMIT" };

    /// <summary>Nombres y tipos (CAST/CONVERT/IsNull/@var) de las columnas de la consulta de primer nivel.</summary>
    static void ListaSelect(List<Tok> t, Ambito a, Traduccion res)
    {
        if (t.Count < 2 || !t[0].Es("SELECT")) return;
        int i = 1;
        if (t[i].EsAlguna("ALL", "DISTINCT")) i++;
        int prof = 0, fin = t.Count;
        for (int k = i; k < t.Count; k++)
        {
            if (t[k].Sim("(")) prof++;
            else if (t[k].Sim(")")) prof--;
            else if (prof == 0 && t[k].EsAlguna(FinLista)) { fin = k; break; }
        }
        var items = Lexico.Argumentos(t, i, fin);
        var tipos = new string?[items.Count];
        var nombres = new string?[items.Count];
        var nueva = new List<Tok>();
        for (int n = 0; n < items.Count; n++)
        {
            var it = items[n];
            if (it.Count == 0) return;
            if (it[^1].Sim("*")) return;
            if (it[0].T == TT.Var && it.Count > 1 && it[1].Sim("=")) return; // SELECT @x = … (asignación)
            string? alias = null;
            var expr = it;
            if (it.Count > 2 && (it[0].T == TT.Ident || it[0].T == TT.Cadena) && it[1].Sim("="))
            { alias = it[0].V; expr = it.GetRange(2, it.Count - 2); it = new List<Tok>(expr) { Id("AS"), new Tok(TT.Ident, alias, true) }; }
            else if (it.Count >= 3 && it[^2].Es("AS")) { alias = it[^1].V; expr = it.GetRange(0, it.Count - 2); }
            else if (it.Count >= 2 && (it[^1].T == TT.Ident && !it[^1].Es("END") || it[^1].T == TT.Cadena) && !it[^2].Sim(".")
                     && (it[^2].T is TT.Ident or TT.Cadena or TT.Numero or TT.Var || it[^2].Sim(")")) && !it[^2].EsAlguna("CASE", "WHEN", "THEN", "ELSE", "AND", "OR", "NOT", "IS", "LIKE", "IN", "BETWEEN", "AS"))
            { alias = it[^1].V; expr = it.GetRange(0, it.Count - 1); }
            if (alias != null) nombres[n] = alias;
            else if (expr.Count == 1 && expr[0].T == TT.Ident) nombres[n] = expr[0].V;
            else if (expr.Count == 3 && expr[1].Sim(".") && expr[2].T == TT.Ident) nombres[n] = expr[2].V;
            else nombres[n] = "";
            tipos[n] = TipoExpresion(expr, a);
            if (n > 0) nueva.Add(new Tok(TT.Simbolo, ","));
            nueva.AddRange(it);
        }
        t.RemoveRange(i, fin - i);
        t.InsertRange(i, nueva);
        res.Tipos = tipos;
        res.Nombres = nombres;
    }

    static string? TipoExpresion(List<Tok> e, Ambito a)
    {
        if (e.Count == 1 && e[0].T == TT.Var) return a.Tipo(e[0].V);
        if (e.Count < 3 || e[0].T != TT.Ident || !e[1].Sim("(") || Lexico.Cierre(e, 1) != e.Count - 1) return null;
        if (e[0].Es("CAST"))
        {
            int prof = 0, como = -1;
            for (int k = 2; k < e.Count - 1; k++)
            {
                if (e[k].Sim("(")) prof++; else if (e[k].Sim(")")) prof--;
                else if (prof == 0 && e[k].Es("AS")) como = k;
            }
            return como < 0 ? null : TextoTipo(e.GetRange(como + 1, e.Count - 2 - como));
        }
        var args = Lexico.Argumentos(e, 2, e.Count - 1);
        if (e[0].Es("CONVERT") && args.Count >= 2) return TextoTipo(args[0]);
        if (e[0].EsAlguna("ISNULL", "COALESCE", "IFNULL") && args.Count >= 1)
        {
            var x = args[0];
            if (x.Count == 1 && x[0].T == TT.Ident) return Esquema.TipoColumna(x[0].V);
            if (x.Count == 3 && x[1].Sim(".") && x[2].T == TT.Ident) return Esquema.TipoColumna(x[2].V);
            if (x.Count == 1 && x[0].T == TT.Var) return a.Tipo(x[0].V);
            return TipoExpresion(x, a);
        }
        if (e[0].EsAlguna("SUM", "MAX", "MIN", "AVG") && args.Count == 1)
        {
            var x = args[0];
            var tipo = x.Count == 1 && x[0].T == TT.Ident ? Esquema.TipoColumna(x[0].V)
                : x.Count == 3 && x[1].Sim(".") && x[2].T == TT.Ident ? Esquema.TipoColumna(x[2].V) : TipoExpresion(x, a);
            if (tipo == null || Tipos.Categoria(tipo) == "bit") return null;
            // SUM de decimal(p,s) es decimal(38,s) en SQL Server.
            if (e[0].Es("SUM") && Tipos.Categoria(tipo) == "decimal" && tipo.Contains(','))
                return "decimal(38," + tipo[(tipo.IndexOf(',') + 1)..];
            return tipo;
        }
        return null;
    }

    public static string TextoTipo(List<Tok> t) => string.Concat(t.Select(x => x.V)).ToLowerInvariant();

    /// <summary>'+' entre cadenas → '||'.</summary>
    static void Mas(List<Tok> t, Ambito a)
    {
        // Whether '+' joins strings is guessed from the neighbouring tokens and the declared
        // column types. Where neither side is recognized as text, it stays '+', which SQLite
        // treats as numeric addition, while SQL Server decides from the actual types of the
        // operands.
        for (int k = 1; k < t.Count - 1; k++)
        {
            if (!t[k].Sim("+")) continue;
            var p = t[k - 1];
            if (p.T == TT.Simbolo && !p.Sim(")")) continue;
            if (p.EsAlguna("SELECT", "WHERE", "AND", "OR", "THEN", "ELSE", "WHEN", "SET", "RETURN", "NOT")) continue;
            if (TextoIzquierda(t, k, a) || TextoDerecha(t, k, a)) t[k] = new Tok(TT.Simbolo, "||");
        }
    }

    static bool ColumnaTexto(string c) { var tipo = Esquema.TipoColumna(c); return tipo != null && Tipos.Categoria(tipo) == "texto"; }

    static bool TextoIzquierda(List<Tok> t, int k, Ambito a)
    {
        var x = t[k - 1];
        if (x.T == TT.Cadena) return true;
        if (x.T == TT.Var) return Tipos.Categoria(a.Tipo(x.V)) == "texto";
        if (x.T == TT.Ident) return ColumnaTexto(x.V);
        if (x.Sim(")"))
        {
            int prof = 0, m = k - 1;
            for (; m >= 0; m--)
            {
                if (t[m].Sim(")")) prof++;
                else if (t[m].Sim("(") && --prof == 0) break;
            }
            return m >= 0 && FuncionTexto(m > 0 ? t[m - 1] : null, t, m, k - 1, a);
        }
        return false;
    }

    static bool TextoDerecha(List<Tok> t, int k, Ambito a)
    {
        var x = t[k + 1];
        if (x.T == TT.Cadena) return true;
        if (x.T == TT.Var) return Tipos.Categoria(a.Tipo(x.V)) == "texto";
        if (x.T == TT.Ident && k + 2 < t.Count && t[k + 2].Sim("(")) return FuncionTexto(x, t, k + 2, Lexico.Cierre(t, k + 2), a);
        if (x.T == TT.Ident && k + 3 < t.Count && t[k + 2].Sim(".") && t[k + 3].T == TT.Ident) return ColumnaTexto(t[k + 3].V);
        if (x.T == TT.Ident) return ColumnaTexto(x.V);
        if (x.Sim("(")) return FuncionTexto(null, t, k + 1, Lexico.Cierre(t, k + 1), a);
        return false;
    }

    static bool FuncionTexto(Tok? f, List<Tok> t, int abre, int cierra, Ambito a)
    {
        if (f != null && f.T == TT.Ident && !f.Q)
        {
            if (f.Es("CAST"))
            {
                int prof = 0, como = -1;
                for (int k = abre + 1; k < cierra; k++)
                {
                    if (t[k].Sim("(")) prof++; else if (t[k].Sim(")")) prof--;
                    else if (prof == 0 && t[k].Es("AS")) como = k;
                }
                return como > 0 && Tipos.Categoria(t[como + 1].V) == "texto";
            }
            if (f.Es("CONVERT")) return Tipos.Categoria(t[abre + 1].V) == "texto";
            if (f.EsAlguna("UPPER", "LOWER", "LTRIM", "RTRIM", "TRIM", "SUBSTRING", "LEFT", "RIGHT", "REPLACE", "CONCAT", "STR", "REPLICATE", "SPACE", "FORMAT")) return true;
            if (f.EsAlguna("ISNULL", "COALESCE", "IFNULL"))
                return Lexico.Argumentos(t, abre + 1, cierra).Any(x => x.Count == 1 && (x[0].T == TT.Cadena || (x[0].T == TT.Ident && ColumnaTexto(x[0].V)) || (x[0].T == TT.Var && Tipos.Categoria(a.Tipo(x[0].V)) == "texto")));
            if (!f.EsAlguna("IN", "AND", "OR", "NOT", "WHERE", "ON", "WHEN", "THEN", "ELSE", "SELECT", "EXISTS")) return false;
        }
        int p = 0;
        for (int k = abre + 1; k < cierra; k++)
        {
            if (t[k].Sim("(")) p++; else if (t[k].Sim(")")) p--;
            else if (p == 0 && (t[k].T == TT.Cadena || t[k].Sim("||"))) return true;
        }
        return false;
    }

    static string Texto(List<Tok> t, Ambito a, long filas) => Lexico.Unir(Reescribir(t, a, filas));

    /// <summary>Funciones y palabras de T-SQL → SQLite.</summary>
    public static List<Tok> Reescribir(List<Tok> t, Ambito a, long filas)
    {
        var o = new List<Tok>();
        for (int i = 0; i < t.Count; i++)
        {
            var x = t[i];
            if (x.T == TT.Var)
            {
                switch (x.V.ToUpperInvariant())
                {
                    case "@@ROWCOUNT": o.Add(new Tok(TT.Numero, filas.ToString(CultureInfo.InvariantCulture))); continue;
                    case "@@IDENTITY": o.Add(Crudo("last_insert_rowid()")); continue;
                    // @@ERROR is always 0 here, unlike SQL Server, where it holds the error number
                    // of the last statement.
                    case "@@ERROR": o.Add(new Tok(TT.Numero, "0")); continue;
                    case "@@TRANCOUNT": o.Add(new Tok(TT.Numero, a.Sesion?.Transacciones.ToString(CultureInfo.InvariantCulture) ?? "0")); continue;
                    // @@SPID is the fixed number 51 here rather than the id of the current
                    // session.
                    case "@@SPID": o.Add(new Tok(TT.Numero, "51")); continue;
                    // @@VERSION and @@SERVERNAME become fixed strings here rather than values read
                    // from a server.
                    case "@@VERSION": o.Add(new Tok(TT.Cadena, "Microsoft SQL Server (stand-in sobre SQLite)")); continue;
                    case "@@SERVERNAME": o.Add(new Tok(TT.Cadena, "PELDARIA")); continue;
                }
                o.Add(x);
                continue;
            }
            if (x.T == TT.Ident && !x.Q)
            {
                bool llamada = i + 1 < t.Count && t[i + 1].Sim("(");
                if (x.Es("CURRENT_TIMESTAMP")) { o.Add(Crudo("tsql_ahora()")); continue; }
                // Table hints such as NOLOCK are dropped along with their parentheses, so they
                // have no effect on locking.
                if (x.Es("WITH") && llamada && i + 2 < t.Count && t[i + 2].EsAlguna("NOLOCK", "ROWLOCK", "UPDLOCK", "READPAST", "HOLDLOCK", "NOWAIT", "TABLOCK", "TABLOCKX", "READUNCOMMITTED", "XLOCK", "PAGLOCK"))
                { i = Lexico.Cierre(t, i + 1); continue; }
                if (llamada)
                {
                    int c = Lexico.Cierre(t, i + 1);
                    var args = Lexico.Argumentos(t, i + 2, c);
                    string? hecho = null;
                    switch (x.V.ToUpperInvariant())
                    {
                        case "ISNULL": o.Add(Id("IFNULL")); continue;
                        // LEN becomes SQLite's length, which counts trailing spaces that SQL
                        // Server's LEN leaves out.
                        case "LEN": o.Add(Id("length")); continue;
                        case "SUBSTRING": o.Add(Id("substr")); continue;
                        case "GETDATE": case "SYSDATETIME": case "GETUTCDATE": hecho = x.Es("GETUTCDATE") ? "tsql_ahora_utc()" : "tsql_ahora()"; break;
                        case "NEWID": hecho = "tsql_newid()"; break;
                        // IDENT_CURRENT ignores its table argument and, like SCOPE_IDENTITY, gives
                        // the last rowid SQLite inserted on this connection, whereas SQL Server's
                        // IDENT_CURRENT reports the last identity value for the named table from
                        // any session.
                        case "SCOPE_IDENTITY": case "IDENT_CURRENT": hecho = "last_insert_rowid()"; break;
                        case "OBJECT_ID":
                            {
                                var nombre = args.Count > 0 && args[0].Count == 1 ? args[0][0].V : "";
                                nombre = nombre.Split('.').Last().Trim('[', ']');
                                // OBJECT_ID gives 1 or NULL here, not the object's id number as in
                                // SQL Server, so it only works for tests of whether an object
                                // exists.
                                hecho = Esquema.Existe(nombre) || Motor.ExisteProc(nombre) ? "1" : "NULL";
                            }
                            break;
                        // A third CHARINDEX argument, the start position, is ignored.
                        case "CHARINDEX" when args.Count >= 2:
                            hecho = $"instr({Texto(args[1], a, filas)}, {Texto(args[0], a, filas)})"; break;
                        case "CAST" when args.Count == 1:
                            {
                                var e = args[0];
                                int prof = 0, como = -1;
                                for (int k = 0; k < e.Count; k++)
                                {
                                    if (e[k].Sim("(")) prof++; else if (e[k].Sim(")")) prof--;
                                    else if (prof == 0 && e[k].Es("AS")) como = k;
                                }
                                if (como > 0) hecho = Convertir(Texto(e.GetRange(0, como), a, filas), e.GetRange(como + 1, e.Count - como - 1), null);
                            }
                            break;
                        case "CONVERT" when args.Count >= 2:
                            {
                                string? estilo = args.Count > 2 ? Texto(args[2], a, filas) : null;
                                hecho = Convertir(Texto(args[1], a, filas), args[0], estilo);
                            }
                            break;
                    }
                    if (hecho != null) { o.Add(Crudo(hecho)); i = c; continue; }
                }
            }
            o.Add(x);
        }
        return o;
    }

    /// <summary>CAST/CONVERT a un tipo T-SQL con su equivalente en SQLite.</summary>
    static string Convertir(string e, List<Tok> tipo, string? estilo)
    {
        var nombre = tipo.Count > 0 ? tipo[0].V.ToLowerInvariant() : "";
        var nums = tipo.Where(x => x.T == TT.Numero).Select(x => int.Parse(x.V, CultureInfo.InvariantCulture)).ToList();
        bool max = tipo.Any(x => x.Es("MAX"));
        switch (Tipos.Categoria(nombre))
        {
            case "texto":
                int largo = max || nombre.EndsWith("text") ? -1 : nums.Count > 0 ? nums[0] : 30;
                return $"tsql_texto({e}, {estilo ?? "NULL"}, {largo})";
            case "entero": case "bit": return $"CAST({e} AS INTEGER)";
            // Decimal and money targets become a rounded REAL, a floating-point value, not SQL
            // Server's exact decimal; any precision given is ignored, and only the scale is used
            // for rounding.
            case "decimal": return nombre.Contains("money") ? $"ROUND(CAST({e} AS REAL), 4)" : $"ROUND(CAST({e} AS REAL), {(nums.Count > 1 ? nums[1] : 0)})";
            case "real": return $"CAST({e} AS REAL)";
            case "fecha": return nombre == "date" ? $"substr(tsql_fecha({e}), 1, 10)" : $"tsql_fecha({e})";
            case "guid": return $"upper(CAST({e} AS TEXT))";
            case "binario": return $"CAST({e} AS BLOB)";
            default: return e;
        }
    }
}
