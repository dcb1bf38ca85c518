/*
 * Holds one f_業種平均 record in properties, and 登録 sends it to the stored procedure usp_S0_f_業種平均_登録.
 * 登録 opens a connection from DB_Connection.Connect and closes it on both paths. It returns true
 * when the procedure's return value is 0, and an exception passes to the caller.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace DataAccessLayer {
	/// <summary>
	/// Specific Data Accsess Layer for f_業種平均 table.
	/// </summary>
	public class f_業種平均 {
		private int m業種CD;
		private DateTime m取引日時;
		private DateTime m取引日;
		private int m全件数;
		private int m上昇件数;
		private int m下降件数;
		private decimal m平均率;

		// 登録処理
		public bool 登録() {
			bool v_ret;
			SqlConnection connEON;
			connEON = DB_Connection.Connect();
            // The connection is opened before the try, so if Open fails the exception goes
            // straight to the caller without reaching the catch below.
            connEON.Open();
			try {
				SqlCommand cmdEON = new SqlCommand( "[usp_S0_f_業種平均_登録]", connEON );
				cmdEON.CommandType = CommandType.StoredProcedure;
				// Slot 0 takes the procedure's return value and slots 1 to 6 take the inputs, each
				// read from its backing field.
				SqlParameter[] parmEON = new SqlParameter[7];
				parmEON[0] = cmdEON.Parameters.Add( "@Return", SqlDbType.Int );
				parmEON[0].Direction = ParameterDirection.ReturnValue;
				parmEON[1] = cmdEON.Parameters.Add( "@p業種CD", SqlDbType.Int );
				parmEON[1].Value = this.m業種CD;
				parmEON[2] = cmdEON.Parameters.Add( "@p取引日時", SqlDbType.DateTime );
				parmEON[2].Value = this.m取引日時;
				parmEON[3] = cmdEON.Parameters.Add( "@p全件数", SqlDbType.Int );
				parmEON[3].Value = this.m全件数;
				parmEON[4] = cmdEON.Parameters.Add( "@p上昇件数", SqlDbType.Int );
				parmEON[4].Value = this.m上昇件数;
				parmEON[5] = cmdEON.Parameters.Add( "@p下降件数", SqlDbType.Int );
				parmEON[5].Value = this.m下降件数;
				parmEON[6] = cmdEON.Parameters.Add( "@p平均率", SqlDbType.Decimal );
				parmEON[6].Value = this.m平均率;
				// The command may run for up to 180 seconds before a timeout is raised.
				cmdEON.CommandTimeout = 180;
				// 指定されたプロシージャを実行
				cmdEON.ExecuteNonQuery();
				// The ReturnValue parameter holds the procedure's RETURN code; 0 gives true and
				// any other code gives false.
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


		public int 業種CD {
			get { return m業種CD; }
			set { m業種CD = value; }
		}

		public DateTime 取引日時 {
			get { return m取引日時; }
			set { m取引日時 = value; }
		}

		public DateTime 取引日 {
			get { return m取引日; }
			set { m取引日 = value; }
		}

		public int 全件数 {
			get { return m全件数; }
			set { m全件数 = value; }
		}

		public int 上昇件数 {
			get { return m上昇件数; }
			set { m上昇件数 = value; }
		}

		public int 下降件数 {
			get { return m下降件数; }
			set { m下降件数 = value; }
		}

		public decimal 平均率 {
			get { return m平均率; }
			set { m平均率 = value; }
		}
	}
}
