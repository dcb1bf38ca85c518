-- 001_DataAccessLayer's stored procedures (PostgreSQL): one function per procedure, named as the C# code
-- calls it, its parameters named as the code's without "@". A writer's int result is the procedure's return
-- value (0 = done); a reader returns the rows and columns that the code reads. Writers named 登録 insert
-- their row or update it when it is there. Values are used by position ($n): the names match columns.
-- Not kept (the code gives them no meaning that a table holds): f_日時's @処理区分, @F選択区分, @分析銘柄CD, @率選択
-- and f_選択銘柄's @処理区分.

-- m_銘柄: the stock master. Each write stamps 取引日時 with the time it was made.
CREATE OR REPLACE FUNCTION usp_T0_m_銘柄_読込(銘柄CD int)
RETURNS TABLE (業種CD int, 銘柄名 varchar, 選択区分 int, 検索無 smallint) LANGUAGE sql AS $$
  SELECT 業種CD, 銘柄名, 選択区分, 検索無 FROM m_銘柄 WHERE 銘柄CD = $1 $$;

CREATE OR REPLACE FUNCTION usp_S0_m_銘柄_登録_色番号(銘柄CD int, 色番号 int) RETURNS int LANGUAGE sql AS $$
  INSERT INTO m_銘柄 (銘柄CD, 色番号) VALUES ($1, $2)
  ON CONFLICT (銘柄CD) DO UPDATE SET 色番号 = $2, 取引日時 = localtimestamp;
  SELECT 0 $$;

CREATE OR REPLACE FUNCTION usp_S0_m_銘柄_登録_検索無(銘柄CD int, 検索無 smallint) RETURNS int LANGUAGE sql AS $$
  INSERT INTO m_銘柄 (銘柄CD, 検索無) VALUES ($1, $2)
  ON CONFLICT (銘柄CD) DO UPDATE SET 検索無 = $2, 取引日時 = localtimestamp;
  SELECT 0 $$;

CREATE OR REPLACE FUNCTION usp_S0_m_銘柄_登録_日平区分(銘柄CD int, 日平区分 smallint) RETURNS int LANGUAGE sql AS $$
  INSERT INTO m_銘柄 (銘柄CD, 日平区分) VALUES ($1, $2)
  ON CONFLICT (銘柄CD) DO UPDATE SET 日平区分 = $2, 取引日時 = localtimestamp;
  SELECT 0 $$;

CREATE OR REPLACE FUNCTION usp_S0_m_銘柄_登録_関心度(銘柄CD int, 関心度 int) RETURNS int LANGUAGE sql AS $$
  INSERT INTO m_銘柄 (銘柄CD, 関心度) VALUES ($1, $2)
  ON CONFLICT (銘柄CD) DO UPDATE SET 関心度 = $2, 取引日時 = localtimestamp;
  SELECT 0 $$;

CREATE OR REPLACE FUNCTION usp_S0_m_銘柄_登録_貸借区分(銘柄CD int, 貸借区分 smallint, RSS市場名 varchar)
RETURNS int LANGUAGE sql AS $$
  INSERT INTO m_銘柄 (銘柄CD, 貸借区分, RSS市場名) VALUES ($1, $2, $3)
  ON CONFLICT (銘柄CD) DO UPDATE SET 貸借区分 = $2, RSS市場名 = $3, 取引日時 = localtimestamp;
  SELECT 0 $$;

CREATE OR REPLACE FUNCTION usp_S0_m_銘柄_登録_RSS可能区分(銘柄CD int, RSS可能区分 smallint) RETURNS int LANGUAGE sql AS $$
  INSERT INTO m_銘柄 (銘柄CD, RSS可能区分) VALUES ($1, $2)
  ON CONFLICT (銘柄CD) DO UPDATE SET RSS可能区分 = $2, 取引日時 = localtimestamp;
  SELECT 0 $$;

-- Guess (the code gives only a date): removes every stock not written since @取引日時.
CREATE OR REPLACE FUNCTION usp_T0_m_銘柄_一括削除(取引日時 timestamp) RETURNS int LANGUAGE sql AS $$
  DELETE FROM m_銘柄 WHERE 取引日時 < $1;
  SELECT 0 $$;

CREATE OR REPLACE FUNCTION usp_m_銘柄_区分更新(銘柄CD int, 取込区分 smallint, 分析対象区分 int) RETURNS int LANGUAGE sql AS $$
  UPDATE m_銘柄 SET 取込区分 = $2, 分析対象区分 = $3, 取引日時 = localtimestamp WHERE 銘柄CD = $1;
  SELECT 0 $$;

-- m_管理日付: the calendar. Guess: 営業区分 1 marks a business day.
CREATE OR REPLACE FUNCTION usp_S0_m_管理日付_読込(管理日付 timestamp) RETURNS TABLE (営業区分 int) LANGUAGE sql AS $$
  SELECT 営業区分 FROM m_管理日付 WHERE 管理日付 = $1::date $$;

CREATE OR REPLACE FUNCTION usp_S0_m_管理日付_登録(管理日付 timestamp, 営業区分 int) RETURNS int LANGUAGE sql AS $$
  INSERT INTO m_管理日付 (管理日付, 営業区分) VALUES ($1::date, $2)
  ON CONFLICT (管理日付) DO UPDATE SET 営業区分 = $2;
  SELECT 0 $$;

-- Guess: @処理区分 1 (the one value the caller sends) sets every date's previous and next business day.
CREATE OR REPLACE FUNCTION usp_S0_m_管理日付_前後日付セット(処理区分 int) RETURNS int LANGUAGE sql AS $$
  UPDATE m_管理日付 d SET
    前営業日 = (SELECT max(管理日付) FROM m_管理日付 b WHERE b.営業区分 = 1 AND b.管理日付 < d.管理日付),
    翌営業日 = (SELECT min(管理日付) FROM m_管理日付 b WHERE b.営業区分 = 1 AND b.管理日付 > d.管理日付)
  WHERE $1 = 1;
  SELECT 0 $$;

CREATE OR REPLACE FUNCTION usp_S0_m_管理日付_登録_管理日汎用(取引日S timestamp, 取引日E timestamp, 管理日汎用 int)
RETURNS int LANGUAGE sql AS $$
  UPDATE m_管理日付 SET 管理日汎用 = $3 WHERE 管理日付 BETWEEN $1::date AND $2::date;
  SELECT 0 $$;

CREATE OR REPLACE FUNCTION usp_S0_m_管理日付_登録_管理日検索無(取引日 timestamp, 管理日検索無 int) RETURNS int LANGUAGE sql AS $$
  INSERT INTO m_管理日付 (管理日付, 管理日検索無) VALUES ($1::date, $2)
  ON CONFLICT (管理日付) DO UPDATE SET 管理日検索無 = $2;
  SELECT 0 $$;

-- @p管理日付 = the last business day on or before @p取引日, @p戻日数 business days further back (0: that day);
-- returns 1 when there is none.
CREATE OR REPLACE FUNCTION usp_S0_m_管理日付_読込_営業最終日(p取引日 timestamp, p戻日数 int, OUT ret int, OUT p管理日付 timestamp)
LANGUAGE sql AS $$
  SELECT CASE WHEN d IS NULL THEN 1 ELSE 0 END, d FROM (SELECT (SELECT 管理日付 FROM m_管理日付
    WHERE 営業区分 = 1 AND 管理日付 <= $1::date ORDER BY 管理日付 DESC OFFSET $2 LIMIT 1)::timestamp d) x $$;

-- f_日時: the ticks of a stock. 通常連番 numbers a stock's ticks of one day in the order they came in.
-- Guess: 書番号 is that 通常連番.
CREATE OR REPLACE FUNCTION f_日時_書込(銘柄CD int, 取引日時 timestamp, 取引値 int, 安値 int, 高値 int, 出来高 int,
  売気配 int, 買気配 int, 前日終値 int, 始値 int) RETURNS void LANGUAGE sql AS $$
  INSERT INTO f_日時 (銘柄CD, 取引日時, 通常連番, 取引値, 安値, 高値, 出来高, 売気配, 買気配, 前日終値, 始値)
  VALUES ($1, $2, (SELECT count(*) + 1 FROM f_日時 WHERE 銘柄CD = $1 AND 取引日時::date = $2::date),
    $3, $4, $5, $6, $7, $8, $9, $10)
  ON CONFLICT (銘柄CD, 取引日時) DO UPDATE SET 取引値 = $3, 安値 = $4, 高値 = $5, 出来高 = $6,
    売気配 = $7, 買気配 = $8, 前日終値 = $9, 始値 = $10 $$;

CREATE OR REPLACE FUNCTION usp_S0_f_日時_読込_書番号(p銘柄CD int, p取引日時 timestamp, p書番号 int)
RETURNS TABLE (取引値_書番号指定 int) LANGUAGE sql AS $$
  SELECT 取引値 FROM f_日時 WHERE 銘柄CD = $1 AND 取引日時::date = $2::date AND 通常連番 = $3 $$;

-- Guess: the reverse high and low are those of the day's ticks from 書番号 on.
CREATE OR REPLACE FUNCTION usp_S0_f_日時_読込_逆高値安値(p銘柄CD int, p取引日時 timestamp, p書番号 int)
RETURNS TABLE (取引値_書番号指定 int, 高値_逆_書番号指定 int, 安値_逆_書番号指定 int) LANGUAGE sql AS $$
  SELECT max(取引値) FILTER (WHERE 通常連番 = $3), max(取引値), min(取引値)
  FROM f_日時 WHERE 銘柄CD = $1 AND 取引日時::date = $2::date AND 通常連番 >= $3
  HAVING bool_or(通常連番 = $3) $$;

-- Guess: @全情報 holds one tick a line, "銘柄CD,取引日時,取引値,安値,高値,出来高,売気配,買気配,前日終値,始値".
CREATE OR REPLACE FUNCTION usp_f_日時_登録全(全情報 varchar) RETURNS int LANGUAGE sql AS $$
  SELECT f_日時_書込(v[1]::int, v[2]::timestamp, v[3]::int, v[4]::int, v[5]::int, v[6]::int, v[7]::int,
    v[8]::int, v[9]::int, v[10]::int)
  FROM (SELECT string_to_array(l, ',') v FROM regexp_split_to_table($1, '\r?\n') l WHERE trim(l) <> '') t;
  SELECT 0 $$;

-- Guess: copies every tick into f_日時_履歴, replacing the copies made before.
CREATE OR REPLACE FUNCTION usp_f_日時_コピー() RETURNS int LANGUAGE sql AS $$
  DELETE FROM f_日時_履歴 h USING f_日時 d WHERE h.銘柄CD = d.銘柄CD AND h.取引日時 = d.取引日時;
  INSERT INTO f_日時_履歴 SELECT * FROM f_日時;
  SELECT 0 $$;

CREATE OR REPLACE FUNCTION usp_S0_f_日時_登録_新(銘柄CD int, 取引日時 timestamp, 取引値 int, 安値 int, 高値 int,
  出来高 int, 売気配 int, 買気配 int, 前日終値 int, 始値 int, 処理区分 int, F選択区分 int, 分析銘柄CD int, 率選択 int,
  OUT ret int, OUT RTN int, OUT エラー内容 varchar) LANGUAGE sql AS $$
  SELECT f_日時_書込($1, $2, $3, $4, $5, $6, $7, $8, $9, $10);
  SELECT 0, 0, ''::varchar $$;

CREATE OR REPLACE FUNCTION usp_S0_f_日時_登録_安値高値_分(銘柄CD int, 取引日時 timestamp, 安値_分 int, 高値_分 int,
  OUT ret int, OUT RTN int, OUT エラー内容 varchar) LANGUAGE sql AS $$
  INSERT INTO f_日時 (銘柄CD, 取引日時, 通常連番, 安値_分, 高値_分)
  VALUES ($1, $2, (SELECT count(*) + 1 FROM f_日時 WHERE 銘柄CD = $1 AND 取引日時::date = $2::date), $3, $4)
  ON CONFLICT (銘柄CD, 取引日時) DO UPDATE SET 安値_分 = $3, 高値_分 = $4;
  SELECT 0, 0, ''::varchar $$;

CREATE OR REPLACE FUNCTION usp_S0_f_日時_登録_新_複製(銘柄CD int, 取引日時 timestamp, 取引値 int, 安値 int, 高値 int,
  出来高 int, 売気配 int, 買気配 int, 前日終値 int, 始値 int, 処理区分 int, F選択区分 int, 分析銘柄CD int, 率選択 int,
  売件数 int, 買件数 int, 売出来高 int, 買出来高 int, 出来高_最初 int,
  OUT ret int, OUT RTN int, OUT エラー内容 varchar) LANGUAGE sql AS $$
  SELECT f_日時_書込($1, $2, $3, $4, $5, $6, $7, $8, $9, $10);
  UPDATE f_日時 SET 売件数 = $15, 買件数 = $16, 売出来高 = $17, 買出来高 = $18, 出来高_最初 = $19
  WHERE 銘柄CD = $1 AND 取引日時 = $2;
  SELECT 0, 0, ''::varchar $$;

CREATE OR REPLACE FUNCTION usp_S0_f_日時_削除_指定日全て(銘柄CD int, 取引日時 timestamp) RETURNS int LANGUAGE sql AS $$
  DELETE FROM f_日時 WHERE 銘柄CD = $1 AND 取引日時::date = $2::date;
  SELECT 0 $$;

CREATE OR REPLACE FUNCTION usp_T0_f_日時_登録_新_3(
  銘柄CD int, 取引日時 timestamp, 取引値 int, 安値 int, 高値 int, 出来高 int, 売気配 int, 買気配 int, 前日終値 int, 始値 int,
  銘柄CD2 int, 取引日時2 timestamp, 取引値2 int, 安値2 int, 高値2 int, 出来高2 int, 売気配2 int, 買気配2 int, 前日終値2 int, 始値2 int,
  銘柄CD3 int, 取引日時3 timestamp, 取引値3 int, 安値3 int, 高値3 int, 出来高3 int, 売気配3 int, 買気配3 int, 前日終値3 int, 始値3 int,
  処理区分 int, F選択区分 int) RETURNS int LANGUAGE sql AS $$
  SELECT f_日時_書込($1, $2, $3, $4, $5, $6, $7, $8, $9, $10);
  SELECT f_日時_書込($11, $12, $13, $14, $15, $16, $17, $18, $19, $20);
  SELECT f_日時_書込($21, $22, $23, $24, $25, $26, $27, $28, $29, $30);
  SELECT 0 $$;

CREATE OR REPLACE FUNCTION usp_f_日時_読込_通常連番(銘柄CD int, 取引日時 timestamp, 通常連番 int)
RETURNS TABLE (取引日時 timestamp, 取引値 int, 通常連番 int) LANGUAGE sql AS $$
  SELECT d.取引日時, d.取引値, d.通常連番 FROM f_日時 d
  WHERE d.銘柄CD = $1 AND d.取引日時::date = $2::date AND d.通常連番 = $3 $$;

-- f_分析銘柄: a stock's analysis row of one day.
-- No row when the stock has none (the caller then sets 件数 to 0).
CREATE OR REPLACE FUNCTION usp_S0_f_分析銘柄_件数(p銘柄CD int) RETURNS TABLE (件数 int) LANGUAGE sql AS $$
  SELECT count(*)::int FROM f_分析銘柄 WHERE 銘柄CD = $1 GROUP BY 銘柄CD $$;

CREATE OR REPLACE FUNCTION usp_S0_f_分析銘柄_読込(p銘柄CD int, p取引日 timestamp)
RETURNS TABLE (始値 int, 前日終値 int, 取引値 int, 高値 int, 安値 int, 色番号 int, 開始通常連番 int,
  開始通常連番_板 int, 終了通常連番_板 int, 高速分チャート用 text, 最後_板時_板情報 text, 終了取引日時 timestamp,
  銘柄名 varchar) LANGUAGE sql AS $$
  SELECT a.始値, a.前日終値, a.取引値, a.高値, a.安値, coalesce(m.色番号, 0), a.開始通常連番, a.開始通常連番_板,
    a.終了通常連番_板, a.高速分チャート用, a.最後_板時_板情報, a.終了取引日時, m.銘柄名
  FROM f_分析銘柄 a LEFT JOIN m_銘柄 m ON m.銘柄CD = a.銘柄CD WHERE a.銘柄CD = $1 AND a.取引日 = $2::date $$;

-- 終了取引日時 keeps the time of the last prices written.
CREATE OR REPLACE FUNCTION usp_S0_f_分析銘柄_登録(銘柄CD int, 取引日時 timestamp, 取引値 int, 安値 int, 高値 int,
  出来高 numeric, 前日終値 int, 始値 int) RETURNS int LANGUAGE sql AS $$
  INSERT INTO f_分析銘柄 (銘柄CD, 取引日, 取引値, 安値, 高値, 出来高, 前日終値, 始値, 終了取引日時)
  VALUES ($1, $2::date, $3, $4, $5, $6, $7, $8, $2)
  ON CONFLICT (銘柄CD, 取引日) DO UPDATE SET 取引値 = $3, 安値 = $4, 高値 = $5, 出来高 = $6, 前日終値 = $7,
    始値 = $8, 終了取引日時 = $2;
  SELECT 0 $$;

CREATE OR REPLACE FUNCTION usp_S0_f_分析銘柄_登録_高安値(銘柄CD int, 取引日時 timestamp, 安値 int, 高値 int)
RETURNS int LANGUAGE sql AS $$
  INSERT INTO f_分析銘柄 (銘柄CD, 取引日, 安値, 高値) VALUES ($1, $2::date, $3, $4)
  ON CONFLICT (銘柄CD, 取引日) DO UPDATE SET 安値 = $3, 高値 = $4;
  SELECT 0 $$;

CREATE OR REPLACE FUNCTION usp_S0_f_分析銘柄_登録_出来高_最後(銘柄CD int, 取引日時 timestamp, 出来高_最後 int,
  出来高_最後_売買 smallint) RETURNS int LANGUAGE sql AS $$
  INSERT INTO f_分析銘柄 (銘柄CD, 取引日, 出来高_最後, 出来高_最後_売買) VALUES ($1, $2::date, $3, $4)
  ON CONFLICT (銘柄CD, 取引日) DO UPDATE SET 出来高_最後 = $3, 出来高_最後_売買 = $4;
  SELECT 0 $$;

-- Guess: the import writes the same values as 登録.
CREATE OR REPLACE FUNCTION usp_S0_f_分析銘柄_登録_取込時用(銘柄CD int, 取引日時 timestamp, 取引値 int, 安値 int, 高値 int,
  出来高 numeric, 前日終値 int, 始値 int) RETURNS int LANGUAGE sql AS $$
  SELECT usp_S0_f_分析銘柄_登録($1, $2, $3, $4, $5, $6, $7, $8) $$;

CREATE OR REPLACE FUNCTION usp_T0_f_分析銘柄_登録_前日終値(銘柄CD int, 取引日 timestamp, 前日終値 int, 始値 int)
RETURNS int LANGUAGE sql AS $$
  INSERT INTO f_分析銘柄 (銘柄CD, 取引日, 前日終値, 始値) VALUES ($1, $2::date, $3, $4)
  ON CONFLICT (銘柄CD, 取引日) DO UPDATE SET 前日終値 = $3, 始値 = $4;
  SELECT 0 $$;

CREATE OR REPLACE FUNCTION usp_T0_f_分析銘柄_空レコード登録(銘柄CD int, 取引日時 timestamp) RETURNS int LANGUAGE sql AS $$
  INSERT INTO f_分析銘柄 (銘柄CD, 取引日) VALUES ($1, $2::date) ON CONFLICT DO NOTHING;
  SELECT 0 $$;

CREATE OR REPLACE FUNCTION usp_f_分析銘柄_登録_得点(銘柄CD int, 取引日 timestamp, 得点 int) RETURNS int LANGUAGE sql AS $$
  INSERT INTO f_分析銘柄 (銘柄CD, 取引日, 得点) VALUES ($1, $2::date, $3)
  ON CONFLICT (銘柄CD, 取引日) DO UPDATE SET 得点 = $3;
  SELECT 0 $$;

CREATE OR REPLACE FUNCTION usp_S0_f_分析銘柄_買_登録(銘柄CD int, 取引日 timestamp, 買情報 varchar) RETURNS int LANGUAGE sql AS $$
  INSERT INTO f_分析銘柄 (銘柄CD, 取引日, 買情報) VALUES ($1, $2::date, $3)
  ON CONFLICT (銘柄CD, 取引日) DO UPDATE SET 買情報 = $3;
  SELECT 0 $$;

-- Guess: the days from S to E on which the stock traded (出来高 over 0).
CREATE OR REPLACE FUNCTION usp_S0_f_分析銘柄_売買可能日数(p銘柄CD int, p取引日S timestamp, p取引日E timestamp)
RETURNS int LANGUAGE sql AS $$
  SELECT count(*)::int FROM f_分析銘柄 WHERE 銘柄CD = $1 AND 取引日 BETWEEN $2::date AND $3::date AND 出来高 > 0 $$;

CREATE OR REPLACE FUNCTION usp_S0_f_分析分集_登録(銘柄CD int, 取引日 timestamp, 安値通常連番 int, 高値通常連番 int,
  安値 int, 高値 int, 午前終値 int) RETURNS int LANGUAGE sql AS $$
  DELETE FROM f_分析分集 WHERE 銘柄CD = $1 AND 取引日 = $2::date;
  INSERT INTO f_分析分集 VALUES ($1, $2::date, $3, $4, $5, $6, $7);
  SELECT 0 $$;

CREATE OR REPLACE FUNCTION usp_S0_f_分析歩み_登録(銘柄CD int, 取引日 timestamp, p出来高_始値前 int, p出来高_昼 int,
  p出来高_最後 int, p出来高_取引中 int, p出来高_取引中_前場 int, p出来高_取引中_後場 int, p出来高_総計 int,
  p売件数_前場 int, p買件数_前場 int, p売件数_後場 int, p買件数_後場 int, p売件数 int, p買件数 int,
  p売出来高_前場 int, p買出来高_前場 int, p売出来高_後場 int, p買出来高_後場 int, p売出来高 int, p買出来高 int,
  p取引段数 int, p取引段数_高安 int, p飛び段回数 int, p変り値回数 int, p最大出来高値 int, p最大出来高 int,
  p最大出来高_売買 varchar, p最大売買件数値 int, p最大売買件数 int, p取引有分数 int, p最大飛び段 int,
  p売単元株回数 int, p買単元株回数 int) RETURNS int LANGUAGE sql AS $$
  DELETE FROM f_分析歩み WHERE 銘柄CD = $1 AND 取引日 = $2::date;
  INSERT INTO f_分析歩み VALUES ($1, $2::date, $3, $4, $5, $6, $7, $8, $9, $10, $11, $12, $13, $14, $15, $16, $17,
    $18, $19, $20, $21, $22, $23, $24, $25, $26, $27, $28, $29, $30, $31, $32, $33, $34);
  SELECT 0 $$;

-- f_選択銘柄, f_業種平均, f_買情報, f_為替
CREATE OR REPLACE FUNCTION usp_S0_f_選択銘柄_読込(p銘柄CD int) RETURNS TABLE (選択区分 int) LANGUAGE sql AS $$
  SELECT 選択区分 FROM f_選択銘柄 WHERE 銘柄CD = $1 $$;

CREATE OR REPLACE FUNCTION usp_S0_f_選択銘柄_登録(銘柄CD int, 選択区分 int, 処理区分 int) RETURNS int LANGUAGE sql AS $$
  INSERT INTO f_選択銘柄 (銘柄CD, 選択区分) VALUES ($1, $2) ON CONFLICT (銘柄CD) DO UPDATE SET 選択区分 = $2;
  SELECT 0 $$;

CREATE OR REPLACE FUNCTION usp_S0_f_選択銘柄_登録_色(銘柄CD int, 色区分 int) RETURNS int LANGUAGE sql AS $$
  INSERT INTO f_選択銘柄 (銘柄CD, 色区分) VALUES ($1, $2) ON CONFLICT (銘柄CD) DO UPDATE SET 色区分 = $2;
  SELECT 0 $$;

CREATE OR REPLACE FUNCTION usp_S0_f_業種平均_登録(p業種CD int, p取引日時 timestamp, p全件数 int, p上昇件数 int,
  p下降件数 int, p平均率 numeric) RETURNS int LANGUAGE sql AS $$
  DELETE FROM f_業種平均 WHERE 業種CD = $1 AND 取引日時 = $2;
  INSERT INTO f_業種平均 VALUES ($1, $2, $3, $4, $5, $6);
  SELECT 0 $$;

CREATE OR REPLACE FUNCTION usp_S0_f_買情報_登録(p銘柄CD int, p取引日 timestamp, p買備考 varchar, p売備考 varchar)
RETURNS int LANGUAGE sql AS $$
  DELETE FROM f_買情報 WHERE 銘柄CD = $1 AND 取引日 = $2::date;
  INSERT INTO f_買情報 VALUES ($1, $2::date, $3, $4);
  SELECT 0 $$;

CREATE OR REPLACE FUNCTION usp_S0_f_買情報_クリア() RETURNS int LANGUAGE sql AS $$
  DELETE FROM f_買情報;
  SELECT 0 $$;

CREATE OR REPLACE FUNCTION usp_S0_f_為替_登録(取引日時 timestamp, 為替値 numeric) RETURNS int LANGUAGE sql AS $$
  INSERT INTO f_為替 VALUES ($1, $2) ON CONFLICT (取引日時) DO UPDATE SET 為替値 = $2;
  SELECT 0 $$;

-- f_買売ST (strategies), f_買売SG (their conditions), f_買売情報 (signals a strategy gave).
CREATE OR REPLACE FUNCTION usp_S0_f_買売情報_読込(p銘柄CD int, p取引日 timestamp, pST検索番号 varchar, p最初通常連番 int)
RETURNS SETOF f_買売情報 LANGUAGE sql AS $$
  SELECT * FROM f_買売情報 WHERE 銘柄CD = $1 AND 取引日 = $2::date AND ST検索番号 = $3 AND 最初通常連番 = $4 $$;

CREATE OR REPLACE FUNCTION usp_S0_f_買売情報_登録(p銘柄CD int, p取引日 timestamp, pST検索番号 varchar,
  p最初通常連番 int, p作成日 timestamp) RETURNS int LANGUAGE sql AS $$
  INSERT INTO f_買売情報 VALUES ($1, $2::date, $3, $4, $5)
  ON CONFLICT (銘柄CD, 取引日, ST検索番号, 最初通常連番) DO UPDATE SET 作成日 = $5;
  SELECT 0 $$;

CREATE OR REPLACE FUNCTION usp_S0_f_買売情報_範囲クリア(pST検索番号 varchar, p銘柄CD int, p取引日S timestamp,
  p取引日E timestamp) RETURNS int LANGUAGE sql AS $$
  DELETE FROM f_買売情報 WHERE ST検索番号 = $1 AND 銘柄CD = $2 AND 取引日 BETWEEN $3::date AND $4::date;
  SELECT 0 $$;

-- Guess: @p削除区分 0 clears every signal, any other value only those of @pST検索番号.
CREATE OR REPLACE FUNCTION usp_S0_f_買売情報_クリア(p削除区分 int, pST検索番号 varchar) RETURNS int LANGUAGE sql AS $$
  DELETE FROM f_買売情報 WHERE $1 = 0 OR ST検索番号 = $2;
  SELECT 0 $$;

CREATE OR REPLACE FUNCTION usp_S0_f_買売ST_登録(pST検索番号 varchar, pST処理有 int, pST買売区分 int, pST分足必要 int,
  pST買売値区分 int, pST売買選択区分 int, pST正式名 varchar, pST短縮名 varchar, pST得点 int, pST説明 varchar,
  pST参考URL varchar, pST記号 int, pST方向 int, pST加算点有効 int, pST加算点 int, pST表示有 int, pST勝率 int,
  pST前方向 int) RETURNS int LANGUAGE sql AS $$
  INSERT INTO f_買売ST VALUES ($1, $2, $3, $4, $5, $6, $7, $8, $9, $10, $11, $12, $13, $14, $15, $16, $17, $18)
  ON CONFLICT (ST検索番号) DO UPDATE SET ST処理有 = $2, ST買売区分 = $3, ST分足必要 = $4, ST買売値区分 = $5,
    ST売買選択区分 = $6, ST正式名 = $7, ST短縮名 = $8, ST得点 = $9, ST説明 = $10, ST参考URL = $11, ST記号 = $12,
    ST方向 = $13, ST加算点有効 = $14, ST加算点 = $15, ST表示有 = $16, ST勝率 = $17, ST前方向 = $18;
  SELECT 0 $$;

CREATE OR REPLACE FUNCTION usp_S0_f_買売ST_登録_並順(pST検索番号 varchar, pST並順 int) RETURNS int LANGUAGE sql AS $$
  INSERT INTO f_買売ST (ST検索番号, ST並順) VALUES ($1, $2) ON CONFLICT (ST検索番号) DO UPDATE SET ST並順 = $2;
  SELECT 0 $$;

CREATE OR REPLACE FUNCTION usp_S0_f_買売SG_登録(pST検索番号 varchar, pSG検索番号 varchar, pSG作成番号 varchar,
  pSG買処理有 int, pSG買マーク有 int, pSG判定値 varchar, pSGメモ varchar, pSG並順 int, pSG判定以外 int, pSG加算点 int)
RETURNS int LANGUAGE sql AS $$
  DELETE FROM f_買売SG WHERE SG作成番号 = $3;
  INSERT INTO f_買売SG (SG作成番号, ST検索番号, SG検索番号, SG買処理有, SG買マーク有, SG判定値, SGメモ, SG並順,
    SG判定以外, SG加算点) VALUES ($3, $1, $2, $4, $5, $6, $7, $8, $9, $10);
  SELECT 0 $$;

CREATE OR REPLACE FUNCTION usp_S0_f_買売STSG_削除(pST検索番号 varchar) RETURNS int LANGUAGE sql AS $$
  DELETE FROM f_買売SG WHERE ST検索番号 = $1;
  DELETE FROM f_買売ST WHERE ST検索番号 = $1;
  SELECT 0 $$;

CREATE OR REPLACE FUNCTION usp_S0_f_買売SG_削除(pSG作成番号 varchar) RETURNS int LANGUAGE sql AS $$
  DELETE FROM f_買売SG WHERE SG作成番号 = $1;
  SELECT 0 $$;

CREATE OR REPLACE FUNCTION usp_S0_f_買売設定_全クリア() RETURNS int LANGUAGE sql AS $$
  DELETE FROM f_買売SG;
  DELETE FROM f_買売ST;
  SELECT 0 $$;
