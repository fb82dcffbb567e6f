-- PostgreSQL tables of screen H9712MK, with the columns its queries use.
CREATE TABLE TANTO (                       -- 担当者
    KAISYA   INTEGER NOT NULL,
    CD       INTEGER NOT NULL,
    NM       VARCHAR(40) NOT NULL,
    PASSWORD INTEGER NOT NULL DEFAULT 0,   -- 0: no password
    TLEVEL   INTEGER NOT NULL DEFAULT 0,
    PRIMARY KEY (KAISYA, CD)
);
CREATE TABLE MAKER (                       -- ブランド
    KAISYA INTEGER NOT NULL,
    CD     INTEGER NOT NULL,
    NM     VARCHAR(40) NOT NULL,
    PRIMARY KEY (KAISYA, CD)
);
CREATE TABLE HINBAN (                      -- 品番マスタ
    KAISYA INTEGER NOT NULL,
    MAKER  INTEGER NOT NULL,
    HINBAN VARCHAR(15) NOT NULL,
    NM     VARCHAR(60),
    COLOR  VARCHAR(20),
    UKIN   NUMERIC(9),
    ITEM   INTEGER,                        -- 部門
    PRIMARY KEY (KAISYA, MAKER, HINBAN)
);
CREATE TABLE SYOHN (                       -- 商品マスタ
    KAISYA INTEGER NOT NULL,
    TENPO  INTEGER NOT NULL,
    CD     NUMERIC(13) NOT NULL,           -- 商品コード (JAN)
    MAKER  INTEGER,
    HINBAN VARCHAR(15),
    COLOR  VARCHAR(20),
    COLONO INTEGER,
    SSIZE  VARCHAR(20),
    SIZENO INTEGER,
    UKIN   NUMERIC(9),                     -- 売価(税抜)
    UKINS  NUMERIC(9),                     -- 売価(税込)
    PRIMARY KEY (KAISYA, TENPO, CD)
);
CREATE TABLE BUMON (                       -- 部門
    KAISYA INTEGER NOT NULL,
    CD     INTEGER NOT NULL,
    TAXNO  INTEGER,
    PRIMARY KEY (KAISYA, CD)
);
CREATE TABLE TAXMF (                       -- 税率
    KAISYA INTEGER NOT NULL,
    CD     INTEGER NOT NULL,
    ZDATE  INTEGER,                        -- yyyymmdd: RITU2 from this date on
    HASU   INTEGER,                        -- 1: round, 2: round up, else: truncate
    RITU1  NUMERIC(5, 2),
    RITU2  NUMERIC(5, 2),
    PRIMARY KEY (KAISYA, CD)
);
CREATE TABLE SNAME (                       -- その他名称
    KAISYA INTEGER NOT NULL,
    MAIN   INTEGER NOT NULL,               -- 6: size, 8: colour, 999: switches
    SUB    INTEGER NOT NULL,
    NM     VARCHAR(40),
    VALUE1 NUMERIC(9, 2),
    PRIMARY KEY (KAISYA, MAIN, SUB)
);
