// Stand-in for SQL Server's SqlParameter and SqlParameterCollection (namespace System.Data.SqlClient):
// each parameter becomes an Npgsql parameter of the matching PostgreSQL type (TinyInt as smallint,
// Money and Decimal as numeric); a VarChar value longer than its Size is cut to it, as SqlClient does,
// and a date before SQL Server's datetime range (1753-01-01) is refused before the command is sent.
using System.Collections;
using System.Data.SqlTypes;
using System.Collections.Generic;
using System.Linq;
using Npgsql;
using NpgsqlTypes;

namespace System.Data.SqlClient
{
    public class SqlParameter
    {
        /// <summary>
        /// These constructors are internal, unlike SqlClient's public ones, so callers can create
        /// parameters only through the collection.
        /// </summary>
        internal SqlParameter(string parameterName, object value) { ParameterName = parameterName; Value = value; }
        internal SqlParameter(string parameterName, SqlDbType dbType, int size) { ParameterName = parameterName; SqlDbType = dbType; Size = size; }

        public string ParameterName { get; set; }
        public SqlDbType? SqlDbType { get; set; }
        public int Size { get; set; }
        public ParameterDirection Direction { get; set; } = ParameterDirection.Input;
        public object Value { get; set; }
        internal string Name => ParameterName.TrimStart('@');

        internal NpgsqlParameter ToNpgsql()
        {
            // A null Value is sent as SQL NULL here, unlike SqlClient, which reports the parameter
            // as not supplied.
            object v = Value ?? DBNull.Value;
            if (v is DateTime d && d < SqlDateTime.MinValue.Value && (SqlDbType == null || SqlDbType == Data.SqlDbType.DateTime))
                throw new SqlTypeException("SqlDateTime overflow. Must be between 1/1/1753 12:00:00 AM and 12/31/9999 11:59:59 PM.");
            if (SqlDbType == null || v == DBNull.Value) return new NpgsqlParameter { Value = v };
            switch (SqlDbType.Value)
            {
                case Data.SqlDbType.Int: return new NpgsqlParameter { NpgsqlDbType = NpgsqlDbType.Integer, Value = Convert.ToInt32(v) };
                case Data.SqlDbType.TinyInt: return new NpgsqlParameter { NpgsqlDbType = NpgsqlDbType.Smallint, Value = Convert.ToInt16(v) };
                case Data.SqlDbType.DateTime: return new NpgsqlParameter { NpgsqlDbType = NpgsqlDbType.Timestamp, Value = Convert.ToDateTime(v) };
                case Data.SqlDbType.Money:
                case Data.SqlDbType.Decimal: return new NpgsqlParameter { NpgsqlDbType = NpgsqlDbType.Numeric, Value = Convert.ToDecimal(v) };
                case Data.SqlDbType.VarChar:
                    string s = v.ToString();
                    return new NpgsqlParameter { NpgsqlDbType = NpgsqlDbType.Varchar, Value = Size > 0 && s.Length > Size ? s.Substring(0, Size) : s };
                // Other types, such as NVarChar or Bit, throw NotSupportedException, unlike
                // SqlClient, which maps them.
                default: throw new NotSupportedException("SqlDbType " + SqlDbType);
            }
        }
    }

    public class SqlParameterCollection : IEnumerable<SqlParameter>
    {
        readonly List<SqlParameter> items = new List<SqlParameter>();

        public SqlParameter Add(string parameterName, SqlDbType dbType) => Add(parameterName, dbType, 0);
        public SqlParameter Add(string parameterName, SqlDbType dbType, int size) => Add(new SqlParameter(parameterName, dbType, size));
        public SqlParameter AddWithValue(string parameterName, object value) => Add(new SqlParameter(parameterName, value));

        SqlParameter Add(SqlParameter p) { items.Add(p); return p; }
        internal SqlParameter Find(string name) => items.FirstOrDefault(p => string.Equals(p.Name, name, StringComparison.OrdinalIgnoreCase));

        public IEnumerator<SqlParameter> GetEnumerator() => items.GetEnumerator();
        IEnumerator IEnumerable.GetEnumerator() => GetEnumerator();
    }
}
