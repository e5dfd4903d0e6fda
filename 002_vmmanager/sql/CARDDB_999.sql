-- CARDDB_999: the database schema of VM 관리자 (tables, keys, defaults, card-assignment triggers, first login).
-- Make the database with a Korean case-insensitive default collation, then run this script in it
-- (UTF-8 file; sqlcmd -f 65001). The program sends Hangul in plain '...' literals and compares text
-- case-insensitively (LOGIN_ID, 'admin'), e.g.:
--   CREATE DATABASE CARDDB_999 COLLATE Korean_Wansung_CI_AS
-- Relations (SITE_ID, EMP_ID, USER_ID, RFID_KEY, 품목코드, 매입처코드, 전표번호) are matched by value; no FKs.

CREATE TABLE RF_EMP_INFO_OFFICE (
    EMP_ID             INT IDENTITY(1,1) PRIMARY KEY,
    EMP_NAME           NVARCHAR(50)  NOT NULL,
    EMP_OFFICE_PART    NVARCHAR(50)  NULL,
    EMP_OFFICE_TEL     NVARCHAR(50)  NULL,
    EMP_TEL            NVARCHAR(50)  NOT NULL,
    EMP_MAIL           NVARCHAR(100) NULL,
    LOGIN_ID           NVARCHAR(20)  NOT NULL UNIQUE,
    LOGIN_PASS         NVARCHAR(100) NOT NULL DEFAULT '0000000000000000:AE1E6EE6B07437B8E060D99DBE061542C0369F7BA3B81029E96F40F8657EEB0A',  -- '1111' (modPublicFunc.PasswordHash)
    FIRST_PASS_CHANGED INT           NOT NULL DEFAULT 0,
    EMP_STATUS         INT           NOT NULL          -- 1 근무중, 2 퇴사, 3 미지정
)
GO
CREATE TABLE RF_EMP_INFO_FIELD (
    EMP_ID             INT IDENTITY(1,1) PRIMARY KEY,
    EMP_NAME           NVARCHAR(50)  NOT NULL,
    EMP_PERSONAL_NUM   NVARCHAR(50)  NULL,
    EMP_ADDRESS        NVARCHAR(100) NULL,
    EMP_TEL            NVARCHAR(50)  NULL,
    EMP_MAIL           NVARCHAR(50)  NULL,
    EMP_MEMO           NVARCHAR(100) NULL,
    EMP_STATUS         INT           NULL,             -- 1 근무중, 2 퇴사, 3 미지정
    REG_DATE           DATE          NULL
)
GO
CREATE TABLE RF_SITE_INFO (
    SITE_ID            INT IDENTITY(1,1) PRIMARY KEY,
    EMP_ID             INT           NULL,             -- RF_EMP_INFO_FIELD.EMP_ID
    SITE_NAME          NVARCHAR(50)  NOT NULL,
    SITE_ADDRESS       NVARCHAR(100) NULL,
    SITE_TEL           NVARCHAR(50)  NULL,
    SITE_EMP_NAME      NVARCHAR(50)  NULL,
    SITE_EMP_TEL       NVARCHAR(50)  NULL,
    SITE_MEMO          NVARCHAR(100) NULL
)
GO
CREATE TABLE RF_VM_INFO (
    VM_SERIAL          INT           NOT NULL PRIMARY KEY,  -- entered by the user, renamable
    VM_STATUS          INT           NULL,             -- 0 운용정지, 1 운용중, 2 파손, 3 분실, 4 기타, 99 테스트
    VM_LIVE            INT           NOT NULL DEFAULT 0,
    SITE_ID            INT           NULL,             -- RF_SITE_INFO.SITE_ID, NULL when not installed
    VM_INSTALL_PLACE   NVARCHAR(50)  NULL,
    NET_TYPE           INT           NULL,             -- 0 지정안됨, 1 유선, 2 무선, 3 기타
    NET_COMPANY        NVARCHAR(50)  NULL,
    NET_INFO           NVARCHAR(100) NULL
)
GO
CREATE TABLE RF_USER_INFO (
    USER_ID            INT IDENTITY(1,1) PRIMARY KEY,
    SITE_ID            INT           NULL,
    USER_SITE_INFO     NVARCHAR(50)  NULL,             -- e.g. '1학년2반3번'
    구분1              NVARCHAR(10)  NULL,
    구분2              NVARCHAR(10)  NULL,
    구분3              NVARCHAR(10)  NULL,
    USER_NAME          NVARCHAR(50)  NOT NULL,
    USER_TEL           NVARCHAR(50)  NOT NULL,
    USER_REGISTED_DATE DATETIME      NULL,
    USER_EXPIRE_DATE   DATETIME      NULL             -- end of the last day (yyyy-MM-dd 23:59:59)
)
GO
CREATE TABLE RF_CARD_INFO (
    PRINTED_NUM        INT           NOT NULL PRIMARY KEY,  -- MAX()+1 from 10000001
    RFID_KEY           NVARCHAR(8)   NULL,             -- NULL only for numbers made by fm카드번호생성
    USER_ASSIGNED_CARD INT           NOT NULL DEFAULT 0,   -- kept by the triggers below
    CARD_STATUS        INT           NOT NULL DEFAULT 0,   -- 0 usable, else the recovery reason
    MONTH_REST_CNT     INT           NULL
)
GO
CREATE TABLE RF_CARD_USER_INFO (
    RFID_KEY           NVARCHAR(8)   NOT NULL PRIMARY KEY,  -- one user per card
    USER_ID            INT           NOT NULL UNIQUE,       -- one card per user
    REG_DATE           DATE          NULL
)
GO
CREATE TABLE RF_CARD_INFO_USING_HISTORY (
    RFID_KEY           NVARCHAR(8)   NULL,
    USING_DATETIME     DATETIME      NULL,
    GDS_TYPE           NCHAR(1)      NULL,             -- 'L','M','S'
    USING_CNT          INT           NULL,
    VM_SERIAL          INT           NULL
)
GO
CREATE TABLE RF_PROGRAM_INFO (
    SW_USING_SITE_NAME NVARCHAR(50)  NULL,
    INIT_TYPE          INT           NULL,
    INIT_GDS_CNT       INT           NULL,
    AUTO_INIT_GDS      INT           NULL,
    AUTO_CARRIED       INT           NULL,
    VM_LIVE_INIT_TIME  INT           NULL
)
GO
CREATE TABLE 품목 (
    품목코드           INT IDENTITY(1,1) PRIMARY KEY,
    품목명             NVARCHAR(50)  NOT NULL,
    규격코드           NCHAR(1)      NULL,             -- L 대형, M 중형, S 소형, E 기타
    구분               NVARCHAR(50)  NULL,
    생산상태코드       INT           NULL,             -- 1 생산중, 2 단종, 3 기타
    메모               NVARCHAR(100) NULL
)
GO
CREATE TABLE 품목재고 (
    작업년월           NVARCHAR(7)   NOT NULL,         -- 'yyyy-MM'
    규격코드           NCHAR(1)      NOT NULL,
    시작재고_사무실    INT           NULL,
    시작재고_직원      INT           NULL,
    PRIMARY KEY (작업년월, 규격코드)
)
GO
CREATE TABLE 매입처 (
    매입처코드         INT IDENTITY(1,1) PRIMARY KEY,
    매입처명           NVARCHAR(50)  NOT NULL,
    매입처담당자명     NVARCHAR(50)  NULL,
    일반전화           NVARCHAR(50)  NULL,
    휴대전화           NVARCHAR(50)  NULL,
    메모               NVARCHAR(100) NULL
)
GO
CREATE TABLE 입고전표 (
    전표번호           NVARCHAR(10)  NOT NULL PRIMARY KEY,  -- yyMM + 4-digit sequence
    입고일             DATE          NULL,
    매입처코드         INT           NULL,
    비고               NVARCHAR(100) NULL
)
GO
CREATE TABLE 입고전표SUB (
    SUBKEY             INT IDENTITY(1,1) PRIMARY KEY,
    전표번호           NVARCHAR(10)  NOT NULL,
    품목코드           INT           NULL,
    입고수량           INT           NULL
)
GO
CREATE TABLE 출고전표 (
    전표번호           NVARCHAR(10)  NOT NULL PRIMARY KEY,
    출고일             DATE          NULL,
    EMP_ID_FIELD       INT           NULL,             -- RF_EMP_INFO_FIELD.EMP_ID
    비고               NVARCHAR(100) NULL
)
GO
CREATE TABLE 출고전표SUB (
    SUBKEY             INT IDENTITY(1,1) PRIMARY KEY,
    전표번호           NVARCHAR(10)  NOT NULL,
    품목코드           INT           NULL,
    출고수량           INT           NULL
)
GO
-- The program only links and unlinks cards; these keep RF_CARD_INFO.USER_ASSIGNED_CARD in step.
CREATE TRIGGER TR_RF_CARD_USER_INFO_INSERT ON RF_CARD_USER_INFO AFTER INSERT AS
BEGIN
    SET NOCOUNT ON;
    UPDATE RF_CARD_INFO SET USER_ASSIGNED_CARD = 1 WHERE RFID_KEY IN (SELECT RFID_KEY FROM inserted);
END
GO
CREATE TRIGGER TR_RF_CARD_USER_INFO_DELETE ON RF_CARD_USER_INFO AFTER DELETE AS
BEGIN
    SET NOCOUNT ON;
    UPDATE RF_CARD_INFO SET USER_ASSIGNED_CARD = 0 WHERE RFID_KEY IN (SELECT RFID_KEY FROM deleted);
END
GO
-- First login (modStartup): user / 1111.
INSERT INTO RF_EMP_INFO_OFFICE (EMP_NAME, EMP_OFFICE_PART, EMP_OFFICE_TEL, EMP_TEL, EMP_MAIL, LOGIN_ID, LOGIN_PASS, FIRST_PASS_CHANGED, EMP_STATUS)
VALUES (N'관리자', N'', N'', N'', N'', N'user', N'0000000000000000:AE1E6EE6B07437B8E060D99DBE061542C0369F7BA3B81029E96F40F8657EEB0A', 0, 1)
GO
