/*
 * Builds SQL Server connection strings from application settings and runs connection-level tasks:
 * handing out a connection to the configured database, checking, dropping or detaching that
 * database through master, test-opening it from a data file, and probing whether the server
 * answers. The methods share no state; each one reads the same appSettings keys again on every
 * call. In every method a server選択.Text value of "1" swaps in the serverADR_EXPRESS.Text address,
 * and only the methods that add a User Instance setting also need UserInstance.Text to be "Y" to
 * make it True. Apart from Connect, the methods report the result as a string: empty on success,
 * otherwise a message built from the caught SqlException or a fixed text.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using System.Configuration;
using System.IO;

namespace DataAccessLayer {
	/// <summary>
	/// Static Class for generic database methods.
	/// </summary>
	public class DB_Connection {

		// データベース接続

		public static SqlConnection Connect() {
			string v_server選択Text;
			string v_DB名Text;
			string v_serverADRText;
			string v_serverADRText_EXPRESS;
			string v_UserInstanceText;
			string v_ConnectData;

			// Connect does not catch anything, so an error while reading a setting reaches the
			// caller.
			AppSettingsReader v_AppSettingsReader = new AppSettingsReader();
			v_server選択Text = (string)v_AppSettingsReader.GetValue( "server選択.Text", typeof( System.String ) );
			v_DB名Text = (string)v_AppSettingsReader.GetValue( "DB名.Text", typeof( System.String ) );
			v_serverADRText = (string)v_AppSettingsReader.GetValue( "serverADR.Text", typeof( System.String ) );
			v_serverADRText_EXPRESS = (string)v_AppSettingsReader.GetValue( "serverADR_EXPRESS.Text", typeof( System.String ) );
			v_UserInstanceText = (string)v_AppSettingsReader.GetValue("UserInstance.Text", typeof(System.String));

			// The comparison is an exact string match, so any other value, including a missing or
			// null one, keeps the serverADR.Text address.
			if( v_server選択Text == "1" ) {
				v_serverADRText = v_serverADRText_EXPRESS;
			}
			
			// With address X and database D this line gives "Server=X;Database=D;integrated
			// security=true", and the steps below append the User Instance and Trusted_Connection
			// parts.
			v_ConnectData = "Server="+ v_serverADRText + ";Database=" + v_DB名Text+";integrated security=true";

            // User Instance is True only for the express address together with an exact "Y"; a
            // lowercase "y" gives False.
            if ((v_server選択Text == "1") && (v_UserInstanceText == "Y"))
            {
                v_ConnectData += ";User Instance=True";
            }
			else
			{
				v_ConnectData += ";User Instance=False";
			}

			v_ConnectData = v_ConnectData + ";Trusted_Connection=yes";
			
			// The connection is returned unopened, so the caller must open and close it, as the 登録
			// methods in this document do.
			return new SqlConnection(v_ConnectData);
		}


		// masterデータベースからExtractionが存在するか調査
		public static string SqlServer_masterDB存在Chk(int p_区分) {
			// p_区分 chooses the action: 9 drops the configured database, 8 detaches it, and 0
			// checks whether it exists.
			string v_server選択Text;
			string v_DB名Text;
			string v_serverADRText;
			string v_serverADRText_EXPRESS;
			string v_UserInstanceText;
			string v_sql_ConnectData;

			AppSettingsReader v_AppSettingsReader = new AppSettingsReader();
			v_server選択Text = (string)v_AppSettingsReader.GetValue( "server選択.Text", typeof( System.String ) );
			v_DB名Text = (string)v_AppSettingsReader.GetValue( "DB名.Text", typeof( System.String ) );
			v_serverADRText = (string)v_AppSettingsReader.GetValue( "serverADR.Text", typeof( System.String ) );
			v_serverADRText_EXPRESS = (string)v_AppSettingsReader.GetValue( "serverADR_EXPRESS.Text", typeof( System.String ) );
			v_UserInstanceText = (string)v_AppSettingsReader.GetValue("UserInstance.Text", typeof(System.String));
			
			if( v_server選択Text == "1" ) {
				v_serverADRText = v_serverADRText_EXPRESS;
			}
			

            try 
			{
                using (SqlConnection conn = new SqlConnection())
                {
                    using (SqlCommand cmd = conn.CreateCommand())
                    {
                        // The connection goes to master rather than to the configured database, so
                        // the check still works when that database is absent.
                        v_sql_ConnectData = "Server=" + v_serverADRText + ";Database=master;integrated security=true";
                        if ((v_server選択Text == "1") && (v_UserInstanceText == "Y"))
                        {
                            v_sql_ConnectData += ";User Instance=True";
                        }
                        else
                        {
                            v_sql_ConnectData += ";User Instance=False";
                        }
                        v_sql_ConnectData = v_sql_ConnectData + ";Trusted_Connection=yes";
                        conn.ConnectionString = v_sql_ConnectData;

                        conn.Open();
                        // A null database name is sent as an empty string, which matches no
                        // database in the existence check.
                        cmd.Parameters.AddWithValue("@DB名", v_DB名Text ?? "");

                        // A database name cannot be passed as a parameter in DROP DATABASE, so it
                        // is written into the statement. This branch returns "" as soon as the
                        // statement has run.
                        if (p_区分 == 9)
                        {
                            // Closing brackets in the name are doubled before being placed in the
                            // statement.
                            cmd.CommandText = "DROP DATABASE [" + (v_DB名Text ?? "").Replace("]", "]]") + "]";
                            cmd.ExecuteScalar();
                            return "";
                        }
                        if (p_区分 == 8)
                        {
                            // sp_detach_db takes the database name as an ordinary procedure
                            // argument, so @DB名 is bound to it directly.
                            cmd.CommandText = "EXEC sp_detach_db @DB名";
                            cmd.ExecuteScalar();
                            return "";
                        }
                        if (p_区分 == 0)
                        {
                            cmd.CommandText = "SELECT COUNT(*) FROM sysdatabases WHERE name=@DB名";
                        }
                        // COUNT(*) returns an int, so the cast holds. Because names in
                        // sysdatabases are unique, the count is 0 or 1 here.
                        int count = (int)cmd.ExecuteScalar();

                        if (count == 1)
                        {
                            conn.Close();
                            return "";
                        }
                        else
                        {
                            conn.Close();
                            return "データベースが存在しません。";
                        }
                    }
                }
			}
			catch( SqlException e )
			{
				// Only SqlException is turned into a message here; any other exception type
				// reaches the caller.
				return "【データベースの存在が確認できません。】\r\n\r\n" + e.Message;
            }
		}



		// データベース接続
		public static string OpenSqlConnection( string p_SQL_Data_Dir) {
			string v_server選択Text;
			string v_DB名Text;
			string v_serverADRText;
			string v_serverADRText_EXPRESS;
			string v_UserInstanceText;
			string v_FuruPath;
			string v_BinPath;

			AppSettingsReader v_AppSettingsReader = new AppSettingsReader();
			v_server選択Text = (string)v_AppSettingsReader.GetValue( "server選択.Text", typeof( System.String ) );
			v_DB名Text = (string)v_AppSettingsReader.GetValue( "DB名.Text", typeof( System.String ) );
			v_serverADRText = (string)v_AppSettingsReader.GetValue( "serverADR.Text", typeof( System.String ) );
			v_serverADRText_EXPRESS = (string)v_AppSettingsReader.GetValue( "serverADR_EXPRESS.Text", typeof( System.String ) );
			v_UserInstanceText = (string)v_AppSettingsReader.GetValue("UserInstance.Text", typeof(System.String));

			// The current directory is read here, but the connection string below is built from
			// p_SQL_Data_Dir.
			v_FuruPath = System.IO.Directory.GetCurrentDirectory();
			v_BinPath = v_FuruPath+"\\";
			
			if( v_server選択Text == "1" ) {
				v_serverADRText = v_serverADRText_EXPRESS;
			}
			
			using( SqlConnection conn = new SqlConnection() ) {
				try {
					// The data file path is the directory, a backslash, the database name and
					// ".mdf"; for example, directory C:\Data and name D give C:\Data\D.mdf.
					conn.ConnectionString = "Server="+ v_serverADRText + ";AttachDbFilename=" + p_SQL_Data_Dir + "\\" + v_DB名Text + ".mdf;Database=" + v_DB名Text + ";integrated security=true";
				} catch( SqlException e ) {
					return "OpenSqlConnection()でError1001\n" + e.ToString();
				}
				
				// Each assignment to ConnectionString parses the whole string again, so the User
				// Instance and Trusted_Connection parts are added one step at a time.
				try {
                    if ((v_server選択Text == "1") && (v_UserInstanceText == "Y"))
                    {
                        conn.ConnectionString += ";User Instance=True";
                    }
                    else
                    {
                        conn.ConnectionString += ";User Instance=False";
                    }
                    conn.ConnectionString = conn.ConnectionString + ";Trusted_Connection=yes";
					// The connection is opened and then closed at once, so the call only tests
					// that the file can be attached and opened. Error1001 and Error1002 show
					// whether the string assignment or the open failed.
					conn.Open();
					conn.Close();
				} catch( SqlException e ) {
					return "OpenSqlConnection()でError1002\n" + e.ToString();
				}
			}
			return "";
		}


		// データベースデタッチ
		public static string SqlServerDBデタッチ() {
			string v_server選択Text;
			string v_detachText;
			string v_DB名Text;
			string v_serverADRText;
			string v_serverADRText_EXPRESS;
			string v_ConnectData;

			// 終了情報の取得
			AppSettingsReader v_AppSettingsReader = new AppSettingsReader();

			// Detaching runs only when detach.Text is exactly "Y"; any other value returns ""
			// before the server settings are read or a connection is made.
			v_detachText = (string)v_AppSettingsReader.GetValue( "detach.Text", typeof( System.String ) );
			
			if ( v_detachText != "Y" ) {
				return "";
			}

			v_server選択Text = (string)v_AppSettingsReader.GetValue( "server選択.Text", typeof( System.String ) );
			v_DB名Text = (string)v_AppSettingsReader.GetValue( "DB名.Text", typeof( System.String ) );
			v_serverADRText = (string)v_AppSettingsReader.GetValue( "serverADR.Text", typeof( System.String ) );
			v_serverADRText_EXPRESS = (string)v_AppSettingsReader.GetValue( "serverADR_EXPRESS.Text", typeof( System.String ) );
				
			
			if( v_server選択Text == "1" ) {
				v_serverADRText = v_serverADRText_EXPRESS;
			}
			
            try 
			{
                using (SqlConnection conn = new SqlConnection())
                {
                    using (SqlCommand cmd = conn.CreateCommand())
                    {
                        // This string has no integrated security or User Instance part, and it
                        // relies on Trusted_Connection=yes for Windows authentication.
                        v_ConnectData = "Server=" + v_serverADRText + ";Database=master;";
                        v_ConnectData = v_ConnectData + ";Trusted_Connection=yes";

                        conn.ConnectionString = v_ConnectData;

                        conn.Open();

                        // デタッチ
                        cmd.CommandText = "EXEC sp_detach_db @dbname = @DB名";
                        // The procedure's @dbname argument receives the configured database name,
                        // with null sent as an empty string.
                        cmd.Parameters.AddWithValue("@DB名", v_DB名Text ?? "");
                        cmd.ExecuteNonQuery();
                    }
                }
				return "";
			}
			catch( SqlException e )
			{
				return "【ﾃﾞｰﾀｰﾍﾞｰｽがﾃﾞﾀｯﾁできません。】\r\n\r\n" + e.Message;
			}
		}


		// SqlServerの起動確認
        public static string SqlServer_起動完了確認()
        {
			string v_server選択Text;
			string v_serverADRText;
			string v_serverADRText_EXPRESS;
			string v_UserInstanceText;
			string v_ConnectData;

			// 終了情報の取得
			AppSettingsReader v_AppSettingsReader = new AppSettingsReader();
			// This method does not read DB名.Text, because the probe queries master only.
			v_server選択Text = (string)v_AppSettingsReader.GetValue( "server選択.Text", typeof( System.String ) );
			v_serverADRText = (string)v_AppSettingsReader.GetValue( "serverADR.Text", typeof( System.String ) );
			v_serverADRText_EXPRESS = (string)v_AppSettingsReader.GetValue( "serverADR_EXPRESS.Text", typeof( System.String ) );
			v_UserInstanceText = (string)v_AppSettingsReader.GetValue("UserInstance.Text", typeof(System.String));
			
			if( v_server選択Text == "1" ) {
				v_serverADRText = v_serverADRText_EXPRESS;
			}
			
            try 
			{
                using (SqlConnection conn = new SqlConnection())
                {
                    using (SqlCommand cmd = conn.CreateCommand())
                    {
                        v_ConnectData = "Server=" + v_serverADRText + ";Database=master;integrated security=true";
                        if ((v_server選択Text == "1") && (v_UserInstanceText == "Y"))
                        {
                            v_ConnectData += ";User Instance=True";
                        }
                        else
                        {
                            v_ConnectData += ";User Instance=False";
                        }
                        v_ConnectData = v_ConnectData + ";Trusted_Connection=yes";
                        // A one-second connect timeout makes an unreachable server fail quickly
                        // and return the MSG2 reply.
                        v_ConnectData = v_ConnectData + ";Connect Timeout = 1";

                        conn.ConnectionString = v_ConnectData;
                        int timeout = conn.ConnectionTimeout;

                        conn.Open();

                        // Every running SQL Server instance has a master database, so a count of 1
                        // shows that the server accepts connections and answers queries.
                        cmd.CommandText = "SELECT COUNT(*) FROM sysdatabases WHERE name='master'";
                        int count = (int)cmd.ExecuteScalar();

                        if (count == 1)
                        {
                            conn.Close();
                            return "";
                        }
                        else
                        {
                            conn.Close();
                            // The MSG1 and MSG2 prefixes let a caller tell a server that answered
                            // without listing master apart from a failed connection or query.
                            return "MSG1:データベースが未確認";
                        }
                    }
                }
			}
			catch( SqlException e )
			{
				return "MSG2:【SqlServerの確認でエラーです。以下の内容を控えておいて下さい。】\r\n\r\n" + e.Message;
            }
        }


	}
}
