-- 給付金印刷.org: the print database template (SQLite; the ADODB stand-in opens the Jet connection
-- string's .mdb as an SQLite file). The print screens copy it to 給付金印刷.mdb and fill it through
-- mdlACPrin: one 設定 row (Set1 = "1" preview / "0" print, Set2 = the report, Set3 = the font) and
-- the rows of the report's table. Every column is text, as the screens write quoted values.
-- Built by src/EturanKanri.vbproj (target MakePrintTemplate): sqlite3 給付金印刷.org < 給付金印刷.sql

CREATE TABLE 設定 (
    Set1 TEXT,
    Set2 TEXT,
    Set3 TEXT
);

-- 申請書: 申請書印刷 (one row per page of a household's form, members numbered 1 to 16),
-- 申請書ラベル印刷, 返金依頼書, 返金受領書, 申請勧奨通知書, 宛名ラベル印刷, 組戻し通知書, 対象者リスト.
CREATE TABLE 申請書 (
    バーコード TEXT,
    照会番号 TEXT,
    市区町村名 TEXT,
    市区町村長名 TEXT,
    市区町村長役職 TEXT,
    世帯コード TEXT,
    カスタマーバーコード TEXT,
    郵便番号 TEXT,
    住所1 TEXT,
    住所2 TEXT,
    住所3 TEXT,
    住所4 TEXT,
    住所コード TEXT,
    給付額計 TEXT,
    基準額計 TEXT,
    加算額計 TEXT,
    申請期限日 TEXT,
    発送日 TEXT,
    振込予定日 TEXT,
    給付対象数 TEXT,
    対象者数 TEXT,
    問合せ先 TEXT,
    問合せ先電話 TEXT,
    送付氏名1 TEXT,
    送付氏名2 TEXT,
    送付氏名3 TEXT,
    給付金タイトル TEXT,
    不備理由 TEXT,
    シーケンスNo TEXT,
    ページ INTEGER,
    代表者番号 TEXT,
    ゆうちょ名義人 TEXT,
    金融機関名 TEXT,
    口座種目 TEXT,
    口座番号 TEXT,
    口座名義人 TEXT,
    記号番号 TEXT,
    氏名1 TEXT, 氏名カナ1 TEXT, 続柄1 TEXT, 生年月日1 TEXT, 性別1 TEXT, 給付額1 TEXT, 年齢1 TEXT, 給付対象1 TEXT, 申請1 TEXT, 国籍区分1 TEXT, 個人番号1 TEXT, 対象者1 TEXT,
    氏名2 TEXT, 氏名カナ2 TEXT, 続柄2 TEXT, 生年月日2 TEXT, 性別2 TEXT, 給付額2 TEXT, 年齢2 TEXT, 給付対象2 TEXT, 申請2 TEXT, 国籍区分2 TEXT, 個人番号2 TEXT, 対象者2 TEXT,
    氏名3 TEXT, 氏名カナ3 TEXT, 続柄3 TEXT, 生年月日3 TEXT, 性別3 TEXT, 給付額3 TEXT, 年齢3 TEXT, 給付対象3 TEXT, 申請3 TEXT, 国籍区分3 TEXT, 個人番号3 TEXT, 対象者3 TEXT,
    氏名4 TEXT, 氏名カナ4 TEXT, 続柄4 TEXT, 生年月日4 TEXT, 性別4 TEXT, 給付額4 TEXT, 年齢4 TEXT, 給付対象4 TEXT, 申請4 TEXT, 国籍区分4 TEXT, 個人番号4 TEXT, 対象者4 TEXT,
    氏名5 TEXT, 氏名カナ5 TEXT, 続柄5 TEXT, 生年月日5 TEXT, 性別5 TEXT, 給付額5 TEXT, 年齢5 TEXT, 給付対象5 TEXT, 申請5 TEXT, 国籍区分5 TEXT, 個人番号5 TEXT, 対象者5 TEXT,
    氏名6 TEXT, 氏名カナ6 TEXT, 続柄6 TEXT, 生年月日6 TEXT, 性別6 TEXT, 給付額6 TEXT, 年齢6 TEXT, 給付対象6 TEXT, 申請6 TEXT, 国籍区分6 TEXT, 個人番号6 TEXT, 対象者6 TEXT,
    氏名7 TEXT, 氏名カナ7 TEXT, 続柄7 TEXT, 生年月日7 TEXT, 性別7 TEXT, 給付額7 TEXT, 年齢7 TEXT, 給付対象7 TEXT, 申請7 TEXT, 国籍区分7 TEXT, 個人番号7 TEXT, 対象者7 TEXT,
    氏名8 TEXT, 氏名カナ8 TEXT, 続柄8 TEXT, 生年月日8 TEXT, 性別8 TEXT, 給付額8 TEXT, 年齢8 TEXT, 給付対象8 TEXT, 申請8 TEXT, 国籍区分8 TEXT, 個人番号8 TEXT, 対象者8 TEXT,
    氏名9 TEXT, 氏名カナ9 TEXT, 続柄9 TEXT, 生年月日9 TEXT, 性別9 TEXT, 給付額9 TEXT, 年齢9 TEXT, 給付対象9 TEXT, 申請9 TEXT, 国籍区分9 TEXT, 個人番号9 TEXT, 対象者9 TEXT,
    氏名10 TEXT, 氏名カナ10 TEXT, 続柄10 TEXT, 生年月日10 TEXT, 性別10 TEXT, 給付額10 TEXT, 年齢10 TEXT, 給付対象10 TEXT, 申請10 TEXT, 国籍区分10 TEXT, 個人番号10 TEXT, 対象者10 TEXT,
    氏名11 TEXT, 氏名カナ11 TEXT, 続柄11 TEXT, 生年月日11 TEXT, 性別11 TEXT, 給付額11 TEXT, 年齢11 TEXT, 給付対象11 TEXT, 申請11 TEXT, 国籍区分11 TEXT, 個人番号11 TEXT, 対象者11 TEXT,
    氏名12 TEXT, 氏名カナ12 TEXT, 続柄12 TEXT, 生年月日12 TEXT, 性別12 TEXT, 給付額12 TEXT, 年齢12 TEXT, 給付対象12 TEXT, 申請12 TEXT, 国籍区分12 TEXT, 個人番号12 TEXT, 対象者12 TEXT,
    氏名13 TEXT, 氏名カナ13 TEXT, 続柄13 TEXT, 生年月日13 TEXT, 性別13 TEXT, 給付額13 TEXT, 年齢13 TEXT, 給付対象13 TEXT, 申請13 TEXT, 国籍区分13 TEXT, 個人番号13 TEXT, 対象者13 TEXT,
    氏名14 TEXT, 氏名カナ14 TEXT, 続柄14 TEXT, 生年月日14 TEXT, 性別14 TEXT, 給付額14 TEXT, 年齢14 TEXT, 給付対象14 TEXT, 申請14 TEXT, 国籍区分14 TEXT, 個人番号14 TEXT, 対象者14 TEXT,
    氏名15 TEXT, 氏名カナ15 TEXT, 続柄15 TEXT, 生年月日15 TEXT, 性別15 TEXT, 給付額15 TEXT, 年齢15 TEXT, 給付対象15 TEXT, 申請15 TEXT, 国籍区分15 TEXT, 個人番号15 TEXT, 対象者15 TEXT,
    氏名16 TEXT, 氏名カナ16 TEXT, 続柄16 TEXT, 生年月日16 TEXT, 性別16 TEXT, 給付額16 TEXT, 年齢16 TEXT, 給付対象16 TEXT, 申請16 TEXT, 国籍区分16 TEXT, 個人番号16 TEXT, 対象者16 TEXT
);

-- 交付通知書: 交付通知書印刷 (one row per household, or per member for the detail layout).
CREATE TABLE 交付通知書 (
    バーコード TEXT,
    照会番号 TEXT,
    市区町村名 TEXT,
    市区町村長名 TEXT,
    カスタマーバーコード TEXT,
    郵便番号 TEXT,
    住所1 TEXT,
    住所2 TEXT,
    住所3 TEXT,
    住所4 TEXT,
    給付額計 TEXT,
    発送日 TEXT,
    審査日 TEXT,
    問合せ先 TEXT,
    問合せ先電話 TEXT,
    送付氏名1 TEXT,
    送付氏名2 TEXT,
    送付氏名3 TEXT,
    振込予定日 TEXT,
    振込み日 TEXT,
    金融機関名 TEXT,
    口座種目 TEXT,
    口座番号 TEXT,
    口座名義人 TEXT,
    記号番号 TEXT,
    給付金タイトル TEXT
);
