/*
 * Holds one row of the stock master in private fields exposed through plain get/set properties,
 * and maps that state to stored procedures. Every method follows one pattern: get a connection
 * from DB_Connection.Connect, open it, build a stored-procedure command from this instance's
 * fields, run it, close the connection and return a Boolean. 読込 is the only method that writes
 * fields back, filling 業種CD, 銘柄名, 選択区分 and 検索無 from the row keyed by 銘柄CD; the update methods only
 * read fields. So the caller sets 銘柄CD (or 取引日時 for 一括削除) and the value to store before calling.
 * Any exception closes the connection and is rethrown to the caller.
 */
using System;
using System.Data.SqlClient;
using System.Data.SqlTypes;

namespace DataAccessLayer
{
    /// <summary>
    /// Instances hold no connection of their own; each method call opens and closes one, so an
    /// instance can be reused for several calls in any order once its input fields are set.
    /// </summary>
    public class m_銘柄
    {
        private int m銘柄存在区分;              // For new stock or not
        private int m銘柄CD;
        private int m銘柄CDY;
        private int m業種CD;
        /// <summary>
        /// Filled by 読込 from the 銘柄名 column through ToString, so a NULL column is stored as an
        /// empty string rather than null.
        /// </summary>
        private string m銘柄名;
        private int m単元株数;
        private byte m市場区分;
        private string m市場名;
        private int m日経平均区分;
        private int m分析対象区分;
        private byte m削除区分;
        private byte m取込区分;
        /// <summary>
        /// Sent as an Int parameter by 登録_色番号; 読込 does not refresh it, so it keeps whatever the
        /// caller last set.
        /// </summary>
        private int m色番号;
        private byte m日平区分;
        /// <summary>
        /// Both filled by 読込 and sent by 登録_検索無, so a read followed by that update without setting
        /// it writes the stored value back unchanged.
        /// </summary>
        private byte m検索無;
        private string m業種名;

        private int m選択区分;
        private int m関心度;

        private byte m貸借区分;     // RSS
        private byte mRSS可能区分;  // RSS
        /// <summary>
        /// Must be non-null before 登録_貸借区分, which calls ToString on it; the default null raises
        /// NullReferenceException there.
        /// </summary>
        private string mRSS市場名;  // RSS

        private decimal m参考単元株価格;            // KABU
        private decimal m参考取引値;                // KABU
        private decimal m参考出来高;                // KABU
        private decimal m参考時価総額;              // KABU
        private decimal m参考発行済株式数;          // KABU
        private decimal m参考配当利回り;            // KABU
        private decimal m参考1株配当;               // KABU
        private decimal m参考株価収益率;            // KABU
        private decimal m参考1株利益;               // KABU
        private decimal m参考純資産倍率;            // KABU
        private decimal m参考1株純資産;             // KABU
        private decimal m参考自己資本比率;          // KABU
        private decimal m参考自己資本利益率;        // KABU
        private decimal m参考総資産利益率;          // KABU
        private decimal m参考調整1株益;             // KABU
        private byte m参考決算月;                   // KABU

        /// <summary>
        /// Only 一括削除 uses it, as its sole input; left unset it holds DateTime.MinValue.
        /// </summary>
        private DateTime m取引日時;

        #region  プロパティ

        public int 銘柄存在区分
        {
            get { return m銘柄存在区分; }
            set { m銘柄存在区分 = value; }
        }

        public int 銘柄CD
        {
            get { return m銘柄CD; }
            set { m銘柄CD = value; }
        }

        public int 銘柄CDY
        {
            get { return m銘柄CDY; }
            set { m銘柄CDY = value; }
        }

        public int 業種CD
        {
            get { return m業種CD; }
            set { m業種CD = value; }
        }


        public string 銘柄名
        {
            get { return m銘柄名; }
            set { m銘柄名 = value; }
        }

        public string RSS市場名
        {
            get { return mRSS市場名; }
            set { mRSS市場名 = value; }
        }

        public int 単元株数
        {
            get { return m単元株数; }
            set { m単元株数 = value; }
        }

        public byte 市場区分
        {
            get { return m市場区分; }
            set { m市場区分 = value; }
        }

        public string 市場名
        {
            get { return m市場名; }
            set { m市場名 = value; }
        }

        public byte 削除区分
        {
            get { return m削除区分; }
            set { m削除区分 = value; }
        }

        public byte 日平区分
        {
            get { return m日平区分; }
            set { m日平区分 = value; }
        }

        public int 日経平均区分
        {
            get { return m日経平均区分; }
            set { m日経平均区分 = value; }
        }

        public int 分析対象区分
        {
            get { return m分析対象区分; }
            set { m分析対象区分 = value; }
        }

        public int 色番号
        {
            get { return m色番号; }
            set { m色番号 = value; }
        }

        /// <summary>
        /// 選択区分
        /// 0 選択する（選択　非選択）←初期値
        /// 1 選択しない（選択　非選択）←
        /// 
        /// ２，３（選択済み4，非選択済み5）はcode_tradedetailで管理
        /// </summary>
        public int 選択区分
        {
            get { return m選択区分; }
            set { m選択区分 = value; }
        }

        /// <summary>
        /// 関心度
        /// </summary>
        public int 関心度
        {
            get { return m関心度; }
            set { m関心度 = value; }
        }

        /// <summary>
        /// 銘柄を一件の情報を取得したか否か
        /// </summary>
        public byte 取込区分
        {
            get { return m取込区分; }
            set { m取込区分 = value; }
        }

        /// <summary>
        /// 検索無
        /// 
        /// 0 無：検索リストに出す
        /// 1 有：検索リストに出さない
        /// </summary>
        public byte 検索無
        {
            get { return m検索無; }
            set { m検索無 = value; }
        }

        public string 業種名
        {
            get { return m業種名; }
            set { m業種名 = value; }
        }


        public decimal 参考単元株価格
        {
            get { return m参考単元株価格; }
            set { m参考単元株価格 = value; }
        }

        public decimal 参考取引値
        {
            get { return m参考取引値; }
            set { m参考取引値 = value; }
        }

        public decimal 参考出来高
        {
            get { return m参考出来高; }
            set { m参考出来高 = value; }
        }

        public decimal 参考時価総額
        {
            get { return m参考時価総額; }
            set { m参考時価総額 = value; }
        }

        public decimal 参考発行済株式数
        {
            get { return m参考発行済株式数; }
            set { m参考発行済株式数 = value; }
        }

        public decimal 参考配当利回り
        {
            get { return m参考配当利回り; }
            set { m参考配当利回り = value; }
        }

        public decimal 参考1株配当
        {
            get { return m参考1株配当; }
            set { m参考1株配当 = value; }
        }

        public decimal 参考株価収益率
        {
            get { return m参考株価収益率; }
            set { m参考株価収益率 = value; }
        }

        public decimal 参考1株利益
        {
            get { return m参考1株利益; }
            set { m参考1株利益 = value; }
        }

        public decimal 参考純資産倍率
        {
            get { return m参考純資産倍率; }
            set { m参考純資産倍率 = value; }
        }

        public decimal 参考1株純資産
        {
            get { return m参考1株純資産; }
            set { m参考1株純資産 = value; }
        }

        public decimal 参考自己資本比率
        {
            get { return m参考自己資本比率; }
            set { m参考自己資本比率 = value; }
        }

        public decimal 参考自己資本利益率
        {
            get { return m参考自己資本利益率; }
            set { m参考自己資本利益率 = value; }
        }

        public decimal 参考総資産利益率
        {
            get { return m参考総資産利益率; }
            set { m参考総資産利益率 = value; }
        }

        public decimal 参考調整1株益
        {
            get { return m参考調整1株益; }
            set { m参考調整1株益 = value; }
        }

        public byte 参考決算月
        {
            get { return m参考決算月; }
            set { m参考決算月 = value; }
        }


        public byte 貸借区分
        {
            get { return m貸借区分; }
            set { m貸借区分 = value; }
        }

        public byte RSS可能区分
        {
            get { return mRSS可能区分; }
            set { mRSS可能区分 = value; }
        }


        public DateTime 取引日時
        {
            get { return m取引日時; }
            set { m取引日時 = value; }
        }





        #endregion

        #region  メソッド

        /// <summary>
        /// 銘柄読込
        /// </summary>
        /// <returns></returns>
        public Boolean 読込()
        {
            // The result is true only when the procedure returned at least one row; the fields are
            // overwritten only in that case, so on false they keep their previous values.
            Boolean retValue;

            SqlConnection cnn = DB_Connection.Connect();

            // Open runs before the try block, so a failure to open propagates without passing
            // through the catch below.
            cnn.Open();
            try
            {
                SqlCommand cmd = new SqlCommand("[usp_T0_m_銘柄_読込]", cnn);
                cmd.CommandType = System.Data.CommandType.StoredProcedure;

                SqlParameter[] prmSqlParam = new SqlParameter[1];
                // @銘柄CD is the only input; the returned result set, not a RETURN code, decides the
                // outcome here.
                prmSqlParam[0] = cmd.Parameters.Add("@銘柄CD",System.Data.SqlDbType.Int);    //銘柄CD
                prmSqlParam[0].Value = this.m銘柄CD;
                // CommandTimeout is in seconds, so a call may block up to three minutes before a
                // timeout exception reaches the catch.
                cmd.CommandTimeout = 180;

                SqlDataReader rd = cmd.ExecuteReader();

                if (rd.HasRows)
                {
                    //値を取り出して格納する
                    rd.Read();

                    // Only the first row is read; any further rows are ignored. Each column is
                    // turned into a string and then parsed, so a NULL column becomes an empty
                    // string and Convert.ToInt32 throws FormatException, which the catch rethrows
                    // after closing the connection. Example: a 業種CD of 12 arrives as "12" and is
                    // stored as the int 12.
                    this.m業種CD = Convert.ToInt32(rd["業種CD"].ToString());
                    this.m銘柄名 = rd["銘柄名"].ToString();
                    this.m選択区分 = Convert.ToInt32(rd["選択区分"].ToString());
                    // Convert.ToByte accepts only 0 to 255; a stored 検索無 outside that range throws
                    // OverflowException and the read fails as a whole.
                    this.m検索無 = Convert.ToByte(rd["検索無"].ToString());

                    retValue = true;
                }
                else
                {
                    retValue = false;
                }
                // The returned value is the reader's HasRows, which agrees with the branch above:
                // true when a row was found and the fields were filled.
                retValue = rd.HasRows;

                // The reader is closed before the connection on the success path; the catch path
                // closes only the connection.
                rd.Close();
                rd = null;

                cnn.Close();
                cnn = null;
            }
            catch
            {
                // Closing before rethrowing keeps a failed call from leaving the connection open;
                // the bare throw keeps the original exception and its stack trace.
                cnn.Close();
                throw;
            }

            return retValue;
        }

        /// <summary>
        /// 色番号 更新
        /// </summary>
        /// <returns></returns>
        public Boolean 登録_色番号()
        {
            // Returns true only when the stored procedure's RETURN code is 0; any other code gives
            // false, while errors raised as exceptions leave through the catch instead.
            Boolean retValue;

            SqlConnection cnn = DB_Connection.Connect();

            cnn.Open();
            try
            {
                SqlCommand cmd = new SqlCommand("usp_S0_m_銘柄_登録_色番号", cnn);
                cmd.CommandType = System.Data.CommandType.StoredProcedure;

                SqlParameter[] prmSqlParam = new SqlParameter[3];
                // The ReturnValue-direction parameter receives the procedure's RETURN code, which
                // can be read only after ExecuteNonQuery completes.
                prmSqlParam[0] = cmd.Parameters.Add("@Return", System.Data.SqlDbType.Int);
                prmSqlParam[0].Direction = System.Data.ParameterDirection.ReturnValue;

                prmSqlParam[1] = cmd.Parameters.Add("@銘柄CD", System.Data.SqlDbType.Int);    //銘柄CD
                prmSqlParam[1].Value = this.m銘柄CD;

                prmSqlParam[2] = cmd.Parameters.Add("@色番号", System.Data.SqlDbType.Int);    //色番号
                // 色番号 is an int and goes out as SqlDbType.Int, so the whole int range passes
                // without narrowing.
                prmSqlParam[2].Value = this.m色番号;

                cmd.CommandTimeout = 180;
                cmd.ExecuteNonQuery();

                // The unboxing cast expects a boxed Int32; for example RETURN 0 gives true and
                // RETURN 1 gives false.
                if (((Int32)prmSqlParam[0].Value) == 0)
                {
                    retValue = true;
                }
                else
                {
                    retValue = false;
                }

                // Closing here covers only the success path; the catch covers the failure path.
                cnn.Close();
                cnn = null;
            }
            catch
            {
                cnn.Close();
                throw;
            }

            return retValue;
        }

        /// <summary>
        /// 検索無 更新
        /// </summary>
        /// <returns></returns>
        public Boolean 登録_検索無()
        {
            // Same connect, call and check-return-code flow as 登録_色番号, with 検索無 as the value
            // stored for the row keyed by 銘柄CD.
            Boolean retValue;

            SqlConnection cnn = DB_Connection.Connect();

            cnn.Open();
            try
            {
                SqlCommand cmd = new SqlCommand("usp_S0_m_銘柄_登録_検索無", cnn);
                cmd.CommandType = System.Data.CommandType.StoredProcedure;

                SqlParameter[] prmSqlParam = new SqlParameter[3];
                prmSqlParam[0] = cmd.Parameters.Add("@Return", System.Data.SqlDbType.Int);
                prmSqlParam[0].Direction = System.Data.ParameterDirection.ReturnValue;

                prmSqlParam[1] = cmd.Parameters.Add("@銘柄CD", System.Data.SqlDbType.Int);    //銘柄CD
                prmSqlParam[1].Value = this.m銘柄CD;

                // TinyInt matches the byte field, so every value the field can hold fits the
                // parameter.
                prmSqlParam[2] = cmd.Parameters.Add("@検索無", System.Data.SqlDbType.TinyInt);    //検索無
                prmSqlParam[2].Value = this.m検索無;

                cmd.CommandTimeout = 180;
                cmd.ExecuteNonQuery();

                if (((Int32)prmSqlParam[0].Value) == 0)
                {
                    retValue = true;
                }
                else
                {
                    retValue = false;
                }

                cnn.Close();
                cnn = null;
            }
            catch
            {
                cnn.Close();
                throw;
            }

            return retValue;
        }

        /// <summary>
        /// 日平区分 更新
        /// </summary>
        /// <returns></returns>
        public Boolean 登録_日平区分()
        {
            // Same flow as 登録_色番号; stores 日平区分 for the row keyed by 銘柄CD.
            Boolean retValue;

            SqlConnection cnn = DB_Connection.Connect();

            cnn.Open();
            try
            {
                SqlCommand cmd = new SqlCommand("usp_S0_m_銘柄_登録_日平区分", cnn);
                cmd.CommandType = System.Data.CommandType.StoredProcedure;

                SqlParameter[] prmSqlParam = new SqlParameter[3];
                prmSqlParam[0] = cmd.Parameters.Add("@Return", System.Data.SqlDbType.Int);
                prmSqlParam[0].Direction = System.Data.ParameterDirection.ReturnValue;

                prmSqlParam[1] = cmd.Parameters.Add("@銘柄CD", System.Data.SqlDbType.Int);    //銘柄CD
                prmSqlParam[1].Value = this.m銘柄CD;

                // The byte 日平区分 field, not the int 日経平均区分, is what this call sends.
                prmSqlParam[2] = cmd.Parameters.Add("@日平区分", System.Data.SqlDbType.TinyInt);    //日平区分
                prmSqlParam[2].Value = this.m日平区分;

                cmd.CommandTimeout = 180;
                cmd.ExecuteNonQuery();

                if (((Int32)prmSqlParam[0].Value) == 0)
                {
                    retValue = true;
                }
                else
                {
                    retValue = false;
                }

                cnn.Close();
                cnn = null;
            }
            catch
            {
                cnn.Close();
                throw;
            }

            return retValue;
        }

        /// <summary>
        /// 関心度 更新
        /// </summary>
        /// <returns></returns>
        public Boolean 登録_関心度()
        {
            // Same flow as 登録_色番号, storing 関心度 as an Int for the row keyed by 銘柄CD.
            Boolean retValue;

            SqlConnection cnn = DB_Connection.Connect();

            cnn.Open();
            try
            {
                SqlCommand cmd = new SqlCommand("usp_S0_m_銘柄_登録_関心度", cnn);
                cmd.CommandType = System.Data.CommandType.StoredProcedure;

                SqlParameter[] prmSqlParam = new SqlParameter[3];
                prmSqlParam[0] = cmd.Parameters.Add("@Return", System.Data.SqlDbType.Int);
                prmSqlParam[0].Direction = System.Data.ParameterDirection.ReturnValue;

                prmSqlParam[1] = cmd.Parameters.Add("@銘柄CD", System.Data.SqlDbType.Int);    //銘柄CD
                prmSqlParam[1].Value = this.m銘柄CD;

                prmSqlParam[2] = cmd.Parameters.Add("@関心度", System.Data.SqlDbType.Int);    //関心度
                prmSqlParam[2].Value = this.m関心度;

                cmd.CommandTimeout = 180;
                cmd.ExecuteNonQuery();

                if (((Int32)prmSqlParam[0].Value) == 0)
                {
                    retValue = true;
                }
                else
                {
                    retValue = false;
                }

                cnn.Close();
                cnn = null;
            }
            catch
            {
                cnn.Close();
                throw;
            }

            return retValue;
        }

        /// <summary>
        /// 貸借区分 更新
        /// </summary>
        /// <returns></returns>
        public Boolean 登録_貸借区分()
        {
            // Unlike the other 登録 methods this one sends two values, 貸借区分 and RSS市場名, in one
            // procedure call, so both fields must be set first.
            Boolean retValue;

            SqlConnection cnn = DB_Connection.Connect();

            cnn.Open();
            try
            {
                SqlCommand cmd = new SqlCommand("usp_S0_m_銘柄_登録_貸借区分", cnn);
                cmd.CommandType = System.Data.CommandType.StoredProcedure;

                SqlParameter[] prmSqlParam = new SqlParameter[4];
                prmSqlParam[0] = cmd.Parameters.Add("@Return", System.Data.SqlDbType.Int);
                prmSqlParam[0].Direction = System.Data.ParameterDirection.ReturnValue;

                prmSqlParam[1] = cmd.Parameters.Add("@銘柄CD", System.Data.SqlDbType.Int);    //銘柄CD
                prmSqlParam[1].Value = this.m銘柄CD;

                prmSqlParam[2] = cmd.Parameters.Add("@貸借区分", System.Data.SqlDbType.TinyInt);    //貸借区分
                prmSqlParam[2].Value = this.m貸借区分;

                // The parameter is VarChar with size 20, so a longer string is cut to 20
                // characters when sent.
                prmSqlParam[3] = cmd.Parameters.Add("@RSS市場名", System.Data.SqlDbType.VarChar, 20);    //RSS市場名
                // ToString on a null RSS市場名 throws NullReferenceException inside the try, so the
                // connection is closed and the exception rethrown before any call is made.
                prmSqlParam[3].Value = this.mRSS市場名.ToString();

                cmd.CommandTimeout = 180;
                cmd.ExecuteNonQuery();

                if (((Int32)prmSqlParam[0].Value) == 0)
                {
                    retValue = true;
                }
                else
                {
                    retValue = false;
                }

                cnn.Close();
                cnn = null;
            }
            catch
            {
                cnn.Close();
                throw;
            }

            return retValue;
        }



        /// <summary>
        /// RSS可能 更新
        /// </summary>
        /// <returns></returns>
        public Boolean 登録_RSS可能区分()
        {
            // Same flow as 登録_色番号, storing the byte RSS可能区分 as TinyInt for the row keyed by 銘柄CD.
            Boolean retValue;

            SqlConnection cnn = DB_Connection.Connect();

            cnn.Open();
            try
            {
                SqlCommand cmd = new SqlCommand("usp_S0_m_銘柄_登録_RSS可能区分", cnn);
                cmd.CommandType = System.Data.CommandType.StoredProcedure;

                SqlParameter[] prmSqlParam = new SqlParameter[3];
                prmSqlParam[0] = cmd.Parameters.Add("@Return", System.Data.SqlDbType.Int);
                prmSqlParam[0].Direction = System.Data.ParameterDirection.ReturnValue;

                prmSqlParam[1] = cmd.Parameters.Add("@銘柄CD", System.Data.SqlDbType.Int);    //銘柄CD
                prmSqlParam[1].Value = this.m銘柄CD;

                prmSqlParam[2] = cmd.Parameters.Add("@RSS可能区分", System.Data.SqlDbType.TinyInt);    //RSS可能区分
                prmSqlParam[2].Value = this.mRSS可能区分;

                cmd.CommandTimeout = 180;
                cmd.ExecuteNonQuery();

                if (((Int32)prmSqlParam[0].Value) == 0)
                {
                    retValue = true;
                }
                else
                {
                    retValue = false;
                }

                cnn.Close();
                cnn = null;
            }
            catch
            {
                cnn.Close();
                throw;
            }

            return retValue;
        }


        /// <summary>
        /// 一括削除
        /// </summary>
        /// <returns></returns>
        public Boolean 一括削除()
        {
            // The only input is 取引日時, with no 銘柄CD, so this instance's key has no effect on the
            // call and the procedure decides which rows it affects.
            Boolean retValue;

            SqlConnection cnn = DB_Connection.Connect();

            cnn.Open();
            try
            {
                SqlCommand cmd = new SqlCommand("usp_T0_m_銘柄_一括削除", cnn);
                cmd.CommandType = System.Data.CommandType.StoredProcedure;

                SqlParameter[] prmSqlParam = new SqlParameter[2];
                prmSqlParam[0] = cmd.Parameters.Add("@Return", System.Data.SqlDbType.Int);
                prmSqlParam[0].Direction = System.Data.ParameterDirection.ReturnValue;

                prmSqlParam[1] = cmd.Parameters.Add("@取引日時", System.Data.SqlDbType.DateTime);    //取引日時
                // An unset 取引日時 is DateTime.MinValue, which lies below the range of SQL DateTime,
                // so execution fails with an overflow exception that the catch rethrows after
                // closing.
                prmSqlParam[1].Value = this.m取引日時;

                cmd.CommandTimeout = 180;
                cmd.ExecuteNonQuery();

                // As in the 登録 methods, only a RETURN code of 0 counts as success.
                if (((Int32)prmSqlParam[0].Value) == 0)
                {
                    retValue = true;
                }
                else
                {
                    retValue = false;
                }

                cnn.Close();
                cnn = null;
            }
            catch
            {
                cnn.Close();
                throw;
            }

            return retValue;
        }

        /// <summary>
        /// 区分更新
        /// </summary>
        /// <returns></returns>
        public Boolean 区分更新()
        {
            // Sends two flags for one stock in a single call, 取込区分 as TinyInt and 分析対象区分 as Int,
            // keyed by 銘柄CD.
            Boolean retValue;

            SqlConnection cnn = DB_Connection.Connect();

            cnn.Open();
            try
            {
                SqlCommand cmd = new SqlCommand("usp_m_銘柄_区分更新", cnn);
                cmd.CommandType = System.Data.CommandType.StoredProcedure;

                SqlParameter[] prmSqlParam = new SqlParameter[4];
                prmSqlParam[0] = cmd.Parameters.Add("@Return", System.Data.SqlDbType.Int);
                prmSqlParam[0].Direction = System.Data.ParameterDirection.ReturnValue;

                prmSqlParam[1] = cmd.Parameters.Add("@銘柄CD", System.Data.SqlDbType.Int);    //銘柄CD
                prmSqlParam[1].Value = this.m銘柄CD;

                prmSqlParam[2] = cmd.Parameters.Add("@取込区分", System.Data.SqlDbType.TinyInt);    //取込区分
                // 取込区分 is not filled by 読込, so the caller must set it; left unset it sends 0.
                prmSqlParam[2].Value = this.m取込区分;

                prmSqlParam[3] = cmd.Parameters.Add("@分析対象区分", System.Data.SqlDbType.Int);    //分析対象区分
                // 分析対象区分 is an int field and goes out as Int, unlike 取込区分 beside it, which is a
                // byte sent as TinyInt.
                prmSqlParam[3].Value = this.m分析対象区分;

                cmd.CommandTimeout = 180;
                cmd.ExecuteNonQuery();

                // A nonzero RETURN code yields false without an exception, so callers must check
                // the Boolean to detect a refused update.
                if (((Int32)prmSqlParam[0].Value) == 0)
                {
                    retValue = true;
                }
                else
                {
                    retValue = false;
                }

                cnn.Close();
                cnn = null;
            }
            catch
            {
                cnn.Close();
                throw;
            }

            return retValue;
        }

        #endregion



    }
}
