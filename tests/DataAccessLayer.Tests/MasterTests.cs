/*
 * Drives m_銘柄 and m_管理日付 the way a caller does: set properties in an initializer, call one method,
 * assert its bool result, then read the table directly through Db to see what was written. Each
 * m_銘柄 test uses its own 銘柄CD and each m_管理日付 test its own dates, because all the tests share one
 * database and run one after another. The m_管理日付 tests also pin down how a read matches a date and
 * how business days are found from 営業区分.
 */
using System;
using System.Data.SqlTypes;
using Xunit;

namespace DataAccessLayer.Tests
{
    // m_銘柄 and m_管理日付, as a caller sets their properties and calls them.
    public class m_銘柄Tests
    {
        static int Col(string column, int cd) => Db.Int("SELECT " + column + " FROM m_銘柄 WHERE 銘柄CD = @p0", cd);

        [Fact]
        public void 読込_reads_the_row_and_tells_a_missing_one()
        {
            // Writes a row for 101 first, so that 読込 has something to find.
            Assert.True(new m_銘柄 { 銘柄CD = 101, 検索無 = 1 }.登録_検索無());
            var m = new m_銘柄 { 銘柄CD = 101, 選択区分 = 9 };
            Assert.True(m.読込());
            Assert.Equal(1, m.検索無);
            // 選択区分 was preset to 9 and comes back 0, so 読込 replaces each property with the row's
            // value rather than keeping what the caller set.
            Assert.Equal(0, m.選択区分);
            Assert.False(new m_銘柄 { 銘柄CD = 199 }.読込());
        }

        [Fact]
        public void 登録_色番号_twice_keeps_one_row_with_the_later_value()
        {
            Assert.True(new m_銘柄 { 銘柄CD = 102, 色番号 = 5 }.登録_色番号());
            // The second call with the same code updates the row: the column holds 6, and the next
            // check finds one row, not two.
            Assert.True(new m_銘柄 { 銘柄CD = 102, 色番号 = 6 }.登録_色番号());
            Assert.Equal(6, Col("色番号", 102));
            Assert.Equal(1, Db.Int("SELECT COUNT(*) FROM m_銘柄 WHERE 銘柄CD = 102"));
        }

        [Fact]
        public void 登録_日平区分()
        {
            Assert.True(new m_銘柄 { 銘柄CD = 103, 日平区分 = 2 }.登録_日平区分());
            Assert.Equal(2, Col("日平区分", 103));
        }

        [Fact]
        public void 登録_関心度()
        {
            Assert.True(new m_銘柄 { 銘柄CD = 104, 関心度 = 70 }.登録_関心度());
            Assert.Equal(70, Col("関心度", 104));
        }

        [Fact]
        public void 登録_貸借区分_with_RSS市場名()
        {
            Assert.True(new m_銘柄 { 銘柄CD = 105, 貸借区分 = 1, RSS市場名 = "東証" }.登録_貸借区分());
            Assert.Equal(1, Col("貸借区分", 105));
            // 登録_貸借区分 writes RSS市場名 in the same call.
            Assert.Equal("東証", Db.Scalar("SELECT RSS市場名 FROM m_銘柄 WHERE 銘柄CD = 105"));
        }

        [Fact]
        public void 登録_RSS可能区分()
        {
            Assert.True(new m_銘柄 { 銘柄CD = 106, RSS可能区分 = 1 }.登録_RSS可能区分());
            Assert.Equal(1, Col("RSS可能区分", 106));
        }

        [Fact]
        public void 一括削除_removes_the_stocks_not_written_since_its_time()
        {
            Assert.True(new m_銘柄 { 銘柄CD = 107, 色番号 = 1 }.登録_色番号());
            // Stock 107 was written just now. A cut-off of yesterday spares it; a cut-off of
            // tomorrow makes it older than the cut-off, so the second call removes it.
            Assert.True(new m_銘柄 { 取引日時 = DateTime.Now.AddDays(-1) }.一括削除());
            Assert.True(new m_銘柄 { 銘柄CD = 107 }.読込());
            Assert.True(new m_銘柄 { 取引日時 = DateTime.Now.AddDays(1) }.一括削除());
            Assert.False(new m_銘柄 { 銘柄CD = 107 }.読込());
        }

        [Fact]
        public void 区分更新()
        {
            // Writes the row first so that 区分更新 has a row to change; both of its fields are then
            // checked.
            Assert.True(new m_銘柄 { 銘柄CD = 108, 色番号 = 1 }.登録_色番号());
            Assert.True(new m_銘柄 { 銘柄CD = 108, 取込区分 = 1, 分析対象区分 = 2 }.区分更新());
            Assert.Equal(1, Col("取込区分", 108));
            Assert.Equal(2, Col("分析対象区分", 108));
        }
    }

    public class m_管理日付Tests
    {
        /// <summary>
        /// Writes one date with its 営業区分 and returns 登録's result. Calls are chained with
        /// &amp;&amp;, so any failed write fails the Assert.True.
        /// </summary>
        static bool Day(int y, int m, int d, int 営業区分) => new m_管理日付 { 管理日付 = new DateTime(y, m, d), 営業区分 = 営業区分 }.登録();
        static object Col(string column, DateTime day) => Db.Scalar("SELECT " + column + " FROM m_管理日付 WHERE 管理日付 = @p0", day);

        [Fact]
        public void 登録_then_読込_reads_営業区分_and_tells_a_missing_date()
        {
            Assert.True(Day(2030, 1, 7, 1));
            // The row was written at midnight and is read back at 10:30 on the same day, so 読込
            // matches on the date alone.
            var m = new m_管理日付 { 管理日付 = new DateTime(2030, 1, 7, 10, 30, 0) };
            Assert.True(m.読込());
            Assert.Equal(1, m.営業区分);
            Assert.False(new m_管理日付 { 管理日付 = new DateTime(2031, 1, 1) }.読込());
            // An unset date lies before SQL Server's datetime range: the client refuses it, writing or reading,
            // and the refused call closes its connection, so no connection is left open.
            int open = Db.Int("SELECT COUNT(*) FROM pg_stat_activity WHERE datname = current_database()");
            // new m_管理日付() leaves 管理日付 at year 1, before 1753-01-01, so the stub's parameter check
            // throws SqlTypeException. The count taken before is compared afterwards.
            Assert.Throws<SqlTypeException>(() => new m_管理日付().登録());
            Assert.Throws<SqlTypeException>(() => new m_管理日付().読込());
            Assert.Equal(open, Db.Int("SELECT COUNT(*) FROM pg_stat_activity WHERE datname = current_database()"));
            Assert.Equal(0, Db.Int("SELECT COUNT(*) FROM m_管理日付 WHERE 管理日付 < '1753-01-01'"));
        }

        [Fact]
        public void 前後日付セット_sets_the_neighbouring_business_days()
        {
            // Feb 1 and Feb 4 are business days (1); Feb 2 and 3 are not (0).
            Assert.True(Day(2030, 2, 1, 1) && Day(2030, 2, 2, 0) && Day(2030, 2, 3, 0) && Day(2030, 2, 4, 1));
            Assert.True(new m_管理日付().前後日付セット());
            // From Feb 4, the previous business day skips Feb 3 and Feb 2 and lands on Feb 1. From
            // Feb 2, itself a holiday, the next business day is Feb 4.
            Assert.Equal(new DateOnly(2030, 2, 1), Col("前営業日", new DateTime(2030, 2, 4)));
            Assert.Equal(new DateOnly(2030, 2, 4), Col("翌営業日", new DateTime(2030, 2, 2)));
        }

        [Fact]
        public void 登録_色番号_sets_管理日汎用_inside_its_range_only()
        {
            Assert.True(Day(2030, 3, 1, 1) && Day(2030, 3, 2, 1) && Day(2030, 3, 3, 1));
            // The range Mar 1 to Mar 2 includes its end: Mar 2 gets 7, while Mar 3, just outside,
            // keeps 0.
            Assert.True(new m_管理日付 { 取引日S = new DateTime(2030, 3, 1), 取引日E = new DateTime(2030, 3, 2), 管理日汎用 = 7 }.登録_色番号());
            Assert.Equal(7, Col("管理日汎用", new DateTime(2030, 3, 2)));
            Assert.Equal(0, Col("管理日汎用", new DateTime(2030, 3, 3)));
        }

        [Fact]
        public void 登録_管理日検索無()
        {
            // This method keys its row by 取引日, not by 管理日付.
            Assert.True(new m_管理日付 { 取引日 = new DateTime(2030, 4, 1), 管理日検索無 = 1 }.登録_管理日検索無());
            Assert.Equal(1, Col("管理日検索無", new DateTime(2030, 4, 1)));
        }

        [Fact]
        public void 読込_営業最終日_goes_back_over_business_days()
        {
            // May 2 and 3 are business days; May 4 and 5 are not.
            Assert.True(Day(2030, 5, 2, 1) && Day(2030, 5, 3, 1) && Day(2030, 5, 4, 0) && Day(2030, 5, 5, 0));
            var m = new m_管理日付 { 取引日 = new DateTime(2030, 5, 5), 戻日数 = 0 };
            // With 戻日数 0, the result is the last business day on or before May 5, which is May 3.
            // With 戻日数 1 it goes one business day further back, to May 2.
            Assert.True(m.読込_営業最終日());
            Assert.Equal(new DateTime(2030, 5, 3), m.管理日付);
            m.戻日数 = 1;
            Assert.True(m.読込_営業最終日());
            Assert.Equal(new DateTime(2030, 5, 2), m.管理日付);
            // No dates around 2000 were written, so the call returns false and copies 取引日 into
            // 管理日付.
            m = new m_管理日付 { 取引日 = new DateTime(2000, 1, 1) };
            Assert.False(m.読込_営業最終日());
            Assert.Equal(m.取引日, m.管理日付);
        }
    }
}
