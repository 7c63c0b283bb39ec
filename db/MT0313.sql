-- MT0313 仕入明細（商品別）のスキーマ（PostgreSQL）
-- 日付は yyyymmdd の整数

CREATE TABLE TENPO (KAISYA integer NOT NULL, CD integer NOT NULL, NM varchar(40) NOT NULL, PRIMARY KEY (KAISYA, CD));
CREATE TABLE SIIRE (KAISYA integer NOT NULL, CD integer NOT NULL, NM varchar(40) NOT NULL, PRIMARY KEY (KAISYA, CD));
CREATE TABLE BUMON (KAISYA integer NOT NULL, CD integer NOT NULL, NM varchar(40) NOT NULL, PRIMARY KEY (KAISYA, CD));
CREATE TABLE MAKER (KAISYA integer NOT NULL, CD integer NOT NULL, NM varchar(40) NOT NULL, PRIMARY KEY (KAISYA, CD));

CREATE TABLE SYOHN (
    KAISYA integer NOT NULL,
    TENPO  integer NOT NULL,
    CD     bigint  NOT NULL,
    NM     varchar(40) NOT NULL,
    BUMON  integer NOT NULL,
    MAKER  integer NOT NULL,
    PRIMARY KEY (KAISYA, TENPO, CD)
);

-- その他名称（MAIN 999 SUB 28: 調合位置の表示、SUB 40: 商品の店舗ロック）
CREATE TABLE SNAME (
    KAISYA integer NOT NULL,
    MAIN   integer NOT NULL,
    SUB    bigint  NOT NULL,
    VALUE1 numeric NOT NULL,
    PRIMARY KEY (KAISYA, MAIN, SUB)
);

-- 仕入明細
CREATE TABLE SIIREMEI (
    KAISYA integer NOT NULL,
    TENPO  integer NOT NULL,
    S_DATE integer NOT NULL,
    DDATE  integer NOT NULL,
    KUBN   integer NOT NULL,
    DENP   integer NOT NULL,
    GYO    integer NOT NULL,
    JAN    bigint  NOT NULL,
    SIIRE  integer NOT NULL,
    CYOUAI integer NOT NULL DEFAULT 0,
    TANTO  integer NOT NULL DEFAULT 0,
    KOSU   numeric NOT NULL DEFAULT 0,
    DKINN  numeric NOT NULL DEFAULT 0,
    DKEIN  numeric NOT NULL DEFAULT 0,
    UKINN  numeric NOT NULL DEFAULT 0,
    UKEIN  numeric NOT NULL DEFAULT 0,
    PRIMARY KEY (KAISYA, TENPO, S_DATE, DENP, GYO)
);
