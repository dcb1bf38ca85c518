/*
 * Holds one f_為替xxx record in properties, and 登録 sends the trade time and rate to the stored
 * procedure usp_S0_f_為替_登録. It opens a connection from DB_Connection.Connect, closes it on both
 * paths, and returns true when the procedure's return value is 0.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace DataAccessLayer {
	/// <summary>
	/// Specific Data Accsess Layer for f_為替 table.
	/// </summary>
	public class f_為替xxx {
		private DateTime m取引日時;
		private double m為替値;
		private double m為替安値;
		private double m為替高値;
		private int m通常連番;


		// 登録処理
		public bool 登録() {
			bool v_ret;
			SqlConnection connEON;
			connEON = DB_Connection.Connect();
			connEON.Open();
			try {
				SqlCommand cmdEON = new SqlCommand( "usp_S0_f_為替_登録", connEON );
				cmdEON.CommandType = CommandType.StoredProcedure;
				// Three slots hold the return value, @取引日時 and @為替値.
				SqlParameter[] parmEON = new SqlParameter[3];
				parmEON[0] = cmdEON.Parameters.Add( "@Return", SqlDbType.Int );
				parmEON[0].Direction = ParameterDirection.ReturnValue;
				parmEON[1] = cmdEON.Parameters.Add( "@取引日時", SqlDbType.DateTime );
				parmEON[1].Value = this.m取引日時;
				// The double value is passed to a Decimal parameter, so the provider converts it
				// when the command runs.
				parmEON[2] = cmdEON.Parameters.Add( "@為替値", SqlDbType.Decimal );
				parmEON[2].Value = this.m為替値;

				cmdEON.CommandTimeout = 180;
				// 指定されたプロシージャを実行
				cmdEON.ExecuteNonQuery();
				// A RETURN code of 0 gives true and any other code gives false, while a failed
				// call raises an exception instead.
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


		public DateTime 取引日時 {
			get { return m取引日時; }
			set { m取引日時 = value; }
		}

		public double 為替値 {
			get { return m為替値; }
			set { m為替値 = value; }
		}

		public double 為替安値 {
			get { return m為替安値; }
			set { m為替安値 = value; }
		}

		public double 為替高値 {
			get { return m為替高値; }
			set { m為替高値 = value; }
		}

		public int 通常連番 {
			get { return m通常連番; }
			set { m通常連番 = value; }
		}
	}
}
