-- KOKU-A-DB4.mdb: the program's database, here an SQLite file for the DAO stand-in (stubs/DAO.vb).
-- The build makes it beside the exe from this file where none is there yet.
CREATE TABLE t_登録番号一覧 (SEQ_登録番号 INTEGER PRIMARY KEY AUTOINCREMENT, 登録番号 TEXT, 名称 TEXT, 所在地 TEXT, 電話番号 TEXT, 系列名 TEXT, 直近供給先 TEXT, 二者三者の別 TEXT, 新旧フラグ BOOLEAN NOT NULL DEFAULT 0);
CREATE TABLE t_購入者一覧 (SEQ_購入者 INTEGER PRIMARY KEY AUTOINCREMENT, 氏名 TEXT, 所在地 TEXT, 電話番号 TEXT, 所属農林漁協等組合名 TEXT, フリガナ TEXT);
CREATE TABLE t_グループ一覧 (グループ番号 INTEGER PRIMARY KEY AUTOINCREMENT, グループ名 TEXT, 旧グループ番号 INTEGER);
CREATE TABLE t_グループ登録リスト (SEQ_購入者 INTEGER DEFAULT 0, グループ番号 INTEGER DEFAULT 0);
CREATE TABLE t_元売M (Code TEXT, 元売名 TEXT);
CREATE TABLE t_元号 (年月 DATETIME, 元号 TEXT);
CREATE TABLE t_総括表一覧 (作成年 INTEGER, 作成月 INTEGER, 登録番号 TEXT, テーブル名 TEXT, 明細 INTEGER DEFAULT 0, 新旧フラグ BOOLEAN NOT NULL DEFAULT 0);
CREATE TABLE u_登録番号一覧 (登録番号 TEXT, 名称 TEXT, 所在地 TEXT, 電話番号 TEXT, 系列名 TEXT, 直近供給先 TEXT, 二者三者の別 TEXT);
CREATE TABLE u_購入者一覧 (氏名 TEXT, 所在地 TEXT, 電話番号 TEXT, 所属農林漁協等組合名 TEXT, フリガナ TEXT);
CREATE TABLE p_登録番号一覧 (No INTEGER, SEQ_登録番号 INTEGER, 登録番号 TEXT, 名称 TEXT, 所在地 TEXT, 電話番号 TEXT, 系列名 TEXT, 二者三者の別 TEXT, 直近供給先 TEXT);
CREATE TABLE p_購入者一覧 ("Print SEQ" INTEGER, SEQ_購入者 INTEGER, 氏名 TEXT, フリガナ TEXT, 所在地 TEXT, 電話番号 TEXT, 所属農林漁協等組合名 TEXT);
CREATE TABLE p_総括表 ("Print SEQ" INTEGER, 日付 TEXT, 氏名 TEXT, 所在地 TEXT, 電話番号 TEXT, 所属農林漁協等組合名 TEXT, 購入数量 INTEGER);
CREATE TABLE p_総括表ヘッダ (県コード TEXT, 業者番号 TEXT, 元売コード TEXT, 処理年月 TEXT, 日付欄 TEXT, 元売 TEXT, 直近供給先 TEXT, 販売業者住所 TEXT, 販売業者氏名 TEXT);
CREATE TABLE p_明細 ("Print SEQ" INTEGER, 日付 TEXT, 氏名 TEXT, 所在地 TEXT, 電話番号 TEXT, 購入数量 INTEGER);
CREATE TABLE p_明細ヘッダ (処理年月 TEXT, 販売業者住所 TEXT, 販売業者氏名 TEXT, 日付欄 TEXT, 県コード TEXT, 業者番号 TEXT, 元売コード TEXT);

CREATE VIEW u_登録番号一覧の重複チェック AS SELECT 登録番号 FROM u_登録番号一覧 WHERE 登録番号 IN (SELECT 登録番号 FROM u_登録番号一覧 GROUP BY 登録番号 HAVING COUNT(*) > 1) ORDER BY 登録番号;
CREATE VIEW u_登録番号一覧と既存データの重複チェック AS SELECT 登録番号 FROM u_登録番号一覧 WHERE 登録番号 || '-A' IN (SELECT 登録番号 FROM t_登録番号一覧) ORDER BY 登録番号;
CREATE VIEW u_購入者一覧の重複チェック AS SELECT u.氏名, u.所在地, u.電話番号 FROM u_購入者一覧 u WHERE (SELECT COUNT(*) FROM u_購入者一覧 v WHERE v.氏名 = u.氏名 AND v.所在地 = u.所在地 AND v.電話番号 = u.電話番号) > 1 ORDER BY u.氏名, u.所在地, u.電話番号;
CREATE VIEW u_購入者一覧と既存データの重複チェック AS SELECT u.氏名, u.所在地, u.電話番号 FROM u_購入者一覧 u WHERE EXISTS (SELECT 1 FROM t_購入者一覧 t WHERE t.氏名 = u.氏名 AND t.所在地 = u.所在地 AND t.電話番号 = u.電話番号) ORDER BY u.氏名, u.所在地, u.電話番号;

-- Wholesalers: the names the code gives (02, 06, 08, 14); the others stand in for the real names.
INSERT INTO t_元売M VALUES ('01', '元売01'), ('02', 'ＪＸ'), ('03', '元売03'), ('04', '元売04'), ('05', '元売05'), ('06', 'ジャパンエナジー'), ('07', '元売07'), ('08', '九州石油'), ('10', '元売10'), ('11', '元売11'), ('13', '元売13'), ('14', 'ＭＯＣ'), ('15', '元売15');
INSERT INTO t_元号 VALUES ('1989-01-08', '平成'), ('2019-05-01', '令和');
