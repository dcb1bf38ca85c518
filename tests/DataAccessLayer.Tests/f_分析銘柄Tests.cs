/*
 * Tests f_分析銘柄's write and read methods on the daily analysis row and on its side tables. Prices
 * builds a row around one price, and Read asserts that 読込 succeeds before returning the filled
 * object. Rows are written at D, 15:00, and several tests read them back at midnight of that day
 * or at D, which shows that reads match on the day. Each test uses its own stock code.
 */
using System;
using Xunit;

namespace DataAccessLayer.Tests
{
    // f_分析銘柄: a stock's analysis row of one day.
    public class f_分析銘柄Tests
    {
        /// <summary>
        /// 2024-04-01 at 15:00. Reading at D.Date, which is midnight, still finds rows written at
        /// this time.
        /// </summary>
        static readonly DateTime D = new DateTime(2024, 4, 1, 15, 0, 0);

        /// <summary>
        /// A price of 500 gives 安値 490 and 高値 510, with fixed 前日終値 490 and 始値 495. 出来高 defaults to
        /// 1000.
        /// </summary>
        static f_分析銘柄 Prices(int cd, DateTime at, int price, long 出来高 = 1000) => new f_分析銘柄
        { 銘柄CD = cd, 取引日時 = at, 取引値 = price, 安値 = price - 10, 高値 = price + 10, 出来高 = 出来高, 前日終値 = 490, 始値 = 495 };

        static f_分析銘柄 Read(int cd, DateTime day)
        {
            var a = new f_分析銘柄 { 銘柄CD = cd, 取引日時 = day };
            Assert.True(a.読込());
            return a;
        }

        static int Col(string column, int cd) => Db.Int("SELECT " + column + " FROM f_分析銘柄 WHERE 銘柄CD = @p0", cd);

        [Fact]
        public void 登録_then_読込_reads_the_days_row_and_tells_a_missing_one()
        {
            // 色番号 4 is kept in m_銘柄, and 読込 brings it back with the analysis row.
            Assert.True(new m_銘柄 { 銘柄CD = 301, 色番号 = 4 }.登録_色番号());
            Assert.True(Prices(301, D, 500).登録());
            var a = Read(301, D.Date);
            // These are the Prices values for 500, in the order 始値 495, 前日終値 490, 取引値 500, 高値 510,
            // 安値 490; 終了取引日時 keeps the written 15:00.
            Assert.Equal((495, 490, 500, 510, 490, 4), (a.始値, a.前日終値, a.取引値, a.高値, a.安値, a.色番号));
            Assert.Equal(D, a.終了取引日時);
            Assert.False(new f_分析銘柄 { 銘柄CD = 301, 取引日時 = D.AddDays(1) }.読込());
        }

        [Fact]
        public void 登録_twice_keeps_one_row_with_the_later_values_and_件数取得_counts_it()
        {
            var a = Prices(302, D, 500);
            Assert.True(a.登録());
            a.取引値 = 520;
            // The second write at the same stock and time updates 取引値 to 520 instead of adding a
            // row.
            Assert.True(a.登録());
            Assert.Equal(520, Read(302, D).取引値);
            var n = new f_分析銘柄 { 銘柄CD = 302, 件数 = 9 };
            Assert.True(n.件数取得());
            // 件数 was preset to 9 and becomes 1, the one row. For stock 399, which has no rows, the
            // call returns false and sets 件数 to 0.
            Assert.Equal(1, n.件数);
            n.銘柄CD = 399;
            Assert.False(n.件数取得());
            Assert.Equal(0, n.件数);
        }

        [Fact]
        public void 登録_高安値_writes_the_row_that_登録_wrote()
        {
            var a = Prices(303, D, 500);
            Assert.True(a.登録());
            a.安値 = 450; a.高値 = 550;
            // Updates the row that 登録 wrote: 490/510 become 450/550.
            Assert.True(a.登録_高安値());
            Assert.Equal((450, 550), (Read(303, D).安値, Read(303, D).高値));
        }

        [Fact]
        public void 登録_出来高_最後()
        {
            Assert.True(new f_分析銘柄 { 銘柄CD = 304, 取引日時 = D, 出来高_最後 = 700, 出来高_最後_売買 = 2 }.登録_出来高_最後());
            Assert.Equal(700, Col("出来高_最後", 304));
            Assert.Equal(2, Col("出来高_最後_売買", 304));
        }

        [Fact]
        public void 登録_取込時用()
        {
            Assert.True(Prices(305, D, 600).登録_取込時用());
            Assert.Equal(600, Read(305, D).取引値);
        }

        [Fact]
        public void 登録_前日終値()
        {
            // Written by 取引日 at midnight, then found by a read at 15:00 on the same day.
            Assert.True(new f_分析銘柄 { 銘柄CD = 306, 取引日 = D.Date, 前日終値 = 480, 始値 = 485 }.登録_前日終値());
            var a = Read(306, D);
            Assert.Equal((480, 485), (a.前日終値, a.始値));
        }

        [Fact]
        public void 空レコード登録_gives_a_row_that_読込_takes()
        {
            Assert.True(new f_分析銘柄 { 銘柄CD = 307, 取引日時 = D }.空レコード登録());
            var a = Read(307, D);
            // An empty row has 取引値 0, an empty string rather than null for 高速分チャート用, and 終了取引日時
            // set to the written time.
            Assert.Equal((0, "", D), (a.取引値, a.高速分チャート用, a.終了取引日時));
        }

        [Fact]
        public void 登録_得点()
        {
            Assert.True(new f_分析銘柄 { 銘柄CD = 308, 取引日 = D.Date, 得点 = 80 }.登録_得点());
            Assert.Equal(80, Col("得点", 308));
        }

        [Fact]
        public void 登録_買情報()
        {
            Assert.True(new f_分析銘柄 { 銘柄CD = 309, 取引日 = D.Date, 買情報 = "押し目買い" }.登録_買情報());
            Assert.Equal("押し目買い", Db.Scalar("SELECT 買情報 FROM f_分析銘柄 WHERE 銘柄CD = 309"));
        }

        [Fact]
        public void 売買可能日数_取得_counts_the_traded_days_of_its_range()
        {
            // Four days from D, all at 1000 shares except D+1, which has 0.
            Assert.True(Prices(310, D, 500).登録() && Prices(310, D.AddDays(1), 500, 0).登録()
                && Prices(310, D.AddDays(2), 500).登録() && Prices(310, D.AddDays(3), 500).登録());
            // Over D to D+2, both ends included: D counts, D+1 with no volume does not, D+2
            // counts, which makes 2. D+3 lies outside the range.
            Assert.Equal(2, new f_分析銘柄 { 銘柄CD = 310, 取引日S = D.Date, 取引日E = D.Date.AddDays(2) }.売買可能日数_取得());
        }

        [Fact]
        public void 分集_登録()
        {
            Assert.True(new f_分析銘柄 { 銘柄CD = 311, 取引日 = D.Date, 安値通常連番 = 3, 高値通常連番 = 8, 安値 = 90, 高値 = 110, 午前終値 = 100 }.分集_登録());
            // 分集_登録 writes the separate f_分析分集 table, keyed here by stock code.
            Assert.Equal(100, Db.Int("SELECT 午前終値 FROM f_分析分集 WHERE 銘柄CD = 311"));
            Assert.Equal(8, Db.Int("SELECT 高値通常連番 FROM f_分析分集 WHERE 銘柄CD = 311"));
        }

        [Fact]
        public void 歩み_登録()
        {
            Assert.True(new f_分析銘柄 { 銘柄CD = 312, 取引日 = D.Date, 出来高_始値前 = 10, 最大出来高_売買 = "売", 買単元株回数 = 7 }.歩み_登録());
            // 歩み_登録 writes the separate f_分析歩み table, including the text column 最大出来高_売買.
            Assert.Equal(10, Db.Int("SELECT 出来高_始値前 FROM f_分析歩み WHERE 銘柄CD = 312"));
            Assert.Equal("売", Db.Scalar("SELECT 最大出来高_売買 FROM f_分析歩み WHERE 銘柄CD = 312"));
            Assert.Equal(7, Db.Int("SELECT 買単元株回数 FROM f_分析歩み WHERE 銘柄CD = 312"));
        }
    }
}
