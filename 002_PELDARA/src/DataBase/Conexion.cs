/*
 * Runs SQL Server stored procedures through one process-wide instance that holds only a connection
 * string. Inicializar must run once before any Obtener, and a second Inicializar throws. Each
 * query method opens its own SqlConnection, binds the given dictionary through CrearParametros,
 * runs the command and disposes the connection before returning. DataTable builds on DataSet,
 * Scalar and Execute return a single value or a row count, and ExecuteSql runs plain text with no
 * parameters.
 */
using PELDARA.Seguridad;
using Microsoft.Data.SqlClient;
using System.Data;

namespace PELDARA.DataBase
{
    public class Conexion
    {
        // =========================
        // SINGLETON INTERNO
        // =========================
        private static Conexion? _instancia { get; set; }

        /// <summary>
        /// Set only by the constructor and read by CrearConexion on every call, so all queries
        /// share this one string.
        /// </summary>
        public string Cadena { get; private set; }

        // =========================
        // CONSTRUCTOR PRIVADO
        // =========================
        private Conexion(string cadena)
        {
            Cadena = cadena;
        }

        // =========================
        // MÉTODOS ESTÁTICOS
        // =========================
        public static Conexion Obtener()
        {
            // Callers that reach here before startup calls Inicializar get an exception; Logger
            // swallows it, so its entries are lost silently.
            if (_instancia == null)
                throw new Exception("No se inicializó la conexión");

            return _instancia;
        }

        public static void Inicializar(string cadena)
        {
            if (_instancia != null)
                throw new Exception("La conexión ya fue inicializada");

            _instancia = new Conexion(cadena);
        }

        // =========================
        // DataSet
        // =========================
        public DataSet DataSet(
            string sp,
            Dictionary<string, object?>? parametros = null)
        {
            using var conexion = CrearConexion();
            using var cmd = new SqlCommand(sp, conexion);
            using var adapter = new SqlDataAdapter(cmd);

            cmd.CommandType = CommandType.StoredProcedure;

            if (parametros != null && parametros.Count > 0)
                cmd.Parameters.AddRange(CrearParametros(parametros));

            conexion.Open();

            var ds = new DataSet();
            // Fill reads every result set the procedure returns into its own DataTable, in order.
            adapter.Fill(ds);

            return ds;
        }
        
        // =========================
        // DataTable
        // =========================
        public DataTable DataTable(
            string sp,
            Dictionary<string, object?>? parametros = null)
        {
            var ds = DataSet(sp, parametros);

            // Gives the first result set, or an empty table when the procedure returned none, so
            // callers never receive null.
            return ds.Tables.Count > 0
                ? ds.Tables[0]
                : new DataTable();
        }

        // =========================
        // Scalar<T>
        // =========================
        public T? Scalar<T>(
            string sp,
            Dictionary<string, object?>? parametros = null)
        {
            using var conexion = CrearConexion();
            using var cmd = new SqlCommand(sp, conexion);

            cmd.CommandType = CommandType.StoredProcedure;

            if (parametros != null && parametros.Count > 0)
                cmd.Parameters.AddRange(CrearParametros(parametros));

            conexion.Open();

            var result = cmd.ExecuteScalar();

            // No rows gives null, and a NULL first column gives DBNull; both return default(T), so
            // Scalar<int> returns 0 for either. Other values are converted, e.g. a decimal 5
            // becomes int 5.
            return result != null && result != DBNull.Value
                ? (T?)Convert.ChangeType(result, typeof(T))
                : default;
        }

        // =========================
        // Execute 
        // =========================
        public int Execute(
            string sp,
            Dictionary<string, object?>? parametros = null)
        {
            using var conexion = CrearConexion();
            using var cmd = new SqlCommand(sp, conexion);

            cmd.CommandType = CommandType.StoredProcedure;

            if (parametros != null && parametros.Count > 0)
                cmd.Parameters.AddRange(CrearParametros(parametros));

            conexion.Open();

            // Returns the affected-row count reported by SQL Server, which is -1 when the
            // procedure sets NOCOUNT ON.
            return cmd.ExecuteNonQuery();
        }
        
        public int ExecuteSql(string sql)
        {
            try
            {
                using var conexion = CrearConexion();
                using var cmd = new SqlCommand(sql, conexion);

                cmd.CommandType = CommandType.Text;

                conexion.Open();

                return cmd.ExecuteNonQuery();
            }
            catch (Exception ex)
            {
                throw ex;
            }
        }


        // =========================
        // helpers internos
        // =========================
        private SqlConnection CrearConexion()
        {
            // A new connection object is made per call, and ADO.NET pooling reuses physical
            // connections that share the same string.
            return new SqlConnection(Cadena);
        }

        private static SqlParameter[] CrearParametros(
            Dictionary<string, object?>? parametros)
        {
            if (parametros == null || parametros.Count == 0)
                return Array.Empty<SqlParameter>();

            var lista = new List<SqlParameter>();

            foreach (var param in parametros)
            {
                // Accepts keys with or without the prefix: "IdUsuario" becomes "@IdUsuario", and
                // "@Id" is kept as is.
                var nombre = param.Key.StartsWith("@")
                    ? param.Key
                    : "@" + param.Key;

                // Null is mapped to DBNull.Value because a parameter whose Value is null is not
                // sent as SQL NULL.
                object value = param.Value ?? DBNull.Value;

                // Guid values get an explicit UniqueIdentifier type. Every other value takes the
                // SQL type that SqlParameter infers from its .NET type.
                if (param.Value is Guid guid)
                {
                    lista.Add(new SqlParameter(nombre, SqlDbType.UniqueIdentifier)
                    {
                        Value = guid
                    });
                }
                else
                {
                    lista.Add(new SqlParameter(nombre, value));
                }
            }

            return lista.ToArray();
        }

    }
}
