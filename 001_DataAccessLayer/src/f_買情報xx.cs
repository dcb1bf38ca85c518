/*
 * Calls two stored procedures and reports whether each succeeded. 登録 sends the held code, trade
 * date and two remark strings to the register procedure, and クリア calls the clear procedure with no
 * inputs. Each method opens a new connection from DB_Connection.Connect and reads the procedure's
 * integer return value, returning true only when it is 0. Callers set the properties before
 * calling 登録.
 */
using System;
using System.Data.SqlClient;
using System.Data;


namespace DataAccessLayer
{
	public class f_買情報xx
	{
		private int m銘柄CD;
		private DateTime m取引日;
		private int m通常連番;
		private string m買備考;
		private string m売備考;

		public bool 登録()
		{
			bool bx;
			SqlConnection sqlcon = DB_Connection.Connect();
			sqlcon.Open();
			try
			{
				SqlCommand sqlcom = new SqlCommand("[usp_S0_f_買情報_登録]", sqlcon);
				sqlcom.CommandType = CommandType.StoredProcedure;
				SqlParameter[] param = {
					sqlcom.Parameters.Add("@Return",SqlDbType.Int),
					sqlcom.Parameters.Add("@p銘柄CD",SqlDbType.Int),
					sqlcom.Parameters.Add("@p取引日",SqlDbType.DateTime),
					sqlcom.Parameters.Add("@p買備考", SqlDbType.VarChar, 500),
					sqlcom.Parameters.Add("@p売備考", SqlDbType.VarChar, 500)
				};
				// Marking this slot as ReturnValue makes it hold the procedure's RETURN status
				// after ExecuteNonQuery, and that status decides the result.
				param[0].Direction = ParameterDirection.ReturnValue;
				param[1].Value = m銘柄CD;
				param[2].Value = m取引日;
				param[3].Value = m買備考;
				param[4].Value = m売備考;
				// 180 seconds replaces the default 30-second command timeout.
				sqlcom.CommandTimeout = 180;
				sqlcom.ExecuteNonQuery();
				// A nonzero status such as 1 yields false rather than an exception.
				if ((int)param[0].Value == 0)
				{
					bx = true;
				}
				else
				{
					bx = false;
				}
				sqlcon.Close();
				sqlcon = null;
			}
			catch
			{
				// Closing before rethrowing releases the connection when the call or the cast
				// fails.
				sqlcon.Close();
				throw;
			}
			return bx;
		}

		public bool クリア()
		{
			bool bx;
			SqlConnection sqlcon = DB_Connection.Connect();
			sqlcon.Open();
			try
			{
				SqlCommand sqlcom = new SqlCommand("[usp_S0_f_買情報_クリア]", sqlcon);
				sqlcom.CommandType = CommandType.StoredProcedure;
				SqlParameter[] param = {
					sqlcom.Parameters.Add("@Return",SqlDbType.Int)
				};
				param[0].Direction = ParameterDirection.ReturnValue;
				sqlcom.CommandTimeout = 180;
				sqlcom.ExecuteNonQuery();
				if ((int)param[0].Value == 0)
				{
					bx = true;
				}
				else
				{
					bx = false;
				}
				sqlcon.Close();
				sqlcon = null;
			}
			catch
			{
				sqlcon.Close();
				throw;
			}
			return bx;
		}


		public int 銘柄CD
		{
			get { return m銘柄CD; }
			set { m銘柄CD = value; }
		}

		public DateTime 取引日
		{
			get { return m取引日; }
			set { m取引日 = value; }
		}

		public int 通常連番
		{
			get { return m通常連番; }
			set { m通常連番 = value; }
		}


		public string 買備考
		{
			get { return m買備考; }
			set { m買備考 = value; }
		}

		public string 売備考
		{
			get { return m売備考; }
			set { m売備考 = value; }
		}




	}
}
