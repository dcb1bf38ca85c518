/*
 * Wraps stored procedures that read, register, clear and delete signal, strategy and condition
 * data, with the private fields as the only state between calls. A caller fills fields through the
 * get/set properties, then calls a method that copies the fields it needs into SqlParameters and
 * runs the procedure. The method turns the outcome into a bool: row presence for 読込, and the
 * RETURN code for every other method. No method resets a field, so values from an earlier call
 * stay in place and are resent by the next call that reads them. SQL errors are not turned into
 * false; they propagate after the connection is closed.
 */
using System;
using System.Data.SqlClient;
using System.Data;

namespace DataAccessLayer
{
	/// <summary>
	/// Data access for signal records per instrument and trading day, and for strategy (ST) and
	/// condition (SG) settings. Each public method opens its own connection, calls one stored
	/// procedure with the values currently held in the properties, and closes the connection. So
	/// set the properties a call reads before making that call.
	/// </summary>
	public class f_買売情報
	{
		/// <summary>
		/// Instrument key sent by 読込, 登録 and 範囲クリア. An int field defaults to 0, so an unset key
		/// goes out as 0.
		/// </summary>
		private int m銘柄CD;
		/// <summary>
		/// Single trading day read by 読込 and 登録. 範囲クリア ignores it and sends 取引日S and 取引日E instead.
		/// </summary>
		private DateTime m取引日;
		/// <summary>
		/// Both bounds go out as SqlDbType.DateTime, so each needs a value from 1753 onward before
		/// 範囲クリア runs.
		/// </summary>
		private DateTime m取引日S;
		private DateTime m取引日E;
		/// <summary>
		/// Strategy key sent by every method except 削除_SG and 設定_全クリア, always as VarChar(30).
		/// SqlClient cuts a longer string to 30 characters before sending, and raises no error.
		/// </summary>
		private string mST検索番号;
		/// <summary>
		/// 読込 and 登録 both send this together with 銘柄CD, 取引日 and ST検索番号, so one instance set up with
		/// these four values serves both calls.
		/// </summary>
		private int m最初通常連番;
		private int m買売値;
		/// <summary>
		/// Read only by 登録. No method fills it from the clock, so an unset value
		/// (DateTime.MinValue) fails when that command runs.
		/// </summary>
		private DateTime m作成日;
		/// <summary>
		/// Read only by 情報_クリア, and sent as 0 when never set.
		/// </summary>
		private int m削除区分;
		private int mST処理有;
		private int mST表示有;
		private int mST買売区分;
		private int mST並順;
		private int mST分足必要;
		private int mST買売値区分;
		private int mST売買選択区分;
		private string mST正式名;
		private string mST説明;
		private string mST参考URL;
		private string mST短縮名;
		private int mST得点;
		private int mST勝率;
		private int mST記号;
		private int mST方向;
		private int mST前方向;
		private int mST加算点;
		private int mST加算点有効;
		/// <summary>
		/// SG検索番号 goes out as VarChar(10). SG作成番号 below identifies one condition row for both 登録_SG
		/// and 削除_SG, as VarChar(20) in each.
		/// </summary>
		private string mSG検索番号;
		private string mSG作成番号;
		private int mSG買処理有;
		private int mSG買マーク有;
		private string mSG判定値;
		private string mSGメモ;
		private int mSG並順;
		private int mSG判定以外;
		private int mSG加算点;


		//読込
		public bool 読込()
		{
			// Left unassigned here. Every path through the try either assigns it or rethrows,
			// which meets C# definite assignment before the return.
			bool bx;
			// The connection is opened per call and is not shared between methods.
			SqlConnection sqlcon = DB_Connection.Connect();
			// Open sits before the try, so a failed open throws straight to the caller without
			// reaching the catch's Close.
			sqlcon.Open();
			try
			{
				SqlCommand sqlcom = new SqlCommand("usp_S0_f_買売情報_読込", sqlcon);
				sqlcom.CommandType = CommandType.StoredProcedure;

				// The array indexes follow the order of the Add calls. If you insert a parameter,
				// renumber every param[n] assignment below, or values go to the wrong procedure
				// arguments.
				SqlParameter[] param = {
					sqlcom.Parameters.Add("@p銘柄CD",SqlDbType.Int),
					sqlcom.Parameters.Add("@p取引日",SqlDbType.DateTime),
					sqlcom.Parameters.Add("@pST検索番号", SqlDbType.VarChar, 30),
					sqlcom.Parameters.Add("@p最初通常連番", SqlDbType.Int)
				};
				param[0].Value = m銘柄CD;
				// SqlDbType.DateTime only accepts dates from 1753 onward. An unset DateTime
				// (DateTime.MinValue) falls outside that range, so set 取引日 before calling.
				param[1].Value = m取引日;
				param[2].Value = mST検索番号;
				param[3].Value = m最初通常連番;

				// This is 180 seconds, against the SqlCommand default of 30. Each method here sets the
				// same value.
				sqlcom.CommandTimeout = 180;

				// The reader is used only to test for rows. No column values are copied back into
				// the fields.
				SqlDataReader sdr = sqlcom.ExecuteReader();
				// Returns true only when the procedure produced at least one row. An empty result
				// gives false and is not an error.
				if (sdr.HasRows)
				{
					sdr.Read();
					bx = true;
				}
				else
				{
					bx = false;
				}

				bx = sdr.HasRows;

				// Close the reader before the connection, because the reader holds the connection open
				// while it is in use.
				sdr.Close();
				sdr = null;

				sqlcon.Close();
				sqlcon = null;
			}
			catch
			{
				// Runs when parameter setup, execution or reading fails. The bare throw then
				// rethrows the same exception with its original stack trace, so the caller sees
				// the SQL error rather than false.
				sqlcon.Close();
				throw;
			}

			return bx;
		}

		//削除 
		public bool 削除_ST()
		{
			bool bx;
			SqlConnection sqlcon = DB_Connection.Connect();
			sqlcon.Open();
			try
			{
				SqlCommand sqlcom = new SqlCommand("[usp_S0_f_買売STSG_削除]", sqlcon);
				sqlcom.CommandType = CommandType.StoredProcedure;
				SqlParameter[] param = {
					sqlcom.Parameters.Add("@Return",SqlDbType.Int),
					sqlcom.Parameters.Add("@pST検索番号", SqlDbType.VarChar, 30)
				};
				// The ReturnValue parameter receives the procedure's RETURN code. Every method in this
				// class treats 0 as success and any other value as failure.
				param[0].Direction = ParameterDirection.ReturnValue;
				// This is the only value sent, so the stored procedure alone decides which rows
				// match the key.
				param[1].Value = mST検索番号;
				sqlcom.CommandTimeout = 180;
				sqlcom.ExecuteNonQuery();
				// The return code is read only after ExecuteNonQuery has finished, because ReturnValue
				// parameters are filled in once execution completes.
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

		//削除 
		public bool 削除_SG()
		{
			bool bx;
			SqlConnection sqlcon = DB_Connection.Connect();
			sqlcon.Open();
			try
			{
				SqlCommand sqlcom = new SqlCommand("[usp_S0_f_買売SG_削除]", sqlcon);
				sqlcom.CommandType = CommandType.StoredProcedure;
				SqlParameter[] param = {
					sqlcom.Parameters.Add("@Return",SqlDbType.Int),
					sqlcom.Parameters.Add("@pSG作成番号", SqlDbType.VarChar, 20)
				};
				param[0].Direction = ParameterDirection.ReturnValue;
				// Deletes by SG作成番号 only. ST検索番号 is not sent, so the strategy key held in the
				// instance has no effect on this call.
				param[1].Value = mSG作成番号;
				sqlcom.CommandTimeout = 180;
				sqlcom.ExecuteNonQuery();
				// SQL Server returns 0 from a procedure that ends without an explicit RETURN, so
				// such a procedure counts as success here. The cast to int relies on the
				// ReturnValue parameter being typed SqlDbType.Int.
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

		//  範囲クリア
		public bool 範囲クリア()
		{
			bool bx;
			SqlConnection sqlcon = DB_Connection.Connect();
			sqlcon.Open();
			try
			{
				SqlCommand sqlcom = new SqlCommand("[usp_S0_f_買売情報_範囲クリア]", sqlcon);
				sqlcom.CommandType = CommandType.StoredProcedure;
				SqlParameter[] param = {
					sqlcom.Parameters.Add("@Return",SqlDbType.Int),
					sqlcom.Parameters.Add("@pST検索番号", SqlDbType.VarChar, 30),
					sqlcom.Parameters.Add("@p銘柄CD",SqlDbType.Int),
					sqlcom.Parameters.Add("@p取引日S",SqlDbType.DateTime),
					sqlcom.Parameters.Add("@p取引日E",SqlDbType.DateTime)
				};
				// Parameters are bound by name when CommandType is StoredProcedure. So the order
				// here (key, instrument, start, end) only has to match the param indexes below,
				// not the other methods.
				param[0].Direction = ParameterDirection.ReturnValue;
				param[1].Value = mST検索番号;
				param[2].Value = m銘柄CD;
				// Both bounds are sent as given, with no check that 取引日S is not after 取引日E. How
				// the span is applied is left to the procedure.
				param[3].Value = m取引日S;
				param[4].Value = m取引日E;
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

		//<summary>登録 (日)</summary>
		public bool 登録()
		{
			bool bx;
			SqlConnection sqlcon = DB_Connection.Connect();
			sqlcon.Open();
			try
			{
				SqlCommand sqlcom = new SqlCommand("[usp_S0_f_買売情報_登録]", sqlcon);
				sqlcom.CommandType = CommandType.StoredProcedure;
				SqlParameter[] param = {
					sqlcom.Parameters.Add("@Return",SqlDbType.Int),
					sqlcom.Parameters.Add("@p銘柄CD",SqlDbType.Int),
					sqlcom.Parameters.Add("@p取引日",SqlDbType.DateTime),
					sqlcom.Parameters.Add("@pST検索番号", SqlDbType.VarChar, 30),
					sqlcom.Parameters.Add("@p最初通常連番", SqlDbType.Int),
					sqlcom.Parameters.Add("@p作成日", SqlDbType.DateTime)
				};
				param[0].Direction = ParameterDirection.ReturnValue;
				param[1].Value = m銘柄CD;
				param[2].Value = m取引日;
				param[3].Value = mST検索番号;
				param[4].Value = m最初通常連番;
				param[5].Value = m作成日;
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

		/// <summary>
		/// Saves a full strategy definition. ST並順 is not sent here; display order is saved
		/// separately by 登録_並順_ST.
		/// </summary>
		public bool 登録_ST()
		{
			bool bx;
			SqlConnection sqlcon = DB_Connection.Connect();
			sqlcon.Open();
			try
			{
				SqlCommand sqlcom = new SqlCommand("[usp_S0_f_買売ST_登録]", sqlcon);
				sqlcom.CommandType = CommandType.StoredProcedure;
				// Nineteen parameters: the return code at index 0 and eighteen ST fields at 1 to
				// 18. The Add order differs from the field declaration order (短縮名 at 8 comes
				// before 得点 at 9, and 表示有 sits at 16). Match each new entry to its param[n] line
				// by index, not by field position.
				SqlParameter[] param = {
					sqlcom.Parameters.Add("@Return",SqlDbType.Int),
					sqlcom.Parameters.Add("@pST検索番号", SqlDbType.VarChar, 30),
					sqlcom.Parameters.Add("@pST処理有", SqlDbType.Int),
					sqlcom.Parameters.Add("@pST買売区分", SqlDbType.Int),
					sqlcom.Parameters.Add("@pST分足必要", SqlDbType.Int),
					sqlcom.Parameters.Add("@pST買売値区分", SqlDbType.Int),
					sqlcom.Parameters.Add("@pST売買選択区分", SqlDbType.Int),
					sqlcom.Parameters.Add("@pST正式名", SqlDbType.VarChar, 50),
					sqlcom.Parameters.Add("@pST短縮名", SqlDbType.VarChar, 20),
					sqlcom.Parameters.Add("@pST得点",SqlDbType.Int),
					sqlcom.Parameters.Add("@pST説明", SqlDbType.VarChar, 200),
					sqlcom.Parameters.Add("@pST参考URL", SqlDbType.VarChar, 100),
					sqlcom.Parameters.Add("@pST記号", SqlDbType.Int),
					sqlcom.Parameters.Add("@pST方向", SqlDbType.Int),
					sqlcom.Parameters.Add("@pST加算点有効", SqlDbType.Int),
					sqlcom.Parameters.Add("@pST加算点", SqlDbType.Int),
					sqlcom.Parameters.Add("@pST表示有", SqlDbType.Int),
					sqlcom.Parameters.Add("@pST勝率", SqlDbType.Int),
					sqlcom.Parameters.Add("@pST前方向", SqlDbType.Int)
				};
				param[0].Direction = ParameterDirection.ReturnValue;
				param[1].Value = mST検索番号;
				param[2].Value = mST処理有;
				param[3].Value = mST買売区分;
				param[4].Value = mST分足必要;
				param[5].Value = mST買売値区分;
				param[6].Value = mST売買選択区分;
				// String sizes are 正式名 50, 短縮名 20, 説明 200 and 参考URL 100. Longer values are cut to
				// those lengths before sending, without an error.
				param[7].Value = mST正式名;
				param[8].Value = mST短縮名;
				param[9].Value = mST得点;
				param[10].Value = mST説明;
				param[11].Value = mST参考URL;
				param[12].Value = mST記号;
				param[13].Value = mST方向;
				param[14].Value = mST加算点有効;
				param[15].Value = mST加算点;
				param[16].Value = mST表示有;
				param[17].Value = mST勝率;
				param[18].Value = mST前方向;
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


		/// <summary>
		/// Updates only the display order of one strategy, identified by ST検索番号.
		/// </summary>
		public bool 登録_並順_ST()
		{
			bool bx;
			SqlConnection sqlcon = DB_Connection.Connect();
			sqlcon.Open();
			try
			{
				SqlCommand sqlcom = new SqlCommand("[usp_S0_f_買売ST_登録_並順]", sqlcon);
				sqlcom.CommandType = CommandType.StoredProcedure;
				SqlParameter[] param = {
					sqlcom.Parameters.Add("@Return",SqlDbType.Int),
					sqlcom.Parameters.Add("@pST検索番号", SqlDbType.VarChar, 30),
					sqlcom.Parameters.Add("@pST並順", SqlDbType.Int)
				};
				param[0].Direction = ParameterDirection.ReturnValue;
				param[1].Value = mST検索番号;
				// Example: to move a strategy to position 3, set ST検索番号 to its key and ST並順 to 3,
				// then call. No other field is read.
				param[2].Value = mST並順;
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


		/// <summary>
		/// Saves one condition row. It is tied to its strategy through ST検索番号 and identified by
		/// SG作成番号.
		/// </summary>
		public bool 登録_SG()
		{
			bool bx;
			SqlConnection sqlcon = DB_Connection.Connect();
			sqlcon.Open();
			try
			{
				SqlCommand sqlcom = new SqlCommand("[usp_S0_f_買売SG_登録]", sqlcon);
				sqlcom.CommandType = CommandType.StoredProcedure;
				// Eleven parameters, with the return code at index 0. SG判定値 is the widest at
				// VarChar(300) and SG検索番号 the narrowest at VarChar(10).
				SqlParameter[] param = {
					sqlcom.Parameters.Add("@Return",SqlDbType.Int),
					sqlcom.Parameters.Add("@pST検索番号", SqlDbType.VarChar, 30),
					sqlcom.Parameters.Add("@pSG検索番号", SqlDbType.VarChar, 10),
					sqlcom.Parameters.Add("@pSG作成番号", SqlDbType.VarChar, 20),
					sqlcom.Parameters.Add("@pSG買処理有",SqlDbType.Int),
					sqlcom.Parameters.Add("@pSG買マーク有",SqlDbType.Int),
					sqlcom.Parameters.Add("@pSG判定値", SqlDbType.VarChar, 300),
					sqlcom.Parameters.Add("@pSGメモ", SqlDbType.VarChar, 50),
					sqlcom.Parameters.Add("@pSG並順",SqlDbType.Int),
					sqlcom.Parameters.Add("@pSG判定以外",SqlDbType.Int),
					sqlcom.Parameters.Add("@pSG加算点",SqlDbType.Int)
				};

				param[0].Direction = ParameterDirection.ReturnValue;
				// If this still holds a key from an earlier strategy, the condition is saved under
				// that strategy, because fields are never cleared between calls.
				param[1].Value = mST検索番号;
				param[2].Value = mSG検索番号;
				param[3].Value = mSG作成番号;
				param[4].Value = mSG買処理有;
				param[5].Value = mSG買マーク有;
				param[6].Value = mSG判定値;
				param[7].Value = mSGメモ;
				param[8].Value = mSG並順;
				param[9].Value = mSG判定以外;
				param[10].Value = mSG加算点;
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

		/// <summary>
		/// 削除区分 is passed through to the procedure together with ST検索番号. Its meaning is decided by
		/// the procedure.
		/// </summary>
		public bool 情報_クリア()
		{
			bool bx;
			SqlConnection sqlcon = DB_Connection.Connect();
			sqlcon.Open();
			try
			{
				SqlCommand sqlcom = new SqlCommand("[usp_S0_f_買売情報_クリア]", sqlcon);
				sqlcom.CommandType = CommandType.StoredProcedure;

				SqlParameter[] param = {
					sqlcom.Parameters.Add("@Return",SqlDbType.Int),
					sqlcom.Parameters.Add("@p削除区分", SqlDbType.Int),
					sqlcom.Parameters.Add("@pST検索番号", SqlDbType.VarChar, 30)};

				param[0].Direction = ParameterDirection.ReturnValue;
				param[1].Value = m削除区分;
				param[2].Value = mST検索番号;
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

		//設定クリア
		public bool 設定_全クリア()
		{
			bool bx;
			SqlConnection sqlcon = DB_Connection.Connect();
			sqlcon.Open();
			try
			{
				SqlCommand sqlcom = new SqlCommand("[usp_S0_f_買売設定_全クリア]", sqlcon);
				sqlcom.CommandType = CommandType.StoredProcedure;
				// Only the return parameter is declared, so no field of the instance affects this
				// call.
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


		public int 削除区分
		{
			get { return m削除区分; }
			set { m削除区分 = value; }
		}

		public int 銘柄CD
		{
			get { return m銘柄CD; }
			set { m銘柄CD = value; }
		}

		/// <summary>
		/// Setters store values without checks. The DateTime lower bound is enforced only when a
		/// command that sends the value runs.
		/// </summary>
		public DateTime 取引日
		{
			get { return m取引日; }
			set { m取引日 = value; }
		}

		public DateTime 取引日S
		{
			get { return m取引日S; }
			set { m取引日S = value; }
		}

		public DateTime 取引日E
		{
			get { return m取引日E; }
			set { m取引日E = value; }
		}

		public int 最初通常連番
		{
			get { return m最初通常連番; }
			set { m最初通常連番 = value; }
		}

		public string ST検索番号
		{
			get { return mST検索番号; }
			set { mST検索番号 = value; }
		}

		public int ST処理有
		{
			get { return mST処理有; }
			set { mST処理有 = value; }
		}

		public int ST表示有
		{
			get { return mST表示有; }
			set { mST表示有 = value; }
		}

		public int ST並順
		{
			get { return mST並順; }
			set { mST並順 = value; }
		}

		public int ST買売区分
		{
			get { return mST買売区分; }
			set { mST買売区分 = value; }
		}

		public int ST分足必要
		{
			get { return mST分足必要; }
			set { mST分足必要 = value; }
		}

		public int ST買売値区分
		{
			get { return mST買売値区分; }
			set { mST買売値区分 = value; }
		}

		public int ST売買選択区分
		{
			get { return mST売買選択区分; }
			set { mST売買選択区分 = value; }
		}

		public int 買売値
		{
			get { return m買売値; }
			set { m買売値 = value; }
		}

		public string ST正式名
		{
			get { return mST正式名; }
			set { mST正式名 = value; }
		}

		public string ST説明
		{
			get { return mST説明; }
			set { mST説明 = value; }
		}

		public string ST参考URL
		{
			get { return mST参考URL; }
			set { mST参考URL = value; }
		}

		public string ST短縮名
		{
			get { return mST短縮名; }
			set { mST短縮名 = value; }
		}



		public string SG検索番号
		{
			get { return mSG検索番号; }
			set { mSG検索番号 = value; }
		}

		/// <summary>
		/// Setting a new SG作成番号 leaves the other SG fields as they were. When one instance is
		/// reused for several conditions, every SG property has to be set again.
		/// </summary>
		public string SG作成番号
		{
			get { return mSG作成番号; }
			set { mSG作成番号 = value; }
		}





		public int SG買処理有
		{
			get { return mSG買処理有; }
			set { mSG買処理有 = value; }
		}

		public int SG買マーク有
		{
			get { return mSG買マーク有; }
			set { mSG買マーク有 = value; }
		}



		public int SG並順
		{
			get { return mSG並順; }
			set { mSG並順 = value; }
		}

		public int ST得点
		{
			get { return mST得点; }
			set { mST得点 = value; }
		}

		public int ST勝率
		{
			get { return mST勝率; }
			set { mST勝率 = value; }
		}

		public int ST加算点有効
		{
			get { return mST加算点有効; }
			set { mST加算点有効 = value; }
		}

		public int ST加算点
		{
			get { return mST加算点; }
			set { mST加算点 = value; }
		}

		public int ST記号
		{
			get { return mST記号; }
			set { mST記号 = value; }
		}

		public int ST方向
		{
			get { return mST方向; }
			set { mST方向 = value; }
		}

		public int ST前方向
		{
			get { return mST前方向; }
			set { mST前方向 = value; }
		}






		public int SG判定以外
		{
			get { return mSG判定以外; }
			set { mSG判定以外 = value; }
		}

		public int SG加算点
		{
			get { return mSG加算点; }
			set { mSG加算点 = value; }
		}


		/// <summary>
		/// Values longer than 300 characters are cut when 登録_SG sends them.
		/// </summary>
		public string SG判定値
		{
			get { return mSG判定値; }
			set { mSG判定値 = value; }
		}

		public string SGメモ
		{
			get { return mSGメモ; }
			set { mSGメモ = value; }
		}

		/// <summary>
		/// The same DateTime range rule as 取引日 applies, checked only when 登録 executes.
		/// </summary>
		public DateTime 作成日
		{
			get { return m作成日; }
			set { m作成日 = value; }
		}

	}
}
