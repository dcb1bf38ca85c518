// Stand-in for SQL Server's SqlConnection and SqlException (namespace System.Data.SqlClient), handing on to
// PostgreSQL through Npgsql. Server names the host ("host,port"; "\instance" is ignored); this machine is
// reached through PostgreSQL's local socket, where integrated security logs in as the operating-system
// user. AttachDbFilename attaches the database that Database names again (master's sp_attach_db);
// PostgreSQL keeps the data itself, so the file is not read. User Instance is accepted and changes nothing.
using System.Data.Common;
using System.IO;
using System.Net;
using Npgsql;

namespace System.Data.SqlClient
{
    public sealed class SqlException : DbException
    {
        internal SqlException(string message, Exception inner) : base(message, inner) { }

        internal static SqlException From(NpgsqlException e) =>
            new SqlException(e is PostgresException pe ? pe.MessageText : e.Message, e);
    }

    public class SqlConnection : IDisposable
    {
        static readonly string[] Keys = { "server", "database", "attachdbfilename", "integrated security",
            "trusted_connection", "user instance", "connect timeout" };
        string connectionString = "";
        DbConnectionStringBuilder settings = new DbConnectionStringBuilder();
        internal NpgsqlConnection Npgsql;

        public SqlConnection() { }
        public SqlConnection(string connectionString) { ConnectionString = connectionString; }

        public string ConnectionString
        {
            get { return connectionString; }
            set
            {
                var b = new DbConnectionStringBuilder { ConnectionString = value ?? "" };
                // Only the seven keywords in Keys are accepted. SqlClient also takes keywords such
                // as Data Source, Initial Catalog, User ID and Password, which this stub refuses
                // with ArgumentException.
                foreach (string k in b.Keys)
                    if (Array.IndexOf(Keys, k.ToLowerInvariant()) < 0) throw new ArgumentException("Keyword not supported: '" + k + "'.");
                settings = b;
                connectionString = value ?? "";
            }
        }

        public int ConnectionTimeout => Convert.ToInt32(Get("connect timeout") ?? "15");

        string Get(string key) => settings.TryGetValue(key, out object v) ? v.ToString().Trim() : null;

        NpgsqlConnection Connect(string database)
        {
            string[] server = (Get("server") ?? "localhost").Split('\\')[0].Split(',');
            string host = server[0].Trim();
            bool local = host == "." || host == "(local)" || host == "127.0.0.1" || host == "::1"
                || host.Equals("localhost", StringComparison.OrdinalIgnoreCase) || host.Equals(Dns.GetHostName(), StringComparison.OrdinalIgnoreCase);
            var b = new NpgsqlConnectionStringBuilder
            {
                Host = local ? "/var/run/postgresql" : host,
                Port = server.Length > 1 ? int.Parse(server[1]) : 5432,
                Database = database,
                Username = Environment.UserName,
                Pooling = false,
                Timeout = ConnectionTimeout,
            };
            var conn = new NpgsqlConnection(b.ConnectionString);
            try { conn.Open(); }
            catch (NpgsqlException e) { conn.Dispose(); throw SqlException.From(e); }
            return conn;
        }

        /// <summary>
        /// Calling Open on an already open connection here opens a second connection in place of
        /// the first, unlike SqlClient, which throws InvalidOperationException.
        /// </summary>
        public void Open()
        {
            string database = Get("database");
            if (Get("attachdbfilename") != null)
            {
                database ??= Path.GetFileNameWithoutExtension(Get("attachdbfilename").Replace('\\', '/'));
                using (var master = Connect("master"))
                using (var attach = new NpgsqlCommand("SELECT sp_attach_db($1)", master))
                {
                    attach.Parameters.Add(new NpgsqlParameter { Value = database });
                    try { attach.ExecuteNonQuery(); }
                    catch (NpgsqlException e) { throw SqlException.From(e); }
                }
            }
            Npgsql = Connect(database);
        }

        public void Close()
        {
            Npgsql?.Dispose();
            Npgsql = null;
        }

        public void Dispose() => Close();

        public SqlCommand CreateCommand() => new SqlCommand(null, this);
    }
}
