// Stand-in de Microsoft SQL Server: esta parte lee el texto T-SQL (tokens, lotes separados por GO,
// sentencias separadas por ';' o por el inicio de otra sentencia, bloques IF/BEGIN/END).
using System.Text;
using System.Text.RegularExpressions;

namespace SqlServer;

enum TT { Ident, Cadena, Numero, Var, Simbolo, Crudo }

sealed record Tok(TT T, string V, bool Q = false)
{
    public bool Es(string palabra) => T == TT.Ident && !Q && string.Equals(V, palabra, StringComparison.OrdinalIgnoreCase);
    public bool EsAlguna(params string[] palabras) => T == TT.Ident && !Q && palabras.Any(p => string.Equals(V, p, StringComparison.OrdinalIgnoreCase));
    public bool Sim(string s) => T == TT.Simbolo && V == s;
    static readonly Regex IdentSimple = new("^[A-Za-z_][A-Za-z0-9_]*$");

    public string Texto() => T switch
    {
        TT.Cadena => "'" + V.Replace("'", "''") + "'",
        TT.Ident when Q || !IdentSimple.IsMatch(V) => "\"" + V.Replace("\"", "\"\"") + "\"",
        TT.Var => V.ToLowerInvariant(),
        _ => V,
    };
}

abstract record Nodo;
sealed record Simple(List<Tok> T) : Nodo;
sealed record Bloque(List<Nodo> Nodos) : Nodo;
sealed record Si(List<Tok> Condicion, Nodo Entonces, Nodo? Sino) : Nodo;

static class Lexico
{
    /// <summary>
    /// The repeat count after GO is matched but ignored, so each batch runs once, whereas sqlcmd
    /// and SSMS run the batch that many times; SQL Server itself does not split on GO, a
    /// client-tool separator it rejects as a syntax error.
    /// </summary>
    static readonly Regex Go = new(@"^\s*GO\s*(\d+)?\s*;?\s*$", RegexOptions.IgnoreCase | RegexOptions.Multiline);

    /// <summary>Divide un texto en lotes por las líneas GO.</summary>
    public static List<string> Lotes(string texto)
    {
        var r = new List<string>();
        int inicio = 0;
        foreach (Match m in Go.Matches(texto))
        {
            r.Add(texto[inicio..m.Index]);
            inicio = m.Index + m.Length;
        }
        r.Add(texto[inicio..]);
        return r.Where(l => !string.IsNullOrWhiteSpace(l)).ToList();
    }

    public static List<Tok> Tokens(string s)
    {
        var l = new List<Tok>();
        int i = 0, n = s.Length;
        char Sig(int k) => i + k < n ? s[i + k] : '\0';
        while (i < n)
        {
            char c = s[i];
            if (char.IsWhiteSpace(c)) { i++; continue; }
            if (c == '-' && Sig(1) == '-') { while (i < n && s[i] != '\n') i++; continue; }
            if (c == '/' && Sig(1) == '*')
            {
                int prof = 0;
                while (i < n)
                {
                    if (s[i] == '/' && Sig(1) == '*') { prof++; i += 2; }
                    else if (s[i] == '*' && Sig(1) == '/') { prof--; i += 2; if (prof == 0) break; }
                    else i++;
                }
                continue;
            }
            // The N prefix is dropped, so N'…' and '…' give the same string token, while SQL
            // Server types the first as nvarchar and the second as varchar.
            if ((c == 'N' || c == 'n') && Sig(1) == '\'') { i++; c = '\''; }
            if (c == '\'' || c == '[' || c == '"')
            {
                char cierre = c == '[' ? ']' : c;
                var sb = new StringBuilder();
                i++;
                while (i < n)
                {
                    if (s[i] == cierre) { if (Sig(1) == cierre) { sb.Append(cierre); i += 2; continue; } i++; break; }
                    sb.Append(s[i++]);
                }
                l.Add(c == '\'' ? new Tok(TT.Cadena, sb.ToString()) : new Tok(TT.Ident, sb.ToString(), true));
                continue;
            }
            if (c == '@')
            {
                int j = i + 1;
                while (j < n && (char.IsLetterOrDigit(s[j]) || s[j] is '_' or '@' or '#' or '$')) j++;
                l.Add(new Tok(TT.Var, s[i..j]));
                i = j; continue;
            }
            if (c == '0' && (Sig(1) == 'x' || Sig(1) == 'X'))
            {
                int j = i + 2;
                while (j < n && Uri.IsHexDigit(s[j])) j++;
                l.Add(new Tok(TT.Crudo, "X'" + s[(i + 2)..j] + (((j - i) % 2 == 1) ? "0" : "") + "'"));
                i = j; continue;
            }
            if (char.IsDigit(c) || (c == '.' && char.IsDigit(Sig(1))))
            {
                int j = i;
                while (j < n && char.IsDigit(s[j])) j++;
                if (j < n && s[j] == '.') { j++; while (j < n && char.IsDigit(s[j])) j++; }
                if (j < n && (s[j] == 'e' || s[j] == 'E') && j + 1 < n && (char.IsDigit(s[j + 1]) || ((s[j + 1] == '-' || s[j + 1] == '+') && j + 2 < n && char.IsDigit(s[j + 2]))))
                { j += 2; while (j < n && char.IsDigit(s[j])) j++; }
                l.Add(new Tok(TT.Numero, s[i..j]));
                i = j; continue;
            }
            if (char.IsLetter(c) || c == '_' || c == '#')
            {
                int j = i;
                while (j < n && (char.IsLetterOrDigit(s[j]) || s[j] is '_' or '#' or '$' or '@')) j++;
                l.Add(new Tok(TT.Ident, s[i..j]));
                i = j; continue;
            }
            var dos = i + 1 < n ? s.Substring(i, 2) : "";
            if (dos is "<>" or "!=" or ">=" or "<=" or "||" or "!<" or "!>" or "+=" or "-=" or "*=" or "/=")
            { l.Add(new Tok(TT.Simbolo, dos)); i += 2; continue; }
            l.Add(new Tok(TT.Simbolo, c.ToString()));
            i++;
        }
        return l;
    }

    static readonly HashSet<string> Inicios = new(StringComparer.OrdinalIgnoreCase)
    {
        "SELECT", "INSERT", "UPDATE", "DELETE", "TRUNCATE", "EXEC", "EXECUTE", "CREATE", "DROP", "ALTER",
        "DBCC", "BACKUP", "RESTORE", "USE", "SET", "DECLARE", "PRINT", "IF", "ELSE", "BEGIN", "END",
        "COMMIT", "ROLLBACK", "RETURN", "RAISERROR",
    };

    public static bool EsInicioProc(List<Tok> t, int i)
    {
        int k = i;
        if (t[k].Es("CREATE"))
        {
            k++;
            if (k + 1 < t.Count && t[k].Es("OR") && t[k + 1].Es("ALTER")) k += 2;
        }
        else if (t[k].Es("ALTER")) k++;
        else return false;
        return k < t.Count && t[k].EsAlguna("PROC", "PROCEDURE");
    }

    static int FinProc(List<Tok> t, int i)
    {
        int prof = 0, k = i;
        for (; k < t.Count; k++)
        {
            if (t[k].Sim("(")) prof++;
            else if (t[k].Sim(")")) prof--;
            else if (prof == 0 && t[k].Es("AS")) break;
        }
        k++;
        if (k < t.Count && t[k].Es("BEGIN"))
        {
            int bloques = 0, casos = 0;
            for (; k < t.Count; k++)
            {
                if (t[k].Es("CASE")) casos++;
                else if (t[k].Es("BEGIN") && !(k + 1 < t.Count && t[k + 1].EsAlguna("TRAN", "TRANSACTION"))) bloques++;
                else if (t[k].Es("END")) { if (casos > 0) casos--; else if (--bloques == 0) return k + 1; }
            }
            return t.Count;
        }
        prof = 0;
        for (; k < t.Count; k++)
        {
            if (t[k].Sim("(")) prof++;
            else if (t[k].Sim(")")) prof--;
            else if (prof == 0 && t[k].Es("CREATE")) return k;
        }
        return t.Count;
    }

    /// <summary>Divide los tokens de un lote en sentencias planas.</summary>
    public static List<List<Tok>> Sentencias(List<Tok> t)
    {
        var res = new List<List<Tok>>();
        var cur = new List<Tok>();
        int prof = 0, casos = 0;
        bool valores = false;
        void Cerrar() { if (cur.Count > 0) { res.Add(cur); cur = new List<Tok>(); } valores = false; }
        for (int i = 0; i < t.Count; i++)
        {
            var x = t[i];
            // A procedure here ends at the END matching its first BEGIN, or before the next
            // top-level CREATE when there is no BEGIN, and later statements of the batch run
            // separately; SQL Server takes the whole rest of the batch as the body and rejects a
            // CREATE PROCEDURE that does not start its batch.
            if (prof == 0 && EsInicioProc(t, i))
            {
                Cerrar();
                int fin = FinProc(t, i);
                res.Add(t.GetRange(i, fin - i));
                i = fin - 1;
                continue;
            }
            if (x.Sim("(")) prof++;
            else if (x.Sim(")")) prof--;
            if (prof == 0 && x.Sim(";")) { Cerrar(); continue; }
            if (prof == 0 && x.T == TT.Ident && !x.Q)
            {
                if (x.Es("CASE")) casos++;
                else if (x.Es("END") && casos > 0) { casos--; cur.Add(x); continue; }
                else if (x.Es("ELSE") && casos > 0) { cur.Add(x); continue; }
                if (x.Es("VALUES")) valores = true;
                if (Inicios.Contains(x.V) && cur.Count > 0 && !Seguir(cur, x, valores)) Cerrar();
                bool suelta = x.Es("END") || x.Es("ELSE") || (x.Es("BEGIN") && !(i + 1 < t.Count && t[i + 1].EsAlguna("TRAN", "TRANSACTION")));
                if (suelta) { Cerrar(); res.Add(new List<Tok> { x }); continue; }
            }
            cur.Add(x);
        }
        Cerrar();
        return res;
    }

    static bool Seguir(List<Tok> cur, Tok x, bool valores)
    {
        var previo = cur[^1];
        var primero = cur[0];
        if (previo.EsAlguna("ON", "WITH", "FOR", "AFTER", "OF", "TABLE", "PROCEDURE", "PROC", "VIEW", "AS") && !x.Es("SELECT")) return true;
        if (x.Es("SELECT"))
            return previo.EsAlguna("UNION", "ALL", "EXCEPT", "INTERSECT", "AS", "FOR") || (primero.Es("INSERT") && !valores);
        if (x.Es("SET")) return primero.EsAlguna("UPDATE", "ALTER");
        if (x.EsAlguna("EXEC", "EXECUTE")) return primero.Es("INSERT");
        return false;
    }

    /// <summary>Arma los nodos (IF/ELSE, BEGIN…END) a partir de las sentencias planas.</summary>
    public static List<Nodo> Nodos(List<List<Tok>> planas)
    {
        int i = 0;
        return Lista(planas, ref i, false);
    }

    static List<Nodo> Lista(List<List<Tok>> p, ref int i, bool hastaEnd)
    {
        var r = new List<Nodo>();
        while (i < p.Count)
        {
            // An END with no open BEGIN is dropped without error, where SQL Server reports
            // incorrect syntax.
            if (p[i].Count == 1 && p[i][0].Es("END")) { i++; if (hastaEnd) return r; continue; }
            r.Add(Uno(p, ref i));
        }
        return r;
    }

    static Nodo Uno(List<List<Tok>> p, ref int i)
    {
        var s = p[i++];
        if (s.Count == 1 && s[0].Es("BEGIN")) return new Bloque(Lista(p, ref i, true));
        if (s[0].Es("IF"))
        {
            Nodo entonces = i < p.Count ? Uno(p, ref i) : new Bloque(new());
            Nodo? sino = null;
            if (i < p.Count && p[i].Count == 1 && p[i][0].Es("ELSE")) { i++; sino = i < p.Count ? Uno(p, ref i) : null; }
            return new Si(s.GetRange(1, s.Count - 1), entonces, sino);
        }
        // An ELSE with no IF runs as an empty block, where SQL Server reports incorrect syntax.
        if (s.Count == 1 && s[0].Es("ELSE")) return new Bloque(new());
        return new Simple(s);
    }

    /// <summary>Índice del paréntesis que cierra al de la posición i.</summary>
    public static int Cierre(List<Tok> t, int i)
    {
        int prof = 0;
        for (int k = i; k < t.Count; k++)
        {
            if (t[k].Sim("(")) prof++;
            else if (t[k].Sim(")") && --prof == 0) return k;
        }
        return t.Count - 1;
    }

    /// <summary>Parte t[desde..hasta) en las comas de primer nivel.</summary>
    public static List<List<Tok>> Argumentos(List<Tok> t, int desde, int hasta)
    {
        var r = new List<List<Tok>>();
        var cur = new List<Tok>();
        int prof = 0;
        for (int k = desde; k < hasta; k++)
        {
            if (t[k].Sim("(")) prof++;
            else if (t[k].Sim(")")) prof--;
            if (prof == 0 && t[k].Sim(",")) { r.Add(cur); cur = new(); continue; }
            cur.Add(t[k]);
        }
        if (cur.Count > 0 || r.Count > 0) r.Add(cur);
        return r;
    }

    public static string Unir(IEnumerable<Tok> t) => string.Join(" ", t.Select(x => x.Texto()));
}
