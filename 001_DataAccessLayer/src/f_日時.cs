/*
 * Moves intraday price records between this object's properties and SQL Server stored procedures.
 * A caller sets the key and value properties, calls one method, and then reads any results back
 * from the same properties. The object is the only state shared between calls. Each method gets a
 * connection from DB_Connection.Connect, opens it, and builds a stored-procedure command with a
 * 180-second timeout. It runs the command and closes the connection; if an exception is raised
 * inside the try block, it closes the connection and rethrows. Read methods return whether a row
 * came back, and write and delete methods return whether the procedure's RETURN value was 0.
 */
using System;
using System.Data.SqlClient;       //SQL Server7以上データア


namespace DataAccessLayer
{
  /// <summary>
  /// Data-access object for intraday records. Set the key and value properties first, then call one
  /// method. Each method opens its own connection and returns true only on success or when a row
  /// was found.
  /// </summary>
  public class f_日時
  {

    /// <summary>
    /// Backing fields for the public properties below. They are plain values with no validation, so
    /// an int starts at 0, a DateTime at DateTime.MinValue and 全情報 at null until a caller sets it.
    /// </summary>
    private int m売件数;
    private int m買件数;
    private int m売出来高;
    private int m買出来高;
    private int m銘柄CD;
    private DateTime m取引日時;
    private int m取引値;
    private int m安値;
    private int m高値;
    private int m安値_分;
    private int m高値_分;
    private int m安値_逆;
    private int m高値_逆;
    private int m出来高;
    private int m出来高_最初;
    private int m売気配;
    private int m買気配;
    private int m前日終値;
    private int m始値;
    private int m率選択;
    private int m移動平均充填状況;
    private int m移動平均T05;
    private int m移動平均T10;
    private int m移動平均T15;
    private int m移動平均T25;
    private int m移動平均T50;
    private int m移動平均T75;
    private int m移動平均T120;
    private int m移動平均T240;
    /// <summary>
    /// Fields ending in 2 and 3 hold the second and third records that 登録3 sends in one command
    /// alongside the unsuffixed set.
    /// </summary>
    private int m銘柄CD2;
    private DateTime m取引日時2;
    private int m取引値2;
    private int m安値2;
    private int m高値2;
    private int m出来高2;
    private int m売気配2;
    private int m買気配2;
    private int m前日終値2;
    private int m始値2;
    private int m移動平均充填状況_2;
    private int m移動平均T05_2;
    private int m移動平均T10_2;
    private int m移動平均T15_2;
    private int m移動平均T25_2;
    private int m移動平均T50_2;
    private int m移動平均T75_2;
    private int m移動平均T120_2;
    private int m移動平均T240_2;
    private int m銘柄CD3;
    private DateTime m取引日時3;
    private int m取引値3;
    private int m安値3;
    private int m高値3;
    private int m出来高3;
    private int m売気配3;
    private int m買気配3;
    private int m前日終値3;
    private int m始値3;
    private int m移動平均充填状況_3;
    private int m移動平均T05_3;
    private int m移動平均T10_3;
    private int m移動平均T15_3;
    private int m移動平均T25_3;
    private int m移動平均T50_3;
    private int m移動平均T75_3;
    private int m移動平均T120_3;
    private int m移動平均T240_3;
    private int m連番;
    private int m通常連番;
    private int m処理区分;
    private int mF選択区分;
    private int m書番号;
    /// <summary>
    /// Text payload for 登録全, passed unchanged as one VarChar parameter.
    /// </summary>
    private string m全情報;

    /// <summary>
    /// Reads the price at the given sheet number (書番号) for the security and time into 取引値.
    /// </summary>
    public bool 読込_書番号()
    {
      bool result;
      // The connection is opened before the try block, so an exception from Connect or Open goes
      // straight to the caller without reaching the catch that closes it.
      SqlConnection cn = DB_Connection.Connect();
      cn.Open();

      try
      {
        // The square brackets are SQL Server identifier quoting, so the whole procedure name is
        // read as one identifier.
        SqlCommand cmd = new SqlCommand("[usp_S0_f_日時_読込_書番号]", cn);
        cmd.CommandType = System.Data.CommandType.StoredProcedure;

        //＊＊＊　パラメータの定義 及び 値の設定
        SqlParameter[] parm = new SqlParameter[3];

        // With CommandType.StoredProcedure, SqlClient matches parameters by name, so the order of
        // the Add calls does not matter but each name must match a parameter of the procedure. Add
        // returns the parameter it created, so setting parm[i].Value changes what is sent. The
        // array needs at least as many slots as there are Add calls, or the indexing throws.
        parm[0] = cmd.Parameters.Add("@p銘柄CD", System.Data.SqlDbType.Int);
        parm[0].Value = this.銘柄CD;

        parm[1] = cmd.Parameters.Add("@p取引日時", System.Data.SqlDbType.DateTime);
        // The SQL Server DateTime type starts at the year 1753. An unset 取引日時 (DateTime.MinValue)
        // fails when the command runs instead of matching nothing.
        parm[1].Value = this.取引日時;

        // Together with 銘柄CD and 取引日時 this forms the lookup key. None of the three is checked
        // here, so unset values are sent as 0 and DateTime.MinValue.
        parm[2] = cmd.Parameters.Add("@p書番号", System.Data.SqlDbType.Int);
        parm[2].Value = this.書番号;

        //Timeoutの設定は180秒
        cmd.CommandTimeout = 180;

        //＊＊＊　処理実行
        SqlDataReader dr = cmd.ExecuteReader();

        // HasRows is known as soon as ExecuteReader returns, before Read is called, so it can
        // choose the branch.
        if (dr.HasRows == true)
        {
          // Read moves to the first row. Its bool result is not checked, because HasRows has
          // already shown that a row exists.
          dr.Read();
          // A NULL column becomes an empty string here, and Convert.ToInt32 then throws a
          // FormatException instead of returning false.
          this.取引値 = Convert.ToInt32((dr["取引値_書番号指定"]).ToString());

          result = true;
        }
        else
        {
          result = false;
        }

        // This makes the result equal to HasRows, so true means the procedure returned at least one
        // row. Only the first row is read.
        result = dr.HasRows;

        //＊＊＊　SqlDataReaderクローズ
        dr.Close();
        // The reader must be closed before the connection. Closing the connection first would leave
        // the reader's rows unread.
        dr = null;

        // Close releases the connection, which goes back to the pool when pooling is on. Setting
        // cn to null only drops the local reference.
        cn.Close();
        cn = null;
      }
      catch
      {
        // The bare throw rethrows the same exception with its stack trace. A SqlException or
        // FormatException therefore reaches the caller, and false is never returned for it.
        cn.Close();
        throw;
      }

      // Reached only on the normal path, with result true exactly when the procedure returned a
      // row.
      return result;
    }

    /// <summary>
    /// Reads the price and the reversed high and low for the given sheet number.
    /// </summary>
    public bool 読込_逆高値安値()
    {
      bool result;
      SqlConnection cn = DB_Connection.Connect();
      cn.Open();

      try
      {
        // Same key and flow as 読込_書番号, but the first row also carries the reversed high and low,
        // which are loaded into 高値_逆 and 安値_逆.
        SqlCommand cmd = new SqlCommand("[usp_S0_f_日時_読込_逆高値安値]", cn);
        cmd.CommandType = System.Data.CommandType.StoredProcedure;

        //＊＊＊　パラメータの定義 及び 値の設定
        SqlParameter[] parm = new SqlParameter[3];

        parm[0] = cmd.Parameters.Add("@p銘柄CD", System.Data.SqlDbType.Int);
        parm[0].Value = this.銘柄CD;

        parm[1] = cmd.Parameters.Add("@p取引日時", System.Data.SqlDbType.DateTime);
        parm[1].Value = this.取引日時;

        parm[2] = cmd.Parameters.Add("@p書番号", System.Data.SqlDbType.Int);
        parm[2].Value = this.書番号;

        //Timeoutの設定は180秒
        cmd.CommandTimeout = 180;

        //＊＊＊　処理実行
        SqlDataReader dr = cmd.ExecuteReader();

        if (dr.HasRows == true)
        {
          dr.Read();

          // The three columns are converted one after another. If a later conversion throws, the
          // earlier properties have already been overwritten, so the object can hold a mix of new
          // and old values when the exception reaches the caller.
          this.取引値 = Convert.ToInt32((dr["取引値_書番号指定"]).ToString());
          this.高値_逆 = Convert.ToInt32((dr["高値_逆_書番号指定"]).ToString());
          this.安値_逆 = Convert.ToInt32((dr["安値_逆_書番号指定"]).ToString());
          result = true;
        }
        else
        {
          result = false;
        }

        // As in 読込_書番号, the returned value follows HasRows, so a row is reported found even when
        // its values match the defaults.
        result = dr.HasRows;

        //＊＊＊　SqlDataReaderクローズ
        dr.Close();
        dr = null;

        cn.Close();
        cn = null;
      }
      catch
      {
        // Any failure while building or running the command closes the connection and rethrows, so
        // the caller never gets false for a server error.
        cn.Close();
        throw;
      }

      return result;
    }

    /// <summary>
    /// Bulk registration from the 全情報 string. Returns true when the procedure returns 0.
    /// </summary>
    public bool 登録全()
    {
      bool result;
      SqlConnection cn = DB_Connection.Connect();
      cn.Open();

      try
      {
        // The whole bulk payload travels in one string parameter. Its format is parsed entirely by
        // the procedure.
        SqlCommand cmd = new SqlCommand("usp_f_日時_登録全", cn);
        cmd.CommandType = System.Data.CommandType.StoredProcedure;

        //＊＊＊　パラメータの定義 及び 値の設定
        SqlParameter[] parm = new SqlParameter[2];

        // A ReturnValue parameter receives the procedure's RETURN status. It is not sent as an
        // argument, so the name @Return does not need to match anything in the procedure.
        parm[0] = cmd.Parameters.Add("@Return", System.Data.SqlDbType.Int);
        parm[0].Direction = System.Data.ParameterDirection.ReturnValue;

        parm[1] = cmd.Parameters.Add("@全情報", System.Data.SqlDbType.VarChar);
        // VarChar is given without a size, so the size is taken from the string's length. A null 全情報
        // throws at ToString before anything is sent.
        parm[1].Value = this.全情報.ToString();

        //Timeoutの設定は180秒
        cmd.CommandTimeout = 180;

        //＊＊＊　処理実行
        cmd.ExecuteNonQuery();

        // The procedure's RETURN value decides the result: 0 means success and anything else means
        // failure. The cast throws if the procedure returns no integer value.
        if ((int)parm[0].Value == 0)
        {
          result = true;
        }
        else
        {
          result = false;
        }

        // The connection is closed only after the RETURN value has been read, since
        // ExecuteNonQuery has already filled parm[0].
        cn.Close();
        cn = null;
      }
      catch
      {
        // A procedure error raised as a SqlException ends up here. A false result comes only from
        // a nonzero RETURN value, never from an exception.
        cn.Close();
        throw;
      }

      return result;
    }


    /// <summary>
    /// Runs the copy procedure with no input and returns true when its RETURN value is 0. No
    /// property of this object is read or written.
    /// </summary>
    public bool 日時_コピー()
    {
      bool result;
      SqlConnection cn = DB_Connection.Connect();
      cn.Open();

      try
      {
        // The copy takes no parameters, so what is copied is decided entirely inside the procedure.
        SqlCommand cmd = new SqlCommand("usp_f_日時_コピー", cn);
        cmd.CommandType = System.Data.CommandType.StoredProcedure;

        //＊＊＊　パラメータの定義 及び 値の設定
        SqlParameter[] parm = new SqlParameter[1];

        // The only parameter is the RETURN status, so this is the sole parameter the procedure is
        // called with.
        parm[0] = cmd.Parameters.Add("@Return", System.Data.SqlDbType.Int);
        parm[0].Direction = System.Data.ParameterDirection.ReturnValue;

        //Timeoutの設定は180秒
        cmd.CommandTimeout = 180;

        //＊＊＊　処理実行
        cmd.ExecuteNonQuery();

        // For example, a RETURN of 0 gives true, and any other value, such as 1 or -1, gives
        // false.
        if ((int)parm[0].Value == 0)
        {
          result = true;
        }
        else
        {
          result = false;
        }

        cn.Close();
        cn = null;
      }
      catch
      {
        cn.Close();
        throw;
      }

      return result;
    }


    /// <summary>
    /// Registers one record from the current property values.
    /// </summary>
    public bool 登録_株新()
    {
      bool result;
      SqlConnection cn = DB_Connection.Connect();
      cn.Open();

      try
      {
        // The [dbo] prefix names the schema, so the procedure is looked up in dbo regardless of
        // the login's default schema.
        SqlCommand cmd = new SqlCommand("[dbo].[usp_S0_f_日時_登録_新]", cn);
        cmd.CommandType = System.Data.CommandType.StoredProcedure;

        //＊＊＊　パラメータの定義 及び 値の設定
        SqlParameter[] parm = new SqlParameter[17];

        parm[0] = cmd.Parameters.Add("@Return", System.Data.SqlDbType.Int);
        parm[0].Direction = System.Data.ParameterDirection.ReturnValue;

        // @RTN is declared as an output parameter, so the procedure must declare a matching OUTPUT
        // parameter, or the call fails when the command runs.
        parm[1] = cmd.Parameters.Add("@RTN", System.Data.SqlDbType.Int);
        parm[1].Direction = System.Data.ParameterDirection.Output;

        // An output VarChar needs an explicit size. The 100 limits how much of the error text the
        // procedure can hand back.
        parm[2] = cmd.Parameters.Add("@エラー内容", System.Data.SqlDbType.VarChar, 100);
        parm[2].Direction = System.Data.ParameterDirection.Output;

        // From here the input values come straight from the properties with no range check. An
        // unset int is sent as 0.
        parm[3] = cmd.Parameters.Add("@銘柄CD", System.Data.SqlDbType.Int);
        parm[3].Value = this.銘柄CD;

        parm[4] = cmd.Parameters.Add("@取引日時", System.Data.SqlDbType.DateTime);
        parm[4].Value = this.取引日時;

        parm[5] = cmd.Parameters.Add("@取引値", System.Data.SqlDbType.Int);
        parm[5].Value = this.取引値;

        parm[6] = cmd.Parameters.Add("@安値", System.Data.SqlDbType.Int);
        parm[6].Value = this.安値;

        parm[7] = cmd.Parameters.Add("@高値", System.Data.SqlDbType.Int);
        parm[7].Value = this.高値;

        parm[8] = cmd.Parameters.Add("@出来高", System.Data.SqlDbType.Int);
        parm[8].Value = this.出来高;

        parm[9] = cmd.Parameters.Add("@売気配", System.Data.SqlDbType.Int);
        parm[9].Value = this.売気配;

        parm[10] = cmd.Parameters.Add("@買気配", System.Data.SqlDbType.Int);
        parm[10].Value = this.買気配;

        parm[11] = cmd.Parameters.Add("@前日終値", System.Data.SqlDbType.Int);
        parm[11].Value = this.前日終値;

        parm[12] = cmd.Parameters.Add("@始値", System.Data.SqlDbType.Int);
        parm[12].Value = this.始値;

        // 処理区分 and F選択区分 are passed through unchanged, and the procedure decides what their values
        // mean.
        parm[13] = cmd.Parameters.Add("@処理区分", System.Data.SqlDbType.Int);
        parm[13].Value = this.処理区分;

        parm[14] = cmd.Parameters.Add("@F選択区分", System.Data.SqlDbType.Int);
        parm[14].Value = this.F選択区分;

        parm[15] = cmd.Parameters.Add("@分析銘柄CD", System.Data.SqlDbType.Int);
        // The analysis security code is always sent as 0, whatever the object holds.
        parm[15].Value = 0;

        // 率選択 is sent by this method and by 登録_株新_複製, but not by 登録3.
        parm[16] = cmd.Parameters.Add("@率選択", System.Data.SqlDbType.Int);
        parm[16].Value = this.率選択;


        //Timeoutの設定は180秒
        cmd.CommandTimeout = 180;

        //＊＊＊　処理実行
        cmd.ExecuteNonQuery();

        // Only the RETURN value is checked. The @RTN and @エラー内容 outputs are filled by the procedure
        // but never read, so their detail is lost to the caller.
        if ((int)parm[0].Value == 0)
        {
          result = true;
        }
        else
        {
          result = false;
        }

        // Reached only after the RETURN value has been turned into result, so the connection stays
        // open while that value is read.
        cn.Close();
        cn = null;
      }
      catch
      {
        cn.Close();
        throw;
      }

      return result;
    }

    /// <summary>
    /// Writes the per-minute low and high for one security and time, and returns true when the
    /// procedure's RETURN value is 0.
    /// </summary>
    public bool 登録_安値高値_分()
    {
      bool result;
      SqlConnection cn = DB_Connection.Connect();
      cn.Open();

      try
      {
        // Only the per-minute low and high are sent, keyed by security and time.
        SqlCommand cmd = new SqlCommand("[dbo].[usp_S0_f_日時_登録_安値高値_分]", cn);
        cmd.CommandType = System.Data.CommandType.StoredProcedure;

        //＊＊＊　パラメータの定義 及び 値の設定
        SqlParameter[] parm = new SqlParameter[7];

        parm[0] = cmd.Parameters.Add("@Return", System.Data.SqlDbType.Int);
        parm[0].Direction = System.Data.ParameterDirection.ReturnValue;

        // These output parameters are declared the same way as in 登録_株新, and as there only the
        // RETURN value decides the result.
        parm[1] = cmd.Parameters.Add("@RTN", System.Data.SqlDbType.Int);
        parm[1].Direction = System.Data.ParameterDirection.Output;

        parm[2] = cmd.Parameters.Add("@エラー内容", System.Data.SqlDbType.VarChar, 100);
        parm[2].Direction = System.Data.ParameterDirection.Output;

        parm[3] = cmd.Parameters.Add("@銘柄CD", System.Data.SqlDbType.Int);
        parm[3].Value = this.銘柄CD;

        parm[4] = cmd.Parameters.Add("@取引日時", System.Data.SqlDbType.DateTime);
        parm[4].Value = this.取引日時;

        // 安値_分 and 高値_分 must be set before the call. If left unset, they are sent as 0.
        parm[5] = cmd.Parameters.Add("@安値_分", System.Data.SqlDbType.Int);
        parm[5].Value = this.安値_分;

        parm[6] = cmd.Parameters.Add("@高値_分", System.Data.SqlDbType.Int);
        parm[6].Value = this.高値_分;

        //Timeoutの設定は180秒
        cmd.CommandTimeout = 180;

        //＊＊＊　処理実行
        cmd.ExecuteNonQuery();

        if ((int)parm[0].Value == 0)
        {
          result = true;
        }
        else
        {
          result = false;
        }

        cn.Close();
        cn = null;
      }
      catch
      {
        cn.Close();
        throw;
      }

      return result;
    }


    /// <summary>
    /// Returns true when the procedure's RETURN value is 0. A server error reaches the caller as an
    /// exception, not as false.
    /// </summary>
    public bool 登録_株新_複製()
    {
      bool result;
      SqlConnection cn = DB_Connection.Connect();
      cn.Open();

      try
      {
        // This is the same as 登録_株新, plus order counts, buy and sell volumes, and the first volume.
        SqlCommand cmd = new SqlCommand("[dbo].[usp_S0_f_日時_登録_新_複製]", cn);
        cmd.CommandType = System.Data.CommandType.StoredProcedure;

        //＊＊＊　パラメータの定義 及び 値の設定
        SqlParameter[] parm = new SqlParameter[22];

        // The parameters in slots 0 to 16 are the same as in 登録_株新, so a change to one method's
        // shared parameters usually needs the same change in the other.
        parm[0] = cmd.Parameters.Add("@Return", System.Data.SqlDbType.Int);
        parm[0].Direction = System.Data.ParameterDirection.ReturnValue;

        parm[1] = cmd.Parameters.Add("@RTN", System.Data.SqlDbType.Int);
        parm[1].Direction = System.Data.ParameterDirection.Output;

        parm[2] = cmd.Parameters.Add("@エラー内容", System.Data.SqlDbType.VarChar, 100);
        parm[2].Direction = System.Data.ParameterDirection.Output;

        parm[3] = cmd.Parameters.Add("@銘柄CD", System.Data.SqlDbType.Int);
        parm[3].Value = this.銘柄CD;

        parm[4] = cmd.Parameters.Add("@取引日時", System.Data.SqlDbType.DateTime);
        parm[4].Value = this.取引日時;

        parm[5] = cmd.Parameters.Add("@取引値", System.Data.SqlDbType.Int);
        parm[5].Value = this.取引値;

        parm[6] = cmd.Parameters.Add("@安値", System.Data.SqlDbType.Int);
        parm[6].Value = this.安値;

        parm[7] = cmd.Parameters.Add("@高値", System.Data.SqlDbType.Int);
        parm[7].Value = this.高値;

        parm[8] = cmd.Parameters.Add("@出来高", System.Data.SqlDbType.Int);
        parm[8].Value = this.出来高;

        parm[9] = cmd.Parameters.Add("@売気配", System.Data.SqlDbType.Int);
        parm[9].Value = this.売気配;

        parm[10] = cmd.Parameters.Add("@買気配", System.Data.SqlDbType.Int);
        parm[10].Value = this.買気配;

        parm[11] = cmd.Parameters.Add("@前日終値", System.Data.SqlDbType.Int);
        parm[11].Value = this.前日終値;

        parm[12] = cmd.Parameters.Add("@始値", System.Data.SqlDbType.Int);
        parm[12].Value = this.始値;

        parm[13] = cmd.Parameters.Add("@処理区分", System.Data.SqlDbType.Int);
        parm[13].Value = this.処理区分;

        parm[14] = cmd.Parameters.Add("@F選択区分", System.Data.SqlDbType.Int);
        parm[14].Value = this.F選択区分;

        parm[15] = cmd.Parameters.Add("@分析銘柄CD", System.Data.SqlDbType.Int);
        // As in 登録_株新, @分析銘柄CD is fixed at 0 whatever the object holds.
        parm[15].Value = 0;

        parm[16] = cmd.Parameters.Add("@率選択", System.Data.SqlDbType.Int);
        parm[16].Value = this.率選択;

        // The four split values start here: 売件数, 買件数, 売出来高 and 買出来高, in that order. 登録_株新 does not
        // send them.
        parm[17] = cmd.Parameters.Add("@売件数", System.Data.SqlDbType.Int);
        parm[17].Value = this.売件数;

        parm[18] = cmd.Parameters.Add("@買件数", System.Data.SqlDbType.Int);
        parm[18].Value = this.買件数;

        parm[19] = cmd.Parameters.Add("@売出来高", System.Data.SqlDbType.Int);
        parm[19].Value = this.売出来高;

        parm[20] = cmd.Parameters.Add("@買出来高", System.Data.SqlDbType.Int);
        parm[20].Value = this.買出来高;


        // 出来高_最初 is sent only by this method. Like the others, it is sent as 0 if unset.
        parm[21] = cmd.Parameters.Add("@出来高_最初", System.Data.SqlDbType.Int);
        parm[21].Value = this.出来高_最初;


        //Timeoutの設定は180秒
        cmd.CommandTimeout = 180;

        //＊＊＊　処理実行
        cmd.ExecuteNonQuery();

        if ((int)parm[0].Value == 0)
        {
          result = true;
        }
        else
        {
          result = false;
        }

        cn.Close();
        cn = null;
      }
      catch
      {
        cn.Close();
        throw;
      }

      return result;
    }


    /// <summary>
    /// Deletes by security and day and returns true when the RETURN value is 0. The row count that
    /// ExecuteNonQuery returns is discarded, so the caller cannot tell how many records were
    /// removed.
    /// </summary>
    public bool 削除_指定日全て()
    {
      bool result;
      SqlConnection cn = DB_Connection.Connect();
      cn.Open();

      try
      {
        // This removes every record for the security on the day given by 取引日時. The procedure defines
        // how the day is taken from the time.
        SqlCommand cmd = new SqlCommand("usp_S0_f_日時_削除_指定日全て", cn);
        cmd.CommandType = System.Data.CommandType.StoredProcedure;

        //＊＊＊　パラメータの定義 及び 値の設定
        SqlParameter[] parm = new SqlParameter[3];

        // The RETURN status is the only thing read back. The two inputs that follow form the whole
        // delete key.
        parm[0] = cmd.Parameters.Add("@Return", System.Data.SqlDbType.Int);
        parm[0].Direction = System.Data.ParameterDirection.ReturnValue;

        parm[1] = cmd.Parameters.Add("@銘柄CD", System.Data.SqlDbType.Int);
        parm[1].Value = this.銘柄CD;

        parm[2] = cmd.Parameters.Add("@取引日時", System.Data.SqlDbType.DateTime);
        parm[2].Value = this.取引日時;


        //Timeoutの設定は180秒
        cmd.CommandTimeout = 180;

        //＊＊＊　処理実行
        cmd.ExecuteNonQuery();

        // A RETURN of 0 counts as success even when there was nothing to delete, if the procedure
        // returns 0 in that case.
        if ((int)parm[0].Value == 0)
        {
          result = true;
        }
        else
        {
          result = false;
        }

        cn.Close();
        cn = null;
      }
      catch
      {
        cn.Close();
        throw;
      }

      return result;
    }

    /// <summary>
    /// Returns true when the procedure's RETURN value is 0. All three records travel in one
    /// command, so there is one result for the whole call.
    /// </summary>
    public bool 登録3()
    {
      bool result;
      SqlConnection cn = DB_Connection.Connect();
      cn.Open();

      try
      {
        // Three records are registered in one call, using the unsuffixed, 2 and 3 property sets.
        // Moving averages and the order and volume split fields are not sent.
        SqlCommand cmd = new SqlCommand("usp_T0_f_日時_登録_新_3", cn);
        cmd.CommandType = System.Data.CommandType.StoredProcedure;

        //＊＊＊　パラメータの定義 及び 値の設定
        SqlParameter[] parm = new SqlParameter[33];



        parm[0] = cmd.Parameters.Add("@Return", System.Data.SqlDbType.Int);
        parm[0].Direction = System.Data.ParameterDirection.ReturnValue;


        // The first record uses the unsuffixed properties, the same ones that 登録_株新 sends for a
        // single record.
        parm[1] = cmd.Parameters.Add("@銘柄CD", System.Data.SqlDbType.Int);
        parm[1].Value = this.銘柄CD;

        parm[2] = cmd.Parameters.Add("@取引日時", System.Data.SqlDbType.DateTime);
        parm[2].Value = this.取引日時;

        parm[3] = cmd.Parameters.Add("@取引値", System.Data.SqlDbType.Int);
        parm[3].Value = this.取引値;

        parm[4] = cmd.Parameters.Add("@安値", System.Data.SqlDbType.Int);
        parm[4].Value = this.安値;

        parm[5] = cmd.Parameters.Add("@高値", System.Data.SqlDbType.Int);
        parm[5].Value = this.高値;

        parm[6] = cmd.Parameters.Add("@出来高", System.Data.SqlDbType.Int);
        parm[6].Value = this.出来高;

        parm[7] = cmd.Parameters.Add("@売気配", System.Data.SqlDbType.Int);
        parm[7].Value = this.売気配;

        parm[8] = cmd.Parameters.Add("@買気配", System.Data.SqlDbType.Int);
        parm[8].Value = this.買気配;

        parm[9] = cmd.Parameters.Add("@前日終値", System.Data.SqlDbType.Int);
        parm[9].Value = this.前日終値;

        parm[10] = cmd.Parameters.Add("@始値", System.Data.SqlDbType.Int);
        parm[10].Value = this.始値;


        // The second record starts here. Every field ends in 2 and must be set before the call, or
        // it is sent as 0 or DateTime.MinValue.
        parm[11] = cmd.Parameters.Add("@銘柄CD2", System.Data.SqlDbType.Int);
        parm[11].Value = this.銘柄CD2;

        parm[12] = cmd.Parameters.Add("@取引日時2", System.Data.SqlDbType.DateTime);
        parm[12].Value = this.取引日時2;

        parm[13] = cmd.Parameters.Add("@取引値2", System.Data.SqlDbType.Int);
        parm[13].Value = this.取引値2;

        parm[14] = cmd.Parameters.Add("@安値2", System.Data.SqlDbType.Int);
        parm[14].Value = this.安値2;

        parm[15] = cmd.Parameters.Add("@高値2", System.Data.SqlDbType.Int);
        parm[15].Value = this.高値2;

        parm[16] = cmd.Parameters.Add("@出来高2", System.Data.SqlDbType.Int);
        parm[16].Value = this.出来高2;

        parm[17] = cmd.Parameters.Add("@売気配2", System.Data.SqlDbType.Int);
        parm[17].Value = this.売気配2;

        parm[18] = cmd.Parameters.Add("@買気配2", System.Data.SqlDbType.Int);
        parm[18].Value = this.買気配2;

        parm[19] = cmd.Parameters.Add("@前日終値2", System.Data.SqlDbType.Int);
        parm[19].Value = this.前日終値2;

        parm[20] = cmd.Parameters.Add("@始値2", System.Data.SqlDbType.Int);
        parm[20].Value = this.始値2;


        // The third record starts here, with fields ending in 3, set up the same way as the
        // second.
        parm[21] = cmd.Parameters.Add("@銘柄CD3", System.Data.SqlDbType.Int);
        parm[21].Value = this.銘柄CD3;

        parm[22] = cmd.Parameters.Add("@取引日時3", System.Data.SqlDbType.DateTime);
        parm[22].Value = this.取引日時3;

        parm[23] = cmd.Parameters.Add("@取引値3", System.Data.SqlDbType.Int);
        parm[23].Value = this.取引値3;

        parm[24] = cmd.Parameters.Add("@安値3", System.Data.SqlDbType.Int);
        parm[24].Value = this.安値3;

        parm[25] = cmd.Parameters.Add("@高値3", System.Data.SqlDbType.Int);
        parm[25].Value = this.高値3;

        parm[26] = cmd.Parameters.Add("@出来高3", System.Data.SqlDbType.Int);
        parm[26].Value = this.出来高3;

        parm[27] = cmd.Parameters.Add("@売気配3", System.Data.SqlDbType.Int);
        parm[27].Value = this.売気配3;

        parm[28] = cmd.Parameters.Add("@買気配3", System.Data.SqlDbType.Int);
        parm[28].Value = this.買気配3;

        parm[29] = cmd.Parameters.Add("@前日終値3", System.Data.SqlDbType.Int);
        parm[29].Value = this.前日終値3;

        parm[30] = cmd.Parameters.Add("@始値3", System.Data.SqlDbType.Int);
        parm[30].Value = this.始値3;


        // 処理区分 and F選択区分 apply once to all three records.
        parm[31] = cmd.Parameters.Add("@処理区分", System.Data.SqlDbType.Int);
        parm[31].Value = this.処理区分;

        parm[32] = cmd.Parameters.Add("@F選択区分", System.Data.SqlDbType.Int);
        parm[32].Value = this.F選択区分;

        //Timeoutの設定は180秒
        cmd.CommandTimeout = 180;

        //＊＊＊　処理実行
        cmd.ExecuteNonQuery();

        // There is one RETURN value for all three records, so a nonzero result does not say which
        // record the procedure rejected.
        if ((int)parm[0].Value == 0)
        {
          result = true;
        }
        else
        {
          result = false;
        }

        cn.Close();
        cn = null;
      }
      catch
      {
        cn.Close();
        throw;
      }

      return result;
    }

    /// <summary>
    /// Reads the record for the given normal sequence number (通常連番) and loads its time, price and
    /// number.
    /// </summary>
    public bool 読込_連番_通常()
    {
      bool result;
      SqlConnection cn = DB_Connection.Connect();
      cn.Open();

      try
      {
        // Unlike the other read methods, this procedure name has no brackets or schema prefix, so
        // SQL Server resolves it through the login's default schema.
        SqlCommand cmd = new SqlCommand("usp_f_日時_読込_通常連番", cn);
        cmd.CommandType = System.Data.CommandType.StoredProcedure;

        //＊＊＊　パラメータの定義 及び 値の設定
        SqlParameter[] parm = new SqlParameter[3];

        parm[0] = cmd.Parameters.Add("@銘柄CD", System.Data.SqlDbType.Int);
        parm[0].Value = this.銘柄CD;

        parm[1] = cmd.Parameters.Add("@取引日時", System.Data.SqlDbType.DateTime);
        parm[1].Value = this.取引日時;

        // The normal sequence number is part of the lookup key here, and it is also overwritten
        // from the row when a row is found.
        parm[2] = cmd.Parameters.Add("@通常連番", System.Data.SqlDbType.Int);
        parm[2].Value = this.通常連番;

        //Timeoutの設定は180秒
        cmd.CommandTimeout = 180;

        //＊＊＊　処理実行
        SqlDataReader dr = cmd.ExecuteReader();

        if (dr.HasRows == true)
        {
          dr.Read();
          // This overwrites the input 取引日時 and 通常連番 with the row's values. A second call with the
          // same object looks up from the returned key, not the original one.
          this.取引日時 = System.DateTime.Parse((dr["取引日時"]).ToString());
          // If 取引日時 has already been replaced and this conversion throws, the object is left
          // partly updated when the exception reaches the caller.
          this.取引値 = Convert.ToInt32((dr["取引値"]).ToString());
          this.通常連番 = Convert.ToInt32((dr["通常連番"]).ToString());

          result = true;
        }
        else
        {
          result = false;
        }

        // As in the other read methods, the result equals HasRows, so true means the three
        // properties were loaded from the first row.
        result = dr.HasRows;

        //＊＊＊　SqlDataReaderクローズ
        dr.Close();
        dr = null;

        cn.Close();
        cn = null;
      }
      catch
      {
        cn.Close();
        throw;
      }

      return result;
    }

    /// <summary>
    /// Plain properties with no validation. The methods read them to build parameters, and the read
    /// methods write some of them back.
    /// </summary>
    public Int32 銘柄CD
    {
      get { return m銘柄CD; }
      set { m銘柄CD = value; }
    }

    public DateTime 取引日時
    {
      get { return m取引日時; }
      set { m取引日時 = value; }
    }

    public Int32 取引値
    {
      get { return m取引値; }
      set { m取引値 = value; }
    }


    /// <summary>
    /// Input key for 読込_書番号 and 読込_逆高値安値. It is never sent by a write method.
    /// </summary>
    public Int32 書番号
    {
      get { return m書番号; }
      set { m書番号 = value; }
    }


    public Int32 安値
    {
      get { return m安値; }
      set { m安値 = value; }
    }

    public Int32 高値
    {
      get { return m高値; }
      set { m高値 = value; }
    }

    public Int32 安値_分
    {
      get { return m安値_分; }
      set { m安値_分 = value; }
    }
    public Int32 高値_分
    {
      get { return m高値_分; }
      set { m高値_分 = value; }
    }

    /// <summary>
    /// Filled only by 読込_逆高値安値 from its first row. No method here sends it.
    /// </summary>
    public Int32 安値_逆
    {
      get { return m安値_逆; }
      set { m安値_逆 = value; }
    }
    /// <summary>
    /// Filled together with 安値_逆 in the same read. If that read throws partway through, the two can
    /// come from different calls.
    /// </summary>
    public Int32 高値_逆
    {
      get { return m高値_逆; }
      set { m高値_逆 = value; }
    }

    public Int32 出来高
    {
      get { return m出来高; }
      set { m出来高 = value; }
    }

    public Int32 出来高_最初
    {
      get { return m出来高_最初; }
      set { m出来高_最初 = value; }
    }

    public Int32 売気配
    {
      get { return m売気配; }
      set { m売気配 = value; }
    }

    public Int32 買気配
    {
      get { return m買気配; }
      set { m買気配 = value; }
    }

    public Int32 前日終値
    {
      get { return m前日終値; }
      set { m前日終値 = value; }
    }

    public Int32 始値
    {
      get { return m始値; }
      set { m始値 = value; }
    }

    public Int32 連番
    {
      get { return m連番; }
      set { m連番 = value; }
    }

    /// <summary>
    /// Both an input key and an output of 読込_連番_通常, which replaces it with the row's value.
    /// </summary>
    public Int32 通常連番
    {
      get { return m通常連番; }
      set { m通常連番 = value; }
    }

    public Int32 処理区分
    {
      get { return m処理区分; }
      set { m処理区分 = value; }
    }

    public Int32 F選択区分
    {
      get { return mF選択区分; }
      set { mF選択区分 = value; }
    }

    /// <summary>
    /// Null until set. 登録全 sends it as a single VarChar whose size comes from the string's length.
    /// </summary>
    public string 全情報
    {
      get { return m全情報; }
      set { m全情報 = value; }
    }

    /// <summary>
    /// The second-record properties, from here to 始値2, are read only by 登録3.
    /// </summary>
    public Int32 銘柄CD2
    {
      get { return m銘柄CD2; }
      set { m銘柄CD2 = value; }
    }

    public DateTime 取引日時2
    {
      get { return m取引日時2; }
      set { m取引日時2 = value; }
    }

    public Int32 取引値2
    {
      get { return m取引値2; }
      set { m取引値2 = value; }
    }

    public Int32 安値2
    {
      get { return m安値2; }
      set { m安値2 = value; }
    }

    public Int32 高値2
    {
      get { return m高値2; }
      set { m高値2 = value; }
    }

    public Int32 出来高2
    {
      get { return m出来高2; }
      set { m出来高2 = value; }
    }

    public Int32 売気配2
    {
      get { return m売気配2; }
      set { m売気配2 = value; }
    }

    public Int32 買気配2
    {
      get { return m買気配2; }
      set { m買気配2 = value; }
    }

    public Int32 前日終値2
    {
      get { return m前日終値2; }
      set { m前日終値2 = value; }
    }

    public Int32 始値2
    {
      get { return m始値2; }
      set { m始値2 = value; }
    }

    /// <summary>
    /// The third-record properties, from here to 始値3, are read only by 登録3.
    /// </summary>
    public Int32 銘柄CD3
    {
      get { return m銘柄CD3; }
      set { m銘柄CD3 = value; }
    }

    public DateTime 取引日時3
    {
      get { return m取引日時3; }
      set { m取引日時3 = value; }
    }

    public Int32 取引値3
    {
      get { return m取引値3; }
      set { m取引値3 = value; }
    }

    public Int32 安値3
    {
      get { return m安値3; }
      set { m安値3 = value; }
    }

    public Int32 高値3
    {
      get { return m高値3; }
      set { m高値3 = value; }
    }

    public Int32 出来高3
    {
      get { return m出来高3; }
      set { m出来高3 = value; }
    }

    public Int32 売気配3
    {
      get { return m売気配3; }
      set { m売気配3 = value; }
    }

    public Int32 買気配3
    {
      get { return m買気配3; }
      set { m買気配3 = value; }
    }

    public Int32 前日終値3
    {
      get { return m前日終値3; }
      set { m前日終値3 = value; }
    }

    public Int32 始値3
    {
      get { return m始値3; }
      set { m始値3 = value; }
    }


    public Int32 移動平均充填状況
    {
      get { return m移動平均充填状況; }
      set { m移動平均充填状況 = value; }
    }

    public Int32 移動平均T05
    {
      get { return m移動平均T05; }
      set { m移動平均T05 = value; }
    }

    public Int32 移動平均T10
    {
      get { return m移動平均T10; }
      set { m移動平均T10 = value; }
    }

    public Int32 移動平均T15
    {
      get { return m移動平均T15; }
      set { m移動平均T15 = value; }
    }

    public Int32 移動平均T25
    {
      get { return m移動平均T25; }
      set { m移動平均T25 = value; }
    }

    public Int32 移動平均T50
    {
      get { return m移動平均T50; }
      set { m移動平均T50 = value; }
    }

    public Int32 移動平均T75
    {
      get { return m移動平均T75; }
      set { m移動平均T75 = value; }
    }

    public Int32 移動平均T120
    {
      get { return m移動平均T120; }
      set { m移動平均T120 = value; }
    }

    public Int32 移動平均T240
    {
      get { return m移動平均T240; }
      set { m移動平均T240 = value; }
    }

    public Int32 移動平均充填状況_2
    {
      get { return m移動平均充填状況_2; }
      set { m移動平均充填状況_2 = value; }
    }

    public Int32 移動平均T05_2
    {
      get { return m移動平均T05_2; }
      set { m移動平均T05_2 = value; }
    }

    public Int32 移動平均T10_2
    {
      get { return m移動平均T10_2; }
      set { m移動平均T10_2 = value; }
    }

    public Int32 移動平均T15_2
    {
      get { return m移動平均T15_2; }
      set { m移動平均T15_2 = value; }
    }

    public Int32 移動平均T25_2
    {
      get { return m移動平均T25_2; }
      set { m移動平均T25_2 = value; }
    }

    public Int32 移動平均T50_2
    {
      get { return m移動平均T50_2; }
      set { m移動平均T50_2 = value; }
    }

    public Int32 移動平均T75_2
    {
      get { return m移動平均T75_2; }
      set { m移動平均T75_2 = value; }
    }

    public Int32 移動平均T120_2
    {
      get { return m移動平均T120_2; }
      set { m移動平均T120_2 = value; }
    }

    public Int32 移動平均T240_2
    {
      get { return m移動平均T240_2; }
      set { m移動平均T240_2 = value; }
    }

    public Int32 移動平均充填状況_3
    {
      get { return m移動平均充填状況_3; }
      set { m移動平均充填状況_3 = value; }
    }

    public Int32 移動平均T05_3
    {
      get { return m移動平均T05_3; }
      set { m移動平均T05_3 = value; }
    }

    public Int32 移動平均T10_3
    {
      get { return m移動平均T10_3; }
      set { m移動平均T10_3 = value; }
    }

    public Int32 移動平均T15_3
    {
      get { return m移動平均T15_3; }
      set { m移動平均T15_3 = value; }
    }

    public Int32 移動平均T25_3
    {
      get { return m移動平均T25_3; }
      set { m移動平均T25_3 = value; }
    }

    public Int32 移動平均T50_3
    {
      get { return m移動平均T50_3; }
      set { m移動平均T50_3 = value; }
    }

    public Int32 移動平均T75_3
    {
      get { return m移動平均T75_3; }
      set { m移動平均T75_3 = value; }
    }

    public Int32 移動平均T120_3
    {
      get { return m移動平均T120_3; }
      set { m移動平均T120_3 = value; }
    }

    public Int32 移動平均T240_3
    {
      get { return m移動平均T240_3; }
      set { m移動平均T240_3 = value; }
    }

    public Int32 率選択
    {
      get { return m率選択; }
      set { m率選択 = value; }
    }

    /// <summary>
    /// Order counts and the split volumes that follow are sent only by 登録_株新_複製.
    /// </summary>
    public Int32 売件数
    {
      get { return m売件数; }
      set { m売件数 = value; }
    }

    public Int32 買件数
    {
      get { return m買件数; }
      set { m買件数 = value; }
    }

    public Int32 買出来高
    {
      get { return m買出来高; }
      set { m買出来高 = value; }
    }

    public Int32 売出来高
    {
      get { return m売出来高; }
      set { m売出来高 = value; }
    }
  }
}
