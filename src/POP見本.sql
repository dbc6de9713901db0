-- The sample data file POP見本.mdb: the schema of PopDB.sql plus one small card (paper 8 is A4
-- in the paper list of the CUPS PDF printer).
INSERT INTO ヘッダファイル VALUES (1, '見本', ' ', 8, 0, 0, 100, 0, 0, 0, 0, 20261215, 0);
INSERT INTO ボディファイル VALUES (1, 1, '特売', 1, 255, 16777215, 'MS UI Gothic', 1, 0, 0, 0, 20, 20, 310, 120, 4, 0, 0, 0, 2, 1, ' ', 0);
INSERT INTO ボディファイル VALUES (1, 2, '本日限り', 0, 16711680, 0, 'MS UI Gothic', 0, 0, 0, 0, 20, 160, 310, 80, 4, 0, 0, 0, 0, 0, ' ', 0);
INSERT INTO ボディファイル VALUES (1, 3, '¥198', 2, 32768, 0, 'MS UI Gothic', 1, 0, 0, 0, 20, 260, 310, 120, 4, 0, 0, 0, 0, 0, ' ', 0);
INSERT INTO ボディファイル VALUES (1, 4, '4901234567894', 0, 0, 0, 'MS UI Gothic', 0, 0, 0, 0, 60, 420, 230, 100, 0, 0, 0, 0, 0, 0, ' ', 2);
