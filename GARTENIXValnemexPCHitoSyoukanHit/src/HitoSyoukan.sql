-- ひとり親家庭等医療費入力システムのデータベース(スキーマとマスタ行)
-- データベースファイルがないとき、起動時にこのスクリプトから作成する。
CREATE TABLE T_設定 (request DATETIME, type INTEGER, no TEXT, name TEXT, insurance TEXT, kencd TEXT, tencd TEXT, eda TEXT, Ver DOUBLE);
CREATE TABLE T_基本 (code TEXT, recipient TEXT, name TEXT, birthday DATETIME);
CREATE TABLE T_データ (request DATETIME, code TEXT, recipient TEXT, eda INTEGER, treatment INTEGER, hospitalization INTEGER, insurance INTEGER, insurance_no TEXT, ratio INTEGER, diagnosis DATETIME, days INTEGER, total INTEGER, payment INTEGER, PublicPay1 TEXT, PublicPay2 TEXT);
CREATE TABLE T_市町村 (code INTEGER, name TEXT);
CREATE TABLE T_保険種別 (code INTEGER, name TEXT);
CREATE TABLE T_入外区分 (code INTEGER, name TEXT);
CREATE TABLE T_割合 (code INTEGER, name TEXT);
CREATE TABLE T_診療科 (code INTEGER, name TEXT);
CREATE TABLE T_元号 (code INTEGER, name TEXT);
CREATE TABLE T_元号_生年月日 (code INTEGER, name TEXT);
INSERT INTO T_設定 DEFAULT VALUES;
INSERT INTO T_市町村 (code, name) VALUES (1, '市町村01'), (2, '市町村02'), (3, '市町村03'), (4, '市町村04'), (5, '市町村05'), (6, '市町村06'), (7, '市町村07'), (8, '市町村08'), (9, '市町村09'), (10, '市町村10'), (11, '市町村11'), (12, '市町村12'), (13, '市町村13'), (14, '市町村14'), (15, '市町村15'), (16, '市町村16'), (17, '市町村17'), (18, '市町村18'), (19, '市町村19'), (20, '市町村20'), (21, '市町村21'), (22, '市町村22'), (23, '市町村23'), (24, '市町村24'), (25, '市町村25'), (26, '市町村26'), (27, '市町村27'), (28, '市町村28'), (29, '市町村29'), (30, '市町村30'), (31, '市町村31'), (32, '市町村32'), (33, '市町村33'), (34, '市町村34'), (35, '市町村35'), (36, '市町村36'), (37, '市町村37'), (38, '市町村38'), (39, '市町村39'), (40, '市町村40'), (41, '市町村41'), (42, '市町村42'), (43, '市町村43'), (44, '市町村44'), (45, '市町村45'), (46, '市町村46'), (47, '市町村47'), (48, '市町村48'), (49, '市町村49');
INSERT INTO T_保険種別 (code, name) VALUES (1, '社保'), (2, '国保'), (3, '後期');
INSERT INTO T_入外区分 (code, name) VALUES (1, '入院'), (2, '外来');
INSERT INTO T_割合 (code, name) VALUES (1, '1割'), (2, '2割'), (3, '3割');
INSERT INTO T_診療科 (code, name) VALUES (1, '内科'), (2, '外科'), (3, '小児科'), (4, '整形外科'), (5, '歯科');
INSERT INTO T_元号 (code, name) VALUES (1, '明治'), (2, '大正'), (3, '昭和'), (4, '平成');
INSERT INTO T_元号_生年月日 (code, name) VALUES (1, '明治'), (2, '大正'), (3, '昭和'), (4, '平成');
