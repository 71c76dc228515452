-- EturanKanri database, part 3 of 3: the seed. Code rows that the screens read when they load,
-- one user of each kind, and a few households so that the screens have data to show.
-- Rows are only added when absent (ON CONFLICT DO NOTHING / NOT EXISTS).
--
-- Users (v項目名_ユーザー: キー1 = user ID, 翻訳1 = password, 属性1 = ユーザー区分, see Cユーザー管理):
--   admin / admin   1 管理者
--   shokuin / shokuin   2 職員
--   kanri / kanri   3 従事者管理
--   staff / staff   4 従事者スタッフ
--   madoguchi / madoguchi   5 窓口 (read-only: Is情報参照制限あり)
-- 受付場所 (v項目名_受付場所): 1 本庁舎, 2 出張所.

INSERT INTO kyuufu_u.項目名 (項目種別コード, キー1, キー2, 翻訳1, 翻訳2, 属性1, 属性2, 属性3) VALUES
  -- 00 項目種別名: the categories; キー2 '1' lists them in 項目名登録, which titles the grid's
  -- columns with 翻訳2 and 属性1..
  ('00', '01', '1', '性別', '略称', NULL, NULL, NULL),
  ('00', '02', '1', '続柄', NULL, NULL, '世帯主(1)', NULL),
  ('00', '11', '1', '住定事由', NULL, 'ホストコード', NULL, NULL),
  ('00', '12', '1', '消除事由', NULL, 'ホストコード', NULL, NULL),
  ('00', '22', '1', '町丁目', NULL, 'ホストコード', NULL, NULL),
  ('00', '33', '1', '返戻理由', NULL, NULL, NULL, NULL),
  ('00', '35', '1', '不備理由', NULL, NULL, NULL, NULL),
  ('00', '39', '1', '定額給付額区分', '給付額', 'ホストコード', '対象(1)', NULL),
  ('00', '41', '0', '詳細設定', NULL, '設定値', NULL, NULL),
  ('00', '42', '1', 'ユーザー', '氏名', 'ユーザー区分', NULL, NULL),
  ('00', '43', '1', '自治体', NULL, NULL, NULL, NULL),
  ('00', '44', '1', '受付場所', NULL, NULL, NULL, NULL),
  ('00', '46', '1', '子育て給付金区分', '給付額', 'ホストコード', '対象(1)', NULL),
  ('00', '47', '1', '基準日', NULL, NULL, NULL, NULL),
  ('00', '48', '1', '加算対象項目', NULL, NULL, NULL, NULL),
  ('00', '50', '1', '振込み障害理由', NULL, NULL, NULL, NULL),
  ('00', '51', '1', '組戻し理由', NULL, NULL, NULL, NULL),
  ('00', '52', '1', '返金理由', NULL, NULL, NULL, NULL),
  -- 01 性別
  ('01', '1', '0', '男', '男', NULL, NULL, NULL),
  ('01', '2', '0', '女', '女', NULL, NULL, NULL),
  -- 02 続柄 (属性2 '1' marks the head of household, C給付情報管理.世帯主続柄コード検索)
  ('02', '1', '0', '世帯主', NULL, NULL, '1', NULL),
  ('02', '2', '0', '妻', NULL, NULL, '0', NULL),
  ('02', '3', '0', '夫', NULL, NULL, '0', NULL),
  ('02', '4', '0', '子', NULL, NULL, '0', NULL),
  ('02', '5', '0', '父', NULL, NULL, '0', NULL),
  ('02', '6', '0', '母', NULL, NULL, '0', NULL),
  ('02', '9', '0', '同居人', NULL, NULL, '0', NULL),
  -- 10 異動事由, 11 住定事由, 12 消除事由
  ('10', 'A1', '0', '転入', NULL, NULL, NULL, NULL),
  ('10', 'A2', '0', '出生', NULL, NULL, NULL, NULL),
  ('10', 'B1', '0', '転出', NULL, NULL, NULL, NULL),
  ('10', 'B2', '0', '死亡', NULL, NULL, NULL, NULL),
  ('10', 'B3', '0', '職権消除', NULL, NULL, NULL, NULL),
  ('11', 'A1', '0', '転入', NULL, NULL, NULL, NULL),
  ('11', 'A2', '0', '出生', NULL, NULL, NULL, NULL),
  ('12', 'B1', '0', '転出', NULL, NULL, NULL, NULL),
  ('12', 'B2', '0', '死亡', NULL, NULL, NULL, NULL),
  ('12', 'B3', '0', '職権消除', NULL, NULL, NULL, NULL),
  -- 22 町丁目
  ('22', '001', '0', '本町一丁目', NULL, NULL, NULL, NULL),
  ('22', '002', '0', '本町二丁目', NULL, NULL, NULL, NULL),
  ('22', '003', '0', '緑町', NULL, NULL, NULL, NULL),
  -- 31 在留資格
  ('31', '01', '0', '永住者', NULL, NULL, NULL, NULL),
  ('31', '02', '0', '定住者', NULL, NULL, NULL, NULL),
  -- 32 給付状態 (the 状態フラグ values, ProgressCode)
  ('32', '0', '0', '未発送', NULL, NULL, NULL, NULL),
  ('32', '1', '0', '発送', NULL, NULL, NULL, NULL),
  ('32', '2', '0', '返戻', NULL, NULL, NULL, NULL),
  ('32', '3', '0', '再発送', NULL, NULL, NULL, NULL),
  ('32', '4', '0', '受付', NULL, NULL, NULL, NULL),
  ('32', '5', '0', '審査', NULL, NULL, NULL, NULL),
  ('32', '6', '0', '口座登録', NULL, NULL, NULL, NULL),
  ('32', '7', '0', 'データ作成', NULL, NULL, NULL, NULL),
  ('32', '8', '0', '振込', NULL, NULL, NULL, NULL),
  ('32', '9', '0', '辞退', NULL, NULL, NULL, NULL),
  -- 33 返戻理由
  ('33', '1', '0', '宛所不明', NULL, NULL, NULL, NULL),
  ('33', '2', '0', '転居先不明', NULL, NULL, NULL, NULL),
  ('33', '3', '0', '受取拒否', NULL, NULL, NULL, NULL),
  -- 34 処理結果 (InspectResultCode)
  ('34', '0', '0', '審査OK', NULL, NULL, NULL, NULL),
  ('34', '1', '0', '審査NG', NULL, NULL, NULL, NULL),
  ('34', '2', '0', '審査中', NULL, NULL, NULL, NULL),
  ('34', '3', '0', '保留', NULL, NULL, NULL, NULL),
  ('34', '4', '0', '不支給', NULL, NULL, NULL, NULL),
  -- 35 不備理由
  ('35', '1', '0', '口座情報の不備', NULL, NULL, NULL, NULL),
  ('35', '2', '0', '本人確認書類なし', NULL, NULL, NULL, NULL),
  ('35', '3', '0', '署名・押印なし', NULL, NULL, NULL, NULL),
  -- 36 支給方法, 37 金融機関区分, 38 口座種類 (38/4 貯蓄 is added by MaintenanceDatabase)
  ('36', '1', '0', '口座振込', NULL, NULL, NULL, NULL),
  ('36', '2', '0', '現金', NULL, NULL, NULL, NULL),
  ('37', '0', '0', '銀行', NULL, NULL, NULL, NULL),
  ('37', '1', '0', 'ゆうちょ銀行', NULL, NULL, NULL, NULL),
  ('38', '1', '0', '普通', '1', NULL, NULL, NULL),
  ('38', '2', '0', '当座', '2', NULL, NULL, NULL),
  -- 39 定額給付額区分: 翻訳2 is the amount (a numeric literal, Cデータベース関連定義.SetSqlPay)
  ('39', '0', '0', '対象外', '0', NULL, '0', NULL),
  ('39', '1', '0', '給付対象', '15000', NULL, '1', NULL),
  ('39', '2', '0', '給付対象（加算）', '30000', NULL, '1', NULL),
  ('39', '3', '0', '対象外（課税）', '0', NULL, '0', NULL),
  -- 41 詳細設定 (C詳細設定管理, frm詳細設定; 属性1 holds the value)
  ('41', '042', '0', '帳票ファイル出力先', NULL, '', NULL, NULL),
  ('41', '091', '0', '機能使用_受付', NULL, '1', NULL, NULL),
  ('41', '092', '0', '機能使用_審査OK', NULL, '1', NULL, NULL),
  ('41', '093', '0', '機能使用_審査NG', NULL, '1', NULL, NULL),
  ('41', '101', '0', '支給区分選択', NULL, '0', NULL, NULL),
  ('41', '102', '0', '機能使用_検索表示履歴', NULL, '1', NULL, NULL),
  -- 42 ユーザー: キー1 user ID, 翻訳1 password, 属性1 ユーザー区分 (1 管理者 .. 5 窓口)
  ('42', 'admin', '0', 'admin', '管理者', '1', NULL, NULL),
  ('42', 'shokuin', '0', 'shokuin', '職員', '2', NULL, NULL),
  ('42', 'kanri', '0', 'kanri', '従事者管理', '3', NULL, NULL),
  ('42', 'staff', '0', 'staff', '従事者スタッフ', '4', NULL, NULL),
  ('42', 'madoguchi', '0', 'madoguchi', '窓口', '5', NULL, NULL),
  -- 43 自治体: 1 name, 2 mayor, 3 title, 4 application deadline, 5 contact, 6 phone,
  -- 81 office postcode, 82 office address, 83 section, 84 municipality code
  ('43', '1', '0', '見本市', NULL, NULL, NULL, NULL),
  ('43', '2', '0', '見本　一郎', NULL, NULL, NULL, NULL),
  ('43', '3', '0', '見本市長', NULL, NULL, NULL, NULL),
  ('43', '4', '0', '2027/03/31', NULL, NULL, NULL, NULL),
  ('43', '5', '0', '見本市役所　福祉課　給付金担当', NULL, NULL, NULL, NULL),
  ('43', '6', '0', '000-000-0000', NULL, NULL, NULL, NULL),
  ('43', '81', '0', '1000000', NULL, NULL, NULL, NULL),
  ('43', '82', '0', '見本市本町一丁目1番地', NULL, NULL, NULL, NULL),
  ('43', '83', '0', '福祉課', NULL, NULL, NULL, NULL),
  ('43', '84', '0', '999999', NULL, NULL, NULL, NULL),
  -- 43, keys 7..22 (臨時福祉給付金) and 57..72 (子育て): the bank transfer file (振込データ出力)
  ('43', '7', '0', '0000000001', NULL, NULL, NULL, NULL),
  ('43', '8', '0', 'ﾐﾎﾝｼ', NULL, NULL, NULL, NULL),
  ('43', '9', '0', 'YUCHO.txt', NULL, NULL, NULL, NULL),
  ('43', '10', '0', '00000', NULL, NULL, NULL, NULL),
  ('43', '11', '0', '0000000001', NULL, NULL, NULL, NULL),
  ('43', '12', '0', 'ﾐﾎﾝｼ', NULL, NULL, NULL, NULL),
  ('43', '13', '0', '1', NULL, NULL, NULL, NULL),
  ('43', '14', '0', '1234567', NULL, NULL, NULL, NULL),
  ('43', '15', '0', 'FURIKOMI.txt', NULL, NULL, NULL, NULL),
  ('43', '16', '0', '0001', NULL, NULL, NULL, NULL),
  ('43', '17', '0', '001', NULL, NULL, NULL, NULL),
  ('43', '18', '0', '21', NULL, NULL, NULL, NULL),
  ('43', '19', '0', 'ﾐﾎﾝｷﾞﾝｺｳ', NULL, NULL, NULL, NULL),
  ('43', '20', '0', 'ﾎﾝﾃﾝ', NULL, NULL, NULL, NULL),
  ('43', '21', '0', '見本銀行', NULL, NULL, NULL, NULL),
  ('43', '22', '0', '本店', NULL, NULL, NULL, NULL),
  ('43', '57', '0', '0000000002', NULL, NULL, NULL, NULL),
  ('43', '58', '0', 'ﾐﾎﾝｼ', NULL, NULL, NULL, NULL),
  ('43', '59', '0', 'YUCHO_K.txt', NULL, NULL, NULL, NULL),
  ('43', '60', '0', '00000', NULL, NULL, NULL, NULL),
  ('43', '61', '0', '0000000002', NULL, NULL, NULL, NULL),
  ('43', '62', '0', 'ﾐﾎﾝｼ', NULL, NULL, NULL, NULL),
  ('43', '63', '0', '1', NULL, NULL, NULL, NULL),
  ('43', '64', '0', '7654321', NULL, NULL, NULL, NULL),
  ('43', '65', '0', 'FURIKOMI_K.txt', NULL, NULL, NULL, NULL),
  ('43', '66', '0', '0001', NULL, NULL, NULL, NULL),
  ('43', '67', '0', '001', NULL, NULL, NULL, NULL),
  ('43', '68', '0', '21', NULL, NULL, NULL, NULL),
  ('43', '69', '0', 'ﾐﾎﾝｷﾞﾝｺｳ', NULL, NULL, NULL, NULL),
  ('43', '70', '0', 'ﾎﾝﾃﾝ', NULL, NULL, NULL, NULL),
  ('43', '71', '0', '見本銀行', NULL, NULL, NULL, NULL),
  ('43', '72', '0', '本店', NULL, NULL, NULL, NULL),
  -- 44 受付場所
  ('44', '1', '0', '本庁舎', NULL, NULL, NULL, NULL),
  ('44', '2', '0', '出張所', NULL, NULL, NULL, NULL),
  -- 45 定額給付リスト区分
  ('45', '1', '0', '対象者', NULL, NULL, NULL, NULL),
  ('45', '2', '0', '非対象者', NULL, NULL, NULL, NULL),
  -- 46 子育て給付金区分: 翻訳2 is the amount
  ('46', '0', '0', '対象外', '0', NULL, '0', NULL),
  ('46', '1', '0', '対象児童', '10000', NULL, '1', NULL),
  ('46', '2', '0', '対象児童（加算）', '10000', NULL, '1', NULL),
  -- 47 基準日 (翻訳1, yyyyMMdd)
  ('47', '1', '0', '20260101', NULL, NULL, NULL, NULL),
  -- 48 加算対象項目 (one per 加算項目01..13)
  ('48', '1', '0', '老齢基礎年金', NULL, NULL, '0', NULL),
  ('48', '2', '0', '障害基礎年金', NULL, NULL, '0', NULL),
  ('48', '3', '0', '遺族基礎年金', NULL, NULL, '0', NULL),
  ('48', '4', '0', '児童扶養手当', NULL, NULL, '0', NULL),
  ('48', '5', '0', '特別障害者手当', NULL, NULL, '0', NULL),
  -- 50 振込み障害理由, 51 組戻し理由, 52 返金理由
  ('50', '1', '0', '口座なし', NULL, NULL, NULL, NULL),
  ('50', '2', '0', '名義相違', NULL, NULL, NULL, NULL),
  ('51', '1', '0', '口座解約', NULL, NULL, NULL, NULL),
  ('51', '2', '0', '名義相違', NULL, NULL, NULL, NULL),
  ('52', '1', '0', '二重受給', NULL, NULL, NULL, NULL),
  ('52', '2', '0', '対象外と判明', NULL, NULL, NULL, NULL),
  -- 04 給付情報作成の作成単位 (翻訳2: 1 扶養世帯)
  ('04', '01', '0', '作成単位', '1', NULL, NULL, NULL),
  -- 61 label printer (翻訳2 printer name, 属性1 1 = print labels), 62 font (翻訳2),
  -- 63 barcode area of a scanned application (翻訳2 "x,y", 属性1 "width,height"),
  -- 64 server folder of accepted images (翻訳1), 65 print layout (翻訳2 persons per page,
  -- 属性1 representatives, 属性2 1 = several reports, 属性3 1 = western birth dates),
  -- 66 notice count and periods (翻訳2, 属性1, 属性2), 67 previous-year accounts not used
  ('61', '1', '0', 'ラベルプリンタ', '', '0', NULL, NULL),
  ('62', '1', '0', 'フォント', 'ＭＳ 明朝', NULL, NULL, NULL),
  ('63', '1', '0', 'バーコード位置', '0,0', '400,120', NULL, NULL),
  ('63', '2', '0', 'バーコード位置', '0,0', '400,120', NULL, NULL),
  ('64', '1', '0', 'images', NULL, NULL, NULL, NULL),
  ('64', '2', '0', 'images', NULL, NULL, NULL, NULL),
  ('65', '1', '0', '申請書', '15', '1', '0', '0'),
  ('65', '2', '0', '申請書', '15', '1', '0', '0'),
  ('66', '1', '0', '回数', '1', '', '', NULL),
  ('66', '2', '0', '回数', '1', '', '', NULL),
  ('67', '1', '0', '前年度口座不使用', NULL, '0', '0', '0'),
  -- Z4 日付形式, Z9 和暦元号 (キー1 the era digit of host files, 翻訳1 its name)
  -- Z4: 翻訳1 name, 翻訳2 example, 属性1 the format the host file's dates are read with
  ('Z4', '1', '0', '西暦8桁', '20140401', 'yyyyMMdd', NULL, NULL),
  ('Z4', '2', '0', '西暦スラッシュ', '2014/04/01', 'yyyy/MM/dd', NULL, NULL),
  ('Z4', '3', '0', '和暦7桁（元号数字）', '4260401', 'nyymmdd', NULL, NULL),
  ('Z9', '1', '0', '明治', 'M', '1868/01/25', NULL, NULL),
  ('Z9', '2', '0', '大正', 'T', '1912/07/30', NULL, NULL),
  ('Z9', '3', '0', '昭和', 'S', '1926/12/25', NULL, NULL),
  ('Z9', '4', '0', '平成', 'H', '1989/01/08', NULL, NULL),
  ('Z9', '5', '0', '令和', 'R', '2019/05/01', NULL, NULL)
ON CONFLICT DO NOTHING;

-- Host file import (Cホストデータ管理): X* are the settings of one kind of file, Y* its items.
-- The screens only update these rows, never add them, so every item a file may carry is here:
-- キー1 item code (as C選挙人台帳管理 knows them), 翻訳1 name, 翻訳2 check (date, flag, cNN = code
-- of 項目名 category NN, nNN = number of up to NN digits, zNN = NN full-width characters, NN =
-- up to NN characters), 属性1 size of a code, 属性2 order, 属性3 1 = required, 属性4 date
-- format (Z4 code), 属性5 column in the CSV file, 属性6 length, 属性7 the value meaning "yes".
-- An "H" item is written to the 個人情報 column its 翻訳1 names: H01 臨給表示順, the person's place
-- in the household ('01' the head, whom 給付情報作成 takes as the household's head).
-- X1/Y1 住基データ, X2/Y2 住基異動データ (one CSV line per person, UTF-8), XB/YB and XD/YD the
-- bank accounts of the two benefits.
INSERT INTO kyuufu_u.項目名 (項目種別コード, キー1, キー2, 翻訳1, 属性1)
SELECT x.kind, s.code, '0', s.name, s.value
FROM (VALUES ('X1', 'Host\jyuki.csv'), ('X2', 'Host\idou.csv'),
             ('XB', 'Host\kouza.csv'), ('XD', 'Host\kouza_k.csv')) AS x(kind, file)
CROSS JOIN LATERAL (VALUES
  ('001', 'ホストデータファイル', x.file), ('002', 'レコード長', ''), ('003', '改行コード有無', '1'),
  ('004', 'ファイル形式', '1'), ('005', '文字コード', '4'), ('006', '日付エラーシステム修正', '0'),
  ('007', '住所１分割', '0')) AS s(code, name, value)
ON CONFLICT DO NOTHING;

INSERT INTO kyuufu_u.項目名 (項目種別コード, キー1, キー2, 翻訳1, 翻訳2, 属性1, 属性2, 属性3, 属性4, 属性5, 属性6, 属性7)
SELECT y.kind, i.code, '0', i.name, i.chk, i.size, i.ord, i.req, i.fmt, i.ord, '', i.yes
FROM (VALUES ('Y1'), ('Y2')) AS y(kind)
CROSS JOIN (VALUES
  ('001', '個人番号', 'n15', '', '1', '1', '', ''),
  ('002', '国籍区分', 'n1', '', '2', '0', '', ''),
  ('106', '世帯コード', 'n15', '', '3', '1', '', ''),
  ('801', 'バーコード', 'N20', '', '4', '0', '', ''),
  ('011', '漢字氏名', '100', '', '5', '0', '', ''),
  ('012', 'カナ氏名', '100', '', '6', '0', '', ''),
  ('013', '性別', 'c01', '1', '7', '0', '', ''),
  ('014', '生年月日', 'date', '', '8', '0', '1', ''),
  ('107', '続柄コード', 'c02', '2', '9', '0', '', ''),
  ('108', '続柄名', '50', '', '10', '0', '', ''),
  ('101', '現住所自治体コード', '10', '', '11', '0', '', ''),
  ('102', '現住所住所コード', '20', '', '12', '0', '', ''),
  ('103', '現住所郵便番号', '10', '', '13', '0', '', ''),
  ('104', '現住所１', '200', '', '14', '0', '', ''),
  ('105', '現住所２', '200', '', '15', '0', '', ''),
  ('201', '住民日', 'date', '', '16', '0', '1', ''),
  ('501', '消除日', 'date', '', '17', '0', '1', ''),
  ('901', '定額給付額区分', 'c39', '1', '18', '0', '', ''),
  ('911', '子育て給付金フラグ', 'c46', '1', '19', '0', '', ''),
  ('931', 'ＤＶフラグ', 'flag', '', '20', '0', '', '1'),
  ('H01', '臨給表示順', '10', '', '21', '0', '', '')) AS i(code, name, chk, size, ord, req, fmt, yes)
ON CONFLICT DO NOTHING;

INSERT INTO kyuufu_u.項目名 (項目種別コード, キー1, キー2, 翻訳1, 翻訳2, 属性1, 属性2, 属性3, 属性4, 属性5, 属性6, 属性7)
SELECT y.kind, i.code, '0', i.name, i.chk, '', i.ord, i.req, '', i.ord, '', ''
FROM (VALUES ('YB'), ('YD')) AS y(kind)
CROSS JOIN (VALUES
  ('A01', '照会番号', 'N20', '1', '1'),
  ('A11', '金融機関コード', 'n4', '2', '0'),
  ('A12', '支店コード', 'n3', '3', '0'),
  ('A13', '科目', 'n1', '4', '0'),
  ('A14', '口座番号', 'n7', '5', '0'),
  ('A31', 'ゆうちょ銀行金融機関コード', 'n4', '6', '0'),
  ('A32', 'ゆうちょ銀行記号', 'n5', '7', '0'),
  ('A33', 'ゆうちょ銀行番号', 'n8', '8', '0'),
  ('A91', '口座名義人', '100', '9', '0')) AS i(code, name, chk, ord, req)
ON CONFLICT DO NOTHING;

-- The recipient databases carry a copy of 項目名 (their v項目名_* views read it).
INSERT INTO kyuufu_j.項目名 SELECT * FROM kyuufu_u.項目名 ON CONFLICT DO NOTHING;
INSERT INTO kyuufu_jk.項目名 SELECT * FROM kyuufu_u.項目名 ON CONFLICT DO NOTHING;

-- 銀行マスタ: a few banks and branches.
INSERT INTO kyuufu_u.銀行マスタ (銀行コード, 支店コード, 銀行名カナ, 支店名カナ, 銀行名, 支店名)
SELECT * FROM (VALUES
  ('0001', '001', 'ﾐﾎﾝｷﾞﾝｺｳ', 'ﾎﾝﾃﾝ', '見本銀行', '本店'),
  ('0001', '002', 'ﾐﾎﾝｷﾞﾝｺｳ', 'ｴｷﾏｴ', '見本銀行', '駅前支店'),
  ('0002', '100', 'ｻﾝﾌﾟﾙｼﾝｷﾝ', 'ﾎﾝﾃﾝ', 'サンプル信用金庫', '本店'),
  ('9900', '018', 'ﾕｳﾁﾖｷﾞﾝｺｳ', 'ｾﾞﾛｲﾁﾊﾁ', 'ゆうちょ銀行', '〇一八店')) AS v
WHERE NOT EXISTS (SELECT 1 FROM kyuufu_u.銀行マスタ);

-- People (個人情報, in both recipient databases) and their households (定額給付情報, mode 0
-- 臨時福祉給付金; one household also in mode 1 子育て). 子育てバーコード are 12 digits; 臨給表示順 is
-- each person's place in the household, '01' the head.
DO $$
DECLARE
  s text;
BEGIN
  FOREACH s IN ARRAY ARRAY['kyuufu_j', 'kyuufu_jk'] LOOP
    EXECUTE format($q$
INSERT INTO %I.個人情報 (個人番号, 国籍区分, 世帯コード, 本世帯コード, バーコード, 子育てバーコード,
    漢字氏名, カナ氏名, 清音カナ氏名, 性別, 生年月日, 続柄コード, 続柄名, 住民区分,
    現住所自治体コード, 現住所住所コード, 現住所郵便番号, 現住所1, 現住所2,
    基準日郵便番号, 基準日住所1, 基準日住所2, 電話番号,
    定額給付額区分, 臨時給付判定履歴, 子育て給付金フラグ, 子育て給付判定履歴,
    定額給付辞退フラグ, 子育て給付辞退フラグ, dvフラグ, 扶養主フラグ, 被扶養者フラグ, 受給者フラグ,
    税区分, 臨給表示順, 子育表示順)
VALUES
  (100001, 0, 1001, 1001, '1001', '000000100111', '給付　太郎', 'ｷｭｳﾌ ﾀﾛｳ', 'ｷﾕｳﾌ ﾀﾛｳ',
   '1', '1950-04-01', '1', '世帯主', '0', '999999', '001', '1000001', '見本市本町一丁目1番1号', NULL,
   '1000001', '見本市本町一丁目1番1号', NULL, '000-000-0001',
   '1', '1', '0', '0', '0', '0', '0', '1', '0', '1', '0', '01', '01'),
  (100002, 0, 1001, 1001, '1001', '000000100111', '給付　花子', 'ｷｭｳﾌ ﾊﾅｺ', 'ｷﾕｳﾌ ﾊﾅｺ',
   '2', '1953-08-15', '2', '妻', '0', '999999', '001', '1000001', '見本市本町一丁目1番1号', NULL,
   '1000001', '見本市本町一丁目1番1号', NULL, '000-000-0001',
   '2', '2', '0', '0', '0', '0', '0', '0', '1', '1', '0', '02', '02'),
  (100003, 0, 1002, 1002, '1002', NULL, '見本　次郎', 'ﾐﾎﾝ ｼﾞﾛｳ', 'ﾐﾎﾝ ｼﾞﾛｳ',
   '1', '1948-11-03', '1', '世帯主', '0', '999999', '002', '1000002', '見本市本町二丁目2番2号', '見本荘101',
   '1000002', '見本市本町二丁目2番2号', '見本荘101', '000-000-0002',
   '1', '1', '0', '0', '0', '0', '0', '1', '0', '1', '0', '01', '01'),
  (100004, 0, 1003, 1003, '1003', '000000100311', '例示　三郎', 'ﾚｲｼﾞ ｻﾌﾞﾛｳ', 'ﾚｲｼ ｻﾌﾛｳ',
   '1', '1975-02-10', '1', '世帯主', '0', '999999', '003', '1000003', '見本市緑町3番3号', NULL,
   '1000003', '見本市緑町3番3号', NULL, '000-000-0003',
   '1', '1', '1', '1', '0', '0', '0', '1', '0', '1', '0', '01', '01'),
  (100005, 0, 1003, 1003, '1003', '000000100311', '例示　四郎', 'ﾚｲｼﾞ ｼﾛｳ', 'ﾚｲｼ ｼﾛｳ',
   '1', '2015-06-20', '4', '子', '0', '999999', '003', '1000003', '見本市緑町3番3号', NULL,
   '1000003', '見本市緑町3番3号', NULL, '000-000-0003',
   '0', '0', '2', '2', '0', '0', '0', '0', '1', '0', '0', '02', '02')
ON CONFLICT DO NOTHING$q$, s);
    -- Dates as the host file gives them (yyyyMMdd text).
    EXECUTE format('UPDATE %I.個人情報 SET 住民日 = CASE WHEN 生年月日 > ''2000-01-01'' THEN to_char(生年月日, ''YYYYMMDD'')'
                   ' ELSE ''20000401'' END WHERE 住民日 IS NULL', s);
  END LOOP;
END $$;

INSERT INTO kyuufu_u.定額給付情報 (種別コード, 国籍区分, 世帯コード, 支給番号, 世帯人数, 代表者番号,
    バーコード, 申請者番号, 状態フラグ, 発送日, 受付日, 受付場所コード, 受付端末, 審査日, 審査日時,
    審査結果, 口座情報登録日, 給付方法, 給付額計, 申請勧奨不達)
VALUES
  (0, 0, 1001, 1001, 2, 100001, '1001', 100001, 1, '2026-01-15', NULL, NULL, NULL, NULL, NULL,
   NULL, NULL, NULL, 45000, '0'),
  (0, 0, 1002, 1002, 1, 100003, '1002', 100003, 4, '2026-01-15', '2026-02-02', '1', 'PC01', NULL, NULL,
   NULL, NULL, NULL, 15000, '0'),
  (0, 0, 1003, 1003, 2, 100004, '1003', 100004, 6, '2026-01-15', '2026-02-03', '1', 'PC01', '2026-02-04',
   '2026-02-04 10:00:00', 0, '2026-02-04', '1', 15000, '0'),
  (1, 0, 1003, 1003, 2, 100004, '000000100311', 100004, 1, '2026-01-15', NULL, NULL, NULL, NULL, NULL,
   NULL, NULL, NULL, 20000, '0')
ON CONFLICT DO NOTHING;

INSERT INTO kyuufu_u.振込情報 (種別コード, 国籍区分, 世帯コード, 支給方法区分, 金融機関区分, 金融機関コード,
    支店コード, 口座種類コード, 口座番号, 口座名義人カナ, 削除フラグ, 口座情報登録日)
SELECT 0, 0, 1003, '1', '0', 1, 2, '1', 1234567, 'ﾚｲｼﾞ ｻﾌﾞﾛｳ', '0', '2026-02-04'
WHERE NOT EXISTS (SELECT 1 FROM kyuufu_u.振込情報 WHERE 種別コード = 0 AND 世帯コード = 1003);

INSERT INTO kyuufu_m.メモ情報 (種別コード, 国籍区分, 世帯コード, メモ)
SELECT 0, 0, 1002, '電話で問い合わせあり。'
WHERE NOT EXISTS (SELECT 1 FROM kyuufu_m.メモ情報 WHERE 種別コード = 0 AND 世帯コード = 1002);

-- 振込データ出力: two more households whose accounts are ready to pay (状態フラグ 6, mode 0), one
-- at a bank (見本信用金庫 本店; 支給方法区分 1, 金融機関区分 0, 口座種類 0 普通) and one at Japan
-- Post (支給方法区分 2, 金融機関区分 1, 金融機関コード 9900, 支店コード = 5-digit 記号, 口座番号 =
-- 8-digit 番号), as the account screens and the account import store them; names in half-width
-- kana, as GetBankText stores them. Their dates are in March 2026, after the period that the
-- seed's households fill. The bank's kana names are half-width, as in the Zengin bank file, so
-- that each record of the transfer file is 120 bytes in Shift_JIS.
INSERT INTO kyuufu_u.銀行マスタ (銀行コード, 支店コード, 銀行名カナ, 支店名カナ, 銀行名, 支店名)
SELECT '0003', '001', 'ﾐﾎﾝｼﾝｷﾝ', 'ﾎﾝﾃﾝ', '見本信用金庫', '本店'
WHERE NOT EXISTS (SELECT 1 FROM kyuufu_u.銀行マスタ WHERE 銀行コード = '0003');

DO $$
DECLARE
  s text;
BEGIN
  FOREACH s IN ARRAY ARRAY['kyuufu_j', 'kyuufu_jk'] LOOP
    EXECUTE format($q$
INSERT INTO %I.個人情報 (個人番号, 国籍区分, 世帯コード, 本世帯コード, バーコード, 漢字氏名, カナ氏名, 性別,
    生年月日, 続柄コード, 続柄名, 住民区分, 現住所自治体コード, 現住所郵便番号, 現住所1, 定額給付額区分,
    臨給表示順)
VALUES
  (100006, 0, 1004, 1004, '1004', '定額　一郎', 'ﾃｲｶﾞｸ ｲﾁﾛｳ', '1', '1960-05-05', '1', '世帯主',
   '0', '999999', '1000001', '見本市本町一丁目4番4号', '1', '01'),
  (100007, 0, 1005, 1005, '1005', '郵貯　花子', 'ﾕｳﾁｮ ﾊﾅｺ', '2', '1965-07-07', '1', '世帯主',
   '0', '999999', '1000002', '見本市本町二丁目5番5号', '1', '01')
ON CONFLICT DO NOTHING$q$, s);
  END LOOP;
END $$;

INSERT INTO kyuufu_u.定額給付情報 (種別コード, 国籍区分, 世帯コード, 支給番号, 世帯人数, 代表者番号,
    バーコード, 申請者番号, 状態フラグ, 発送日, 受付日, 受付場所コード, 受付端末, 審査日, 審査日時,
    審査結果, 口座情報登録日, 給付方法, 給付額計, 申請勧奨不達)
VALUES
  (0, 0, 1004, 1004, 1, 100006, '1004', 100006, 6, '2026-03-02', '2026-03-09', '1', 'PC01', '2026-03-10',
   '2026-03-10 10:00:00', 0, '2026-03-10', '1', 15000, '0'),
  (0, 0, 1005, 1005, 1, 100007, '1005', 100007, 6, '2026-03-02', '2026-03-09', '1', 'PC01', '2026-03-10',
   '2026-03-10 11:00:00', 0, '2026-03-11', '1', 15000, '0')
ON CONFLICT DO NOTHING;

INSERT INTO kyuufu_u.振込情報 (種別コード, 国籍区分, 世帯コード, 支給方法区分, 金融機関区分, 金融機関コード,
    支店コード, 口座種類コード, 口座番号, 口座名義人カナ, 削除フラグ, 口座情報登録日)
SELECT v.* FROM (VALUES
  (0, 0, 1004::bigint, '1', '0', 3, 1, '0', 7654321::bigint, 'ﾃｲｶﾞｸ ｲﾁﾛｳ', '0', '2026-03-10'::timestamp),
  (0, 0, 1005::bigint, '2', '1', 9900, 11520, NULL, 12345671::bigint, 'ﾕｳﾁﾖ ﾊﾅｺ', '0', '2026-03-11'::timestamp)) AS v
WHERE NOT EXISTS (SELECT 1 FROM kyuufu_u.振込情報 w WHERE w.種別コード = 0 AND w.世帯コード = v.column3);

-- 審査済一覧 and the 返金 notices: one household checked (状態フラグ 5, 審査結果 0), one to repay
-- (10 返金対象) and one repaid (18 返金済), their people marked 臨時給付返金フラグ '1'. Dates in
-- April 2026, after the periods the other households fill.
DO $$
DECLARE
  s text;
BEGIN
  FOREACH s IN ARRAY ARRAY['kyuufu_j', 'kyuufu_jk'] LOOP
    EXECUTE format($q$
INSERT INTO %I.個人情報 (個人番号, 国籍区分, 世帯コード, 本世帯コード, バーコード, 漢字氏名, カナ氏名, 性別,
    生年月日, 続柄コード, 続柄名, 住民区分, 現住所自治体コード, 現住所郵便番号, 現住所1, 定額給付額区分,
    臨時給付返金フラグ, 臨給表示順)
VALUES
  (100008, 0, 1006, 1006, '1006', '審査　済子', 'ｼﾝｻ ｽﾐｺ', '2', '1970-01-06', '1', '世帯主',
   '0', '999999', '1000006', '見本市本町六丁目6番6号', '1', NULL, '01'),
  (100009, 0, 1007, 1007, '1007', '返金　一男', 'ﾍﾝｷﾝ ｶｽﾞｵ', '1', '1955-02-07', '1', '世帯主',
   '0', '999999', '1000007', '見本市本町七丁目7番7号', '1', '1', '01'),
  (100010, 0, 1008, 1008, '1008', '返済　二郎', 'ﾍﾝｻｲ ｼﾞﾛｳ', '1', '1958-03-08', '1', '世帯主',
   '0', '999999', '1000008', '見本市本町八丁目8番8号', '1', '1', '01')
ON CONFLICT DO NOTHING$q$, s);
  END LOOP;
END $$;

INSERT INTO kyuufu_u.定額給付情報 (種別コード, 国籍区分, 世帯コード, 支給番号, 世帯人数, 代表者番号,
    バーコード, 申請者番号, 状態フラグ, 発送日, 受付日, 受付場所コード, 受付端末, 審査日, 審査日時,
    審査結果, 給付方法, 給付額計, 申請勧奨不達, 返金日)
VALUES
  (0, 0, 1006, 1006, 1, 100008, '1006', 100008, 5, '2026-04-01', '2026-04-06', '1', 'PC01', '2026-04-07',
   '2026-04-07 10:00:00', 0, '1', 15000, '0', NULL),
  (0, 0, 1007, 1007, 1, 100009, '1007', 100009, 10, '2026-04-01', '2026-04-06', '1', 'PC01', '2026-04-07',
   '2026-04-07 11:00:00', 0, '1', 15000, '0', NULL),
  (0, 0, 1008, 1008, 1, 100010, '1008', 100010, 18, '2026-04-01', '2026-04-06', '1', 'PC01', '2026-04-07',
   '2026-04-07 12:00:00', 0, '1', 15000, '0', '2026-04-20')
ON CONFLICT DO NOTHING;
