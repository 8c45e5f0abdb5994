-- H8107MT tables (Oracle-style DDL; the stand-in loads it in MariaDB's sql_mode ORACLE)

CREATE TABLE SYOHN (
    KAISYA    NUMBER(3)      NOT NULL,  -- 会社
    TENPO     NUMBER(4)      NOT NULL,  -- 店舗
    CD        NUMBER(13)     NOT NULL,  -- 商品コード (JAN)
    SIIRE     NUMBER(3)      DEFAULT 0, -- 仕入先
    HINBAN_N  NUMBER(5)      DEFAULT 0, -- 品番
    COLOR_N   NUMBER(2)      DEFAULT 0, -- 色番
    BUMON     NUMBER(4)      DEFAULT 0, -- 部門
    COLONO    NUMBER(4)      DEFAULT 0, -- カラー
    TANABAN   NUMBER(8)      DEFAULT 0, -- 棚番号
    HKOSU     NUMBER(5)      DEFAULT 0, -- 発注個数
    HCDATE    NUMBER(8)      DEFAULT 0, -- 発注日
    BHDATE    NUMBER(8)      DEFAULT 0, -- 最新売変日
    TEIKA     NUMBER(9)      DEFAULT 0, -- 標準売価
    UKIN      NUMBER(9)      DEFAULT 0, -- 特売売価
    DKIN      NUMBER(9,2)    DEFAULT 0, -- 特売原価
    SSDATE    NUMBER(8)      DEFAULT 0, -- 当初仕入日
    ESDATE    NUMBER(8)      DEFAULT 0, -- 最新仕入日
    DELDATE   NUMBER(8)      DEFAULT 0, -- 削除日
    TNMTNO    NUMBER(4)      DEFAULT 0, -- 最終更新端末
    PGMID     VARCHAR2(10)   DEFAULT ' ', -- 最終更新プログラム
    PRIMARY KEY (KAISYA, TENPO, CD)
);

CREATE TABLE TANTO (                    -- 担当者
    KAISYA    NUMBER(3)      NOT NULL,
    CD        NUMBER(5)      NOT NULL,
    NAME      VARCHAR2(40)   NOT NULL,
    PASSWORD  NUMBER(8)      DEFAULT 0,
    TLEVEL    NUMBER(1)      DEFAULT 0,
    PRIMARY KEY (KAISYA, CD)
);

CREATE TABLE SNAME (                    -- その他名
    KAISYA    NUMBER(3)      NOT NULL,
    MAIN      NUMBER(4)      NOT NULL,
    SUB       NUMBER(9)      NOT NULL,
    VALUE1    NUMBER(13,2)   DEFAULT 0,
    PRIMARY KEY (KAISYA, MAIN, SUB)
);

CREATE TABLE SIIRE (                    -- 仕入先
    KAISYA    NUMBER(3)      NOT NULL,
    CD        NUMBER(3)      NOT NULL,
    NAME      VARCHAR2(40)   NOT NULL,
    PRIMARY KEY (KAISYA, CD)
);

CREATE TABLE MSG (                      -- メッセージ
    MAIN      NUMBER(4)      NOT NULL,
    SUB       NUMBER(4)      NOT NULL,
    MSG1      VARCHAR2(100)  DEFAULT ' ',
    MSG2      VARCHAR2(100)  DEFAULT ' ',
    PRIMARY KEY (MAIN, SUB)
);

INSERT INTO SNAME (KAISYA, MAIN, SUB, VALUE1) VALUES (1, 999, 48, 45);
INSERT INTO TANTO (KAISYA, CD, NAME, PASSWORD, TLEVEL) VALUES (1, 1, '山田 太郎', 0, 9);

INSERT INTO MSG VALUES (12, 12, '変更してよろしいですか？', ' ');
INSERT INTO MSG VALUES (13, 13, '削除してよろしいですか？', ' ');
INSERT INTO MSG VALUES (86, 42, '該当する商品がありません。', '登録できませんでした。');
INSERT INTO MSG VALUES (20, 20, 'ファイルの書き込みに失敗しました。', ' ');
INSERT INTO MSG VALUES (21, 21, 'ファイルの選択を中止しました。', ' ');
INSERT INTO MSG VALUES (22, 22, 'ファイル名の拡張子が .PDF ではありません。', ' ');
INSERT INTO MSG VALUES (23, 23, 'ファイル名の拡張子が .CSV ではありません。', ' ');
INSERT INTO MSG VALUES (26, 26, 'ＣＳＶ書出し中です。', ' ');
INSERT INTO MSG VALUES (27, 27, 'ＣＳＶ書出しが終了しました。', ' ');
INSERT INTO MSG VALUES (28, 28, 'ＰＤＦ作成中です。', ' ');
INSERT INTO MSG VALUES (29, 29, 'ＰＤＦファイルを作成しました。', ' ');
