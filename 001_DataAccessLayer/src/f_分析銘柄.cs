/*
 * Wraps one analysis record for a stock and moves it to and from SQL Server through stored
 * procedures. Callers set the key and value fields through the properties, then call a method.
 * Each method opens its own connection from DB_Connection.Connect, runs one procedure with
 * parameters taken from the fields, closes the connection, and returns. 件数取得 and 読込 copy columns
 * from the first result row back into the fields. The write methods report success when the
 * procedure's return value is 0, and 売買可能日数_取得 returns that value unchanged. The fields are the
 * only state shared between calls, so the fields a method sends must be set before it runs.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace DataAccessLayer {
/// <summary>
/// An instance can be reused for several calls. Fields set for an earlier call keep their values
/// and are sent again by any later method that uses them, so reset or overwrite them between
/// unrelated operations.
/// </summary>
public class f_分析銘柄
{
	/// <summary>
	/// Written only by 件数取得, which sets it from the 件数 column or to 0 when the procedure returns no
	/// rows.
	/// </summary>
	private int m件数;

	private int m銘柄CD;
	private DateTime m取引日時;
	/// <summary>
	/// Date key for 登録_前日終値, 登録_得点, 登録_買情報, 分集_登録 and 歩み_登録, which take a day rather than m取引日時.
	/// </summary>
	private DateTime m取引日;
	/// <summary>
	/// Start of the range sent to 売買可能日数_取得; together with m取引日E it is read by no other method.
	/// </summary>
	private DateTime m取引日S;
	private DateTime m取引日E;
	private int m得点;
	private decimal m平均出来高日;



	private int m取引値;
	/// <summary>
	/// m安値 and m高値 are shared by 登録, 登録_高安値, 登録_取込時用 and 分集_登録, and 読込 overwrites both. After a
	/// read, a later write sends back the values it loaded unless the caller changes them.
	/// </summary>
	private int m安値;
	private int m高値;
	/// <summary>
	/// Held as long but sent as SqlDbType.Money by 登録 and 登録_取込時用.
	/// </summary>
	private long m出来高;
	private int m前日終値;
	private int m始値;
	private int m連番;
	private int m色番号;
	private decimal m前日終値取引値率;
	private decimal m前日終値始値率;
	private decimal m始値取引値率;
	private decimal m始値安値率;
	private decimal m始値高値率;
	private int m基準値;
	/// <summary>
	/// Filled by 読込 either from the 終了取引日時 column or, when that column is empty, from m取引日時.
	/// </summary>
	private DateTime m終了取引日時;
	private string m銘柄名;
	private string m買情報;
	private int m開始通常連番;
	private int m開始通常連番_板;
	private int m終了通常連番_板;
	/// <summary>
	/// m最後_板時_板情報 and m高速分チャート用 are loaded as text by 読込, and a null column arrives as an empty
	/// string.
	/// </summary>
	private string m最後_板時_板情報;
	private string m高速分チャート用;
	// 分集
	private int m安値通常連番;
	private int m高値通常連番;
	/// <summary>
	/// Sent only by 分集_登録, together with the two sequence numbers above and the shared m安値 and m高値.
	/// </summary>
	private int m午前終値;
	// 歩み
	private int m出来高_始値前;
	private int m出来高_昼;
	/// <summary>
	/// Sent by both 登録_出来高_最後 and 歩み_登録, so one value set on the instance feeds both procedures.
	/// </summary>
	private int m出来高_最後;
	private int m出来高_取引中;
	private int m出来高_取引中_前場;
	private int m出来高_取引中_後場;
	private int m出来高_総計;
	private int m売件数_前場;
	private int m買件数_前場;
	private int m売件数_後場;
	private int m買件数_後場;
	private int m売件数;
	private int m買件数;
	/// <summary>
	/// Sent as SqlDbType.TinyInt, so the byte range 0 to 255 matches the column type.
	/// </summary>
	private byte m出来高_最後_売買;
	private int m売出来高_前場;
	private int m買出来高_前場;
	private int m売出来高_後場;
	private int m買出来高_後場;
	private int m売出来高;
	private int m買出来高;
	private int m取引段数;
	private int m取引段数_高安;
	private int m飛び段回数;
	private int m変り値回数;
	private int m最大出来高値;
	private int m最大出来高;
	/// <summary>
	/// Sent with a declared size of 2, so the provider passes at most two characters of it.
	/// </summary>
	private string m最大出来高_売買;
	private int m最大売買件数値;
	private int m最大売買件数;
	private int m取引有分数;
	private int m最大飛び段;
	private int m売単元株回数;
	private int m買単元株回数;

	/// <summary>
	/// Runs the count procedure with only the stock code. It stores the 件数 column of the first row
	/// in m件数 and returns true, or sets m件数 to 0 and returns false when no row comes back.
	/// </summary>
	public bool 件数取得()
	{
		bool caseReturn = default(bool);
		SqlConnection conn = DB_Connection.Connect();
		// Open is called before the try, so a failure to connect propagates without reaching the
		// catch below.
		conn.Open();
		try
		{
			SqlCommand cmd = new SqlCommand("[usp_S0_f_分析銘柄_件数]", conn);
			cmd.CommandType = CommandType.StoredProcedure;
			SqlParameter[] prm = new SqlParameter[1];
			prm[0] = cmd.Parameters.Add("@p銘柄CD", SqlDbType.Int);
			prm[0].Value = m銘柄CD;
			// Every method in this class sets the same 180-second timeout for its procedure.
			cmd.CommandTimeout = 180;
			SqlDataReader dr = cmd.ExecuteReader();
			if (dr.HasRows)
			{
				dr.Read();
				// The column is converted through its string form. A database null becomes an
				// empty string, and Convert.ToInt32 then throws a FormatException that goes to the
				// catch.
				m件数 = Convert.ToInt32(dr["件数"].ToString());
				caseReturn = true;
			}
			else
			{
				m件数 = 0;
				caseReturn = false;
			}
			// Overwrites the branch result with HasRows, which gives the same value: true exactly
			// when a row was read.
			caseReturn = dr.HasRows;
			// On success the reader is closed before the connection.
			dr.Close();
			dr = null;
			conn.Close();
			conn = null;
		}
		catch
		{
			// On any error the connection is closed and the same exception is rethrown with its
			// stack. Callers therefore see the database error, not a false return.
			conn.Close();
			throw;
		}

		return caseReturn;
	}

		/// <summary>
		/// Loads the record for m銘柄CD and m取引日時 and copies the prices, color number, sequence
		/// numbers, stock name and two text blocks into the fields. It returns whether a row was
		/// found; with no row the fields keep their earlier values.
		/// </summary>
		public bool 読込()
	{
		bool caseReturn = default(bool);
		SqlConnection conn = DB_Connection.Connect();
		conn.Open();
		try
		{
			SqlCommand cmd = new SqlCommand("[usp_S0_f_分析銘柄_読込]", conn);
			cmd.CommandType = CommandType.StoredProcedure;
			SqlParameter[] prm = new SqlParameter[2];
			prm[0] = cmd.Parameters.Add("@p銘柄CD", SqlDbType.Int);
			prm[0].Value = m銘柄CD;
			prm[1] = cmd.Parameters.Add("@p取引日", SqlDbType.DateTime);
			prm[1].Value = m取引日時;
			cmd.CommandTimeout = 180;
			SqlDataReader dr = cmd.ExecuteReader();
			if (dr.HasRows)
			{
				dr.Read();
				// Each numeric column goes through ToString and Convert.ToInt32, so a null in any
				// of these columns throws and stops the load. Fields assigned before the failing
				// one are already changed.
				m始値 = Convert.ToInt32(dr["始値"].ToString());
				m前日終値 = Convert.ToInt32(dr["前日終値"].ToString());
				m取引値 = Convert.ToInt32(dr["取引値"].ToString());
				m高値 = Convert.ToInt32(dr["高値"].ToString());
				m安値 = Convert.ToInt32(dr["安値"].ToString());
				m色番号 = Convert.ToInt32(dr["色番号"].ToString());
				m開始通常連番 = Convert.ToInt32(dr["開始通常連番"].ToString());
				m開始通常連番_板 = Convert.ToInt32(dr["開始通常連番_板"].ToString());
				m終了通常連番_板 = Convert.ToInt32(dr["終了通常連番_板"].ToString());
				m高速分チャート用 = dr["高速分チャート用"].ToString();
				m最後_板時_板情報 = dr["最後_板時_板情報"].ToString();
				// A null end time reads as an empty string and falls back to the start. For
				// example, with no end time and 取引日時 at 09:00, 終了取引日時 also becomes 09:00 instead
				// of keeping a stale value.
				if (dr["終了取引日時"].ToString() == "")
				{
					m終了取引日時 = m取引日時;
				}
				else
				{
					m終了取引日時 = Convert.ToDateTime(dr["終了取引日時"].ToString());
				}
				m銘柄名 = dr["銘柄名"].ToString();
				caseReturn = true;
			}
			else
			{
				caseReturn = false;
			}
			caseReturn = dr.HasRows;
			dr.Close();
			dr = null;
			conn.Close();
			conn = null;
		}
		catch
		{
			conn.Close();
			throw;
		}

		return caseReturn;
	}

	/// <summary>
	/// Sends the full price set (trade price, low, high, volume, previous close, open) for m銘柄CD at
	/// m取引日時. It returns true only when the procedure's RETURN value is 0.
	/// </summary>
	public bool 登録()
	{
		bool caseReturn = default(bool);
		SqlConnection conn = DB_Connection.Connect();
		conn.Open();
		try
		{
			SqlCommand cmd = new SqlCommand("usp_S0_f_分析銘柄_登録", conn);
			cmd.CommandType = CommandType.StoredProcedure;
			SqlParameter[] prm = new SqlParameter[9];
			// Parameter 0 has ReturnValue direction. After ExecuteNonQuery its Value holds the
			// procedure's RETURN code, which decides the result below.
			prm[0] = cmd.Parameters.Add("@Return", SqlDbType.Int);
			prm[0].Direction = ParameterDirection.ReturnValue;
			prm[1] = cmd.Parameters.Add("@銘柄CD", SqlDbType.Int);
			prm[1].Value = m銘柄CD;
			prm[2] = cmd.Parameters.Add("@取引日時", SqlDbType.DateTime);
			prm[2].Value = m取引日時;
			prm[3] = cmd.Parameters.Add("@取引値", SqlDbType.Int);
			prm[3].Value = m取引値;
			prm[4] = cmd.Parameters.Add("@安値", SqlDbType.Int);
			prm[4].Value = m安値;
			prm[5] = cmd.Parameters.Add("@高値", SqlDbType.Int);
			prm[5].Value = m高値;
			prm[6] = cmd.Parameters.Add("@出来高", SqlDbType.Money);
			prm[6].Value = m出来高;
			prm[7] = cmd.Parameters.Add("@前日終値", SqlDbType.Int);
			prm[7].Value = m前日終値;
			prm[8] = cmd.Parameters.Add("@始値", SqlDbType.Int);
			prm[8].Value = m始値;
			cmd.CommandTimeout = 180;
			cmd.ExecuteNonQuery();
			// Any code other than 0 gives false without an exception. For example, a procedure
			// returning 1 makes this method return false with the connection already closed.
			if (Convert.ToInt32(prm[0].Value) == 0)
			{
				caseReturn = true;
			}
			else
			{
				caseReturn = false;
			}
			conn.Close();
			conn = null;
		}
		catch
		{
			conn.Close();
			throw;
		}

		return caseReturn;
	}

	/// <summary>
	/// Writes only the low and high for the code and date-time key, leaving the other price fields
	/// out of the call.
	/// </summary>
	public bool 登録_高安値()
	{
		bool caseReturn = default(bool);
		SqlConnection conn = DB_Connection.Connect();
		conn.Open();
		try
		{
			SqlCommand cmd = new SqlCommand("usp_S0_f_分析銘柄_登録_高安値", conn);
			cmd.CommandType = CommandType.StoredProcedure;
			SqlParameter[] prm = new SqlParameter[5];
			prm[0] = cmd.Parameters.Add("@Return", SqlDbType.Int);
			prm[0].Direction = ParameterDirection.ReturnValue;
			prm[1] = cmd.Parameters.Add("@銘柄CD", SqlDbType.Int);
			prm[1].Value = m銘柄CD;
			prm[2] = cmd.Parameters.Add("@取引日時", SqlDbType.DateTime);
			prm[2].Value = m取引日時;
			prm[3] = cmd.Parameters.Add("@安値", SqlDbType.Int);
			prm[3].Value = m安値;
			prm[4] = cmd.Parameters.Add("@高値", SqlDbType.Int);
			prm[4].Value = m高値;
			cmd.CommandTimeout = 180;
			cmd.ExecuteNonQuery();
			if (Convert.ToInt32(prm[0].Value) == 0)
			{
				caseReturn = true;
			}
			else
			{
				caseReturn = false;
			}
			conn.Close();
			conn = null;
		}
		catch
		{
			conn.Close();
			throw;
		}

		return caseReturn;
	}

	/// <summary>
	/// Sends the last volume and its one-byte buy/sell marker for the code and date-time key, and
	/// reports success when the return code is 0.
	/// </summary>
	public bool 登録_出来高_最後()
	{
		bool caseReturn = default(bool);
		SqlConnection conn = DB_Connection.Connect();
		conn.Open();
		try
		{
			SqlCommand cmd = new SqlCommand("usp_S0_f_分析銘柄_登録_出来高_最後", conn);
			cmd.CommandType = CommandType.StoredProcedure;
			SqlParameter[] prm = new SqlParameter[5];
			prm[0] = cmd.Parameters.Add("@Return", SqlDbType.Int);
			prm[0].Direction = ParameterDirection.ReturnValue;
			prm[1] = cmd.Parameters.Add("@銘柄CD", SqlDbType.Int);
			prm[1].Value = m銘柄CD;
			prm[2] = cmd.Parameters.Add("@取引日時", SqlDbType.DateTime);
			prm[2].Value = m取引日時;
			prm[3] = cmd.Parameters.Add("@出来高_最後", SqlDbType.Int);
			prm[3].Value = m出来高_最後;
			prm[4] = cmd.Parameters.Add("@出来高_最後_売買", SqlDbType.TinyInt);
			prm[4].Value = m出来高_最後_売買;
			cmd.CommandTimeout = 180;
			cmd.ExecuteNonQuery();
			if (Convert.ToInt32(prm[0].Value) == 0)
			{
				caseReturn = true;
			}
			else
			{
				caseReturn = false;
			}
			conn.Close();
			conn = null;
		}
		catch
		{
			conn.Close();
			throw;
		}

		return caseReturn;
	}

	/// <summary>
	/// Builds the same nine parameters as 登録, in the same order, but calls a different procedure. A
	/// change to one parameter list usually has to be repeated in the other.
	/// </summary>
	public bool 登録_取込時用()
	{
		bool caseReturn = default(bool);
		SqlConnection conn = DB_Connection.Connect();
		conn.Open();
		try
		{
			SqlCommand cmd = new SqlCommand("usp_S0_f_分析銘柄_登録_取込時用", conn);
			cmd.CommandType = CommandType.StoredProcedure;
			SqlParameter[] prm = new SqlParameter[9];
			prm[0] = cmd.Parameters.Add("@Return", SqlDbType.Int);
			prm[0].Direction = ParameterDirection.ReturnValue;
			prm[1] = cmd.Parameters.Add("@銘柄CD", SqlDbType.Int);
			prm[1].Value = m銘柄CD;
			prm[2] = cmd.Parameters.Add("@取引日時", SqlDbType.DateTime);
			prm[2].Value = m取引日時;
			prm[3] = cmd.Parameters.Add("@取引値", SqlDbType.Int);
			prm[3].Value = m取引値;
			prm[4] = cmd.Parameters.Add("@安値", SqlDbType.Int);
			prm[4].Value = m安値;
			prm[5] = cmd.Parameters.Add("@高値", SqlDbType.Int);
			prm[5].Value = m高値;
			prm[6] = cmd.Parameters.Add("@出来高", SqlDbType.Money);
			prm[6].Value = m出来高;
			prm[7] = cmd.Parameters.Add("@前日終値", SqlDbType.Int);
			prm[7].Value = m前日終値;
			prm[8] = cmd.Parameters.Add("@始値", SqlDbType.Int);
			prm[8].Value = m始値;
			cmd.CommandTimeout = 180;
			cmd.ExecuteNonQuery();
			if (Convert.ToInt32(prm[0].Value) == 0)
			{
				caseReturn = true;
			}
			else
			{
				caseReturn = false;
			}
			conn.Close();
			conn = null;
		}
		catch
		{
			conn.Close();
			throw;
		}

		return caseReturn;
	}

	/// <summary>
	/// Keyed by m取引日, not m取引日時, and writes the previous close and the open through the T0-prefixed
	/// procedure.
	/// </summary>
	public bool 登録_前日終値()
	{
		bool caseReturn = default(bool);
		SqlConnection conn = DB_Connection.Connect();
		conn.Open();
		try
		{
			SqlCommand cmd = new SqlCommand("usp_T0_f_分析銘柄_登録_前日終値", conn);
			cmd.CommandType = CommandType.StoredProcedure;
			SqlParameter[] prm = new SqlParameter[5];
			prm[0] = cmd.Parameters.Add("@Return", SqlDbType.Int);
			prm[0].Direction = ParameterDirection.ReturnValue;
			prm[1] = cmd.Parameters.Add("@銘柄CD", SqlDbType.Int);
			prm[1].Value = m銘柄CD;
			prm[2] = cmd.Parameters.Add("@取引日", SqlDbType.DateTime);
			prm[2].Value = m取引日;
			prm[3] = cmd.Parameters.Add("@前日終値", SqlDbType.Int);
			prm[3].Value = m前日終値;
			prm[4] = cmd.Parameters.Add("@始値", SqlDbType.Int);
			prm[4].Value = m始値;
			cmd.CommandTimeout = 180;
			cmd.ExecuteNonQuery();
			if (Convert.ToInt32(prm[0].Value) == 0)
			{
				caseReturn = true;
			}
			else
			{
				caseReturn = false;
			}
			conn.Close();
			conn = null;
		}
		catch
		{
			conn.Close();
			throw;
		}

		return caseReturn;
	}

	/// <summary>
	/// Sends only the two key values, code and date-time, and reports whether the procedure
	/// returned 0.
	/// </summary>
	public bool 空レコード登録()
	{
		bool caseReturn = default(bool);
		SqlConnection conn = DB_Connection.Connect();
		conn.Open();
		try
		{
			SqlCommand cmd = new SqlCommand("[usp_T0_f_分析銘柄_空レコード登録]", conn);
			cmd.CommandType = CommandType.StoredProcedure;
			SqlParameter[] prm = new SqlParameter[3];
			prm[0] = cmd.Parameters.Add("@Return", SqlDbType.Int);
			prm[0].Direction = ParameterDirection.ReturnValue;
			prm[1] = cmd.Parameters.Add("@銘柄CD", SqlDbType.Int);
			prm[1].Value = m銘柄CD;
			prm[2] = cmd.Parameters.Add("@取引日時", SqlDbType.DateTime);
			prm[2].Value = m取引日時;
			cmd.CommandTimeout = 180;
			cmd.ExecuteNonQuery();
			if (Convert.ToInt32(prm[0].Value) == 0)
			{
				caseReturn = true;
			}
			else
			{
				caseReturn = false;
			}
			conn.Close();
			conn = null;
		}
		catch
		{
			conn.Close();
			throw;
		}

		return caseReturn;
	}

	/// <summary>
	/// Writes m得点 for the code and the day in m取引日, with the same rule: return code 0 gives true.
	/// </summary>
	public bool 登録_得点()
	{
		bool caseReturn = default(bool);
		SqlConnection conn = DB_Connection.Connect();
		conn.Open();
		try
		{
			SqlCommand cmd = new SqlCommand("usp_f_分析銘柄_登録_得点", conn);
			cmd.CommandType = CommandType.StoredProcedure;
			SqlParameter[] prm = new SqlParameter[4];
			prm[0] = cmd.Parameters.Add("@Return", SqlDbType.Int);
			prm[0].Direction = ParameterDirection.ReturnValue;
			prm[1] = cmd.Parameters.Add("@銘柄CD", SqlDbType.Int);
			prm[1].Value = m銘柄CD;
			prm[2] = cmd.Parameters.Add("@取引日", SqlDbType.DateTime);
			prm[2].Value = m取引日;
			prm[3] = cmd.Parameters.Add("@得点", SqlDbType.Int);
			prm[3].Value = m得点;
			cmd.CommandTimeout = 180;
			cmd.ExecuteNonQuery();

			if (Convert.ToInt32(prm[0].Value) == 0)
			{
				caseReturn = true;
			}
			else
			{
				caseReturn = false;
			}
			conn.Close();
			conn = null;
		}
		catch
		{
			conn.Close();
			throw;
		}

		return caseReturn;
	}

	/// <summary>
	/// Writes m買情報 for the code and day. The parameter is declared VarChar(50), so the provider
	/// passes at most 50 characters of the string.
	/// </summary>
	public bool 登録_買情報()
	{
		bool caseReturn = default(bool);
		SqlConnection conn = DB_Connection.Connect();
		conn.Open();
		try
		{
			SqlCommand cmd = new SqlCommand("usp_S0_f_分析銘柄_買_登録", conn);
			cmd.CommandType = CommandType.StoredProcedure;
			SqlParameter[] prm = new SqlParameter[4];
			prm[0] = cmd.Parameters.Add("@Return", SqlDbType.Int);
			prm[0].Direction = ParameterDirection.ReturnValue;
			prm[1] = cmd.Parameters.Add("@銘柄CD", SqlDbType.Int);
			prm[1].Value = m銘柄CD;
			prm[2] = cmd.Parameters.Add("@取引日", SqlDbType.DateTime);
			prm[2].Value = m取引日;
			prm[3] = cmd.Parameters.Add("@買情報", SqlDbType.VarChar, 50);
			prm[3].Value = m買情報;
			cmd.CommandTimeout = 180;
			cmd.ExecuteNonQuery();
			if (Convert.ToInt32(prm[0].Value) == 0)
			{
				caseReturn = true;
			}
			else
			{
				caseReturn = false;
			}
			conn.Close();
			conn = null;
		}
		catch
		{
			conn.Close();
			throw;
		}

		return caseReturn;
	}

	/// <summary>
	/// Unlike the write methods, it returns the procedure's RETURN value itself as an int instead
	/// of mapping it to a bool. For example, a procedure that returns 12 makes this method return
	/// 12.
	/// </summary>
	public int 売買可能日数_取得()
	{
		int caseReturn = default(int);
		SqlConnection conn = DB_Connection.Connect();
		conn.Open();
		try
		{
			SqlCommand cmd = new SqlCommand("usp_S0_f_分析銘柄_売買可能日数", conn);
			cmd.CommandType = CommandType.StoredProcedure;
			SqlParameter[] prm = new SqlParameter[4];
			prm[0] = cmd.Parameters.Add("@Return", SqlDbType.Int);
			prm[0].Direction = ParameterDirection.ReturnValue;
			prm[1] = cmd.Parameters.Add("@p銘柄CD", SqlDbType.Int);
			prm[1].Value = m銘柄CD;
			// The range bounds go to @p取引日S and @p取引日E from fields that only this method reads.
			prm[2] = cmd.Parameters.Add("@p取引日S", SqlDbType.DateTime);
			prm[2].Value = m取引日S;
			prm[3] = cmd.Parameters.Add("@p取引日E", SqlDbType.DateTime);
			prm[3].Value = m取引日E;
			cmd.CommandTimeout = 180;
			cmd.ExecuteNonQuery();
			caseReturn = Convert.ToInt32(prm[0].Value);
			conn.Close();
			conn = null;
		}
		catch
		{
			conn.Close();
			throw;
		}

		return caseReturn;
	}

	// 分集
	public bool 分集_登録()
	{
		// Writes the per-minute summary for the code and day: the sequence numbers of the low and
		// high, the low and high themselves, and the morning close. It returns true when the
		// return code is 0.
		bool caseReturn = default(bool);
		SqlConnection conn = DB_Connection.Connect();
		conn.Open();
		try
		{
			SqlCommand cmd = new SqlCommand("usp_S0_f_分析分集_登録", conn);
			cmd.CommandType = CommandType.StoredProcedure;
			SqlParameter[] prm = new SqlParameter[8];
			prm[0] = cmd.Parameters.Add("@Return", SqlDbType.Int);
			prm[0].Direction = ParameterDirection.ReturnValue;
			prm[1] = cmd.Parameters.Add("@銘柄CD", SqlDbType.Int);
			prm[1].Value = m銘柄CD;
			prm[2] = cmd.Parameters.Add("@取引日", SqlDbType.DateTime);
			prm[2].Value = m取引日;
			prm[3] = cmd.Parameters.Add("@安値通常連番", SqlDbType.Int);
			prm[3].Value = m安値通常連番;
			prm[4] = cmd.Parameters.Add("@高値通常連番", SqlDbType.Int);
			prm[4].Value = m高値通常連番;
			prm[5] = cmd.Parameters.Add("@安値", SqlDbType.Int);
			prm[5].Value = m安値;
			prm[6] = cmd.Parameters.Add("@高値", SqlDbType.Int);
			prm[6].Value = m高値;
			prm[7] = cmd.Parameters.Add("@午前終値", SqlDbType.Int);
			prm[7].Value = m午前終値;
			cmd.CommandTimeout = 180;
			cmd.ExecuteNonQuery();
			if (Convert.ToInt32(prm[0].Value) == 0)
			{
				caseReturn = true;
			}
			else
			{
				caseReturn = false;
			}
			conn.Close();
			conn = null;
		}
		catch
		{
			conn.Close();
			throw;
		}

		return caseReturn;
	}

	/// <summary>
	/// Writes the trade-history summary for the code and day from 32 count and volume fields. It
	/// covers volume by period, sell and buy counts and volumes per session, price-step counts,
	/// maxima and unit-lot counts, and returns true when the return code is 0.
	/// </summary>
	public bool 歩み_登録()
	{
		bool caseReturn = default(bool);
		SqlConnection conn = DB_Connection.Connect();
		conn.Open();
		try
		{
			SqlCommand cmd = new SqlCommand("usp_S0_f_分析歩み_登録", conn);
			cmd.CommandType = CommandType.StoredProcedure;
			// The array holds the return parameter at index 0 and 34 inputs at 1 through 34.
			// Adding a parameter needs a larger array as well as a new index.
			SqlParameter[] prm = new SqlParameter[35];
			prm[0] = cmd.Parameters.Add("@Return", SqlDbType.Int);
			prm[0].Direction = ParameterDirection.ReturnValue;
			prm[1] = cmd.Parameters.Add("@銘柄CD", SqlDbType.Int);
			prm[1].Value = m銘柄CD;
			prm[2] = cmd.Parameters.Add("@取引日", SqlDbType.DateTime);
			prm[2].Value = m取引日;
			// These parameter names carry a p prefix, unlike those in 分集_登録 and the other write
			// methods. A name must match the procedure's own parameter name.
			prm[3] = cmd.Parameters.Add("@p出来高_始値前", SqlDbType.Int);
			prm[3].Value = m出来高_始値前;
			prm[4] = cmd.Parameters.Add("@p出来高_昼", SqlDbType.Int);
			prm[4].Value = m出来高_昼;
			prm[5] = cmd.Parameters.Add("@p出来高_最後", SqlDbType.Int);
			prm[5].Value = m出来高_最後;
			prm[6] = cmd.Parameters.Add("@p出来高_取引中", SqlDbType.Int);
			prm[6].Value = m出来高_取引中;
			prm[7] = cmd.Parameters.Add("@p出来高_取引中_前場", SqlDbType.Int);
			prm[7].Value = m出来高_取引中_前場;
			prm[8] = cmd.Parameters.Add("@p出来高_取引中_後場", SqlDbType.Int);
			prm[8].Value = m出来高_取引中_後場;
			prm[9] = cmd.Parameters.Add("@p出来高_総計", SqlDbType.Int);
			prm[9].Value = m出来高_総計;
			prm[10] = cmd.Parameters.Add("@p売件数_前場", SqlDbType.Int);
			prm[10].Value = m売件数_前場;
			prm[11] = cmd.Parameters.Add("@p買件数_前場", SqlDbType.Int);
			prm[11].Value = m買件数_前場;
			prm[12] = cmd.Parameters.Add("@p売件数_後場", SqlDbType.Int);
			prm[12].Value = m売件数_後場;
			prm[13] = cmd.Parameters.Add("@p買件数_後場", SqlDbType.Int);
			prm[13].Value = m買件数_後場;
			prm[14] = cmd.Parameters.Add("@p売件数", SqlDbType.Int);
			prm[14].Value = m売件数;
			prm[15] = cmd.Parameters.Add("@p買件数", SqlDbType.Int);
			prm[15].Value = m買件数;
			prm[16] = cmd.Parameters.Add("@p売出来高_前場", SqlDbType.Int);
			prm[16].Value = m売出来高_前場;
			prm[17] = cmd.Parameters.Add("@p買出来高_前場", SqlDbType.Int);
			prm[17].Value = m買出来高_前場;
			prm[18] = cmd.Parameters.Add("@p売出来高_後場", SqlDbType.Int);
			prm[18].Value = m売出来高_後場;
			prm[19] = cmd.Parameters.Add("@p買出来高_後場", SqlDbType.Int);
			prm[19].Value = m買出来高_後場;
			prm[20] = cmd.Parameters.Add("@p売出来高", SqlDbType.Int);
			prm[20].Value = m売出来高;
			prm[21] = cmd.Parameters.Add("@p買出来高", SqlDbType.Int);
			prm[21].Value = m買出来高;
			prm[22] = cmd.Parameters.Add("@p取引段数", SqlDbType.Int);
			prm[22].Value = m取引段数;
			prm[23] = cmd.Parameters.Add("@p取引段数_高安", SqlDbType.Int);
			prm[23].Value = m取引段数_高安;
			prm[24] = cmd.Parameters.Add("@p飛び段回数", SqlDbType.Int);
			prm[24].Value = m飛び段回数;
			prm[25] = cmd.Parameters.Add("@p変り値回数", SqlDbType.Int);
			prm[25].Value = m変り値回数;
			prm[26] = cmd.Parameters.Add("@p最大出来高値", SqlDbType.Int);
			prm[26].Value = m最大出来高値;
			prm[27] = cmd.Parameters.Add("@p最大出来高", SqlDbType.Int);
			prm[27].Value = m最大出来高;
			// Declared size 2 limits the buy/sell marker to two characters when it is sent.
			prm[28] = cmd.Parameters.Add("@p最大出来高_売買", SqlDbType.VarChar, 2);
			prm[28].Value = m最大出来高_売買;
			prm[29] = cmd.Parameters.Add("@p最大売買件数値", SqlDbType.Int);
			prm[29].Value = m最大売買件数値;
			prm[30] = cmd.Parameters.Add("@p最大売買件数", SqlDbType.Int);
			prm[30].Value = m最大売買件数;
			prm[31] = cmd.Parameters.Add("@p取引有分数", SqlDbType.Int);
			prm[31].Value = m取引有分数;
			prm[32] = cmd.Parameters.Add("@p最大飛び段", SqlDbType.Int);
			prm[32].Value = m最大飛び段;
			prm[33] = cmd.Parameters.Add("@p売単元株回数", SqlDbType.Int);
			prm[33].Value = m売単元株回数;
			prm[34] = cmd.Parameters.Add("@p買単元株回数", SqlDbType.Int);
			prm[34].Value = m買単元株回数;
			cmd.CommandTimeout = 180;
			cmd.ExecuteNonQuery();
			if (Convert.ToInt32(prm[0].Value) == 0)
			{
				caseReturn = true;
			}
			else
			{
				caseReturn = false;
			}
			conn.Close();
			conn = null;
		}
		catch
		{
			conn.Close();
			throw;
		}

		return caseReturn;
	}

	/// <summary>
	/// Filled by 読込 from the 色番号 column; no method in this class sends it to the database.
	/// </summary>
	public int 色番号
	{
		get
		{
			return m色番号;
		}
		set
		{
			m色番号 = value;
		}
	}
	/// <summary>
	/// Set by 件数取得, so a value assigned here is replaced by the next count.
	/// </summary>
	public int 件数
	{
		get
		{
			return m件数;
		}
		set
		{
			m件数 = value;
		}
	}
	public int 銘柄CD
	{
		get
		{
			return m銘柄CD;
		}
		set
		{
			m銘柄CD = value;
		}
	}
	/// <summary>
	/// Setting this changes the key for every date-time-keyed method and the fallback end time used
	/// by 読込.
	/// </summary>
	public DateTime 取引日時
	{
		get
		{
			return m取引日時;
		}
		set
		{
			m取引日時 = value;
		}
	}
	/// <summary>
	/// After a successful 読込 this holds either the stored end time or a copy of 取引日時.
	/// </summary>
	public DateTime 終了取引日時
	{
		get
		{
			return m終了取引日時;
		}
		set
		{
			m終了取引日時 = value;
		}
	}


	/// <summary>
	/// Key for the day-keyed write methods; it is independent of 取引日時, so callers must keep the two
	/// consistent themselves.
	/// </summary>
	public DateTime 取引日
	{
		get
		{
			return m取引日;
		}
		set
		{
			m取引日 = value;
		}
	}

	/// <summary>
	/// 取引日S and 取引日E are read only by 売買可能日数_取得.
	/// </summary>
	public DateTime 取引日S
	{
		get
		{
			return m取引日S;
		}
		set
		{
			m取引日S = value;
		}
	}
	public DateTime 取引日E
	{
		get
		{
			return m取引日E;
		}
		set
		{
			m取引日E = value;
		}
	}
	public int 得点
	{
		get
		{
			return m得点;
		}
		set
		{
			m得点 = value;
		}
	}
	public decimal 平均出来高日
	{
		get
		{
			return m平均出来高日;
		}
		set
		{
			m平均出来高日 = value;
		}
	}
	public int 取引値
	{
		get
		{
			return m取引値;
		}
		set
		{
			m取引値 = value;
		}
	}
	public int 安値
	{
		get
		{
			return m安値;
		}
		set
		{
			m安値 = value;
		}
	}
	public int 高値
	{
		get
		{
			return m高値;
		}
		set
		{
			m高値 = value;
		}
	}
	/// <summary>
	/// Held as long here but sent as Money by the two full price writes.
	/// </summary>
	public long 出来高
	{
		get
		{
			return m出来高;
		}
		set
		{
			m出来高 = value;
		}
	}
	public int 前日終値
	{
		get
		{
			return m前日終値;
		}
		set
		{
			m前日終値 = value;
		}
	}
	public int 始値
	{
		get
		{
			return m始値;
		}
		set
		{
			m始値 = value;
		}
	}
	public int 連番
	{
		get
		{
			return m連番;
		}
		set
		{
			m連番 = value;
		}
	}
	public decimal 前日終値取引値率
	{
		get
		{
			return m前日終値取引値率;
		}
		set
		{
			m前日終値取引値率 = value;
		}
	}
	public decimal 前日終値始値率
	{
		get
		{
			return m前日終値始値率;
		}
		set
		{
			m前日終値始値率 = value;
		}
	}
	public decimal 始値取引値率
	{
		get
		{
			return m始値取引値率;
		}
		set
		{
			m始値取引値率 = value;
		}
	}
	public decimal 始値安値率
	{
		get
		{
			return m始値安値率;
		}
		set
		{
			m始値安値率 = value;
		}
	}
	public decimal 始値高値率
	{
		get
		{
			return m始値高値率;
		}
		set
		{
			m始値高値率 = value;
		}
	}
	public int 基準値
	{
		get
		{
			return m基準値;
		}
		set
		{
			m基準値 = value;
		}
	}
	public string 銘柄名
	{
		get
		{
			return m銘柄名;
		}
		set
		{
			m銘柄名 = value;
		}
	}
	public string 買情報
	{
		get
		{
			return m買情報;
		}
		set
		{
			m買情報 = value;
		}
	}
	public int 開始通常連番
	{
		get
		{
			return m開始通常連番;
		}
		set
		{
			m開始通常連番 = value;
		}
	}

	public int 開始通常連番_板
	{
		get
		{
			return m開始通常連番_板;
		}
		set
		{
			m開始通常連番_板 = value;
		}
	}

	public int 終了通常連番_板
	{
		get
		{
			return m終了通常連番_板;
		}
		set
		{
			m終了通常連番_板 = value;
		}
	}

	/// <summary>
	/// Text loaded by 読込. A null column gives an empty string rather than null.
	/// </summary>
	public string 最後_板時_板情報
	{
		get
		{
			return m最後_板時_板情報;
		}
		set
		{
			m最後_板時_板情報 = value;
		}
	}


	public string 高速分チャート用
	{
		get
		{
			return m高速分チャート用;
		}
		set
		{
			m高速分チャート用 = value;
		}
	}

	public int 安値通常連番
	{
		get
		{
			return m安値通常連番;
		}
		set
		{
			m安値通常連番 = value;
		}
	}
	public int 高値通常連番
	{
		get
		{
			return m高値通常連番;
		}
		set
		{
			m高値通常連番 = value;
		}
	}
	public int 午前終値
	{
		get
		{
			return m午前終値;
		}
		set
		{
			m午前終値 = value;
		}
	}

	public int 出来高_最後
	{
		get
		{
			return m出来高_最後;
		}
		set
		{
			m出来高_最後 = value;
		}
	}

	/// <summary>
	/// Byte range matches the TinyInt parameter used by 登録_出来高_最後.
	/// </summary>
	public byte 出来高_最後_売買
	{
		get
		{
			return m出来高_最後_売買;
		}
		set
		{
			m出来高_最後_売買 = value;
		}
	}

	public int 売件数_前場
	{
		get
		{
			return m売件数_前場;
		}
		set
		{
			m売件数_前場 = value;
		}
	}

	public int 買件数_前場
	{
		get
		{
			return m買件数_前場;
		}
		set
		{
			m買件数_前場 = value;
		}
	}

	public int 売件数_後場
	{
		get
		{
			return m売件数_後場;
		}
		set
		{
			m売件数_後場 = value;
		}
	}

	public int 買件数_後場
	{
		get
		{
			return m買件数_後場;
		}
		set
		{
			m買件数_後場 = value;
		}
	}
	public int 売件数
	{
		get
		{
			return m売件数;
		}
		set
		{
			m売件数 = value;
		}
	}
	public int 買件数
	{
		get
		{
			return m買件数;
		}
		set
		{
			m買件数 = value;
		}
	}

	public int 出来高_始値前
	{
		get
		{
			return m出来高_始値前;
		}
		set
		{
			m出来高_始値前 = value;
		}
	}
	public int 出来高_昼
	{
		get
		{
			return m出来高_昼;
		}
		set
		{
			m出来高_昼 = value;
		}
	}
	public int 出来高_取引中
	{
		get
		{
			return m出来高_取引中;
		}
		set
		{
			m出来高_取引中 = value;
		}
	}
	public int 出来高_取引中_前場
	{
		get
		{
			return m出来高_取引中_前場;
		}
		set
		{
			m出来高_取引中_前場 = value;
		}
	}
	public int 出来高_取引中_後場
	{
		get
		{
			return m出来高_取引中_後場;
		}
		set
		{
			m出来高_取引中_後場 = value;
		}
	}
	public int 出来高_総計
	{
		get
		{
			return m出来高_総計;
		}
		set
		{
			m出来高_総計 = value;
		}
	}

	public int 売出来高_前場
	{
		get
		{
			return m売出来高_前場;
		}
		set
		{
			m売出来高_前場 = value;
		}
	}

	public int 買出来高_前場
	{
		get
		{
			return m買出来高_前場;
		}
		set
		{
			m買出来高_前場 = value;
		}
	}

	public int 売出来高_後場
	{
		get
		{
			return m売出来高_後場;
		}
		set
		{
			m売出来高_後場 = value;
		}
	}

	public int 買出来高_後場
	{
		get
		{
			return m買出来高_後場;
		}
		set
		{
			m買出来高_後場 = value;
		}
	}

	public int 売出来高
	{
		get
		{
			return m売出来高;
		}
		set
		{
			m売出来高 = value;
		}
	}
	public int 買出来高
	{
		get
		{
			return m買出来高;
		}
		set
		{
			m買出来高 = value;
		}
	}

	public int 取引段数
	{
		get
		{
			return m取引段数;
		}
		set
		{
			m取引段数 = value;
		}
	}

	public int 取引段数_高安
	{
		get
		{
			return m取引段数_高安;
		}
		set
		{
			m取引段数_高安 = value;
		}
	}

	public int 飛び段回数
	{
		get
		{
			return m飛び段回数;
		}
		set
		{
			m飛び段回数 = value;
		}
	}

	public int 取引有分数
	{
		get
		{
			return m取引有分数;
		}
		set
		{
			m取引有分数 = value;
		}
	}

	public int 変り値回数
	{
		get
		{
			return m変り値回数;
		}
		set
		{
			m変り値回数 = value;
		}
	}
	public int 最大出来高値
	{
		get
		{
			return m最大出来高値;
		}
		set
		{
			m最大出来高値 = value;
		}
	}
	public int 最大出来高
	{
		get
		{
			return m最大出来高;
		}
		set
		{
			m最大出来高 = value;
		}
	}

	/// <summary>
	/// At most two characters of this value reach the database, because 歩み_登録 declares the
	/// parameter with size 2.
	/// </summary>
	public string 最大出来高_売買
	{
		get
		{
			return m最大出来高_売買;
		}
		set
		{
			m最大出来高_売買 = value;
		}
	}

	public int 最大売買件数値
	{
		get
		{
			return m最大売買件数値;
		}
		set
		{
			m最大売買件数値 = value;
		}
	}
	public int 最大売買件数
	{
		get
		{
			return m最大売買件数;
		}
		set
		{
			m最大売買件数 = value;
		}
	}
	public int 最大飛び段
	{
		get
		{
			return m最大飛び段;
		}
		set
		{
			m最大飛び段 = value;
		}
	}

	public int 売単元株回数
	{
		get
		{
			return m売単元株回数;
		}
		set
		{
			m売単元株回数 = value;
		}
	}
	public int 買単元株回数
	{
		get
		{
			return m買単元株回数;
		}
		set
		{
			m買単元株回数 = value;
		}
	}
}
}
