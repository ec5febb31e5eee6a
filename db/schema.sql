-- H2540HR database (PostgreSQL): the tables and columns the program's SQL and the company library's lookups read.
-- Dates are yyyymmdd integers (0 = none), codes integers, JAN bigint, amounts numeric. DELDATE 0 = live.

-- 店舗
CREATE TABLE TENPO (
    KAISYA  int     NOT NULL,
    CD      int     NOT NULL,
    NM      varchar,
    GRUP    int,
    PRIMARY KEY (KAISYA, CD)
);

-- 名称 (MAIN 6 = サイズ, 8 = カラー, 30 = 店舗グループ)
CREATE TABLE SNAME (
    KAISYA  int     NOT NULL,
    MAIN    int     NOT NULL,
    SUB     int     NOT NULL,
    NM      varchar,
    PRIMARY KEY (KAISYA, MAIN, SUB)
);

-- 商品 (店舗毎、TENPO 0 = 共通)
CREATE TABLE SYOHN (
    KAISYA  int     NOT NULL,
    TENPO   int     NOT NULL,
    CD      bigint  NOT NULL,
    SSDATE  int,
    HINBAN  varchar(15),
    NM      varchar,
    MAKER   int,
    SIIRE   int,
    BUMON   int,
    KISETU  int,
    TANTO   bigint,
    CLASS   int,
    REPOT   int,
    COLONO  int,
    SIZENO  int,
    COLOR   varchar,
    SSIZE   varchar,
    DKIN    numeric,
    UKIN    numeric,
    UKINS   numeric,
    TEIKA   numeric,
    DELDATE int     NOT NULL DEFAULT 0,
    PRIMARY KEY (KAISYA, TENPO, CD)
);

-- 部門
CREATE TABLE BUMON (
    KAISYA  int     NOT NULL,
    CD      int     NOT NULL,
    NM      varchar,
    TAXNO   int,
    ZKUBN   int,
    PRIMARY KEY (KAISYA, CD)
);

-- 税率
CREATE TABLE TAXMF (
    KAISYA  int     NOT NULL,
    CD      int     NOT NULL,
    HASU    int,
    RITU1   numeric,
    ZDATE   int,
    RITU2   numeric,
    PRIMARY KEY (KAISYA, CD)
);

-- 棚卸日 (CD = 店舗)
CREATE TABLE TANRI (
    KAISYA   int    NOT NULL,
    CD       int    NOT NULL,
    TAN_DATE int    NOT NULL,
    DELDATE  int    NOT NULL DEFAULT 0
);

-- 棚卸在庫
CREATE TABLE ZAITZ (
    KAISYA  int     NOT NULL,
    TENPO   int     NOT NULL,
    JAN     bigint  NOT NULL,
    S_DATE  int     NOT NULL,
    TAKOSU  numeric,
    TADKEI  numeric,
    TAUKEI  numeric,
    SIIRE   int,
    KISETU  int,
    BUMON   int,
    HINBAN  varchar(15),
    DELDATE int     NOT NULL DEFAULT 0
);

-- 仕入
CREATE TABLE SITZM (
    KAISYA  int     NOT NULL,
    TENPO   int     NOT NULL,
    JAN     bigint  NOT NULL,
    S_DATE  int     NOT NULL,
    KUBN    int     NOT NULL,
    KOSU    numeric,
    DKEI    numeric,
    UKEI    numeric,
    MAKER   int,
    SIIRE   int,
    KISETU  int,
    BUMON   int,
    HINBAN  varchar(15),
    DELDATE int     NOT NULL DEFAULT 0
);

-- 移動 (出庫側はマイナス)
CREATE TABLE IDOTZ (
    KAISYA  int     NOT NULL,
    TENPO   int     NOT NULL,
    JAN     bigint  NOT NULL,
    S_DATE  int     NOT NULL,
    KUBN    int     NOT NULL,
    KOSU    numeric,
    DKEI    numeric,
    UKEI    numeric,
    MAKER   int,
    SIIRE   int,
    KISETU  int,
    BUMON   int,
    HINBAN  varchar(15),
    DELDATE int     NOT NULL DEFAULT 0
);

-- 売上 (URKEI = 売上額)
CREATE TABLE URTZM (
    KAISYA  int     NOT NULL,
    TENPO   int     NOT NULL,
    JAN     bigint  NOT NULL,
    S_DATE  int     NOT NULL,
    KUBN    int     NOT NULL,
    KOSU    numeric,
    DKEI    numeric,
    UKEI    numeric,
    URKEI   numeric,
    MAKER   int,
    SIIRE   int,
    KISETU  int,
    BUMON   int,
    HINBAN  varchar(15),
    DELDATE int     NOT NULL DEFAULT 0
);

-- 売変
CREATE TABLE BAISJ_M2 (
    KAISYA  int     NOT NULL,
    TENPO   int     NOT NULL,
    JAN     bigint  NOT NULL,
    SDATE   int     NOT NULL,
    DELDATE int     NOT NULL DEFAULT 0
);

-- 売変履歴
CREATE TABLE BAIHEN_ZAIHYO (
    KAISYA      int     NOT NULL,
    TENPO       int     NOT NULL,
    JAN         bigint  NOT NULL,
    S_DATE      int     NOT NULL,
    TEKIYO_FLAG int,
    OLD_UKIN    numeric,
    UKIN        numeric
);

-- 担当者
CREATE TABLE TANTO (
    KAISYA  int     NOT NULL,
    CD      bigint  NOT NULL,
    NM      varchar,
    PRIMARY KEY (KAISYA, CD)
);

-- メーカー
CREATE TABLE MAKER (
    KAISYA  int     NOT NULL,
    CD      int     NOT NULL,
    NM      varchar,
    PRIMARY KEY (KAISYA, CD)
);

-- 仕入先
CREATE TABLE SIIRE (
    KAISYA  int     NOT NULL,
    CD      int     NOT NULL,
    NM      varchar,
    PRIMARY KEY (KAISYA, CD)
);

-- 季節
CREATE TABLE KISETU (
    KAISYA  int     NOT NULL,
    CD      int     NOT NULL,
    NM      varchar,
    PRIMARY KEY (KAISYA, CD)
);

-- クラス
CREATE TABLE CLASS (
    KAISYA  int     NOT NULL,
    CD      int     NOT NULL,
    NM      varchar,
    PRIMARY KEY (KAISYA, CD)
);
