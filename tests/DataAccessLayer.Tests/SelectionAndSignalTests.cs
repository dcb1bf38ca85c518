/*
 * Exercises the selection, sector-average, signal, strategy, purchase and exchange-rate tables.
 * Each call is asserted to return true, and the rows are then counted or read back through Db. The
 * fixed day D and per-test stock codes and strategy numbers keep the tests' rows apart. 範囲クリア,
 * 情報_クリア and the deletes are checked both for what they remove and for what they must leave.
 */
using System;
using Xunit;

namespace DataAccessLayer.Tests
{
    // f_選択銘柄, f_業種平均, f_買売情報, f_買情報xx, f_為替xxx.
    public class SelectionAndSignalTests
    {
        static readonly DateTime D = new DateTime(2024, 4, 1);

        /// <summary>
        /// Writes one signal row for a stock, day and strategy, always with 最初通常連番 1 and the
        /// current time as 作成日.
        /// </summary>
        static void Signal(int cd, DateTime day, string st) =>
            Assert.True(new f_買売情報 { 銘柄CD = cd, 取引日 = day, ST検索番号 = st, 最初通常連番 = 1, 作成日 = DateTime.Now }.登録());

        static int Signals(string st) => Db.Int("SELECT COUNT(*) FROM f_買売情報 WHERE ST検索番号 = @p0", st);

        /// <summary>
        /// Writes a strategy named "戦略" plus its number, then one condition per SG number, each
        /// with the same 判定値.
        /// </summary>
        static void Strategy(string st, params string[] sgs)
        {
            Assert.True(new f_買売情報 { ST検索番号 = st, ST正式名 = "戦略" + st }.登録_ST());
            foreach (string sg in sgs)
                Assert.True(new f_買売情報 { ST検索番号 = st, SG作成番号 = sg, SG判定値 = "取引値 > 始値" }.登録_SG());
        }

        /// <summary>
        /// The table name is pasted into the SQL.
        /// </summary>
        static int Count(string table) => Db.Int("SELECT COUNT(*) FROM " + table);

        [Fact]
        public void 選択銘柄_登録_then_読込_reads_選択区分_and_tells_a_missing_one()
        {
            Assert.True(new f_選択銘柄 { 銘柄CD = 401, 選択区分 = 2 }.登録());
            var s = new f_選択銘柄 { 銘柄CD = 401 };
            Assert.True(s.読込());
            Assert.Equal(2, s.選択区分);
            Assert.False(new f_選択銘柄 { 銘柄CD = 499 }.読込());
        }

        [Fact]
        public void 選択銘柄_登録_色()
        {
            Assert.True(new f_選択銘柄 { 銘柄CD = 402, 色区分 = 3 }.登録_色());
            Assert.Equal(3, Db.Int("SELECT 色区分 FROM f_選択銘柄 WHERE 銘柄CD = 402"));
        }

        [Fact]
        public void 業種平均_登録()
        {
            Assert.True(new f_業種平均 { 業種CD = 403, 取引日時 = D, 全件数 = 10, 上昇件数 = 6, 下降件数 = 4, 平均率 = 1.25m }.登録());
            Assert.Equal(1.25m, Db.Scalar("SELECT 平均率 FROM f_業種平均 WHERE 業種CD = 403"));
        }

        [Fact]
        public void 買売情報_登録_then_読込_finds_the_signal_and_tells_a_missing_one()
        {
            Signal(410, D, "ST410");
            // A read at 10:00 on D finds the signal that was written for D itself, so the day is
            // what matches.
            Assert.True(new f_買売情報 { 銘柄CD = 410, 取引日 = D.AddHours(10), ST検索番号 = "ST410", 最初通常連番 = 1 }.読込());
            // The same stock, day and strategy with 最初通常連番 2 is not found, so that number is part
            // of what 読込 matches.
            Assert.False(new f_買売情報 { 銘柄CD = 410, 取引日 = D, ST検索番号 = "ST410", 最初通常連番 = 2 }.読込());
        }

        [Fact]
        public void 範囲クリア_keeps_the_signals_outside_its_range()
        {
            // Five ST411 rows: stock 411 on D-1, D, D+1 and D+2, and stock 412 on D.
            for (int d = -1; d <= 2; d++) Signal(411, D.AddDays(d), "ST411");
            Signal(412, D, "ST411");
            Assert.True(new f_買売情報 { ST検索番号 = "ST411", 銘柄CD = 411, 取引日S = D, 取引日E = D.AddDays(1) }.範囲クリア());
            // Clearing 411 from D to D+1, both ends included, removes 2 rows and leaves 3: D-1,
            // D+2, and stock 412's row.
            Assert.Equal(3, Signals("ST411"));
            Assert.Equal(0, Db.Int("SELECT COUNT(*) FROM f_買売情報 WHERE 銘柄CD = 411 AND 取引日 BETWEEN @p0 AND @p1", D, D.AddDays(1)));
        }

        [Fact]
        public void 情報_クリア_clears_one_strategys_signals_or_all()
        {
            Signal(413, D, "ST413"); Signal(413, D, "ST414");
            // 削除区分 1 clears only the named strategy; 削除区分 0 clears every signal, whatever the
            // strategy.
            Assert.True(new f_買売情報 { 削除区分 = 1, ST検索番号 = "ST413" }.情報_クリア());
            Assert.Equal((0, 1), (Signals("ST413"), Signals("ST414")));
            Assert.True(new f_買売情報 { 削除区分 = 0 }.情報_クリア());
            Assert.Equal(0, Count("f_買売情報"));
        }

        [Fact]
        public void 登録_ST()
        {
            Strategy("ST420");
            Assert.Equal("戦略ST420", Db.Scalar("SELECT ST正式名 FROM f_買売ST WHERE ST検索番号 = 'ST420'"));
        }

        [Fact]
        public void 登録_並順_ST_is_kept_when_登録_ST_writes_again()
        {
            Strategy("ST421");
            Assert.True(new f_買売情報 { ST検索番号 = "ST421", ST並順 = 5 }.登録_並順_ST());
            // Writing the strategy again keeps the ST並順 of 5 set in between, so 登録_ST does not
            // overwrite the order.
            Strategy("ST421");
            Assert.Equal(5, Db.Int("SELECT ST並順 FROM f_買売ST WHERE ST検索番号 = 'ST421'"));
        }

        [Fact]
        public void 登録_SG()
        {
            Strategy("ST422", "SG422");
            Assert.Equal("取引値 > 始値", Db.Scalar("SELECT SG判定値 FROM f_買売SG WHERE SG作成番号 = 'SG422'"));
        }

        [Fact]
        public void 削除_ST_removes_the_strategy_and_its_conditions()
        {
            Strategy("ST423", "SG423a", "SG423b");
            Strategy("ST424", "SG424");
            Assert.True(new f_買売情報 { ST検索番号 = "ST423" }.削除_ST());
            // Deleting ST423 takes both of its conditions with it, but ST424's condition stays.
            Assert.Equal(0, Db.Int("SELECT COUNT(*) FROM f_買売ST WHERE ST検索番号 = 'ST423'"));
            Assert.Equal(0, Db.Int("SELECT COUNT(*) FROM f_買売SG WHERE ST検索番号 = 'ST423'"));
            Assert.Equal(1, Db.Int("SELECT COUNT(*) FROM f_買売SG WHERE ST検索番号 = 'ST424'"));
        }

        [Fact]
        public void 削除_SG_removes_one_condition()
        {
            Strategy("ST425", "SG425a", "SG425b");
            Assert.True(new f_買売情報 { SG作成番号 = "SG425a" }.削除_SG());
            // string_agg joins the conditions that remain. Only SG425b is left.
            Assert.Equal("SG425b", Db.Scalar("SELECT string_agg(SG作成番号, ',') FROM f_買売SG WHERE ST検索番号 = 'ST425'"));
        }

        [Fact]
        public void 設定_全クリア_removes_every_strategy_and_condition()
        {
            Strategy("ST426", "SG426");
            Assert.True(new f_買売情報().設定_全クリア());
            Assert.Equal((0, 0), (Count("f_買売ST"), Count("f_買売SG")));
        }

        [Fact]
        public void 買情報_登録_then_クリア()
        {
            Assert.True(new f_買情報xx { 銘柄CD = 430, 取引日 = D, 買備考 = "寄付で買い", 売備考 = "引けで売り" }.登録());
            Assert.Equal("寄付で買い", Db.Scalar("SELECT 買備考 FROM f_買情報 WHERE 銘柄CD = 430"));
            // f_買情報xx writes the f_買情報 table, and クリア empties the whole table.
            Assert.True(new f_買情報xx().クリア());
            Assert.Equal(0, Count("f_買情報"));
        }

        [Fact]
        public void 為替_登録()
        {
            // 151.25 is exact in binary (151 + 1/4), so the double reads back from the numeric
            // column as exactly 151.25m.
            Assert.True(new f_為替xxx { 取引日時 = D.AddHours(9), 為替値 = 151.25 }.登録());
            Assert.Equal(151.25m, Db.Scalar("SELECT 為替値 FROM f_為替 WHERE 取引日時 = @p0", D.AddHours(9)));
        }
    }
}
