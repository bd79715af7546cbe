-- 事業所台帳（011 OfficeLedger が読む。ログイン事業所は設定 LoginOfficeNo が事業所番号で指す）
CREATE TABLE T2JGY01 (DB_JGY_BAN TEXT PRIMARY KEY, DB_JGYSYB_KBN TEXT);

-- ログイン事業所（事業所種別 "4" は市町村）
INSERT INTO T2JGY01 VALUES ('1234567890', '1');
