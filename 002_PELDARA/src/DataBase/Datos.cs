/*
 * Picks a table out of a multi-table DataSet by a marker column rather than by position, returning
 * an empty table when nothing matches.
 */
using System.Data;
using System.Linq.Expressions;

namespace PELDARA.DataBase
{
    public class Datos
    {
        public static DataTable ObtenerDT(DataSet ds, string tabla)

        {
            try
            {
                foreach (DataTable dt in ds.Tables)
                {
                    if (dt.Rows.Count != 0)
                    {
                        // The name is read from column "TBN" of the first row. Tables without rows
                        // are skipped, so an empty result can never be found by name, and a table
                        // lacking the column throws.
                        string tb = dt.Rows[0]["TBN"].ToString();
                        if (!String.IsNullOrEmpty(tb) && tb.Equals(tabla))
                            return dt;
                    }
                }

                return new DataTable();
            }
            catch (Exception)
            {
                throw;
            }

        }
    }
}
