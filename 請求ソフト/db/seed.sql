-- 請求ソフト: seed data (load after schema.sql).
-- Only what makes the screens usable on a fresh database:
--   * login: user id "admin", password "admin" (管理者, YOBI_01 = '1', so it may open ユーザ情報).
--   * DB_VERSION '1.0' / '1.0.0': the values of UPDATE/VerSys.ini ([Version] MasterVersion=1.0,
--     SoftVersion=1.0.0). CompareVersion (Module1.2.vb) then finds the ini no newer than the
--     database, so Frm_Menu asks for no version update.
--   * M_SHIMEBI: one closing date in the future (the program needs the earliest future one).
--   * "FNコード": the code kinds the screens list or look up, with names and values taken from the
--     code's own constants and comments. Every row is valid from 10000101 to 99981231.
-- Unit prices and the other vendor tables ("FZ事業変数情報", "FZ事業要件情報", "FZ経過措置日付") stay
-- empty: tests and users put in their own.

INSERT INTO m_user (user_id, user_name, user_password, create_time, update_time,
                    create_user_id, create_user_name, update_user_id, update_user_name, yobi_01)
VALUES ('admin', '管理者', 'admin', now(), now(), 'admin', '管理者', 'admin', '管理者', '1');

INSERT INTO db_version (version, s_version) VALUES ('1.0', '1.0.0');

INSERT INTO m_shimebi (shimebi_date, shimebi_time) VALUES ('2099-12-31', '17:00:00');

-- "FNコード": コード種別ID, システムコード (= コード), コード名称, コード略語1, コード略語2, 分類コード1, 順序
CREATE TEMPORARY TABLE fn_seed (kind text, code text, name text, abbr1 text, abbr2 text, bunrui1 text, seq serial);
INSERT INTO fn_seed (kind, code, name, abbr1, abbr2, bunrui1) VALUES
-- 020401 公立区分 (M_SHISETSUJOHO.KOURITSU_KBN)
('020401', '1', '公立', '公立', '公', NULL),
('020401', '2', '私立', '私立', '私', NULL),
-- 020405 施設・事業所種別 (P_SK006 Module1.vb cSHISETSU_SBT_*)
('020405', '01', '保育所', '保育所', '保育所', NULL),
('020405', '02', '幼稚園', '幼稚園', '幼稚園', NULL),
('020405', '03', '認定こども園（幼保連携型）', '幼保連携型', '幼保連携', NULL),
('020405', '04', '認定こども園（幼稚園型）', '幼稚園型', '幼稚園型', NULL),
('020405', '05', '認定こども園（保育所型）', '保育所型', '保育所型', NULL),
('020405', '06', '認定こども園（地方裁量型）', '地方裁量型', '地方裁量', NULL),
('020405', '07', '小規模保育事業A型', '小規模A型', '小規模A', NULL),
('020405', '08', '小規模保育事業B型', '小規模B型', '小規模B', NULL),
('020405', '09', '小規模保育事業C型', '小規模C型', '小規模C', NULL),
('020405', '10', '家庭的保育事業', '家庭的保育', '家庭的', NULL),
('020405', '11', '居宅訪問型保育事業', '居宅訪問型', '居宅訪問', NULL),
('020405', '12', '事業所内保育事業', '事業所内保育', '事業所内', NULL),
-- 020406 地域区分 (M_SHISETSUJOHO.CHIIKI_KBN)
('020406', '01', '20/100地域', '20/100', '20/100', NULL),
('020406', '02', '16/100地域', '16/100', '16/100', NULL),
('020406', '03', '15/100地域', '15/100', '15/100', NULL),
('020406', '04', '12/100地域', '12/100', '12/100', NULL),
('020406', '05', '10/100地域', '10/100', '10/100', NULL),
('020406', '06', '6/100地域', '6/100', '6/100', NULL),
('020406', '07', '3/100地域', '3/100', '3/100', NULL),
('020406', '08', 'その他地域', 'その他', 'その他', NULL),
-- 020422 保育必要量 (Frm_Jidou_Master_Main.vb hoikuMu/hoikuTan/hoikuHyou: 00 無, 01 短時間, 02 標準; Module1.7.vb '02' 標準時間)
('020422', '00', '無', '無', '無', NULL),
('020422', '01', '保育短時間', '短時間', '短時間', NULL),
('020422', '02', '保育標準時間', '標準', '標準時間', NULL),
-- 022005 保育必要量 (2号・3号の子どもの一覧, Frm_Jidou_Master_Main.2.vb)
('022005', '01', '保育短時間', '短時間', '短時間', NULL),
('022005', '02', '保育標準時間', '標準', '標準時間', NULL),
-- 020423 従業員枠児童
('020423', '0', '該当しない', '非該当', '非該当', NULL),
('020423', '1', '従業員枠', '従業員枠', '従業員', NULL),
-- 022001 認定区分 (Frm_Seikyu_Jidou.vb NINTEI1..3)
('022001', '1', '１号認定', '１号', '1号', NULL),
('022001', '2', '２号認定', '２号', '2号', NULL),
('022001', '3', '３号認定', '３号', '3号', NULL),
-- 022008 特例該当事由
('022008', '0', '該当なし', '該当なし', 'なし', NULL),
('022008', '1', '特例給付', '特例給付', '特例', NULL),
-- 022032 有無 (補足給付, 延長利用区分)
('022032', '0', '無', '無', '無', NULL),
('022032', '1', '有', '有', '有', NULL),
-- 022036 負担区分 (基準額; Module1.vb hutanKb48 "48")
('022036', '01', '生活保護世帯', '生活保護', '生保', NULL),
('022036', '02', '市町村民税非課税世帯', '非課税', '非課税', NULL),
('022036', '21', '生活保護世帯（保育標準時間）', '生活保護', '生保', NULL),
('022036', '22', '市町村民税非課税世帯（保育標準時間）', '非課税', '非課税', NULL),
('022036', '48', '市町村民税所得割課税額48,600円未満', '48,600円未満', '48未満', NULL),
('022036', '49', '市町村民税所得割課税額48,600円以上', '48,600円以上', '48以上', NULL),
-- 023111 曜日 (Frm_Seikyu_Jidou.3.vb: the first character of the name is the grid's weekday)
('023111', '1', '日曜日', '日', '日', NULL),
('023111', '2', '月曜日', '月', '月', NULL),
('023111', '3', '火曜日', '火', '火', NULL),
('023111', '4', '水曜日', '水', '水', NULL),
('023111', '5', '木曜日', '木', '木', NULL),
('023111', '6', '金曜日', '金', '金', NULL),
('023111', '7', '土曜日', '土', '土', NULL),
-- 025003 請求種別 (Frm_Seikyu.vb: 01 個別登録, 02 再申請)
('025003', '01', '通常請求', '通常', '通常', NULL),
('025003', '02', '再請求', '再請求', '再請求', NULL),
-- 028401 障害児・副食費免除の区分; 分類コード1 picks the list (Frm_Jidou_Master_Main.2.vb:
-- 999 副食費免除区分・障害児区分, 801 障害児保育加算区分, 803 障害認定区分; Bunrui1CSet adds 非該当 0
-- itself except for 999)
('028401', '0', '非該当', '非該当', '非該当', '999'),
('028401', '1', '該当', '該当', '該当', '999'),
('028401', '1', '障害児保育加算対象', '加算対象', '加算', '801'),
('028401', '1', '障害者手帳等あり', '手帳等', '手帳', '803'),
('028401', '2', '医師の診断等', '診断等', '診断', '803'),
-- 028418..028420 延長保育の種別 (Frm_Print_SeikyuUchiwake.vb)
('028418', '1', '延長保育（朝）', '朝', '朝', NULL),
('028419', '1', '延長保育（夕）', '夕', '夕', NULL),
('028420', '1', '延長保育（土曜）', '土曜', '土曜', NULL),
-- SK0001 クラス年齢 (Frm_Serch_Jidou.vb formats the age "00"; Module1.3 ClassNenreiSet names)
('SK0001', '00', '０歳児', '０歳児', '0歳', NULL),
('SK0001', '01', '１歳児', '１歳児', '1歳', NULL),
('SK0001', '02', '２歳児', '２歳児', '2歳', NULL),
('SK0001', '03', '３歳児', '３歳児', '3歳', NULL),
('SK0001', '04', '４歳児', '４歳児', '4歳', NULL),
('SK0001', '05', '５歳児', '５歳児', '5歳', NULL),
-- SK0004 兄弟区分
('SK0004', '1', '第１子', '第１子', '1子', NULL),
('SK0004', '2', '第２子', '第２子', '2子', NULL),
('SK0004', '3', '第３子以降', '第３子以降', '3子', NULL),
-- SK0010 負担区分（国徴収） (FUTAN_KBN_KUNI '00', '01', '02')
('SK0010', '00', '減免なし', '減免なし', 'なし', NULL),
('SK0010', '01', '半額', '半額', '半額', NULL),
('SK0010', '02', '無償', '無償', '無償', NULL),
-- FKD05CD3017 預かり保育料区分 (Frm_Seikyu_Jidou.vb cAZUKARISYUBETU_*: 0 なし, 1 通, 2 月)
('FKD05CD3017', '0', 'なし', 'なし', 'なし', NULL),
('FKD05CD3017', '1', '通', '通', '通', NULL),
('FKD05CD3017', '2', '月', '月', '月', NULL),
-- 020417 請求コード（加算） (Frm_Seikyu_Jidou.vb cSYSCD_*; 899 その他 in Frm_Seikyu_Shisetsu.7.vb)
('020417', '819', '保育料減免（食費：無償化）', '保育料減免', '減免', NULL),
('020417', '820', '障害児加算', '障害児加算', '障害児', NULL),
('020417', '826', '一時預かり（通園、保育利用）H', '一時預かりH', '一時H', NULL),
('020417', '827', '一時預かり（通園、保育利用）Y', '一時預かりY', '一時Y', NULL),
('020417', '828', '一時預かり（月の子ども、園児の家庭）', '一時預かり月', '一時月', NULL),
('020417', '882', '施設型給付時間延長加算（朝）', '時間延長朝', '延長朝', NULL),
('020417', '883', '施設型給付時間延長加算（夕）', '時間延長夕', '延長夕', NULL),
('020417', '884', '単価（施設分）（朝）', '単価施設朝', '施設朝', NULL),
('020417', '885', '単価（施設分）（夕）', '単価施設夕', '施設夕', NULL),
('020417', '899', 'その他', 'その他', 'その他', NULL);

INSERT INTO "FNコード" ("コード種別ID", "システムコード", "コード", "コード名称", "コード略語1", "コード略語2",
                        "分類コード1", "開始年月日", "終了年月日", "順序")
SELECT kind, code, code, name, abbr1, abbr2, bunrui1, '10000101', '99981231',
       row_number() OVER (PARTITION BY kind ORDER BY seq)
FROM fn_seed ORDER BY seq;
DROP TABLE fn_seed;

-- SK0020 月別入力の入力種別 (Frm_Shisetsu_Master_Main cM_NYURYOKU_SBT → Frm_Monthly_Input_Master_Main_Combo,
-- M_MONTHLY_INPUT_S): システムコード = INPUT_SBT as the program reads it, コード名称 = kind name,
-- コード略語1 = classification caption (BUNRUI1; none: no classification), コード略語2 = value column header,
-- 分類コード1 = classification code kind, 分類コード2 = value code kind (the cells are combo boxes of it).
--   01 月初児童数 (Module1.8.vb Get_Gessho_JidouSu, BUNRUI1 = 認定区分)
--   02 市外初日児童数 (________.2.vb Get_ShigaiShojitsuJidosu, Get_Gessho_SHIGAI_JidouSu, BUNRUI1 = 認定区分)
--   04 産明け保育優先職員数 (Check_SANAKE, Module1.6.vb 産明保育優先職員数, Frm_CSV_Output.5.vb)
--   05 年度限定型保育の児童数 (Module1.8.vb Get_Gessho_NendoGentei_JidouSu, BUNRUI1 04 ０歳児 … 01 ４・５歳児)
--   06 副食費実施日数 (Module1.12.vb Get_Fukushokuhi_JissiNissu, iKyushokuNissu, capped at 25)
--   07 土曜日閉所日数 (Module1.12.vb Get_DoyoHeishoNissuKbn: 1 1日, 2 2日, 3 3日以上, 4 全て, blank 無)
--   08 地域活動実費 (Module1.12.vb GetChiikiKatsudoJippi, ________.2.vb Get_ChiikiKatsudoJippi, yen)
-- Value kinds: SK0021 人数 0-99, SK0022 日数 0-31, SK0023 土曜日閉所日数 1-4 (07 shows コード略語1),
-- SK0024 円 0-100,000 by 1,000. The cells show コード名称 (07: コード略語1) and Mono's grid combo stores the shown
-- text as the value, so the shown text is the code itself. Classification kind SK0025 年齢区分 for 05;
-- 02 and 01 use 022001 認定区分.
INSERT INTO "FNコード" ("コード種別ID", "システムコード", "コード", "コード名称", "コード略語1", "コード略語2",
                        "分類コード1", "分類コード2", "開始年月日", "終了年月日", "順序")
SELECT kind, code, code, name, abbr1, abbr2, bunrui1, bunrui2, '10000101', '99981231',
       row_number() OVER (PARTITION BY kind ORDER BY seq)
FROM (VALUES
  (1, 'SK0020', '01', '月初児童数', '認定区分', '児童数（人）', '022001', 'SK0021'),
  (2, 'SK0020', '02', '市外初日児童数', '認定区分', '児童数（人）', '022001', 'SK0021'),
  (3, 'SK0020', '04', '産明け保育優先職員数', NULL, '職員数（人）', NULL, 'SK0021'),
  (4, 'SK0020', '05', '年度限定型保育の児童数', '年齢区分', '児童数（人）', 'SK0025', 'SK0021'),
  (5, 'SK0020', '06', '副食費実施日数', NULL, '日数（日）', NULL, 'SK0022'),
  (6, 'SK0020', '07', '土曜日閉所日数', NULL, '閉所日数(3:3日以上,4:全て)', NULL, 'SK0023'),
  (7, 'SK0020', '08', '地域活動実費', NULL, '実費（円）', NULL, 'SK0024'),
  (8, 'SK0023', '1', '1日', '1', '1日', NULL, NULL),
  (9, 'SK0023', '2', '2日', '2', '2日', NULL, NULL),
  (10, 'SK0023', '3', '3日以上', '3', '3日以上', NULL, NULL),
  (11, 'SK0023', '4', '全て', '4', '全て', NULL, NULL),
  (12, 'SK0025', '04', '０歳児', '０歳児', '0歳', NULL, NULL),
  (13, 'SK0025', '03', '１・２歳児', '１・２歳児', '1・2歳', NULL, NULL),
  (14, 'SK0025', '02', '３歳児', '３歳児', '3歳', NULL, NULL),
  (15, 'SK0025', '01', '４・５歳児', '４・５歳児', '4・5歳', NULL, NULL)
) AS t (seq, kind, code, name, abbr1, abbr2, bunrui1, bunrui2);

INSERT INTO "FNコード" ("コード種別ID", "システムコード", "コード", "コード名称", "コード略語1", "コード略語2",
                        "開始年月日", "終了年月日", "順序")
SELECT kind, n::text, n::text, n::text, n::text, n::text,
       '10000101', '99981231', row_number() OVER (PARTITION BY kind ORDER BY n)
FROM (SELECT 'SK0021' AS kind, generate_series(0, 99) AS n
      UNION ALL SELECT 'SK0022', generate_series(0, 31)
      UNION ALL SELECT 'SK0024', generate_series(0, 100000, 1000)) AS v;
