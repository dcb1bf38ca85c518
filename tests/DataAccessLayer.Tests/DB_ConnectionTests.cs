/*
 * Checks DB_Connection's static methods against this machine's PostgreSQL, reached through the
 * SqlClient stub. The methods that return a string give "" on success and a message on failure, so
 * most assertions compare strings. Db.Setting switches one appSettings value for a using block
 * only. Tests that detach or drop a database work on a throwaway one from Db.Scratch, which names
 * it in DB名.Text and drops it at the end, so dal_test itself stays attached for the other tests.
 */
using System;
using System.Data.SqlClient;
using Xunit;

namespace DataAccessLayer.Tests
{
    // DB_Connection's jobs against master and the databases of this machine's PostgreSQL.
    public class DB_ConnectionTests
    {
        /// <summary>
        /// The exact text SqlServer_masterDB存在Chk(0) gives when the database named in DB名.Text is
        /// not attached.
        /// </summary>
        const string Missing = "データベースが存在しません。";

        [Fact]
        public void Connect_builds_the_string_from_the_settings_and_opens_that_database()
        {
            using (SqlConnection conn = DB_Connection.Connect())
            {
                // The keywords, their order and their spelling are what DB_Connection writes from
                // the settings. Every keyword here is in the stub SqlConnection's accepted list,
                // which is why the string can be set on it at all.
                Assert.Equal("Server=localhost;Database=dal_test;integrated security=true;User Instance=False;Trusted_Connection=yes", conn.ConnectionString);
                conn.Open();
                // current_database() shows that the connection reached dal_test and not master.
                Assert.Equal("dal_test", new SqlCommand("SELECT current_database()", conn).ExecuteScalar());
            }
        }

        [Fact]
        public void 起動完了確認_finds_master() => Assert.Equal("", DB_Connection.SqlServer_起動完了確認());

        [Fact]
        public void 存在Chk_0_tells_an_attached_database_from_a_missing_one()
        {
            // With the default settings, dal_test counts as attached; swapping DB名.Text to an
            // unknown name gives the Missing message.
            Assert.Equal("", DB_Connection.SqlServer_masterDB存在Chk(0));
            using (Db.Setting("DB名.Text", "dal_missing"))
                Assert.Equal(Missing, DB_Connection.SqlServer_masterDB存在Chk(0));
        }

        [Fact]
        public void 存在Chk_8_detaches_the_database_and_9_drops_it()
        {
            using (Db.Scratch("dal_scratch"))
            {
                // Detaching with 8 takes the database off the attached list but keeps it in
                // pg_database, as the count of 1 two lines down shows.
                Assert.Equal("", DB_Connection.SqlServer_masterDB存在Chk(8));
                Assert.Equal(Missing, DB_Connection.SqlServer_masterDB存在Chk(0));
                Assert.Equal(1, Db.Master("SELECT COUNT(*) FROM pg_database WHERE datname = 'dal_scratch'"));

                // Attaches the database again first, so that 9 drops an attached database; after
                // the drop it is gone from pg_database as well.
                Assert.Equal("", DB_Connection.OpenSqlConnection(@"C:\Data"));
                Assert.Equal("", DB_Connection.SqlServer_masterDB存在Chk(9));
                Assert.Equal(Missing, DB_Connection.SqlServer_masterDB存在Chk(0));
                Assert.Equal(0, Db.Master("SELECT COUNT(*) FROM pg_database WHERE datname = 'dal_scratch'"));
            }
        }

        [Fact]
        public void デタッチ_detaches_only_when_detach_is_Y_and_OpenSqlConnection_attaches_it_again()
        {
            using (Db.Scratch("dal_scratch"))
            {
                // While detach.Text is not "Y", SqlServerDBデタッチ returns "" and leaves the database
                // attached.
                Assert.Equal("", DB_Connection.SqlServerDBデタッチ());
                Assert.Equal("", DB_Connection.SqlServer_masterDB存在Chk(0));
                using (Db.Setting("detach.Text", "Y"))
                    Assert.Equal("", DB_Connection.SqlServerDBデタッチ());
                Assert.Equal(Missing, DB_Connection.SqlServer_masterDB存在Chk(0));
                // Once detached, the database cannot be opened, and the failure comes back as a
                // SqlException, until OpenSqlConnection attaches it again.
                Assert.Throws<SqlException>(() => DB_Connection.Connect().Open());

                Assert.Equal("", DB_Connection.OpenSqlConnection(@"C:\Data"));
                Assert.Equal("", DB_Connection.SqlServer_masterDB存在Chk(0));
                DB_Connection.Connect().Open();
            }
        }

        [Fact]
        public void Server_errors_come_back_in_the_callers_messages()
        {
            using (Db.Setting("DB名.Text", "dal_missing"))
            using (Db.Setting("detach.Text", "Y"))
            {
                // On a failure the server's message text is appended after a heading and a blank
                // line, with \r\n line ends. Here the text is PostgreSQL's, because the stub
                // passes PostgresException.MessageText on.
                Assert.Equal("【ﾃﾞｰﾀｰﾍﾞｰｽがﾃﾞﾀｯﾁできません。】\r\n\r\ndatabase \"dal_missing\" does not exist", DB_Connection.SqlServerDBデタッチ());
                // OpenSqlConnection puts its error code and the exception's type name first,
                // separated by a plain \n. Only that prefix is checked.
                Assert.StartsWith("OpenSqlConnection()でError1002\nSystem.Data.SqlClient.SqlException", DB_Connection.OpenSqlConnection(@"C:\Data"));
            }
        }

        [Fact]
        public void server選択_1_takes_the_Express_address()
        {
            using (Db.Setting("serverADR.Text", "localhost,1"))   // no server listens on port 1
            {
                // Both checks fail on the configured address, each with its own message prefix.
                Assert.StartsWith("MSG2:", DB_Connection.SqlServer_起動完了確認());
                Assert.StartsWith("【データベースの存在が確認できません。】", DB_Connection.SqlServer_masterDB存在Chk(0));
                using (Db.Setting("server選択.Text", "1"))
                using (Db.Setting("UserInstance.Text", "Y"))
                {
                    // server選択 "1" makes DB_Connection use a different address from
                    // serverADR.Text, so both checks succeed even though port 1 is still set.
                    // UserInstance.Text "Y" turns into User Instance=True in the connection
                    // string.
                    Assert.Equal("", DB_Connection.SqlServer_起動完了確認());
                    Assert.Equal("", DB_Connection.SqlServer_masterDB存在Chk(0));
                    Assert.Contains("Server=localhost;Database=dal_test;integrated security=true;User Instance=True", DB_Connection.Connect().ConnectionString);
                }
            }
        }
    }
}
