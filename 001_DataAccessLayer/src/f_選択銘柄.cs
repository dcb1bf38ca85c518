/*
 * Reads and writes one selected-stock row through three stored procedures. Each method gets its
 * own connection from DB_Connection.Connect, opens it, uses it once and closes it, both on success
 * and before rethrowing an exception. The caller sets 銘柄CD and the other inputs through the
 * properties first. 読込 then fills 選択区分 from the database, 登録 sends 選択区分 and 処理区分, and 登録_色 sends
 * only 色区分. The two write methods return true only when the procedure's return value is 0.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace DataAccessLayer {
	/// <summary>
	/// Specific Data Accsess Layer for f_選択銘柄 table.
	/// </summary>
	public class f_選択銘柄	{
		/// <summary>
		/// Holds one selected stock, keyed by 銘柄CD. 担当者CD is never sent by any method here.
		/// </summary>
		private int m銘柄CD;
		private int m担当者CD;
		/// <summary>
		/// 選択区分 is the only field 読込 overwrites; 色区分 and 処理区分 keep whatever the caller set.
		/// </summary>
		private int m選択区分;
		private int m色区分;
		private int m処理区分;

		// 読込
		public bool 読込() {
			bool v_ret;
			SqlConnection connEON;
			connEON = DB_Connection.Connect();
			connEON.Open();
			try {
				SqlCommand cmdEON = new SqlCommand("[usp_S0_f_選択銘柄_読込]", connEON);
				cmdEON.CommandType = CommandType.StoredProcedure;
			
				// This procedure gets no @Return parameter, and its key is named @p銘柄CD, unlike
				// the @銘柄CD of the two write procedures.
				SqlParameter[] parmEON = new SqlParameter[1];
				parmEON[0] = cmdEON.Parameters.Add( "@p銘柄CD", SqlDbType.Int);
				parmEON[0].Value = this.m銘柄CD;
				cmdEON.CommandTimeout = 180;
				// 指定されたプロシージャを実行
				SqlDataReader dr = cmdEON.ExecuteReader();
			
				// With no return value, the result is whether any row came back: no row gives
				// false and leaves 選択区分 unchanged.
				if( dr.HasRows == true ) {
					dr.Read();
					// Only the first row is used. A DBNull value makes Convert.ToInt32 throw.
					this.m選択区分 = System.Convert.ToInt32( dr["選択区分"].ToString() );
					v_ret = true;
				} else {
					v_ret = false;
				}

				dr.Close();
				dr = null;
				connEON.Close();
				connEON = null;
			} catch {
				connEON.Close();
				throw;
			}
			
			return v_ret;
		}


		// 登録処理
		public bool 登録() {
			bool v_ret;
			SqlConnection connEON;
			connEON = DB_Connection.Connect();
            connEON.Open();
			try {
				SqlCommand cmdEON = new SqlCommand( "usp_S0_f_選択銘柄_登録", connEON );
				cmdEON.CommandType = CommandType.StoredProcedure;
				SqlParameter[] parmEON = new SqlParameter[4];
				parmEON[0] = cmdEON.Parameters.Add( "@Return", SqlDbType.Int );
				parmEON[0].Direction = ParameterDirection.ReturnValue;
				parmEON[1] = cmdEON.Parameters.Add( "@銘柄CD", SqlDbType.Int );
				parmEON[1].Value = this.m銘柄CD;
				parmEON[2] = cmdEON.Parameters.Add( "@選択区分", SqlDbType.Int );
				parmEON[2].Value = this.m選択区分;
				parmEON[3] = cmdEON.Parameters.Add( "@処理区分", SqlDbType.Int );
				parmEON[3].Value = this.m処理区分;
				cmdEON.CommandTimeout = 180;
				// 指定されたプロシージャを実行
				cmdEON.ExecuteNonQuery();
				// Any non-zero return value, for example 1 or -1, gives false without an
				// exception; errors from the server or the connection surface as exceptions
				// through the catch below instead.
				if( (int)parmEON[0].Value == 0 ) {
					v_ret = true;
				} else {
					v_ret = false;
				}
				connEON.Close();
				connEON = null;
			} catch {
				connEON.Close();
				throw;
			}
			return v_ret;
		}


		// 登録処理 色
		public bool 登録_色() {
			bool v_ret;
			SqlConnection connEON;
			connEON = DB_Connection.Connect();
            connEON.Open();
			try {
				// Sends the color code alone, so 色区分 can change without sending 選択区分 or 処理区分 in
				// the same call.
				SqlCommand cmdEON = new SqlCommand( "usp_S0_f_選択銘柄_登録_色", connEON );
				cmdEON.CommandType = CommandType.StoredProcedure;
				SqlParameter[] parmEON = new SqlParameter[3];
				parmEON[0] = cmdEON.Parameters.Add( "@Return", SqlDbType.Int );
				parmEON[0].Direction = ParameterDirection.ReturnValue;
				parmEON[1] = cmdEON.Parameters.Add( "@銘柄CD", SqlDbType.Int );
				parmEON[1].Value = this.m銘柄CD;
				parmEON[2] = cmdEON.Parameters.Add( "@色区分", SqlDbType.Int );
				parmEON[2].Value = this.m色区分;
				cmdEON.CommandTimeout = 180;
				// 指定されたプロシージャを実行
				cmdEON.ExecuteNonQuery();
				if( (int)parmEON[0].Value == 0 ) {
					v_ret = true;
				} else {
					v_ret = false;
				}
				connEON.Close();
				connEON = null;
			} catch {
				connEON.Close();
				throw;
			}
			return v_ret;
		}


		public int 銘柄CD {
			get { return m銘柄CD; }
			set { m銘柄CD = value; }
		}

		public int 担当者CD {
			get { return m担当者CD; }
			set { m担当者CD = value; }
		}

		public int 選択区分 {
			get { return m選択区分; }
			set { m選択区分 = value; }
		}

		public int 色区分 {
			get { return m色区分; }
			set { m色区分 = value; }
		}

		public int 処理区分 {
			get { return m処理区分; }
			set { m処理区分 = value; }
		}
	}
}
