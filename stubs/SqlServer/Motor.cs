// Stand-in de Microsoft SQL Server: esta parte ejecuta los lotes T-SQL y las llamadas RPC sobre
// SQLite (Microsoft.Data.Sqlite): procedimientos almacenados (CREATE PROCEDURE / EXEC / RPC con
// parámetros tipados, sp_executesql), variables, IF/BEGIN/END, TRUNCATE, BACKUP DATABASE,
// DBCC CHECKDB, transacciones; y escribe los tokens TDS de la respuesta.
using System.Buffers.Binary;
using System.Collections.Concurrent;
using System.Globalization;
using System.Text;
using Microsoft.Data.Sqlite;

namespace SqlServer;

sealed class Variable
{
    public string? Tipo;
    public object? Valor;
}

sealed class Ambito
{
    public Dictionary<string, Variable> Vars = new(StringComparer.OrdinalIgnoreCase);
    public Sesion? Sesion;
    public string? Proc;
    public bool Retornar;
    public string? Tipo(string nombre) => Vars.TryGetValue(nombre, out var v) ? v.Tipo : null;
}

sealed record Parametro(string Nombre, string Tipo, List<Tok>? Defecto, bool Salida);
sealed record Argumento(string? Nombre, object? Valor, bool Defecto = false);

sealed class Procedimiento
{
    public string Nombre = "";
    public List<Parametro> Parametros = new();
    public List<Nodo> Cuerpo = new();
}

static class Motor
{
    public static string RutaDb = "";
    static readonly ConcurrentDictionary<string, Procedimiento> Procs = new(StringComparer.OrdinalIgnoreCase);

    public static bool ExisteProc(string nombre) => Procs.ContainsKey(nombre);
    public static bool TryProc(string nombre, out Procedimiento p) => Procs.TryGetValue(nombre, out p!);

    public static SqliteConnection Abrir()
    {
        var c = new SqliteConnection(new SqliteConnectionStringBuilder { DataSource = RutaDb, Pooling = false, DefaultTimeout = 30 }.ToString());
        c.Open();
        c.CreateFunction<object?, object?, object?, object?>("tsql_texto", Tipos.Texto, isDeterministic: true);
        c.CreateFunction<object?, object?>("tsql_fecha", Tipos.FechaSql, isDeterministic: true);
        c.CreateCollation("TSQLFECHA", Tipos.CompararFechas);
        c.CreateCollation("TSQLDIA", Tipos.CompararDias);
        c.CreateFunction("tsql_ahora", () => Tipos.Fecha(DateTime.Now));
        c.CreateFunction("tsql_ahora_utc", () => Tipos.Fecha(DateTime.UtcNow));
        c.CreateFunction("tsql_newid", () => Guid.NewGuid().ToString("D").ToUpperInvariant());
        return c;
    }

    public static void Iniciar(string ruta)
    {
        RutaDb = ruta;
        using var db = Abrir();
        using (var c = db.CreateCommand())
        {
            c.CommandText = "PRAGMA journal_mode=WAL; CREATE TABLE IF NOT EXISTS _tsql_procedimientos (nombre TEXT PRIMARY KEY COLLATE NOCASE, texto TEXT NOT NULL)";
            c.ExecuteNonQuery();
        }
        using (var c = db.CreateCommand())
        {
            c.CommandText = "SELECT texto FROM _tsql_procedimientos";
            using var r = c.ExecuteReader();
            while (r.Read())
            {
                var p = Compilar(Lexico.Tokens(r.GetString(0)));
                Procs[p.Nombre] = p;
            }
        }
        Esquema.Refrescar(db);
    }

    /// <summary>CREATE [OR ALTER] PROC[EDURE] nombre @p tipo [= defecto] [OUTPUT], … AS cuerpo.</summary>
    public static Procedimiento Compilar(List<Tok> t0)
    {
        var t = Traductor.SinEsquema(t0);
        int k = 0;
        if (t[k].Es("CREATE")) { k++; if (t[k].Es("OR")) k += 2; } else k++;
        k++;
        var p = new Procedimiento { Nombre = t[k].V };
        k++;
        if (k + 1 < t.Count && t[k].Sim(";")) k += 2;
        int prof = 0, fin = k;
        for (; fin < t.Count; fin++)
        {
            if (t[fin].Sim("(")) prof++;
            else if (t[fin].Sim(")")) prof--;
            else if (prof == 0 && t[fin].Es("AS")) break;
        }
        var cab = t.GetRange(k, fin - k);
        int con = cab.FindIndex(x => x.Es("WITH"));
        if (con >= 0) cab = cab.GetRange(0, con);
        if (cab.Count > 1 && cab[0].Sim("(") && Lexico.Cierre(cab, 0) == cab.Count - 1) cab = cab.GetRange(1, cab.Count - 2);
        foreach (var a in Lexico.Argumentos(cab, 0, cab.Count))
        {
            if (a.Count == 0 || a[0].T != TT.Var) continue;
            int j = 1;
            if (j < a.Count && a[j].Es("AS")) j++;
            var tipo = new List<Tok>();
            while (j < a.Count && !a[j].Sim("=") && !a[j].EsAlguna("OUTPUT", "OUT", "READONLY", "VARYING")) tipo.Add(a[j++]);
            List<Tok>? defecto = null;
            if (j < a.Count && a[j].Sim("="))
            {
                j++;
                defecto = new();
                while (j < a.Count && !a[j].EsAlguna("OUTPUT", "OUT", "READONLY")) defecto.Add(a[j++]);
            }
            bool salida = a.Skip(1).Any(x => x.EsAlguna("OUTPUT", "OUT"));
            p.Parametros.Add(new Parametro(a[0].V, Traductor.TextoTipo(tipo), defecto, salida));
        }
        var cuerpo = fin + 1 < t.Count ? t.GetRange(fin + 1, t.Count - fin - 1) : new List<Tok>();
        p.Cuerpo = Lexico.Nodos(Lexico.Sentencias(cuerpo));
        return p;
    }

    public static void Guardar(SqliteConnection db, List<Tok> t, bool reemplazar)
    {
        var p = Compilar(t);
        if (!reemplazar && Procs.ContainsKey(p.Nombre))
            throw new ErrorTsql(2714, $"There is already an object named '{p.Nombre}' in the database.");
        using var c = db.CreateCommand();
        c.CommandText = "INSERT OR REPLACE INTO _tsql_procedimientos (nombre, texto) VALUES ($n, $t)";
        c.Parameters.AddWithValue("$n", p.Nombre);
        c.Parameters.AddWithValue("$t", Lexico.Unir(t));
        c.ExecuteNonQuery();
        Procs[p.Nombre] = p;
    }

    public static void Quitar(SqliteConnection db, string nombre)
    {
        Procs.TryRemove(nombre, out _);
        using var c = db.CreateCommand();
        c.CommandText = "DELETE FROM _tsql_procedimientos WHERE nombre = $n";
        c.Parameters.AddWithValue("$n", nombre);
        c.ExecuteNonQuery();
    }

    /// <summary>Error de SQLite → error con número y texto de SQL Server.</summary>
    public static ErrorTsql ComoError(Exception e)
    {
        if (e is ErrorTsql t) return t;
        var m = e.Message;
        if (e is SqliteException se)
        {
            m = m.StartsWith("SQLite Error") && m.Contains(": '") ? m[(m.IndexOf(": '") + 3)..].TrimEnd('.', '\'') : m;
            string Tras(string prefijo) => m[(m.IndexOf(prefijo) + prefijo.Length)..].Trim();
            if (m.Contains("no such table: ")) return new ErrorTsql(208, $"Invalid object name '{Tras("no such table: ").Replace("main.", "")}'.");
            if (m.Contains("no such column: ")) return new ErrorTsql(207, $"Invalid column name '{Tras("no such column: ")}'.");
            if (m.Contains("UNIQUE constraint failed: "))
            {
                var tc = Tras("UNIQUE constraint failed: ").Split('.');
                // Every SQLite UNIQUE failure becomes error 2627 naming a primary key PK_<table>;
                // SQL Server names the actual constraint, says UNIQUE KEY for unique constraints
                // and raises 2601 for unique indexes.
                return new ErrorTsql(2627, $"Violation of PRIMARY KEY constraint 'PK_{tc[0]}'. Cannot insert duplicate key in object 'dbo.{tc[0]}'.", 14);
            }
            if (m.Contains("NOT NULL constraint failed: "))
            {
                var tc = Tras("NOT NULL constraint failed: ").Split('.');
                return new ErrorTsql(515, $"Cannot insert the value NULL into column '{tc.Last()}', table 'Peaje_PELDARIA.dbo.{tc[0]}'; column does not allow nulls. INSERT fails.");
            }
            if (m.Contains("already exists")) return new ErrorTsql(2714, $"There is already an object named '{m.Split(' ').Reverse().Skip(2).FirstOrDefault()}' in the database.");
            if (m.Contains("syntax error") && m.Contains("near \""))
            {
                var cerca = m[(m.IndexOf("near \"") + 6)..];
                return new ErrorTsql(102, $"Incorrect syntax near '{cerca[..Math.Max(0, cerca.IndexOf('"'))]}'.", 15);
            }
            if (m.Contains("Must add values for the following parameters: "))
                return new ErrorTsql(137, $"Must declare the scalar variable \"{Tras("parameters: ").TrimEnd('.').Split(',')[0]}\".", 15);
            // Any other SQLite constraint failure (code 19) becomes 547 carrying SQLite's own
            // text, while SQL Server's 547 message names the conflicting FOREIGN KEY or CHECK
            // constraint.
            if (se.SqliteErrorCode == 19) return new ErrorTsql(547, m);
        }
        return new ErrorTsql(50000, m);
    }
}

sealed class Sesion : IDisposable
{
    public readonly SqliteConnection Db = Motor.Abrir();
    public Salida Out = new();
    public bool NoCount;
    public long Filas;
    public int Transacciones;
    int _prof;
    long _idTx;
    bool _hayDone;

    public void Dispose() => Db.Dispose();

    void Done(Ambito a, ushort estado, ushort comando, long filas)
    {
        Out.Done(a.Proc != null ? Salida.DONEINPROC : Salida.DONE, estado, comando, filas);
        _hayDone = true;
    }

    public byte[] Respuesta()
    {
        if (!_hayDone) Out.Done(Salida.DONE, 0, 0, 0);
        _hayDone = false;
        var b = Out.Terminar();
        Out = new Salida();
        return b;
    }

    public void Reiniciar()
    {
        NoCount = false;
        if (Transacciones > 0) { Sql("ROLLBACK"); Transacciones = 0; }
        Out.EnvCambio(18, new byte[] { 0 }, new byte[] { 0 });
    }

    public static readonly bool Traza = Environment.GetEnvironmentVariable("SQLSERVER_TRAZA") == "1";

    void Sql(string sql)
    {
        if (Traza) Console.Error.WriteLine("sqlite> " + sql);
        using var c = Db.CreateCommand();
        c.CommandText = sql;
        c.ExecuteNonQuery();
    }

    // ===== mensajes del cliente =====

    public void Lote(byte[] datos)
    {
        var l = new Lector(datos);
        l.SaltarEncabezados();
        var texto = Encoding.Unicode.GetString(datos, l.Pos, datos.Length - l.Pos);
        try { Lote(texto, null); }
        catch (Exception e) { Fallo(e, Salida.DONE, null, texto); }
    }

    void Fallo(Exception e, byte token, string? proc, string que)
    {
        var er = Motor.ComoError(e);
        Console.Error.WriteLine($"error {er.Numero}: {er.Message}  <- {(que.Length > 300 ? que[..300] + "…" : que).ReplaceLineEndings(" ")}");
        if (er.Numero == 50000 && e is not ErrorTsql) Console.Error.WriteLine(e);
        Out.Error(er.Numero, er.Clase, er.Message, proc ?? "");
        Out.Done(token, Salida.ERROR, 0, 0);
        _hayDone = true;
    }

    public void Rpc(byte[] datos)
    {
        var l = new Lector(datos);
        l.SaltarEncabezados();
        while (!l.Fin)
        {
            int largo = l.U16();
            string nombre;
            if (largo == 0xFFFF)
            {
                int id = l.U16();
                // sp_prepare, sp_execute and sp_prepexec are named but not run: Llamar answers
                // them with error 2812, and sp_unprepare is accepted without effect, whereas SQL
                // Server runs all of them.
                nombre = id switch { 10 => "sp_executesql", 11 => "sp_prepare", 12 => "sp_execute", 13 => "sp_prepexec", 15 => "sp_unprepare", _ => $"proc#{id}" };
            }
            else nombre = l.Uni(largo);
            l.U16();
            var args = new List<Argumento>();
            while (!l.Fin && l.Pos < datos.Length && datos[l.Pos] != 0xFF && datos[l.Pos] != 0x80)
            {
                var n = l.BVarchar();
                byte estado = l.U8();
                var (v, _) = l.Parametro();
                args.Add(new Argumento(n.Length == 0 ? null : n, v, (estado & 0x02) != 0 && v == null));
            }
            if (!l.Fin) l.U8();
            try { Llamar(nombre, args, new Ambito { Sesion = this }); }
            catch (Exception e) { _prof = 0; Fallo(e, Salida.DONEPROC, nombre, "RPC " + nombre); }
        }
    }

    public void Transaccion(byte[] datos)
    {
        var l = new Lector(datos);
        l.SaltarEncabezados();
        int tipo = l.U16();
        try
        {
            switch (tipo)
            {
                case 5: Iniciar(); break;
                case 7: Confirmar(); break;
                case 8: Deshacer(); break;
            }
            Out.Done(Salida.DONE, 0, 0, 0);
            _hayDone = true;
        }
        catch (Exception e) { Fallo(e, Salida.DONE, null, "transacción"); }
    }

    byte[] IdTx() { var b = new byte[8]; BinaryPrimitives.WriteInt64LittleEndian(b, _idTx); return b; }

    void Iniciar()
    {
        if (Transacciones++ == 0) { Sql("BEGIN"); _idTx++; Out.EnvCambio(8, Salida.BB(IdTx()), new byte[] { 0 }); }
    }

    void Confirmar()
    {
        if (Transacciones == 0) throw new ErrorTsql(3902, "The COMMIT TRANSACTION request has no corresponding BEGIN TRANSACTION.");
        if (--Transacciones == 0) { Sql("COMMIT"); Out.EnvCambio(9, new byte[] { 0 }, Salida.BB(IdTx())); }
    }

    void Deshacer()
    {
        if (Transacciones == 0) throw new ErrorTsql(3903, "The ROLLBACK TRANSACTION request has no corresponding BEGIN TRANSACTION.");
        Transacciones = 0;
        Sql("ROLLBACK");
        Out.EnvCambio(10, new byte[] { 0 }, Salida.BB(IdTx()));
    }

    // ===== ejecución =====

    /// <summary>Ejecuta un texto T-SQL (uno o varios lotes separados por GO).</summary>
    public void Lote(string texto, Ambito? ambito, bool seguirEnError = false)
    {
        foreach (var lote in Lexico.Lotes(texto))
        {
            var a = ambito ?? new Ambito { Sesion = this };
            foreach (var n in Lexico.Nodos(Lexico.Sentencias(Lexico.Tokens(lote))))
            {
                if (!seguirEnError) { Ejecutar(n, a); continue; }
                try { Ejecutar(n, a); }
                catch (Exception e)
                {
                    var er = Motor.ComoError(e);
                    var que = n is Simple s ? Lexico.Unir(s.T) : n.ToString() ?? "";
                    Console.Error.WriteLine($"error {er.Numero}: {er.Message}  <- {(que.Length > 200 ? que[..200] + "…" : que)}");
                }
            }
        }
    }

    void Ejecutar(Nodo n, Ambito a)
    {
        if (a.Retornar) return;
        switch (n)
        {
            case Bloque b: foreach (var x in b.Nodos) Ejecutar(x, a); break;
            case Si s:
                if (Condicion(s.Condicion, a)) Ejecutar(s.Entonces, a);
                else if (s.Sino != null) Ejecutar(s.Sino, a);
                break;
            case Simple s: Sentencia(s.T, a); break;
        }
    }

    bool Condicion(List<Tok> c, Ambito a)
    {
        var t = new List<Tok> { new(TT.Ident, "SELECT"), new(TT.Ident, "CASE"), new(TT.Ident, "WHEN") };
        t.AddRange(c);
        t.AddRange(new Tok[] { new(TT.Ident, "THEN"), new(TT.Numero, "1"), new(TT.Ident, "ELSE"), new(TT.Numero, "0"), new(TT.Ident, "END") });
        return Escalar(t, a) is long v && v == 1;
    }

    object? Escalar(List<Tok> t, Ambito a)
    {
        var tr = Traductor.Traducir(t, a, Filas);
        using var c = Db.CreateCommand();
        c.CommandText = tr.Sql;
        Enlazar(c, a);
        var v = c.ExecuteScalar();
        return v is DBNull ? null : v;
    }

    static void Enlazar(SqliteCommand c, Ambito a)
    {
        foreach (var (n, v) in a.Vars)
            if (c.CommandText.Contains(n.ToLowerInvariant(), StringComparison.Ordinal))
                c.Parameters.AddWithValue(n.ToLowerInvariant(), v.Valor ?? DBNull.Value);
    }

    /// <summary>Valor de un argumento de EXEC o de un defecto: literal, variable o expresión.</summary>
    object? Evaluar(List<Tok> x, Ambito a)
    {
        if (x.Count == 1)
        {
            var t = x[0];
            switch (t.T)
            {
                case TT.Cadena: return t.V;
                case TT.Numero:
                    return long.TryParse(t.V, NumberStyles.Integer, CultureInfo.InvariantCulture, out var l) ? l : double.Parse(t.V, CultureInfo.InvariantCulture);
                case TT.Ident when t.Es("NULL"): return null;
                case TT.Ident: return t.V;
                case TT.Var when !t.V.StartsWith("@@"):
                    if (a.Vars.TryGetValue(t.V, out var v)) return v.Valor;
                    throw new ErrorTsql(137, $"Must declare the scalar variable \"{t.V}\".", 15);
            }
        }
        var s = new List<Tok> { new(TT.Ident, "SELECT") };
        s.AddRange(x);
        return Escalar(s, a);
    }

    static readonly HashSet<string> Palabras = new(StringComparer.OrdinalIgnoreCase)
    { "SELECT", "INSERT", "UPDATE", "DELETE", "WITH", "CREATE", "DROP", "ALTER", "VALUES" };

    void Sentencia(List<Tok> t0, Ambito a)
    {
        var t = Traductor.SinEsquema(t0);
        var p = t[0];
        var q = t.Count > 1 ? t[1] : new Tok(TT.Simbolo, "");
        if (Lexico.EsInicioProc(t, 0))
        {
            Motor.Guardar(Db, t, !p.Es("CREATE") || q.Es("OR"));
            Done(a, 0, 0, 0);
            return;
        }
        if (p.Es("CREATE") && q.Es("TABLE")) { CrearTabla(t, a); return; }
        if (p.Es("CREATE") && q.EsAlguna("INDEX", "UNIQUE", "CLUSTERED", "NONCLUSTERED")) { Consulta(Limpiar(t, true), a, 0); Esquema.Refrescar(Db); return; }
        if (p.Es("DROP") && q.EsAlguna("PROC", "PROCEDURE"))
        {
            int k = 2;
            bool siExiste = t.Count > 3 && t[2].Es("IF") && t[3].Es("EXISTS");
            if (siExiste) k = 4;
            foreach (var n in Lexico.Argumentos(t, k, t.Count))
            {
                var nombre = n[^1].V;
                if (!Motor.ExisteProc(nombre) && !siExiste) throw new ErrorTsql(3701, $"Cannot drop the procedure '{nombre}', because it does not exist or you do not have permission.", 11);
                Motor.Quitar(Db, nombre);
            }
            Done(a, 0, 0, 0);
            return;
        }
        if (p.Es("ALTER") && q.Es("TABLE")) { AlterarTabla(t, a); return; }
        // PRINT sends nothing to the client here, while SQL Server returns its text as an
        // informational message; the other statements listed are likewise only acknowledged with
        // DONE.
        if (p.EsAlguna("ALTER", "CREATE") && q.Es("DATABASE") || p.EsAlguna("USE", "PRINT", "GRANT", "DENY", "REVOKE", "CHECKPOINT")) { Done(a, 0, 0, 0); return; }
        if (p.EsAlguna("EXEC", "EXECUTE"))
        {
            if (q.Sim("("))
            {
                var texto = Evaluar(t.GetRange(2, Lexico.Cierre(t, 1) - 2), a) as string ?? "";
                Lote(texto, new Ambito { Sesion = this, Proc = a.Proc });
                return;
            }
            Exec(t, 1, a);
            return;
        }
        if (p.Es("SET")) { Fijar(t, a); return; }
        if (p.Es("DECLARE")) { Declarar(t, a); return; }
        if (p.Es("TRUNCATE"))
        {
            var nombre = t[^1];
            Sql($"DELETE FROM {nombre.Texto()}");
            try { using var c = Db.CreateCommand(); c.CommandText = "DELETE FROM sqlite_sequence WHERE name = $n"; c.Parameters.AddWithValue("$n", nombre.V); c.ExecuteNonQuery(); }
            catch (SqliteException) { }
            Filas = 0;
            Done(a, 0, 0, 0);
            return;
        }
        if (p.Es("BACKUP")) { Respaldar(t, a); return; }
        if (p.Es("DBCC")) { Dbcc(t, a); return; }
        if (p.Es("BEGIN") && q.EsAlguna("TRAN", "TRANSACTION")) { Iniciar(); Done(a, 0, 0, 0); return; }
        if (p.Es("COMMIT")) { Confirmar(); Done(a, 0, 0, 0); return; }
        // Any savepoint name after ROLLBACK is ignored, so the whole transaction is undone, where
        // SQL Server rolls back only to that savepoint.
        if (p.Es("ROLLBACK")) { Deshacer(); Done(a, 0, 0, 0); return; }
        // The value after RETURN is not evaluated and Llamar always reports return status 0,
        // whereas SQL Server returns the given integer as the procedure's status.
        if (p.Es("RETURN")) { a.Retornar = true; return; }
        // Only the message and severity are read: printf-style placeholders such as %s or %d stay
        // unreplaced, the state is ignored, and a numeric first argument is sent as digits instead
        // of being looked up in sys.messages. A severity above 10 throws and stops the batch or
        // procedure, whereas in SQL Server RAISERROR with severity 11 to 19 outside TRY…CATCH
        // reports the error and execution goes on with the next statement.
        if (p.Es("RAISERROR"))
        {
            var args = Lexico.Argumentos(t, 2, Lexico.Cierre(t, 1));
            var msg = Convert.ToString(Evaluar(args[0], a), CultureInfo.InvariantCulture) ?? "";
            byte clase = args.Count > 1 && Evaluar(args[1], a) is long c ? (byte)c : (byte)16;
            if (clase > 10) throw new ErrorTsql(50000, msg, clase);
            Out.Error(50000, clase, msg, a.Proc ?? "", 1, info: true);
            return;
        }
        // Un nombre suelto al comienzo es la llamada a un procedimiento (EXEC implícito).
        if (p.T == TT.Ident && !Palabras.Contains(p.V)) { Exec(t, 0, a); return; }
        if (p.Es("SELECT") && q.T == TT.Var && t.Count > 2 && t[2].Sim("=")) { Asignar(t, a); return; }
        ushort cmd = p.Es("INSERT") ? (ushort)0xC3 : p.Es("DELETE") ? (ushort)0xC4 : p.Es("UPDATE") ? (ushort)0xC5 : p.EsAlguna("SELECT", "WITH") ? (ushort)0xC1 : (ushort)0;
        Consulta(t, a, cmd);
        if (p.EsAlguna("CREATE", "DROP", "ALTER")) Esquema.Refrescar(Db);
    }

    void Consulta(List<Tok> t, Ambito a, ushort cmd)
    {
        var tr = Traductor.Traducir(t, a, Filas);
        if (Traza) Console.Error.WriteLine("sqlite> " + tr.Sql);
        using var c = Db.CreateCommand();
        c.CommandText = tr.Sql;
        Enlazar(c, a);
        using var r = c.ExecuteReader();
        if (r.FieldCount > 0)
        {
            int n = r.FieldCount;
            var decl = new string?[n];
            try
            {
                var esquema = r.GetSchemaTable();
                for (int i = 0; i < n && i < esquema.Rows.Count; i++)
                    decl[i] = Esquema.Tipo(esquema.Rows[i]["BaseTableName"] as string, esquema.Rows[i]["BaseColumnName"] as string);
            }
            catch (Exception) { }
            var filas = new List<object?[]>();
            while (r.Read())
            {
                var f = new object?[n];
                for (int i = 0; i < n; i++) f[i] = r.IsDBNull(i) ? null : r.GetValue(i);
                filas.Add(f);
            }
            var cols = new List<Columna>();
            bool lista = tr.Nombres != null && tr.Nombres.Length == n;
            for (int i = 0; i < n; i++)
                cols.Add(Tipos.Decidir(lista ? tr.Nombres![i] ?? r.GetName(i) : r.GetName(i), decl[i] ?? (lista ? tr.Tipos![i] : null), filas, i));
            Out.Resultado(cols, filas);
            Filas = filas.Count;
            Done(a, NoCount ? (ushort)0 : Salida.CUENTA, 0xC1, filas.Count);
        }
        else
        {
            while (r.NextResult()) { }
            r.Close();
            Filas = Math.Max(0, r.RecordsAffected);
            Done(a, NoCount || cmd == 0 ? (ushort)0 : Salida.CUENTA, cmd, Filas);
        }
    }

    void Asignar(List<Tok> t, Ambito a)
    {
        int prof = 0, fin = t.Count;
        for (int k = 1; k < t.Count; k++)
        {
            if (t[k].Sim("(")) prof++; else if (t[k].Sim(")")) prof--;
            else if (prof == 0 && t[k].EsAlguna("FROM", "WHERE", "GROUP", "ORDER", "HAVING")) { fin = k; break; }
        }
        var items = Lexico.Argumentos(t, 1, fin);
        var s = new List<Tok> { new(TT.Ident, "SELECT") };
        foreach (var it in items) { if (s.Count > 1) s.Add(new Tok(TT.Simbolo, ",")); s.AddRange(it.Skip(2)); }
        s.AddRange(t.Skip(fin));
        var tr = Traductor.Traducir(s, a, Filas);
        using var c = Db.CreateCommand();
        c.CommandText = tr.Sql;
        Enlazar(c, a);
        using var r = c.ExecuteReader();
        long n = 0;
        while (r.Read())
        {
            n++;
            for (int i = 0; i < items.Count; i++) Guardar(a, items[i][0].V, r.IsDBNull(i) ? null : r.GetValue(i));
        }
        Filas = n;
    }

    void Guardar(Ambito a, string nombre, object? valor)
    {
        if (!a.Vars.TryGetValue(nombre, out var v)) throw new ErrorTsql(137, $"Must declare the scalar variable \"{nombre}\".", 15);
        v.Valor = Tipos.ParaSqlite(valor, v.Tipo);
    }

    void Fijar(List<Tok> t, Ambito a)
    {
        if (t.Count > 1 && t[1].Es("NOCOUNT")) { NoCount = t.Count > 2 && t[2].Es("ON"); return; }
        if (t.Count > 2 && t[1].T == TT.Var && t[2].Sim("=")) { Guardar(a, t[1].V, Evaluar(t.GetRange(3, t.Count - 3), a)); return; }
        // SET ANSI_NULLS, QUOTED_IDENTIFIER, DATEFORMAT, XACT_ABORT…: sin efecto.
    }

    void Declarar(List<Tok> t, Ambito a)
    {
        foreach (var d in Lexico.Argumentos(t, 1, t.Count))
        {
            if (d.Count < 2 || d[0].T != TT.Var) continue;
            int j = 1;
            if (d[j].Es("AS")) j++;
            if (d[j].EsAlguna("TABLE", "CURSOR")) throw new ErrorTsql(50000, "DECLARE de tablas o cursores no soportado por el stand-in.");
            var tipo = new List<Tok>();
            while (j < d.Count && !d[j].Sim("=")) tipo.Add(d[j++]);
            var v = new Variable { Tipo = Traductor.TextoTipo(tipo) };
            // Declaring a name that already exists replaces it, while SQL Server rejects a
            // repeated DECLARE in the same batch with error 134.
            a.Vars[d[0].V.ToLowerInvariant()] = v;
            if (j < d.Count) v.Valor = Tipos.ParaSqlite(Evaluar(d.GetRange(j + 1, d.Count - j - 1), a), v.Tipo);
        }
    }

    void Exec(List<Tok> t, int k, Ambito a)
    {
        // The @variable of EXEC @v = proc is skipped and never assigned, whereas SQL Server stores
        // the procedure's return status in it.
        if (k + 1 < t.Count && t[k].T == TT.Var && t[k + 1].Sim("=")) k += 2;
        string nombre = t[k].V;
        k++;
        while (k + 1 < t.Count && t[k].Sim(".")) { nombre = t[k + 1].V; k += 2; }
        var args = new List<Argumento>();
        foreach (var arg in Lexico.Argumentos(t, k, t.Count))
        {
            var x = arg;
            if (x.Count == 0) continue;
            string? n = null;
            if (x.Count > 2 && x[0].T == TT.Var && x[1].Sim("=")) { n = x[0].V; x = x.GetRange(2, x.Count - 2); }
            // OUTPUT is dropped and the procedure receives only the value; nothing is copied back
            // to the caller's variable afterwards, and RPC calls get no output values either,
            // whereas SQL Server returns output parameters when the procedure ends.
            if (x.Count > 1 && x[^1].EsAlguna("OUTPUT", "OUT")) x = x.GetRange(0, x.Count - 1);
            if (x.Count == 1 && x[0].Es("DEFAULT")) { args.Add(new Argumento(n, null, true)); continue; }
            args.Add(new Argumento(n, Evaluar(x, a)));
        }
        Llamar(nombre, args, a);
        if (a.Proc == null) Done(a, 0, 0, 0);
    }

    /// <summary>Ejecuta un procedimiento almacenado con sus argumentos (RPC o EXEC).</summary>
    void Llamar(string nombre, List<Argumento> args, Ambito llamador)
    {
        nombre = nombre.Trim();
        if (nombre.Contains('.')) nombre = nombre[(nombre.LastIndexOf('.') + 1)..];
        nombre = nombre.Trim('[', ']');
        var amb = new Ambito { Sesion = this, Proc = nombre };
        List<Nodo>? cuerpo = null;
        string? texto = null;
        if (Motor.TryProc(nombre, out var p))
        {
            amb.Proc = p.Nombre;
            var dados = new HashSet<string>(StringComparer.OrdinalIgnoreCase);
            int pos = 0;
            foreach (var arg in args)
            {
                Parametro par;
                if (arg.Nombre == null)
                {
                    if (pos >= p.Parametros.Count) throw new ErrorTsql(8144, $"Procedure or function {p.Nombre} has too many arguments specified.");
                    par = p.Parametros[pos++];
                }
                else
                {
                    var an = arg.Nombre.StartsWith('@') ? arg.Nombre : "@" + arg.Nombre;
                    par = p.Parametros.FirstOrDefault(x => string.Equals(x.Nombre, an, StringComparison.OrdinalIgnoreCase))
                        ?? throw new ErrorTsql(8145, $"{an} is not a parameter for procedure {p.Nombre}.");
                }
                if (arg.Defecto) continue;
                dados.Add(par.Nombre);
                amb.Vars[par.Nombre.ToLowerInvariant()] = new Variable { Tipo = par.Tipo, Valor = Tipos.ParaSqlite(arg.Valor, par.Tipo) };
            }
            foreach (var par in p.Parametros.Where(x => !dados.Contains(x.Nombre)))
            {
                object? v = null;
                // A missing OUTPUT parameter without a default starts as NULL here, while SQL
                // Server raises error 201 for it as for any other parameter without a default.
                if (par.Defecto != null) v = Tipos.ParaSqlite(Evaluar(par.Defecto, amb), par.Tipo);
                else if (!par.Salida) throw new ErrorTsql(201, $"Procedure or function '{p.Nombre}' expects parameter '{par.Nombre}', which was not supplied.");
                amb.Vars[par.Nombre.ToLowerInvariant()] = new Variable { Tipo = par.Tipo, Valor = v };
            }
            cuerpo = p.Cuerpo;
        }
        else if (nombre.Equals("sp_executesql", StringComparison.OrdinalIgnoreCase))
        {
            texto = args.Count > 0 ? Convert.ToString(args[0].Valor, CultureInfo.InvariantCulture) ?? "" : "";
            var decl = args.Count > 1 ? Convert.ToString(args[1].Valor, CultureInfo.InvariantCulture) ?? "" : "";
            var tokens = Lexico.Tokens(decl);
            var tipos = new List<(string, string)>();
            foreach (var d in Lexico.Argumentos(tokens, 0, tokens.Count))
                if (d.Count > 1 && d[0].T == TT.Var)
                    tipos.Add((d[0].V, Traductor.TextoTipo(d.Skip(1).Where(x => !x.EsAlguna("OUTPUT", "OUT")).ToList())));
            int pos = 0;
            foreach (var arg in args.Skip(2))
            {
                var an = arg.Nombre ?? (pos < tipos.Count ? tipos[pos].Item1 : "@p" + pos);
                pos++;
                var tipo = tipos.FirstOrDefault(x => string.Equals(x.Item1, an, StringComparison.OrdinalIgnoreCase)).Item2;
                amb.Vars[an.ToLowerInvariant()] = new Variable { Tipo = tipo, Valor = Tipos.ParaSqlite(arg.Valor, tipo) };
            }
        }
        else if (!nombre.StartsWith("sp_", StringComparison.OrdinalIgnoreCase) || nombre.Equals("sp_execute", StringComparison.OrdinalIgnoreCase) || nombre.StartsWith("sp_prep", StringComparison.OrdinalIgnoreCase))
            throw new ErrorTsql(2812, $"Could not find stored procedure '{nombre}'.");
        // sp_resetstatus y demás procedimientos de sistema de mantenimiento: sin efecto.

        bool nc = NoCount;
        _prof++;
        try
        {
            if (cuerpo != null) foreach (var n in cuerpo) Ejecutar(n, amb);
            if (texto != null) Lote(texto, amb);
        }
        finally { NoCount = nc; _prof--; }
        if (_prof == 0)
        {
            Out.EstadoRetorno(0);
            Out.Done(Salida.DONEPROC, 0, 0, 0);
            _hayDone = true;
        }
    }

    static List<Tok> Limpiar(List<Tok> t, bool indice = false)
    {
        var r = new List<Tok>();
        for (int i = 0; i < t.Count; i++)
        {
            var x = t[i];
            if (x.EsAlguna("CLUSTERED", "NONCLUSTERED", "ROWGUIDCOL", "SPARSE", "FILESTREAM")) continue;
            if (x.Es("NOT") && i + 2 < t.Count && t[i + 1].Es("FOR") && t[i + 2].Es("REPLICATION")) { i += 2; continue; }
            if (x.Es("WITH") && i + 1 < t.Count && t[i + 1].Sim("(")) { i = Lexico.Cierre(t, i + 1); continue; }
            if (x.Es("ON") && i + 1 < t.Count && string.Equals(t[i + 1].V, "PRIMARY", StringComparison.OrdinalIgnoreCase)) { i++; continue; }
            if (x.Es("TEXTIMAGE_ON")) { i++; continue; }
            if (indice && x.Es("INCLUDE") && i + 1 < t.Count && t[i + 1].Sim("(")) { i = Lexico.Cierre(t, i + 1); continue; }
            // An explicit COLLATE is discarded and Columna applies its own NOCASE or date
            // collation, so a column declared with a case-sensitive collation still compares
            // case-insensitively.
            if (x.Es("COLLATE") && i + 1 < t.Count) { i++; continue; }
            r.Add(x);
        }
        return r;
    }

    static bool EsRestriccion(List<Tok> d) => d.Count > 0 && d[0].EsAlguna("CONSTRAINT", "PRIMARY", "UNIQUE", "FOREIGN", "CHECK", "INDEX");

    /// <summary>Definición de columna T-SQL → SQLite (tipo declarado intacto, texto sin distinguir mayúsculas).</summary>
    string Columna(List<Tok> d, Ambito a, bool identidadPk, List<string> identidadesSinPk)
    {
        var nombre = new Tok(TT.Ident, d[0].V, true).Texto();
        int j = 2;
        var tipoToks = new List<Tok> { d[1] };
        if (j < d.Count && d[j].Sim("("))
        {
            int c = Lexico.Cierre(d, j);
            if (!d.Skip(j).Take(c - j).Any(x => x.Es("MAX"))) tipoToks.AddRange(d.GetRange(j, c - j + 1));
            j = c + 1;
        }
        // SQLite does not enforce declared lengths, so a value longer than varchar(n) is stored
        // whole where SQL Server by default fails with a truncation error.
        var tipo = Traductor.TextoTipo(tipoToks);
        var resto = Limpiar(d.GetRange(j, d.Count - j));
        int id = resto.FindIndex(x => x.Es("IDENTITY"));
        // IDENTITY seed and increment are dropped: an identity primary key counts from 1 in steps
        // of 1 through AUTOINCREMENT, and explicit values are accepted without SET IDENTITY_INSERT
        // ON, which SQL Server requires.
        if (id >= 0)
        {
            int fin = id + 1 < resto.Count && resto[id + 1].Sim("(") ? Lexico.Cierre(resto, id + 1) : id;
            resto.RemoveRange(id, fin - id + 1);
            int pk = resto.FindIndex(x => x.Es("PRIMARY"));
            if (pk >= 0) resto.RemoveRange(pk, Math.Min(2, resto.Count - pk));
            if (identidadPk) return $"{nombre} INTEGER PRIMARY KEY AUTOINCREMENT {Lexico.Unir(Traductor.Reescribir(resto, a, 0))}";
            int nn = resto.FindIndex(x => x.Es("NOT"));
            if (nn >= 0 && nn + 1 < resto.Count && resto[nn + 1].Es("NULL")) resto.RemoveRange(nn, 2);
            identidadesSinPk.Add(d[0].V);
        }
        for (int i = 0; i + 2 < resto.Count; i++)
            if (resto[i].Es("DEFAULT") && resto[i + 1].T == TT.Ident && resto[i + 2].Sim("("))
            {
                int c = Lexico.Cierre(resto, i + 2);
                resto.Insert(c + 1, new Tok(TT.Simbolo, ")"));
                resto.Insert(i + 1, new Tok(TT.Simbolo, "("));
            }
        // Texto sin distinguir mayúsculas (intercalación CI_AS); fechas comparadas por su valor.
        var cotejo = Tipos.Categoria(tipo) switch
        {
            "texto" when Tipos.Base(tipo) != "time" => " COLLATE NOCASE",
            "guid" => " COLLATE NOCASE",
            "fecha" => Tipos.Base(tipo) == "date" ? " COLLATE TSQLDIA" : " COLLATE TSQLFECHA",
            _ => "",
        };
        return $"{nombre} {tipo}{cotejo} {Lexico.Unir(Traductor.Reescribir(resto, a, 0))}";
    }

    void CrearTabla(List<Tok> t, Ambito a)
    {
        var tabla = t[2];
        int k = t.FindIndex(x => x.Sim("("));
        int c = Lexico.Cierre(t, k);
        var defs = Lexico.Argumentos(t, k + 1, c);
        string? identidad = defs.Where(d => !EsRestriccion(d) && d.Any(x => x.Es("IDENTITY"))).Select(d => d[0].V).FirstOrDefault();
        List<string>? pk = null;
        foreach (var d in defs.Where(EsRestriccion))
        {
            int p = d.FindIndex(x => x.Es("PRIMARY"));
            if (p < 0) continue;
            int abre = d.FindIndex(p, x => x.Sim("("));
            pk = d.Skip(abre + 1).Take(Lexico.Cierre(d, abre) - abre - 1).Where(x => x.T == TT.Ident && !x.EsAlguna("ASC", "DESC")).Select(x => x.V).ToList();
        }
        bool identidadPk = identidad != null && (pk == null || (pk.Count == 1 && string.Equals(pk[0], identidad, StringComparison.OrdinalIgnoreCase)));
        var partes = new List<string>();
        var identidadesSinPk = new List<string>();
        foreach (var d in defs)
        {
            if (d.Count == 0) continue;
            if (EsRestriccion(d))
            {
                if (d[0].Es("INDEX") || (identidadPk && d.Any(x => x.Es("PRIMARY")))) continue;
                partes.Add(Lexico.Unir(Traductor.Reescribir(Limpiar(d), a, 0)));
            }
            else partes.Add(Columna(d, a, identidadPk && string.Equals(d[0].V, identidad, StringComparison.OrdinalIgnoreCase), identidadesSinPk));
        }
        var nombre = new Tok(TT.Ident, tabla.V, true).Texto();
        Sql($"CREATE TABLE {nombre} ({string.Join(", ", partes)})");
        foreach (var col in identidadesSinPk)
        {
            var cq = new Tok(TT.Ident, col, true).Texto();
            // The trigger gives a new row the current maximum plus one, so numbers freed by
            // deleting the highest rows are used again, whereas SQL Server's identity keeps
            // counting from its last value.
            Sql($"CREATE TRIGGER {new Tok(TT.Ident, "_identidad_" + tabla.V, true).Texto()} AFTER INSERT ON {nombre} WHEN NEW.{cq} IS NULL BEGIN " +
                $"UPDATE {nombre} SET {cq} = (SELECT IFNULL(MAX({cq}), 0) + 1 FROM {nombre}) WHERE rowid = NEW.rowid; END");
        }
        Esquema.Refrescar(Db);
        Done(a, 0, 0, 0);
    }

    void AlterarTabla(List<Tok> t, Ambito a)
    {
        var tabla = t[2];
        int k = 3;
        if (k < t.Count && t[k].Es("WITH")) k += 2;
        if (k < t.Count && t[k].Es("ADD") && !(k + 1 < t.Count && t[k + 1].EsAlguna("CONSTRAINT", "PRIMARY", "FOREIGN", "UNIQUE", "CHECK", "DEFAULT")))
        {
            foreach (var d in Lexico.Argumentos(t, k + 1, t.Count))
                if (d.Count > 1) Sql($"ALTER TABLE {tabla.Texto()} ADD COLUMN {Columna(d, a, false, new List<string>())}");
        }
        else if (k < t.Count && t[k].Es("DROP") && k + 1 < t.Count && t[k + 1].Es("COLUMN"))
            Sql(Lexico.Unir(Traductor.Reescribir(t, a, 0)));
        // ADD CONSTRAINT, CHECK/NOCHECK CONSTRAINT, ALTER COLUMN: sin efecto en SQLite.
        Esquema.Refrescar(Db);
        Done(a, 0, 0, 0);
    }

    void Respaldar(List<Tok> t, Ambito a)
    {
        // The backup file is a SQLite database written by VACUUM INTO, not a SQL Server backup
        // set, and WITH options are not read: an existing file is always replaced, whereas SQL
        // Server appends unless INIT or FORMAT is given. Any failure is reported as 3201 with
        // operating system error 3, and BACKUP LOG or a BACKUP without DISK only returns DONE.
        int d = t.FindIndex(x => x.Es("DISK"));
        var ruta = d >= 0 ? t.Skip(d).FirstOrDefault(x => x.T == TT.Cadena)?.V : null;
        if (t.Count > 1 && t[1].Es("DATABASE") && ruta != null)
        {
            // SQL Server corre en Windows: la ruta del disco usa '\' como separador.
            if (Path.DirectorySeparatorChar != '\\') ruta = ruta.Replace('\\', Path.DirectorySeparatorChar);
            try
            {
                if (File.Exists(ruta)) File.Delete(ruta);
                using var c = Db.CreateCommand();
                c.CommandText = "VACUUM INTO $r";
                c.Parameters.AddWithValue("$r", ruta);
                c.ExecuteNonQuery();
            }
            catch (Exception e) when (e is IOException or UnauthorizedAccessException or SqliteException)
            {
                throw new ErrorTsql(3201, $"Cannot open backup device '{ruta}'. Operating system error 3(The system cannot find the path specified.).");
            }
            Out.Error(3014, 0, $"BACKUP DATABASE successfully processed {new FileInfo(ruta).Length / 8192} pages.", info: true);
        }
        Done(a, 0, 0, 0);
    }

    void Dbcc(List<Tok> t, Ambito a)
    {
        // Only CHECKDB does work, running SQLite's integrity_check over the whole file whatever
        // database is named; any other DBCC command just returns DONE, unlike SQL Server, which
        // runs it or rejects an unknown one.
        if (t.Count > 1 && t[1].Es("CHECKDB"))
        {
            var mensajes = new List<string>();
            using (var c = Db.CreateCommand())
            {
                c.CommandText = "PRAGMA integrity_check";
                using var r = c.ExecuteReader();
                while (r.Read()) mensajes.Add(r.GetString(0));
            }
            if (mensajes.Count != 1 || mensajes[0] != "ok")
                throw new ErrorTsql(8939, "CHECKDB found consistency errors: " + string.Join("; ", mensajes));
            Out.Error(8989, 0, "CHECKDB found 0 allocation errors and 0 consistency errors in database 'Peaje_PELDARIA'.", info: true);
        }
        Done(a, 0, 0, 0);
    }
}
