/*
 * Extension methods for reading a DataRow column by name. A missing column or DBNull gives the
 * caller's fallback, and any other value is converted with Convert.ChangeType.
 */
using System.Data;

namespace PELDARA.DataBase
{
    public static class DataRowExtensions
    {
        public static bool HasColumn(this DataRow row, string columnName)
            => row.Table.Columns.Contains(columnName);

        public static T? GetValue<T>(this DataRow row, string columnName, T? defaultValue = default)
        {
            return row.HasColumn(columnName) && row[columnName] != DBNull.Value
                ? (T?)Convert.ChangeType(row[columnName], typeof(T))
                : defaultValue;
        }

    }
}
