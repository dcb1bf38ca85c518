using System;
using System.IO;
using DataAccessLayer;

// The data-access library as a caller uses it: check the server and the database, attach it,
// then write one business day and read it back.
class Program
{
    static void Main()
    {
        Console.WriteLine("SqlServer_起動完了確認: \"" + DB_Connection.SqlServer_起動完了確認() + "\"");
        Console.WriteLine("SqlServer_masterDB存在Chk(0): \"" + DB_Connection.SqlServer_masterDB存在Chk(0) + "\"");
        Console.WriteLine("OpenSqlConnection: \"" + DB_Connection.OpenSqlConnection(Directory.GetCurrentDirectory()) + "\"");

        var day = new m_管理日付 { 管理日付 = DateTime.Today, 営業区分 = 1 };
        Console.WriteLine("m_管理日付.登録 " + day.管理日付.ToString("yyyy-MM-dd") + " 営業区分 1: " + day.登録());
        var read = new m_管理日付 { 管理日付 = DateTime.Today };
        Console.WriteLine("m_管理日付.読込: " + read.読込() + ", 営業区分 " + read.営業区分);
    }
}
