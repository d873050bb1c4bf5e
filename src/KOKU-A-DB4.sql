-- KOKU-A-DB4.mdb: the program's database (SQLite; the DAO and OLE DB stand-ins in stubs/ open it).
-- The build makes the file beside the exe from this script when none is there.
CREATE TABLE t_登録番号一覧 (登録番号 VARCHAR(10), 新旧フラグ BOOLEAN, 名称 VARCHAR(255), 系列名 VARCHAR(255), 直近供給先 VARCHAR(255), 所在地 VARCHAR(255));
CREATE TABLE t_購入者一覧 (SEQ_購入者 INT, 氏名 VARCHAR(255), フリガナ VARCHAR(255), 所在地 VARCHAR(255), 電話番号 VARCHAR(20), 所属農林漁協等組合名 VARCHAR(255));
CREATE TABLE t_グループ一覧 (グループ番号 INT, グループ名 VARCHAR(255));
CREATE TABLE t_グループ登録リスト (グループ番号 INT, SEQ_購入者 INT);
CREATE TABLE t_総括表一覧 (作成年 SMALLINT, 作成月 SMALLINT, 登録番号 VARCHAR(10), 入力担当者 VARCHAR(255), テーブル名 VARCHAR(255), 明細 SMALLINT);
CREATE TABLE t_元号 (年月 DATE, 元号 VARCHAR(10));
INSERT INTO t_元号 VALUES ('1926-12-25', '昭和'), ('1989-01-08', '平成'), ('2019-05-01', '令和');
CREATE TABLE p_総括表 ([Print SEQ] INT, 日付 SMALLINT, 氏名 VARCHAR(255), 所在地 VARCHAR(255), 電話番号 VARCHAR(20), 所属農林漁協等組合名 VARCHAR(255), 購入数量 INT);
CREATE TABLE p_総括表ヘッダ (県コード VARCHAR(2), 業者番号 VARCHAR(4), 元売コード VARCHAR(2), 処理年月 VARCHAR(255), 日付欄 VARCHAR(255), 元売 VARCHAR(255), 直近供給先 VARCHAR(255), 販売業者住所 VARCHAR(255), 販売業者氏名 VARCHAR(255));
CREATE TABLE p_明細 ([Print SEQ] INT, 日付 VARCHAR(10), 氏名 VARCHAR(255), 所在地 VARCHAR(255), 電話番号 VARCHAR(20), 購入数量 INT);
CREATE TABLE p_明細ヘッダ (県コード VARCHAR(2), 業者番号 VARCHAR(4), 元売コード VARCHAR(2), 販売業者住所 VARCHAR(255), 販売業者氏名 VARCHAR(255), 処理年月 VARCHAR(255), 日付欄 VARCHAR(255));
CREATE VIEW p_登録番号一覧 AS SELECT 登録番号, 名称, 系列名, 直近供給先, 所在地 FROM t_登録番号一覧 ORDER BY 登録番号;
CREATE VIEW p_購入者一覧 AS SELECT SEQ_購入者, 氏名, フリガナ, 所在地, 電話番号, 所属農林漁協等組合名 FROM t_購入者一覧 ORDER BY SEQ_購入者;
