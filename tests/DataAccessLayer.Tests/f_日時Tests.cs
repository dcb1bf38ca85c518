/*
 * Tests each database method of f_日時 by writing ticks for a stock code and reading them back,
 * either through the class's own read methods or as raw SQL through Db.Int. Each test uses its own
 * 銘柄CD, from 201 to 209, so that counts and single-row reads see only that test's ticks. Tick and
 * Count are shared helpers, and every tick starts from the fixed base time D.
 */
using System;
using Xunit;

namespace DataAccessLayer.Tests
{
    // f_日時: a stock's ticks.
    public class f_日時Tests
    {
        static readonly DateTime D = new DateTime(2024, 4, 1, 9, 0, 0);

        /// <summary>
        /// Writes one tick whose low and high both equal its price, and fails the test at once if
        /// the write reports failure.
        /// </summary>
        static void Tick(int cd, DateTime at, int price) =>
            Assert.True(new f_日時 { 銘柄CD = cd, 取引日時 = at, 取引値 = price, 安値 = price, 高値 = price }.登録_株新());

        static int Count(string table, int cd) => Db.Int("SELECT COUNT(*) FROM " + table + " WHERE 銘柄CD = @p0", cd);

        [Fact]
        public void 登録_株新_then_読込_連番_通常_reads_the_tick_and_tells_a_missing_one()
        {
            Tick(201, D.AddMinutes(5), 500);
            // 取引日時 here is only D, yet the read below yields D plus 5 minutes, so the read
            // overwrites the fields with the stored row that 通常連番 1 selects.
            var t = new f_日時 { 銘柄CD = 201, 取引日時 = D, 通常連番 = 1 };
            Assert.True(t.読込_連番_通常());
            Assert.Equal(500, t.取引値);
            Assert.Equal(D.AddMinutes(5), t.取引日時);
            // Sequence 9 has no row, so the read returns false.
            Assert.False(new f_日時 { 銘柄CD = 201, 取引日時 = D, 通常連番 = 9 }.読込_連番_通常());
        }

        [Fact]
        public void 読込_書番号_reads_the_price_of_that_tick()
        {
            Tick(202, D, 100); Tick(202, D.AddMinutes(1), 120); Tick(202, D.AddMinutes(2), 90);
            // 書番号 2 picks the second tick, 120, out of 100, 120 and 90.
            var t = new f_日時 { 銘柄CD = 202, 取引日時 = D, 書番号 = 2 };
            Assert.True(t.読込_書番号());
            Assert.Equal(120, t.取引値);
        }

        [Fact]
        public void 読込_逆高値安値_reads_the_high_and_low_from_that_tick_on_into_高値_逆_and_安値_逆()
        {
            Tick(203, D, 130); Tick(203, D.AddMinutes(1), 120); Tick(203, D.AddMinutes(2), 90); Tick(203, D.AddMinutes(3), 125);
            var t = new f_日時 { 銘柄CD = 203, 取引日時 = D, 書番号 = 2, 高値 = 1, 安値 = 1 };
            Assert.True(t.読込_逆高値安値());
            // From tick 2 on, the prices are 120, 90 and 125, which gives a high of 125 and a low
            // of 90; 高値 and 安値 stay 1.
            Assert.Equal((120, 125, 90, 1, 1), (t.取引値, t.高値_逆, t.安値_逆, t.高値, t.安値));
        }

        [Fact]
        public void 登録全_writes_one_tick_a_line()
        {
            // Each CRLF-ended line is one comma-separated tick.
            Assert.True(new f_日時 { 全情報 = "204,2024-04-01 09:00:00,300,290,310,1000,299,301,295,296\r\n204,2024-04-01 09:01:00,305,290,310,1100,304,306,295,296\r\n" }.登録全());
            var t = new f_日時 { 銘柄CD = 204, 取引日時 = D, 通常連番 = 2 };
            Assert.True(t.読込_連番_通常());
            Assert.Equal(305, t.取引値);
        }

        [Fact]
        public void 日時_コピー_copies_the_ticks_to_the_history()
        {
            Tick(205, D, 100);
            Assert.True(new f_日時().日時_コピー());
            Assert.Equal(100, Db.Int("SELECT 取引値 FROM f_日時_履歴 WHERE 銘柄CD = 205"));
        }

        [Fact]
        public void 登録_安値高値_分()
        {
            Tick(206, D, 100);
            Assert.True(new f_日時 { 銘柄CD = 206, 取引日時 = D, 安値_分 = 95, 高値_分 = 105 }.登録_安値高値_分());
            Assert.Equal(95, Db.Int("SELECT 安値_分 FROM f_日時 WHERE 銘柄CD = 206"));
            Assert.Equal(105, Db.Int("SELECT 高値_分 FROM f_日時 WHERE 銘柄CD = 206"));
        }

        [Fact]
        public void 登録_株新_複製_writes_the_tick_with_its_counts()
        {
            Assert.True(new f_日時 { 銘柄CD = 207, 取引日時 = D, 取引値 = 400, 売件数 = 3, 出来高_最初 = 50 }.登録_株新_複製());
            Assert.Equal(400, Db.Int("SELECT 取引値 FROM f_日時 WHERE 銘柄CD = 207"));
            Assert.Equal(3, Db.Int("SELECT 売件数 FROM f_日時 WHERE 銘柄CD = 207"));
            Assert.Equal(50, Db.Int("SELECT 出来高_最初 FROM f_日時 WHERE 銘柄CD = 207"));
        }

        [Fact]
        public void 削除_指定日全て_keeps_the_other_days()
        {
            // The tick 5 hours later falls on the same day and is deleted, so only the next day's
            // tick, 102, remains.
            Tick(208, D, 100); Tick(208, D.AddHours(5), 101); Tick(208, D.AddDays(1), 102);
            Assert.True(new f_日時 { 銘柄CD = 208, 取引日時 = D }.削除_指定日全て());
            Assert.Equal(102, Db.Int("SELECT 取引値 FROM f_日時 WHERE 銘柄CD = 208"));
            Assert.Equal(1, Count("f_日時", 208));
        }

        [Fact]
        public void 登録3_writes_three_ticks()
        {
            Assert.True(new f_日時
            {
                銘柄CD = 209, 取引日時 = D, 取引値 = 1, 銘柄CD2 = 209, 取引日時2 = D.AddMinutes(1), 取引値2 = 2,
                銘柄CD3 = 209, 取引日時3 = D.AddMinutes(2), 取引値3 = 3
            }.登録3());
            Assert.Equal(3, Count("f_日時", 209));
            // The third tick written gets 通常連番 3.
            Assert.Equal(3, Db.Int("SELECT 取引値 FROM f_日時 WHERE 銘柄CD = 209 AND 通常連番 = 3"));
        }
    }
}
