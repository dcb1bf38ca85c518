// Stand-in for SQL Server's SqlCommand and SqlDataReader (namespace System.Data.SqlClient), handing on to
// PostgreSQL through Npgsql. CommandType.StoredProcedure calls the PostgreSQL function of that name
// (brackets and "dbo." dropped) with each input parameter bound by its name without "@"; its rows are the
// reader's. Output parameters take the first row's columns of their names, ReturnValue the first column
// that no Output parameter takes. Text commands get the few T-SQL forms that master's callers use:
// "EXEC proc @a = x" (a function call), "DROP DATABASE [name]" and COUNT(*) coming back as int; "@name"
// parameters are bound in place.
using System.Collections.Generic;
using System.Linq;
using System.Text.RegularExpressions;
using Npgsql;

namespace System.Data.SqlClient
{
    public class SqlCommand : IDisposable
    {
        public SqlCommand(string commandText, SqlConnection connection) { CommandText = commandText; Connection = connection; }

        public string CommandText { get; set; }
        public SqlConnection Connection { get; set; }
        public CommandType CommandType { get; set; } = CommandType.Text;
        public int CommandTimeout { get; set; } = 30;
        public SqlParameterCollection Parameters { get; } = new SqlParameterCollection();

        public int ExecuteNonQuery()
        {
            using (var cmd = Prepare())
            {
                if (CommandType != CommandType.StoredProcedure) return Run(() => cmd.ExecuteNonQuery());
                using (var reader = Run(() => cmd.ExecuteReader())) TakeOutputs(reader);
                // A stored procedure always reports -1 here. Real SqlCommand returns the number of
                // rows the procedure affected.
                return -1;
            }
        }

        public object ExecuteScalar()
        {
            using (var cmd = Prepare())
            {
                if (CommandType != CommandType.StoredProcedure) return Run(() => cmd.ExecuteScalar());
                using (var reader = Run(() => cmd.ExecuteReader())) return TakeOutputs(reader);
            }
        }

        /// <summary>
        /// Reading through this reader never fills Output or ReturnValue parameters. Real SqlClient
        /// sets them once the reader is closed.
        /// </summary>
        public SqlDataReader ExecuteReader() => new SqlDataReader(Run(() => Prepare().ExecuteReader()));

        static T Run<T>(Func<T> action)
        {
            try { return action(); }
            catch (NpgsqlException e) { throw SqlException.From(e); }
        }

        NpgsqlCommand Prepare()
        {
            if (Connection?.Npgsql == null) throw new InvalidOperationException("ExecuteNonQuery requires an open and available Connection.");
            if (string.IsNullOrEmpty(CommandText)) throw new InvalidOperationException("ExecuteReader: CommandText property has not been initialized");
            var cmd = new NpgsqlCommand { Connection = Connection.Npgsql, CommandTimeout = CommandTimeout };
            var bound = new List<SqlParameter>();
            string sql;
            if (CommandType == CommandType.StoredProcedure)
            {
                string name = Regex.Replace(CommandText.Replace("[", "").Replace("]", ""), @"^dbo\.", "", RegexOptions.IgnoreCase);
                bound = Parameters.Where(p => p.Direction == ParameterDirection.Input || p.Direction == ParameterDirection.InputOutput).ToList();
                sql = "SELECT * FROM " + name + "(" + string.Join(", ", bound.Select((p, i) => p.Name + " => $" + (i + 1))) + ")";
            }
            else
            {
                sql = Regex.Replace(CommandText, @"^\s*EXEC(UTE)?\s+([\w.\[\]]+)\s*(.*)$", m =>
                    "SELECT * FROM " + m.Groups[2].Value.Replace("[", "").Replace("]", "") + "(" + Regex.Replace(m.Groups[3].Value, @"@(\w+)\s*=(?!>)", "$1 =>") + ")",
                    RegexOptions.IgnoreCase | RegexOptions.Singleline);
                sql = Regex.Replace(sql, @"DROP\s+DATABASE\s+\[((?:[^\]]|\]\])*)\]", m =>
                    "DROP DATABASE \"" + m.Groups[1].Value.Replace("]]", "]").Replace("\"", "\"\"") + "\"", RegexOptions.IgnoreCase);
                sql = Regex.Replace(sql, @"COUNT\(\*\)", "CAST(COUNT(*) AS int)", RegexOptions.IgnoreCase);
                sql = Regex.Replace(sql, @"@(\w+)", m =>
                {
                    var p = Parameters.Find(m.Groups[1].Value);
                    if (p == null) return m.Value;
                    if (!bound.Contains(p)) bound.Add(p);
                    return "$" + (bound.IndexOf(p) + 1);
                });
            }
            cmd.CommandText = sql;
            foreach (var p in bound) cmd.Parameters.Add(p.ToNpgsql());
            return cmd;
        }

        /// <summary>
        /// ReturnValue is taken from the first column of the first row that no Output parameter
        /// claims. SQL Server fills it from the procedure's RETURN statement instead. When no row
        /// comes back, no parameter is set here.
        /// </summary>
        object TakeOutputs(NpgsqlDataReader reader)
        {
            if (!reader.Read()) return null;
            var outputs = Parameters.Where(p => p.Direction == ParameterDirection.Output || p.Direction == ParameterDirection.InputOutput).ToList();
            var ret = Parameters.FirstOrDefault(p => p.Direction == ParameterDirection.ReturnValue);
            for (int i = 0; i < reader.FieldCount; i++)
            {
                var p = outputs.FirstOrDefault(o => string.Equals(o.Name, reader.GetName(i), StringComparison.OrdinalIgnoreCase));
                if (p != null) p.Value = reader.GetValue(i);
                else if (ret != null) { ret.Value = reader.GetValue(i); ret = null; }
            }
            return reader.GetValue(0);
        }

        public void Dispose() { }
    }

    public class SqlDataReader
    {
        readonly NpgsqlDataReader reader;
        internal SqlDataReader(NpgsqlDataReader reader) { this.reader = reader; }

        public bool HasRows => reader.HasRows;
        public bool Read() { try { return reader.Read(); } catch (NpgsqlException e) { throw SqlException.From(e); } }
        public object this[string name] => reader[name];
        public void Close() { reader.Dispose(); }
    }
}
