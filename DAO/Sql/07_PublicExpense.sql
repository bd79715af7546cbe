-- 公費マスタ（011 PublicExpenseMaster が読み書きする表）
-- T0KHI01：公費（法別番号と適用開始年月がキー）。DB_YSN_SEQ 優先順位、DB_KHIRYK_KNJ 公費略称、DB_KHINAM_KNJ 公費名称、
-- DB_KYF_PER 公費給付率（％）。区分（'1'/'0'）：DB_HNNFTN_KBN 本人負担あり、DB_SHOTNDK_KBN 生保単独のみ公費併用、
-- DB_SKJFK_KBN 削除不可（あらかじめ登録されている公費）
CREATE TABLE T0KHI01 (DB_HBT_BAN TEXT, DB_TKYSTA_YMM TEXT, DB_TKYEND_YMM TEXT, DB_YSN_SEQ INTEGER, DB_KHIRYK_KNJ TEXT,
    DB_KHINAM_KNJ TEXT, DB_KYF_PER INTEGER, DB_HNNFTN_KBN TEXT, DB_SHOTNDK_KBN TEXT, DB_SKJFK_KBN TEXT,
    PRIMARY KEY (DB_HBT_BAN, DB_TKYSTA_YMM));
-- T0KHI02：公費適用サービス種類。区分（'1'/'0'）：DB_MSI_KBN 明細、DB_KNK_KBN 緊急時施設療養費、DB_TKTSRY_KBN 特定診療費、
-- DB_SKJ_KBN 食事、DB_TKTNYS_KBN 特定入所者介護サービス費
CREATE TABLE T0KHI02 (DB_HBT_BAN TEXT, DB_TKYSTA_YMM TEXT, DB_SVSSYU_COD TEXT, DB_MSI_KBN TEXT, DB_KNK_KBN TEXT,
    DB_TKTSRY_KBN TEXT, DB_SKJ_KBN TEXT, DB_TKTNYS_KBN TEXT, PRIMARY KEY (DB_HBT_BAN, DB_TKYSTA_YMM, DB_SVSSYU_COD));

-- あらかじめ登録されている公費（介護給付費の公費負担医療等、優先順位の順）
INSERT INTO T0KHI01 VALUES
    ('10', '200304', '999999', 1, '感染症３７条の２', '感染症の予防及び感染症の患者に対する医療に関する法律　一般患者に対する医療', 95, '1', '0', '1'),
    ('21', '200304', '999999', 2, '精神通院医療', '障害者総合支援法　精神通院医療', 100, '1', '0', '1'),
    ('15', '200304', '999999', 3, '更生医療', '障害者総合支援法　更生医療', 100, '1', '0', '1'),
    ('19', '200304', '999999', 4, '原爆一般疾病', '原子爆弾被爆者に対する援護に関する法律　一般疾病医療費の給付', 100, '0', '0', '1'),
    ('54', '201501', '999999', 5, '難病法', '難病の患者に対する医療等に関する法律　特定医療', 100, '1', '0', '1'),
    ('51', '200304', '999999', 6, '特定疾患', '特定疾患治療研究事業　治療研究に係る医療の給付', 100, '1', '0', '1'),
    ('86', '200304', '999999', 7, '被爆体験者', '被爆体験者精神影響等調査研究事業', 100, '0', '0', '1'),
    ('87', '200304', '999999', 8, 'メチル水銀', 'メチル水銀の健康影響に係る調査研究事業', 100, '0', '0', '1'),
    ('88', '200304', '999999', 9, '水俣病総合対策', '水俣病総合対策費の国庫補助', 100, '0', '0', '1'),
    ('66', '200603', '999999', 10, '石綿健康被害', '石綿による健康被害の救済に関する法律　指定疾病に係る医療', 100, '0', '0', '1'),
    ('58', '200304', '999999', 11, '障害者施策', '障害者施策による利用者負担の軽減（全額免除）', 100, '0', '0', '1'),
    ('81', '200304', '999999', 12, '被爆者助成', '原爆被爆者の介護保険等利用者負担に対する助成事業', 100, '0', '0', '1'),
    ('25', '200804', '999999', 13, '中国残留邦人', '中国残留邦人等の支援給付', 100, '1', '0', '1'),
    ('12', '200304', '999999', 14, '生活保護', '生活保護法　介護扶助', 100, '1', '1', '1');

-- 公費適用サービス種類：医療系サービス
INSERT INTO T0KHI02 (DB_HBT_BAN, DB_TKYSTA_YMM, DB_SVSSYU_COD, DB_MSI_KBN, DB_KNK_KBN, DB_TKTSRY_KBN, DB_SKJ_KBN, DB_TKTNYS_KBN)
    SELECT DISTINCT H.DB_HBT_BAN, H.DB_TKYSTA_YMM, K.DB_SVSSYU_COD, '1', '1', '1', '1', '1' FROM T0KHI01 H, T0SVK01 K
    WHERE H.DB_HBT_BAN IN ('10', '15', '19', '86', '87', '88', '66')
    AND K.DB_SVSSYU_COD IN ('13', '14', '16', '22', '23', '2A', '25', '26', '2B', '31', '34', '52', '53', '55', '63', '64', '66', '77');
-- 訪問看護、訪問リハビリテーション、居宅療養管理指導、療養施設
INSERT INTO T0KHI02 (DB_HBT_BAN, DB_TKYSTA_YMM, DB_SVSSYU_COD, DB_MSI_KBN, DB_KNK_KBN, DB_TKTSRY_KBN, DB_SKJ_KBN, DB_TKTNYS_KBN)
    SELECT DISTINCT H.DB_HBT_BAN, H.DB_TKYSTA_YMM, K.DB_SVSSYU_COD, '1', '1', '1', '1', '1' FROM T0KHI01 H, T0SVK01 K
    WHERE H.DB_HBT_BAN IN ('54', '51') AND K.DB_SVSSYU_COD IN ('13', '14', '31', '34', '53', '55', '63', '64', '77');
-- 訪問看護
INSERT INTO T0KHI02 (DB_HBT_BAN, DB_TKYSTA_YMM, DB_SVSSYU_COD, DB_MSI_KBN, DB_KNK_KBN, DB_TKTSRY_KBN, DB_SKJ_KBN, DB_TKTNYS_KBN)
    VALUES ('21', '200304', '13', '1', '1', '1', '1', '1'), ('21', '200304', '63', '1', '1', '1', '1', '1');
-- 訪問介護系サービス
INSERT INTO T0KHI02 (DB_HBT_BAN, DB_TKYSTA_YMM, DB_SVSSYU_COD, DB_MSI_KBN, DB_KNK_KBN, DB_TKTSRY_KBN, DB_SKJ_KBN, DB_TKTNYS_KBN)
    SELECT DISTINCT H.DB_HBT_BAN, H.DB_TKYSTA_YMM, K.DB_SVSSYU_COD, '1', '1', '1', '1', '1' FROM T0KHI01 H, T0SVK01 K
    WHERE H.DB_HBT_BAN = '58' AND K.DB_SVSSYU_COD IN ('11', '61', '71', '76', 'A1', 'A2', 'A3', 'A4');
-- 福祉系サービス
INSERT INTO T0KHI02 (DB_HBT_BAN, DB_TKYSTA_YMM, DB_SVSSYU_COD, DB_MSI_KBN, DB_KNK_KBN, DB_TKTSRY_KBN, DB_SKJ_KBN, DB_TKTNYS_KBN)
    SELECT DISTINCT H.DB_HBT_BAN, H.DB_TKYSTA_YMM, K.DB_SVSSYU_COD, '1', '1', '1', '1', '1' FROM T0KHI01 H, T0SVK01 K
    WHERE H.DB_HBT_BAN = '81' AND K.DB_SVSSYU_COD IN ('11', '15', '21', '24', '51', '54', '61', '65', '71', '72', '73', '74', '75', '76', '78');
-- 全てのサービス種類（特定入所者介護サービスは画面で選べないので除く）
INSERT INTO T0KHI02 (DB_HBT_BAN, DB_TKYSTA_YMM, DB_SVSSYU_COD, DB_MSI_KBN, DB_KNK_KBN, DB_TKTSRY_KBN, DB_SKJ_KBN, DB_TKTNYS_KBN)
    SELECT DISTINCT H.DB_HBT_BAN, H.DB_TKYSTA_YMM, K.DB_SVSSYU_COD, '1', '1', '1', '1', '1' FROM T0KHI01 H, T0SVK01 K
    WHERE H.DB_HBT_BAN IN ('25', '12') AND K.DB_SVSSYU_COD <> '59';
