-- CYLEVO tables for MySQL/MariaDB. The program writes every value as quoted text and compares
-- times ('yyyy-MM-dd HH:mm:ss') as text, so all columns but the key are VARCHAR.
CREATE TABLE FIX_CAR (
    `INDEX`   INT AUTO_INCREMENT PRIMARY KEY,
    NO        VARCHAR(20),
    NOUSE     VARCHAR(1),
    ANTI      VARCHAR(1),
    CAR_NUM   VARCHAR(20),
    CAR_JONG  VARCHAR(20),
    MODEL     VARCHAR(50),
    START_DAY VARCHAR(19),
    END_DAY   VARCHAR(19),
    COMPANY   VARCHAR(50),
    GRUP      VARCHAR(50),
    NAME      VARCHAR(50),
    TEL       VARCHAR(20),
    HP        VARCHAR(20),
    UHD       VARCHAR(10),
    GATE_SEL  VARCHAR(50),
    WEEK      VARCHAR(50)
) DEFAULT CHARSET=euckr;

CREATE TABLE FIX_CAR_LIST (
    `INDEX`   INT AUTO_INCREMENT PRIMARY KEY,
    NO        VARCHAR(20),
    CAR_NUM   VARCHAR(20),
    COMPANY   VARCHAR(50),
    GRUP      VARCHAR(50),
    NAME      VARCHAR(50),
    CHK       VARCHAR(10),
    ZONE      VARCHAR(50),
    STATE     VARCHAR(50),
    IO_TIME   VARCHAR(19),
    FN        VARCHAR(255)
) DEFAULT CHARSET=euckr;

CREATE TABLE UN_CAR (
    `INDEX`     INT AUTO_INCREMENT PRIMARY KEY,
    NUM         VARCHAR(20),
    CARD_NUM    VARCHAR(20),
    CAR_NUM     VARCHAR(20),
    KIND        VARCHAR(10),
    MC          VARCHAR(50),
    IN_TIME     VARCHAR(19),
    FN          VARCHAR(255),
    F_KEY       VARCHAR(10),
    USER_ID     VARCHAR(20),
    UPDATE_TIME VARCHAR(19)
) DEFAULT CHARSET=euckr;
