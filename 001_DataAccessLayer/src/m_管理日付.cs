/*
 * Wraps six stored procedures around a business-date record. Each method opens a fresh connection
 * from DB_Connection.Connect, binds some of the fields as parameters, runs with a 180-second
 * timeout, and closes the connection on both the normal and the exception path, rethrowing any
 * error. Every method except 読込 reports true only when its procedure returns 0, and 読込 reports
 * whether any row came back. Two methods also write back: 読込 sets 営業区分 and 読込_営業最終日 sets 管理日付.
 * Calling 読込_営業最終日 before 読込 or 登録 therefore changes which date those send.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace DataAccessLayer {
	/// <summary>
	/// Specific Data Accsess Layer for m_管理日付 table.
	/// </summary>
	public class m_管理日付 {
		/// <summary>
		/// Holds one business date row and the inputs for its stored procedures; each method reads
		/// or writes through these fields.
		/// </summary>
		private System.DateTime m管理日付;
		private System.DateTime m取引日;
		private int m営業区分;
		private int m戻日数;
		private System.DateTime m取引日S;
		private System.DateTime m取引日E;
		private int m管理日汎用;
		/// <summary>
		/// 管理日検索無 is sent only by 登録_管理日検索無.
		/// </summary>
		private int m管理日検索無;

		// 読込
		public bool 読込() {
			bool v_ret;
			SqlConnection connEON;
			connEON = DB_Connection.Connect();
			connEON.Open();
			try {
				SqlCommand cmdEON = new SqlCommand("[usp_S0_m_管理日付_読込]", connEON);
				cmdEON.CommandType = CommandType.StoredProcedure;
				// The lookup key is 管理日付, and the procedure's return value is not requested, so
				// the result depends only on whether any row exists.
				SqlParameter[] parmEON = new SqlParameter[1];
				parmEON[0] = cmdEON.Parameters.Add( "@管理日付", SqlDbType.DateTime);
				parmEON[0].Value = this.管理日付;
				cmdEON.CommandTimeout = 180;
				// 指定されたプロシージャを実行
				SqlDataReader dr = cmdEON.ExecuteReader();
			
				// Only the first row is read, even if the procedure returns more than one.
				if( dr.HasRows == true ) {
					dr.Read();
					// A DBNull value becomes an empty string here, and Convert.ToInt32 then throws a
					// FormatException.
					this.営業区分 = System.Convert.ToInt32( dr["営業区分"].ToString() );
					v_ret = true;
				} else {
					v_ret = false;
				}

				dr.Close();
				dr = null;
				// The reader is closed before the connection; the catch path closes only the
				// connection.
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
				SqlCommand cmdEON = new SqlCommand( "usp_S0_m_管理日付_登録", connEON );
				cmdEON.CommandType = CommandType.StoredProcedure;
				// Sends the current 管理日付 and 営業区分, so after 読込 the value just read for 営業区分 is
				// written back unless the caller changes it.
				SqlParameter[] parmEON = new SqlParameter[3];
				parmEON[0] = cmdEON.Parameters.Add( "@Return", SqlDbType.Int );
				parmEON[0].Direction = ParameterDirection.ReturnValue;
				parmEON[1] = cmdEON.Parameters.Add( "@管理日付", SqlDbType.DateTime );
				parmEON[1].Value = this.管理日付;
				parmEON[2] = cmdEON.Parameters.Add( "@営業区分", SqlDbType.Int );
				parmEON[2].Value = this.営業区分;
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

		// 管理日前後処理
		public bool 前後日付セット() {
			bool v_ret;
			SqlConnection connEON;
			connEON = DB_Connection.Connect();
            connEON.Open();
			try {
				SqlCommand cmdEON = new SqlCommand( "usp_S0_m_管理日付_前後日付セット", connEON );
				cmdEON.CommandType = CommandType.StoredProcedure;
				SqlParameter[] parmEON = new SqlParameter[2];
				parmEON[0] = cmdEON.Parameters.Add( "@Return", SqlDbType.Int );
				parmEON[0].Direction = ParameterDirection.ReturnValue;
				parmEON[1] = cmdEON.Parameters.Add( "@処理区分", SqlDbType.Int );
				// The processing code is fixed at 1 and no field is sent, so the outcome of this
				// call does not depend on the object's state.
				parmEON[1].Value = 1;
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


		// 登録処理 色番号
		public bool 登録_色番号() {
			bool v_ret;
			SqlConnection connEON;
			connEON = DB_Connection.Connect();
            connEON.Open();
			try {
				SqlCommand cmdEON = new SqlCommand( "usp_S0_m_管理日付_登録_管理日汎用", connEON );
				cmdEON.CommandType = CommandType.StoredProcedure;
				SqlParameter[] parmEON = new SqlParameter[4];
				parmEON[0] = cmdEON.Parameters.Add( "@Return", SqlDbType.Int );
				parmEON[0].Direction = ParameterDirection.ReturnValue;
				parmEON[1] = cmdEON.Parameters.Add( "@取引日S", SqlDbType.DateTime );
				// Sends 取引日S, 取引日E and 管理日汎用. Both dates must be set first, because the default
				// DateTime.MinValue lies before the earliest value SqlDbType.DateTime accepts, and
				// the call then throws.
				parmEON[1].Value = this.取引日S;
				parmEON[2] = cmdEON.Parameters.Add( "@取引日E", SqlDbType.DateTime );
				parmEON[2].Value = this.取引日E;
				parmEON[3] = cmdEON.Parameters.Add( "@管理日汎用", SqlDbType.Int );
				parmEON[3].Value = this.管理日汎用;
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


		// 登録処理 管理日検索無
		public bool 登録_管理日検索無() {
			bool v_ret;
			SqlConnection connEON;
            connEON = DB_Connection.Connect();
            connEON.Open();
			try {
				SqlCommand cmdEON = new SqlCommand( "usp_S0_m_管理日付_登録_管理日検索無", connEON );
				cmdEON.CommandType = CommandType.StoredProcedure;
				SqlParameter[] parmEON = new SqlParameter[3];
				parmEON[0] = cmdEON.Parameters.Add( "@Return", SqlDbType.Int );
				parmEON[0].Direction = ParameterDirection.ReturnValue;
				parmEON[1] = cmdEON.Parameters.Add( "@取引日", SqlDbType.DateTime );
				// 取引日 is shared with 読込_営業最終日, which also reads it as an input, so one assignment
				// serves both calls.
				parmEON[1].Value = this.取引日;
				parmEON[2] = cmdEON.Parameters.Add( "@管理日検索無", SqlDbType.Int );
				parmEON[2].Value = this.管理日検索無;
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
		
// 読込 営業最終日
		public bool 読込_営業最終日() {
			bool v_ret;
			SqlConnection connEON;
			connEON = DB_Connection.Connect();
			connEON.Open();
			try {
				SqlCommand cmdEON = new SqlCommand("[usp_S0_m_管理日付_読込_営業最終日]", connEON);
				cmdEON.CommandType = CommandType.StoredProcedure;
				SqlParameter[] parmEON = new SqlParameter[4];
				parmEON[0] = cmdEON.Parameters.Add( "@Return", SqlDbType.Int );
				parmEON[0].Direction = ParameterDirection.ReturnValue;
				parmEON[1] = cmdEON.Parameters.Add( "@p取引日", SqlDbType.DateTime);
				parmEON[1].Value = this.取引日;
				parmEON[2] = cmdEON.Parameters.Add( "@p戻日数", SqlDbType.Int);
				parmEON[2].Value = this.戻日数;
				// The output parameter has no initial value, so the procedure must set it: a
				// DBNull would turn into an empty string and make the DateTime.Parse below throw a
				// FormatException.
				parmEON[3] = cmdEON.Parameters.Add( "@p管理日付", SqlDbType.DateTime);
				parmEON[3].Direction = ParameterDirection.Output;
				cmdEON.CommandTimeout = 180;
				// 指定されたプロシージャを実行
				cmdEON.ExecuteNonQuery();

				// The return value and the output are both readable once ExecuteNonQuery returns.
				// For example, a return of 0 copies the output date into 管理日付 and gives true,
				// while a return of 1 gives false.
				if( (int)parmEON[0].Value == 0 ) {
					// The output value goes through ToString and DateTime.Parse under the current
					// culture, so the string must parse back in that culture.
					this.管理日付 = DateTime.Parse( parmEON[3].Value.ToString());
					v_ret = true;
				} else {
					// On a non-zero return, 管理日付 falls back to 取引日, so callers still get a usable date
					// alongside false.
					this.管理日付 = this.取引日;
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


		public System.DateTime 取引日S {
			get { return m取引日S; }
			set { m取引日S = value; }
		}

		public System.DateTime 取引日E {
			get { return m取引日E; }
			set { m取引日E = value; }
		}

		public System.DateTime 取引日 {
			get { return m取引日; }
			set { m取引日 = value; }
		}

		public int 戻日数 {
			get { return m戻日数; }
			set { m戻日数 = value; }
		}

		public int 管理日汎用 {
			get { return m管理日汎用; }
			set { m管理日汎用 = value; }
		}

		public int 管理日検索無 {
			get { return m管理日検索無; }
			set { m管理日検索無 = value; }
		}

		/// <summary>
		/// 管理日付 is an input to 読込 and 登録 and the output of 読込_営業最終日.
		/// </summary>
		public System.DateTime 管理日付 {
			get { return m管理日付; }
			set { m管理日付 = value; }
		}

		public int 営業区分 {
			get { return m営業区分; }
			set { m営業区分 = value; }
		}
	}
}
