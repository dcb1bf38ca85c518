-- 001_DataAccessLayer's database (PostgreSQL, behind stubs/SqlClient): the tables its procedures read and write.
-- Names are left unquoted, as the procedures' and the library's are, so PostgreSQL folds them alike.
-- Number columns are NOT NULL DEFAULT 0: the library's readers can't take NULL there.
-- Daily tables (取引日) keep the date part of the DateTime that their procedures are given.

CREATE TABLE IF NOT EXISTS m_銘柄 (
  銘柄CD int PRIMARY KEY, 業種CD int NOT NULL DEFAULT 0, 銘柄名 varchar(100), 選択区分 int NOT NULL DEFAULT 0,
  検索無 smallint NOT NULL DEFAULT 0, 色番号 int NOT NULL DEFAULT 0, 日平区分 smallint NOT NULL DEFAULT 0,
  関心度 int NOT NULL DEFAULT 0, 貸借区分 smallint NOT NULL DEFAULT 0, RSS市場名 varchar(20),
  RSS可能区分 smallint NOT NULL DEFAULT 0, 取込区分 smallint NOT NULL DEFAULT 0, 分析対象区分 int NOT NULL DEFAULT 0,
  取引日時 timestamp NOT NULL DEFAULT localtimestamp);  -- when the row was last written

CREATE TABLE IF NOT EXISTS m_管理日付 (
  管理日付 date PRIMARY KEY, 営業区分 int NOT NULL DEFAULT 0, 前営業日 date, 翌営業日 date,
  管理日汎用 int NOT NULL DEFAULT 0, 管理日検索無 int NOT NULL DEFAULT 0);

CREATE TABLE IF NOT EXISTS f_日時 (
  銘柄CD int, 取引日時 timestamp, 通常連番 int NOT NULL DEFAULT 0,
  取引値 int NOT NULL DEFAULT 0, 安値 int NOT NULL DEFAULT 0, 高値 int NOT NULL DEFAULT 0,
  安値_分 int NOT NULL DEFAULT 0, 高値_分 int NOT NULL DEFAULT 0, 出来高 int NOT NULL DEFAULT 0,
  出来高_最初 int NOT NULL DEFAULT 0, 売気配 int NOT NULL DEFAULT 0, 買気配 int NOT NULL DEFAULT 0,
  前日終値 int NOT NULL DEFAULT 0, 始値 int NOT NULL DEFAULT 0, 売件数 int NOT NULL DEFAULT 0,
  買件数 int NOT NULL DEFAULT 0, 売出来高 int NOT NULL DEFAULT 0, 買出来高 int NOT NULL DEFAULT 0,
  PRIMARY KEY (銘柄CD, 取引日時));
CREATE TABLE IF NOT EXISTS f_日時_履歴 (LIKE f_日時 INCLUDING ALL);

CREATE TABLE IF NOT EXISTS f_分析銘柄 (
  銘柄CD int, 取引日 date, 取引値 int NOT NULL DEFAULT 0, 安値 int NOT NULL DEFAULT 0, 高値 int NOT NULL DEFAULT 0,
  出来高 bigint NOT NULL DEFAULT 0, 前日終値 int NOT NULL DEFAULT 0, 始値 int NOT NULL DEFAULT 0,
  得点 int NOT NULL DEFAULT 0, 買情報 varchar(50), 出来高_最後 int NOT NULL DEFAULT 0,
  出来高_最後_売買 smallint NOT NULL DEFAULT 0, 開始通常連番 int NOT NULL DEFAULT 0,
  開始通常連番_板 int NOT NULL DEFAULT 0, 終了通常連番_板 int NOT NULL DEFAULT 0,
  高速分チャート用 text, 最後_板時_板情報 text, 終了取引日時 timestamp, PRIMARY KEY (銘柄CD, 取引日));

CREATE TABLE IF NOT EXISTS f_分析分集 (
  銘柄CD int, 取引日 date, 安値通常連番 int NOT NULL, 高値通常連番 int NOT NULL, 安値 int NOT NULL,
  高値 int NOT NULL, 午前終値 int NOT NULL, PRIMARY KEY (銘柄CD, 取引日));

CREATE TABLE IF NOT EXISTS f_分析歩み (
  銘柄CD int, 取引日 date, 出来高_始値前 int, 出来高_昼 int, 出来高_最後 int, 出来高_取引中 int,
  出来高_取引中_前場 int, 出来高_取引中_後場 int, 出来高_総計 int, 売件数_前場 int, 買件数_前場 int,
  売件数_後場 int, 買件数_後場 int, 売件数 int, 買件数 int, 売出来高_前場 int, 買出来高_前場 int,
  売出来高_後場 int, 買出来高_後場 int, 売出来高 int, 買出来高 int, 取引段数 int, 取引段数_高安 int,
  飛び段回数 int, 変り値回数 int, 最大出来高値 int, 最大出来高 int, 最大出来高_売買 varchar(2),
  最大売買件数値 int, 最大売買件数 int, 取引有分数 int, 最大飛び段 int, 売単元株回数 int, 買単元株回数 int,
  PRIMARY KEY (銘柄CD, 取引日));

CREATE TABLE IF NOT EXISTS f_選択銘柄 (
  銘柄CD int PRIMARY KEY, 選択区分 int NOT NULL DEFAULT 0, 色区分 int NOT NULL DEFAULT 0);

CREATE TABLE IF NOT EXISTS f_業種平均 (
  業種CD int, 取引日時 timestamp, 全件数 int NOT NULL, 上昇件数 int NOT NULL, 下降件数 int NOT NULL,
  平均率 numeric(9,4) NOT NULL, PRIMARY KEY (業種CD, 取引日時));

CREATE TABLE IF NOT EXISTS f_買情報 (
  銘柄CD int, 取引日 date, 買備考 varchar(500), 売備考 varchar(500), PRIMARY KEY (銘柄CD, 取引日));

CREATE TABLE IF NOT EXISTS f_為替 (取引日時 timestamp PRIMARY KEY, 為替値 numeric(12,4) NOT NULL);

CREATE TABLE IF NOT EXISTS f_買売ST (
  ST検索番号 varchar(30) PRIMARY KEY, ST処理有 int NOT NULL DEFAULT 0, ST買売区分 int NOT NULL DEFAULT 0,
  ST分足必要 int NOT NULL DEFAULT 0, ST買売値区分 int NOT NULL DEFAULT 0, ST売買選択区分 int NOT NULL DEFAULT 0,
  ST正式名 varchar(50), ST短縮名 varchar(20), ST得点 int NOT NULL DEFAULT 0, ST説明 varchar(200),
  ST参考URL varchar(100), ST記号 int NOT NULL DEFAULT 0, ST方向 int NOT NULL DEFAULT 0,
  ST加算点有効 int NOT NULL DEFAULT 0, ST加算点 int NOT NULL DEFAULT 0, ST表示有 int NOT NULL DEFAULT 0,
  ST勝率 int NOT NULL DEFAULT 0, ST前方向 int NOT NULL DEFAULT 0, ST並順 int NOT NULL DEFAULT 0);

CREATE TABLE IF NOT EXISTS f_買売SG (
  SG作成番号 varchar(20) PRIMARY KEY, ST検索番号 varchar(30) NOT NULL, SG検索番号 varchar(10),
  SG買処理有 int NOT NULL, SG買マーク有 int NOT NULL, SG判定値 varchar(300), SGメモ varchar(50),
  SG並順 int NOT NULL, SG判定以外 int NOT NULL, SG加算点 int NOT NULL);

CREATE TABLE IF NOT EXISTS f_買売情報 (
  銘柄CD int, 取引日 date, ST検索番号 varchar(30), 最初通常連番 int, 作成日 timestamp,
  PRIMARY KEY (銘柄CD, 取引日, ST検索番号, 最初通常連番));
