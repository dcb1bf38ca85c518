using System;
using System.Collections.Specialized;
using System.Configuration;
using System.Data.SqlClient;
using System.Reflection;
using Xunit;

// The tests share one database and the process's settings: they run one at a time.
[assembly: CollectionBehavior(DisableTestParallelization = true)]

namespace DataAccessLayer.Tests
{
    // Helpers: a setting of App.config changed for one test, and SQL run on the test database or on master.
    static class Db
    {
        sealed class Undo : IDisposable
        {
            readonly Action action;
            public Undo(Action action) { this.action = action; }
            public void Dispose() => action();
        }

        // ConfigurationManager's appSettings (what DB_Connection reads) with one value changed until Dispose.
        public static IDisposable Setting(string key, string value)
        {
            NameValueCollection settings = ConfigurationManager.AppSettings;
            typeof(NameObjectCollectionBase).GetProperty("IsReadOnly", BindingFlags.NonPublic | BindingFlags.Instance).SetValue(settings, false);
            string old = settings[key];
            settings[key] = value;
            return new Undo(() => settings[key] = old);
        }

        // A new empty database that DB名.Text names until Dispose, which drops it.
        public static IDisposable Scratch(string name)
        {
            Master("DROP DATABASE IF EXISTS " + name + " WITH (FORCE)");
            Master("CREATE DATABASE " + name);
            IDisposable setting = Setting("DB名.Text", name);
            return new Undo(() => { setting.Dispose(); Master("DROP DATABASE IF EXISTS " + name + " WITH (FORCE)"); });
        }

        public static object Master(string sql)
        {
            using (var conn = new SqlConnection("Server=localhost;Database=master;integrated security=true"))
            {
                conn.Open();
                return new SqlCommand(sql, conn).ExecuteScalar();
            }
        }

        // The first value that sql gives on the test database; values bind to @p0, @p1, ...
        public static object Scalar(string sql, params object[] values)
        {
            using (SqlConnection conn = DB_Connection.Connect())
            {
                conn.Open();
                var cmd = new SqlCommand(sql, conn);
                for (int i = 0; i < values.Length; i++) cmd.Parameters.AddWithValue("@p" + i, values[i]);
                return cmd.ExecuteScalar();
            }
        }

        public static int Int(string sql, params object[] values) => Convert.ToInt32(Scalar(sql, values));
    }
}
