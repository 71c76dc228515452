-- EturanKanri database, part 2 of 3: schemas, tables, views and the ASFN_* functions.
-- One schema per SQL Server database that kyuufu.ini names (lowercase):
--   kyuufu_u  [DB] DatabaseU   受付DB: 項目名 and its v項目名_* views, 定額給付情報, 振込情報,
--                              返金口座情報, 銀行マスタ, 検索表示履歴_個別受付, 受付処理履歴_*
--   kyuufu_j  [DB] DatabaseJ   受給者DB: 個人情報 (and a 項目名 that the ledger import copies into)
--   kyuufu_jk [DB] DatabaseJK  受給者DB of the online mode: same tables as kyuufu_j
--   kyuufu_m  [DB] DatabaseM   メモ情報
--   kyuufu_rq [DB] DatabaseRQ  ASFN_税非課
--   臨時福祉給付金_メモ           the memo database's default name: a view of kyuufu_m.メモ情報
-- Identifiers are unquoted and in Unicode NFKC form (キー1, not キー１): the ADODB stand-in
-- normalises the program's names the same way, since SQL Server's Japanese collation does not
-- tell full-width from half-width. Codes the program writes in quotes stay text; numbers it
-- writes bare are integer/bigint; dates are timestamp.
-- Tables are created only when absent, so running the script again keeps the data.

CREATE SCHEMA IF NOT EXISTS kyuufu_u;
CREATE SCHEMA IF NOT EXISTS kyuufu_j;
CREATE SCHEMA IF NOT EXISTS kyuufu_jk;
CREATE SCHEMA IF NOT EXISTS kyuufu_m;
CREATE SCHEMA IF NOT EXISTS kyuufu_rq;

-- 項目名: every code list and setting (項目種別コード = category, see C項目名管理).
CREATE TABLE IF NOT EXISTS kyuufu_u.項目名 (
  項目種別コード varchar(10) NOT NULL,
  キー1 varchar(50) NOT NULL,
  キー2 varchar(50) NOT NULL DEFAULT '0',
  翻訳1 varchar(400),
  翻訳2 varchar(400),
  属性1 varchar(400),
  属性2 varchar(400),
  属性3 varchar(400),
  属性4 varchar(400),
  属性5 varchar(400),
  属性6 varchar(400),
  属性7 varchar(400),
  PRIMARY KEY (項目種別コード, キー1, キー2)
);
-- The ledger import (C選挙人台帳管理) copies 項目名 into the recipient database with
-- INSERT ... SELECT *, so the copy has the same columns in the same order.
CREATE TABLE IF NOT EXISTS kyuufu_j.項目名 (LIKE kyuufu_u.項目名 INCLUDING DEFAULTS);
CREATE TABLE IF NOT EXISTS kyuufu_jk.項目名 (LIKE kyuufu_u.項目名 INCLUDING DEFAULTS);

-- 定額給付情報: one row per household and benefit kind (種別コード = gSystemMode).
CREATE TABLE IF NOT EXISTS kyuufu_u.定額給付情報 (
  種別コード integer NOT NULL,
  国籍区分 integer NOT NULL DEFAULT 0,
  世帯コード bigint NOT NULL,
  支給番号 bigint,
  世帯人数 integer,
  代表者番号 bigint,
  バーコード varchar(30),
  申請者番号 bigint,
  状態フラグ integer,
  発送日 timestamp,
  返戻日 timestamp,
  返戻理由 varchar(50),
  再発送日 timestamp,
  再送付番号 integer,
  送付番号 bigint,
  受付日 timestamp,
  受付場所コード varchar(10),
  受付端末 varchar(100),
  口座情報登録日 timestamp,
  審査中設定日 timestamp,
  審査日 timestamp,
  審査日時 timestamp,
  審査結果 integer,
  不備理由 varchar(50),
  給付方法 varchar(1),
  給付額計 integer,
  支給通知書発送日 timestamp,
  振込み予定日 timestamp,
  振込み日 timestamp,
  振込み結果 integer,
  振込み障害理由 varchar(50),
  辞退日 timestamp,
  返金対象登録日 timestamp,
  返金口座登録日 timestamp,
  返金データ作成日 timestamp,
  返金日 timestamp,
  返金理由 varchar(50),
  返金依頼書発送日 timestamp,
  返金受領書発送日 timestamp,
  組戻し理由 varchar(50),
  組戻し通知発送日 timestamp,
  申請勧奨不達 varchar(1),
  勧奨通知送付日 timestamp,
  勧奨通知転送日 timestamp,
  不備通知送付日 timestamp,
  申請書転送日 timestamp,
  応援券発送日 timestamp,
  前年度バーコード varchar(30),
  申請書シーケンス番号 varchar(30),
  PRIMARY KEY (種別コード, 国籍区分, 世帯コード)
);

-- 振込情報 (the bank account the benefit is paid to) and 返金口座情報 (the account a refund
-- comes from) share one layout; the screens switch between them by name.
CREATE TABLE IF NOT EXISTS kyuufu_u.振込情報 (
  種別コード integer NOT NULL,
  国籍区分 integer NOT NULL DEFAULT 0,
  世帯コード bigint NOT NULL,
  支給方法区分 varchar(1),
  金融機関区分 varchar(1),
  金融機関コード integer,
  支店コード integer,
  口座種類コード varchar(1),
  口座番号 bigint,
  口座名義人 varchar(100),
  口座名義人カナ varchar(100),
  総合口座記号 varchar(10),
  総合口座番号 varchar(10),
  削除フラグ varchar(1) DEFAULT '0',
  口座情報登録日 timestamp
);
CREATE TABLE IF NOT EXISTS kyuufu_u.返金口座情報 (LIKE kyuufu_u.振込情報 INCLUDING DEFAULTS);

-- 銀行マスタ: codes as the Zengin file gives them (text with leading zeros).
CREATE TABLE IF NOT EXISTS kyuufu_u.銀行マスタ (
  銀行コード varchar(4) NOT NULL,
  支店コード varchar(3) NOT NULL,
  銀行名カナ varchar(100),
  支店名カナ varchar(100),
  銀行名 varchar(100),
  支店名 varchar(100)
);

-- 検索表示履歴_個別受付: which household each user opened in 個別受付.
CREATE TABLE IF NOT EXISTS kyuufu_u.検索表示履歴_個別受付 (
  処理日時 timestamp,
  ユーザーid varchar(50),
  画面名 varchar(100),
  種別コード integer,
  国籍区分 integer,
  世帯コード bigint,
  代表者番号 bigint,
  代表者氏名 varchar(200),
  処理実施場所 varchar(10),
  処理端末 varchar(100)
);

-- メモ情報: one memo per household.
CREATE TABLE IF NOT EXISTS kyuufu_m.メモ情報 (
  種別コード integer NOT NULL,
  国籍区分 integer NOT NULL DEFAULT 0,
  世帯コード bigint NOT NULL,
  メモ text
);

-- The memo database's default name (Cデータベース関連定義.DBNAME_DEFAULT_MEMO, used when
-- [DB] DatabaseM is empty) reaches the same table.
CREATE SCHEMA IF NOT EXISTS 臨時福祉給付金_メモ;
CREATE OR REPLACE VIEW 臨時福祉給付金_メモ.メモ情報 AS SELECT * FROM kyuufu_m.メモ情報;

-- 個人情報: the resident register as imported (C選挙人台帳管理, Cホスト項目設定管理), one row per
-- person. 生年月日 is compared with 'yyyy/MM/dd' text, sorted and given to ASFN_年齢/日付変換,
-- so timestamp; the other dates are kept as the host file gives them (住民日 and 消除日 are read
-- back as yyyyMMdd text by 個別受付), so text.
DO $$
DECLARE
  s text;
BEGIN
  FOREACH s IN ARRAY ARRAY['kyuufu_j', 'kyuufu_jk'] LOOP
    EXECUTE format($t$
CREATE TABLE IF NOT EXISTS %I.個人情報 (
  個人番号 bigint NOT NULL,
  国籍区分 integer NOT NULL DEFAULT 0,
  世帯コード bigint,
  本世帯コード bigint,
  代表者番号 bigint,
  バーコード varchar(30),
  子育てバーコード varchar(30),
  漢字氏名 varchar(200),
  カナ氏名 varchar(200),
  清音カナ氏名 varchar(200),
  英字氏名 varchar(200),
  通称名漢字 varchar(200),
  通称名カナ varchar(200),
  氏名利用区分 varchar(1),
  性別 varchar(1),
  生年月日 timestamp,
  続柄コード varchar(10),
  続柄名 varchar(50),
  住民区分 varchar(1),
  現住所自治体コード varchar(10),
  現住所住所コード varchar(20),
  現住所郵便番号 varchar(10),
  現住所1 varchar(200),
  現住所2 varchar(200),
  住民日 varchar(10),
  住民届出日 varchar(10),
  住定事由コード varchar(10),
  住定日 varchar(10),
  住定届出日 varchar(10),
  消除事由コード varchar(10),
  消除日 varchar(10),
  消除届出日 varchar(10),
  異動先自治体コード varchar(10),
  異動先住所コード varchar(20),
  異動先郵便番号 varchar(10),
  異動先住所1 varchar(200),
  異動先住所2 varchar(200),
  送付先自治体コード varchar(10),
  送付先住所コード varchar(20),
  送付先郵便番号 varchar(10),
  送付先住所1 varchar(200),
  送付先住所2 varchar(200),
  送付先宛名 varchar(200),
  送付先カナ varchar(200),
  基準日郵便番号 varchar(10),
  基準日住所コード varchar(20),
  基準日住所1 varchar(200),
  基準日住所2 varchar(200),
  電話番号 varchar(50),
  申請方法 varchar(1),
  代理人氏名 varchar(200),
  施設入所フラグ varchar(1),
  在留資格 varchar(10),
  在留始期 varchar(10),
  在留終期 varchar(10),
  申請書画像ファイル名 varchar(200),
  申請書画像パス varchar(400),
  申請書整理番号 varchar(30),
  申請書シーケンス番号 varchar(30),
  定額給付額区分 varchar(1),
  定額給付リスト区分 varchar(10),
  定額給付辞退フラグ varchar(1),
  定額給付辞退日 varchar(10),
  臨時給付返金フラグ varchar(1),
  臨時給付返金日 varchar(10),
  臨時給付判定履歴 varchar(50),
  子育て給付金フラグ varchar(1),
  子育て給付辞退フラグ varchar(1),
  子育て給付辞退日 varchar(10),
  子育て給付返金フラグ varchar(1),
  子育て給付返金日 varchar(10),
  子育て給付判定履歴 varchar(50),
  子育公務員 varchar(1),
  成年被後見人フラグ varchar(1),
  dvフラグ varchar(1),
  扶養主フラグ varchar(1),
  被扶養者フラグ varchar(1),
  受給者フラグ varchar(1),
  税区分 varchar(1),
  課税状況 varchar(1),
  未申告 varchar(1),
  平成27年度支給状況 varchar(10),
  その他申請 varchar(1),
  その他申請子育て varchar(1),
  補正登録フラグ varchar(1),
  修正日 varchar(10),
  修正理由 varchar(200),
  除外1 varchar(10),
  加算項目01 varchar(1), 加算項目02 varchar(1), 加算項目03 varchar(1), 加算項目04 varchar(1),
  加算項目05 varchar(1), 加算項目06 varchar(1), 加算項目07 varchar(1), 加算項目08 varchar(1),
  加算項目09 varchar(1), 加算項目10 varchar(1), 加算項目11 varchar(1), 加算項目12 varchar(1),
  加算項目13 varchar(1), 加算項目14 varchar(1),
  臨給表示順 varchar(10),
  子育表示順 varchar(10),
  PRIMARY KEY (個人番号)
)$t$, s);
  END LOOP;
END $$;

-- 受付処理履歴_*: C受付履歴管理 reads each history table's columns (SELECT TOP 1 *), copies
-- every non-stamp column by name from the base table (INSERT ... SELECT without a column list)
-- and writes NULL into them for deleted rows. So each history table is the seven stamp columns
-- followed by every column of its base table, all nullable.
DO $$
DECLARE
  h record;
BEGIN
  FOR h IN SELECT * FROM (VALUES
      ('受付処理履歴_給付情報', 'kyuufu_u.定額給付情報'),
      ('受付処理履歴_振込情報', 'kyuufu_u.振込情報'),
      ('受付処理履歴_返金口座情報', 'kyuufu_u.返金口座情報'),
      ('受付処理履歴_個人情報', 'kyuufu_j.個人情報'),
      ('受付処理履歴_メモ情報', 'kyuufu_m.メモ情報')) AS v(name, base) LOOP
    IF to_regclass('kyuufu_u.' || h.name) IS NULL THEN
      EXECUTE format('CREATE TABLE kyuufu_u.%I AS SELECT'
                     ' NULL::integer AS 履歴番号, NULL::integer AS 処理種別, NULL::timestamp AS 処理日時,'
                     ' NULL::varchar(50) AS ユーザー名, NULL::varchar(10) AS 処理実施場所,'
                     ' NULL::integer AS 給付種別, NULL::varchar(100) AS 処理端末, b.*'
                     ' FROM %s b WITH NO DATA', h.name, h.base);
    END IF;
  END LOOP;
END $$;

-- v項目名_*: one view per category of 項目名 that the program names. Categories come from the
-- 項目種別_* constants of C項目名管理 (src/C項目名管理.vb); the ones the program reads only through
-- a view name (ユーザー, 基準日, 加算対象項目, 振込み障害理由, 組戻し理由, 返金理由) have codes of
-- their own here. The same views exist in the recipient schemas, over their own 項目名 copy
-- (C選挙人台帳管理 joins v項目名_性別 etc. after switching the connection to DatabaseJ).
DO $$
DECLARE
  v record;
  s text;
BEGIN
  FOREACH s IN ARRAY ARRAY['kyuufu_u', 'kyuufu_j', 'kyuufu_jk'] LOOP
    FOR v IN SELECT * FROM (VALUES
        ('項目種別名', '00'), ('性別', '01'), ('続柄', '02'), ('異動事由', '10'), ('住定事由', '11'),
        ('消除事由', '12'), ('町丁目', '22'), ('在留資格', '31'), ('給付状態', '32'), ('返戻理由', '33'),
        ('処理結果', '34'), ('不備理由', '35'), ('支給方法', '36'), ('金融機関区分', '37'),
        ('口座種類', '38'), ('定額給付額区分', '39'), ('詳細設定', '41'), ('ユーザー', '42'),
        ('自治体', '43'), ('受付場所', '44'), ('定額給付リスト区分', '45'), ('子育て給付金区分', '46'),
        ('基準日', '47'), ('加算対象項目', '48'), ('振込み障害理由', '50'), ('組戻し理由', '51'),
        ('返金理由', '52'), ('日付形式', 'Z4'), ('和暦元号', 'Z9')) AS t(name, code) LOOP
      EXECUTE format('CREATE OR REPLACE VIEW %I.%I AS SELECT * FROM %I.項目名 WHERE 項目種別コード = %L',
                     s, 'v項目名_' || v.name, s, v.code);
    END LOOP;
  END LOOP;
END $$;

-- ASFN_* functions. The program calls them as <DatabaseJ>.dbo.ASFN_x (GetSqlFieldCalcAge and
-- its kin), <DatabaseRQ>.dbo.ASFN_税非課, or dbo.ASFN_x on the connection's own database
-- (DatabaseU, or DatabaseJ after C管理ベース.ChangeDB); so each schema gets the same set.
DO $do$
DECLARE
  s text;
BEGIN
  FOREACH s IN ARRAY ARRAY['kyuufu_u', 'kyuufu_j', 'kyuufu_jk', 'kyuufu_m', 'kyuufu_rq'] LOOP
    -- ASFN_年齢(today as 'yyyyMMdd', birth date): full years of age on that day.
    EXECUTE format($f$
CREATE OR REPLACE FUNCTION %I.asfn_年齢(text, timestamp) RETURNS integer
  LANGUAGE sql IMMUTABLE AS $b$
    SELECT CASE WHEN $1 IS NULL OR $2 IS NULL OR btrim($1) = '' THEN NULL
                ELSE extract(year FROM age(to_date(btrim($1), 'YYYYMMDD'), $2::date))::integer END $b$$f$, s);
    EXECUTE format($f$
CREATE OR REPLACE FUNCTION %I.asfn_年齢(text, text) RETURNS integer
  LANGUAGE sql IMMUTABLE AS $b$
    SELECT CASE WHEN btrim($2) = '' THEN NULL ELSE %I.asfn_年齢($1, btrim($2)::timestamp) END $b$$f$, s, s);

    -- ASFN_日付変換(date, format, kind): the date as Japanese-era text, as C日付.和暦変換 makes
    -- it. In the format, g/gg/ggg is the era name, yy/y the year of the era, MM/M the month,
    -- dd/d the day, yyyy the western year. kind picks how the era is written, as the rows of
    -- C日付.辞書_元号: 0 kanji (平成), 1 capital letter (H), 2 digit (4), 3 lowercase (h).
    -- Example: ('19930401', 'gggyy年MM月dd日', 0) gives 平成05年04月01日.
    EXECUTE format($f$
CREATE OR REPLACE FUNCTION %I.asfn_日付変換(timestamp, text, integer DEFAULT 0) RETURNS varchar
  LANGUAGE plpgsql IMMUTABLE AS $b$
DECLARE
  d date := $1::date;
  era_start date;
  names text[];
  y integer;
  m integer;
  dd integer;
  ey integer;
  result text := '';
  fmt text := $2;
  i integer := 1;
  c text;
  n integer;
BEGIN
  IF $1 IS NULL OR $2 IS NULL THEN RETURN NULL; END IF;
  y := extract(year FROM d); m := extract(month FROM d); dd := extract(day FROM d);
  IF d >= date '2019-05-01' THEN era_start := date '2019-05-01'; names := ARRAY['令和', 'R', '5', 'r'];
  ELSIF d >= date '1989-01-08' THEN era_start := date '1989-01-08'; names := ARRAY['平成', 'H', '4', 'h'];
  ELSIF d >= date '1926-12-25' THEN era_start := date '1926-12-25'; names := ARRAY['昭和', 'S', '3', 's'];
  ELSIF d >= date '1912-07-30' THEN era_start := date '1912-07-30'; names := ARRAY['大正', 'T', '2', 't'];
  ELSE era_start := date '1868-01-25'; names := ARRAY['明治', 'M', '1', 'm'];
  END IF;
  ey := y - extract(year FROM era_start)::integer + 1;
  WHILE i <= length(fmt) LOOP
    c := substr(fmt, i, 1);
    n := 1;
    WHILE i + n <= length(fmt) AND substr(fmt, i + n, 1) = c LOOP n := n + 1; END LOOP;
    IF c = 'g' THEN
      result := result || names[CASE WHEN $3 BETWEEN 1 AND 3 THEN $3 + 1 ELSE 1 END];
    ELSIF c = 'y' THEN
      IF n >= 3 THEN result := result || lpad(y::text, n, '0');
      ELSIF n = 2 THEN result := result || lpad(ey::text, 2, '0');
      ELSE result := result || ey::text; END IF;
    ELSIF c = 'M' THEN
      result := result || CASE WHEN n >= 2 THEN lpad(m::text, n, '0') ELSE m::text END;
    ELSIF c = 'd' THEN
      result := result || CASE WHEN n >= 2 THEN lpad(dd::text, n, '0') ELSE dd::text END;
    ELSE
      result := result || repeat(c, n);
    END IF;
    i := i + n;
  END LOOP;
  RETURN result;
END $b$$f$, s);
    EXECUTE format($f$
CREATE OR REPLACE FUNCTION %I.asfn_日付変換(text, text, integer DEFAULT 0) RETURNS varchar
  LANGUAGE sql IMMUTABLE AS $b$
    SELECT CASE WHEN btrim($1) = '' THEN NULL ELSE %I.asfn_日付変換(btrim($1)::timestamp, $2, $3) END $b$$f$, s, s);

    -- ASFN_異動事由(code): the name of a 住定/消除 reason code (項目名 category 10, 異動事由;
    -- else 11 住定事由 or 12 消除事由) from the 受付DB's 項目名; NULL for no code.
    EXECUTE format($f$
CREATE OR REPLACE FUNCTION %I.asfn_異動事由(text) RETURNS varchar
  LANGUAGE sql STABLE AS $b$
    SELECT (SELECT 翻訳1 FROM kyuufu_u.項目名
             WHERE 項目種別コード IN ('10', '11', '12') AND キー1 = btrim($1)
             ORDER BY 項目種別コード LIMIT 1) $b$$f$, s);

    -- ASFN_性別(code): the name of a sex code (項目名 category 01).
    EXECUTE format($f$
CREATE OR REPLACE FUNCTION %I.asfn_性別(text) RETURNS varchar
  LANGUAGE sql STABLE AS $b$
    SELECT (SELECT 翻訳1 FROM kyuufu_u.項目名
             WHERE 項目種別コード = '01' AND キー1 = btrim($1) LIMIT 1) $b$$f$, s);

    -- ASFN_税非課(被扶養者フラグ, 税区分, 定額給付額区分): why a person is not paid, for the notices
    -- (不支給区分): '' when the person is paid (定額給付額区分 1 or 2), '1' when taxed (税区分 1),
    -- '2' when a dependant of a taxed person (被扶養者フラグ 1), else '9'.
    EXECUTE format($f$
CREATE OR REPLACE FUNCTION %I.asfn_税非課(text, text, text) RETURNS varchar
  LANGUAGE sql IMMUTABLE AS $b$
    SELECT CASE WHEN btrim($3) IN ('1', '2') THEN ''
                WHEN btrim($2) = '1' THEN '1'
                WHEN btrim($1) = '1' THEN '2'
                ELSE '9' END $b$$f$, s);
  END LOOP;
END $do$;

-- How the program spells the columns whose names above are the NFKC form: SQL Server would
-- hand back the name as its table defines it (full-width digits, ＤＶ, ID), and the program
-- looks some of them up by that exact text (a Hashtable keyed by Field.Name in 個別受付 and
-- 給付情報個別修正, the history grid's headers). The ADODB stand-in reads this table once per
-- connection and gives a result column this spelling when the statement itself does not spell
-- it (see SQL-CONTRACT.md).
CREATE TABLE IF NOT EXISTS public.tsql_column_spelling (
  name varchar(128) PRIMARY KEY,
  spelling varchar(128) NOT NULL
);
INSERT INTO public.tsql_column_spelling (name, spelling) VALUES
  ('キー1', 'キー１'), ('キー2', 'キー２'), ('翻訳1', '翻訳１'), ('翻訳2', '翻訳２'),
  ('属性1', '属性１'), ('属性2', '属性２'), ('属性3', '属性３'), ('属性4', '属性４'),
  ('属性5', '属性５'), ('属性6', '属性６'), ('属性7', '属性７'),
  ('dvフラグ', 'ＤＶフラグ'), ('ユーザーid', 'ユーザーID'), ('除外1', '除外１'),
  ('現住所1', '現住所１'), ('現住所2', '現住所２'), ('異動先住所1', '異動先住所１'),
  ('異動先住所2', '異動先住所２'), ('送付先住所1', '送付先住所１'), ('送付先住所2', '送付先住所２'),
  ('基準日住所1', '基準日住所１'), ('基準日住所2', '基準日住所２'),
  ('加算項目01', '加算項目０１'), ('加算項目02', '加算項目０２'), ('加算項目03', '加算項目０３'),
  ('加算項目04', '加算項目０４'), ('加算項目05', '加算項目０５'), ('加算項目06', '加算項目０６'),
  ('加算項目07', '加算項目０７'), ('加算項目08', '加算項目０８'), ('加算項目09', '加算項目０９'),
  ('加算項目10', '加算項目１０'), ('加算項目11', '加算項目１１'), ('加算項目12', '加算項目１２'),
  ('加算項目13', '加算項目１３'), ('加算項目14', '加算項目１４')
ON CONFLICT (name) DO UPDATE SET spelling = EXCLUDED.spelling;
