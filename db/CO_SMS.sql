-- CO_SMS: the SMS service database (Vitamin connection, CO_SMS..proc), MariaDB form. Reached through the SQL Server stand-in; conventions as in CRM_FoodDB.sql.
-- Tables, then procedures (DELIMITER //, CREATE OR REPLACE PROCEDURE), are added here as the jobs need them.
CREATE DATABASE IF NOT EXISTS CO_SMS CHARACTER SET utf8mb4 COLLATE utf8mb4_general_ci;
USE CO_SMS;

-- ================================================================ SMS queue and messenger queue (Quariza)
-- The vendor's own messages (codes, notices: DF_SMS.fnSmsSend_Admin) and messenger (alimtalk) messages
-- (frmPayGateMobile), each a queue row for the gateway that delivers them.
USE CO_SMS;
CREATE TABLE IF NOT EXISTS TB_SOMQ (
  SomqIdx INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  Phone VARCHAR(20) NOT NULL,
  Sender VARCHAR(20) NOT NULL DEFAULT '',
  Message TEXT NOT NULL,
  SendDate DATETIME NOT NULL,
  ProgramCode VARCHAR(50) NOT NULL DEFAULT '',
  MsgMemo VARCHAR(200) NOT NULL DEFAULT '',
  UserName VARCHAR(50) NOT NULL DEFAULT '',
  UserKey INT NOT NULL DEFAULT 0,
  SendDiv CHAR(1) NOT NULL DEFAULT 'S',
  MmsFile VARCHAR(200) NOT NULL DEFAULT '',
  RegDate DATETIME NOT NULL DEFAULT CURRENT_TIMESTAMP
);

CREATE TABLE IF NOT EXISTS TB_TALK (
  TalkIdx INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  TempCode VARCHAR(50) NOT NULL DEFAULT '',
  Phone VARCHAR(20) NOT NULL,
  Sender VARCHAR(20) NOT NULL DEFAULT '',
  SenderKey VARCHAR(100) NOT NULL DEFAULT '',
  Message TEXT NOT NULL,
  ProgramCode VARCHAR(50) NOT NULL DEFAULT '',
  UserKey INT NOT NULL DEFAULT 0,
  TalkStatus VARCHAR(20) NOT NULL DEFAULT '',
  MemberKey INT NOT NULL DEFAULT 0,
  MemberName VARCHAR(100) NOT NULL DEFAULT '',
  ButtonName VARCHAR(50) NOT NULL DEFAULT '',
  ButtonUrl VARCHAR(1000) NOT NULL DEFAULT '',
  ButtonUrlMobile VARCHAR(1000) NOT NULL DEFAULT '',
  ButtonUrlShort VARCHAR(1000) NOT NULL DEFAULT '',
  RegDate DATETIME NOT NULL DEFAULT CURRENT_TIMESTAMP
);

DELIMITER //

CREATE OR REPLACE PROCEDURE SP_SOMQ_SEND(IN Phone VARCHAR(20), IN Sender VARCHAR(20), IN Message TEXT, IN SendDate DATETIME,
  IN ProgramCode VARCHAR(50), IN MsgMemo VARCHAR(200), IN UserName VARCHAR(50), IN UserKey INT, IN SendDiv CHAR(1), IN MmsFile VARCHAR(200))
BEGIN
  INSERT INTO TB_SOMQ (Phone, Sender, Message, SendDate, ProgramCode, MsgMemo, UserName, UserKey, SendDiv, MmsFile)
  VALUES (Phone, IFNULL(Sender, ''), IFNULL(Message, ''), IFNULL(SendDate, NOW()), IFNULL(ProgramCode, ''), IFNULL(MsgMemo, ''),
          IFNULL(UserName, ''), IFNULL(UserKey, 0), IFNULL(SendDiv, 'S'), IFNULL(MmsFile, ''));
  SELECT LAST_INSERT_ID();
END//

CREATE OR REPLACE PROCEDURE SP_TALK_SEND(IN TempCode VARCHAR(50), IN Phone VARCHAR(20), IN Sender VARCHAR(20), IN SenderKey VARCHAR(100),
  IN Message TEXT, IN ProgramCode VARCHAR(50), IN UserKey INT, IN TalkStatus VARCHAR(20), IN MemberKey INT, IN MemberName VARCHAR(100),
  IN ButtonName VARCHAR(50), IN ButtonUrl VARCHAR(1000), IN ButtonUrlMobile VARCHAR(1000), IN ButtonUrlShort VARCHAR(1000))
BEGIN
  INSERT INTO TB_TALK (TempCode, Phone, Sender, SenderKey, Message, ProgramCode, UserKey, TalkStatus, MemberKey, MemberName,
                       ButtonName, ButtonUrl, ButtonUrlMobile, ButtonUrlShort)
  VALUES (IFNULL(TempCode, ''), Phone, IFNULL(Sender, ''), IFNULL(SenderKey, ''), IFNULL(Message, ''), IFNULL(ProgramCode, ''),
          IFNULL(UserKey, 0), IFNULL(TalkStatus, ''), IFNULL(MemberKey, 0), IFNULL(MemberName, ''), IFNULL(ButtonName, ''),
          IFNULL(ButtonUrl, ''), IFNULL(ButtonUrlMobile, ''), IFNULL(ButtonUrlShort, ''));
  SELECT LAST_INSERT_ID();
END//

DELIMITER ;
-- ================================================================ end of SMS queue and messenger queue
