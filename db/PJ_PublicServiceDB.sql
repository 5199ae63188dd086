-- PJ_PublicServiceDB: the central service database (updates, error reports, sign-up), reached on the Vitamin
-- connection as PJ_PublicServiceDB..proc; MariaDB form. Reached through the SQL Server stand-in; conventions as
-- in CRM_FoodDB.sql.
CREATE DATABASE IF NOT EXISTS PJ_PublicServiceDB CHARACTER SET utf8mb4 COLLATE utf8mb4_general_ci;
USE PJ_PublicServiceDB;

-- ---------------------------------------------------------------- tables
-- Files a program must have at least in the given version/date (mandatory update check).
CREATE TABLE IF NOT EXISTS TB_Program_Updater (
  UpdaterIdx INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  ProgramCode VARCHAR(50) NOT NULL,
  EnableTF TINYINT(1) NOT NULL DEFAULT 1,
  ObjectName VARCHAR(200) NOT NULL,
  ObjectType VARCHAR(20) NOT NULL DEFAULT '',
  ObjectSize BIGINT NOT NULL DEFAULT 0,
  Location VARCHAR(400) NOT NULL DEFAULT '',
  Version VARCHAR(50) NOT NULL DEFAULT '',
  MakeDate DATETIME NULL,
  KEY (ProgramCode)
);

CREATE TABLE IF NOT EXISTS TB_Program_ErrorReports (
  ErrorReportIdx INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  ProgramTitle VARCHAR(200) NOT NULL DEFAULT '',
  ComputerIP VARCHAR(100) NOT NULL DEFAULT '',
  Sender VARCHAR(400) NOT NULL DEFAULT '',
  ErrorMessage TEXT NOT NULL,
  Trace TEXT NOT NULL,
  Version VARCHAR(50) NOT NULL DEFAULT '',
  UserIdx INT NOT NULL DEFAULT 0,
  EtcMemo TEXT NOT NULL,
  CompanyKey VARCHAR(36) NOT NULL DEFAULT '',
  RegDate DATETIME NOT NULL DEFAULT CURRENT_TIMESTAMP
);

-- ---------------------------------------------------------------- procedures
DELIMITER //

CREATE OR REPLACE PROCEDURE USP_Program_Updater_SELECT(IN ProgramCode VARCHAR(50))
BEGIN
  SELECT u.EnableTF, u.ObjectName, u.ObjectType, u.ObjectSize, u.Location, u.Version, u.MakeDate
    FROM TB_Program_Updater u WHERE u.ProgramCode = ProgramCode ORDER BY u.UpdaterIdx;
END//


DELIMITER ;

-- ================================================================ update memo (Quariza frmShowUpdateMemo)
USE PJ_PublicServiceDB;

-- Release notes of a program, one row per update.
CREATE TABLE IF NOT EXISTS TB_Program_UpdateMemo (
  UpdateMemoIdx INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  ProgramCode VARCHAR(50) NOT NULL,
  EtcMemo TEXT NOT NULL,
  RegDate DATETIME NOT NULL DEFAULT CURRENT_TIMESTAMP,
  KEY (ProgramCode, RegDate)
);

DELIMITER //

-- The program's ten latest notes up to StartDate (NULL: now), newest first; the form shows "more" at ten.
CREATE OR REPLACE PROCEDURE USP_Program_UpdateMemo_SELECT_FOR_User(IN ProgramCode VARCHAR(50), IN StartDate DATETIME)
BEGIN
  SELECT m.EtcMemo, m.RegDate
    FROM TB_Program_UpdateMemo m
   WHERE m.ProgramCode = ProgramCode AND m.RegDate <= IFNULL(StartDate, NOW())
   ORDER BY m.RegDate DESC, m.UpdateMemoIdx DESC
   LIMIT 10;
END//

DELIMITER ;
-- ================================================================ end of update memo

-- ================================================================ SMS, top-up and service-fee dialogs (Quariza)
-- The company's account with the vendor's services (frmSmsSend, frmSmsSenderNumberList, frmSmsRechargeAdd,
-- frmZalsanixPaymentAlarm, frmCmsApply, frmFaxSendRe): the prepaid SMS/fax balance (SmsCharge, won), the identity
-- check on record (RealName empty = not verified; only the identity service, or a test, writes it), the monthly
-- service fee and the date it is paid up to (LimitDate), and the contact person.
USE PJ_PublicServiceDB;
CREATE TABLE IF NOT EXISTS TB_Company_Service (
  CompanyKey CHAR(36) NOT NULL PRIMARY KEY,
  CompanyTitle VARCHAR(100) NOT NULL DEFAULT '',
  EmpName VARCHAR(50) NOT NULL DEFAULT '',
  EmpMobile VARCHAR(20) NOT NULL DEFAULT '',
  ProgramCodeMain VARCHAR(50) NOT NULL DEFAULT '',
  SmsCharge INT NOT NULL DEFAULT 0,
  PriceService INT NOT NULL DEFAULT 0,
  LimitDate DATETIME NOT NULL DEFAULT CURRENT_TIMESTAMP,
  RealName VARCHAR(50) NOT NULL DEFAULT '',
  AuthDate DATETIME NULL,
  AuthMobile VARCHAR(20) NOT NULL DEFAULT ''
);

-- What one message costs, by kind: S (SMS), L (LMS: long text), M (MMS: with a picture).
CREATE TABLE IF NOT EXISTS TB_SMS_Price (
  SendDiv CHAR(1) NOT NULL PRIMARY KEY,
  Price INT NOT NULL
);
INSERT IGNORE INTO TB_SMS_Price (SendDiv, Price) VALUES ('S', 20), ('L', 50), ('M', 200);

-- The SMS queue: one row per message handed to the SMS gateway. Result -1 = not sent yet (the gateway writes its
-- result code and rsltdttm when it delivers); CancelTF = a reserved message cancelled before its time.
CREATE TABLE IF NOT EXISTS TB_SMS (
  Idx INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  ProgramCode VARCHAR(50) NOT NULL DEFAULT '',
  CompanyKey CHAR(36) NOT NULL,
  Phone VARCHAR(20) NOT NULL,
  Sender VARCHAR(20) NOT NULL DEFAULT '',
  Message TEXT NOT NULL,
  SendDate DATETIME NOT NULL,
  MemberName VARCHAR(100) NOT NULL DEFAULT '',
  MemberIdx INT NOT NULL DEFAULT 0,
  SendDiv CHAR(1) NOT NULL DEFAULT 'S',
  file1 VARCHAR(200) NOT NULL DEFAULT '',
  Price INT NOT NULL DEFAULT 0,
  Result INT NOT NULL DEFAULT -1,
  rsltdttm DATETIME NULL,
  CancelTF TINYINT(1) NOT NULL DEFAULT 0,
  RegDate DATETIME NOT NULL DEFAULT CURRENT_TIMESTAMP,
  KEY (CompanyKey, SendDate)
);

CREATE TABLE IF NOT EXISTS TB_Company_FavorMessage (
  MessageIdx INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  CompanyKey CHAR(36) NOT NULL,
  MessageText TEXT NOT NULL,
  RegDate DATETIME NOT NULL DEFAULT CURRENT_TIMESTAMP,
  KEY (CompanyKey)
);

-- Sender (call-back) numbers a company registered after a code check; BlockTF = blocked by the vendor.
CREATE TABLE IF NOT EXISTS TB_Company_SenderNum (
  SenderKey INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  CompanyKey CHAR(36) NOT NULL,
  SenderName VARCHAR(50) NOT NULL DEFAULT '',
  SenderNumber VARCHAR(20) NOT NULL,
  UseTF TINYINT(1) NOT NULL DEFAULT 1,
  BlockTF TINYINT(1) NOT NULL DEFAULT 0,
  RegDate DATETIME NOT NULL DEFAULT CURRENT_TIMESTAMP,
  KEY (CompanyKey)
);

CREATE TABLE IF NOT EXISTS TB_Company_AuthEmail (
  AuthIdx INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  CompanyKey CHAR(36) NOT NULL,
  UserId VARCHAR(50) NOT NULL DEFAULT '',
  Email VARCHAR(100) NOT NULL DEFAULT '',
  AuthKey VARCHAR(20) NOT NULL DEFAULT '',
  SuccessTF TINYINT(1) NOT NULL DEFAULT 0,
  RegDate DATETIME NOT NULL DEFAULT CURRENT_TIMESTAMP,
  AuthDate DATETIME NULL
);

-- Top-up requests (PayDiv A = SMS top-up). A request stays unpaid (PayTF 0) until the payment gateway reports the
-- payment: then PayTF, PayPrice, ChargePrice, MethodDiv, Tid and PayDate are set and the balance is raised.
CREATE TABLE IF NOT EXISTS TB_Company_Pay (
  PayIdx INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  CompanyKey CHAR(36) NOT NULL,
  PayDiv CHAR(1) NOT NULL DEFAULT 'A',
  ReqPrice INT NOT NULL DEFAULT 0,
  ReqUserName VARCHAR(50) NOT NULL DEFAULT '',
  ReqUserMobile VARCHAR(20) NOT NULL DEFAULT '',
  UserIdx INT NOT NULL DEFAULT 0,
  PayTF TINYINT(1) NOT NULL DEFAULT 0,
  PayPrice INT NOT NULL DEFAULT 0,
  ChargePrice INT NOT NULL DEFAULT 0,
  CancelTF TINYINT(1) NOT NULL DEFAULT 0,
  RefundTF TINYINT(1) NOT NULL DEFAULT 0,
  MethodDiv VARCHAR(10) NOT NULL DEFAULT '',
  Tid VARCHAR(50) NOT NULL DEFAULT '',
  PayDate DATETIME NULL,
  RegDate DATETIME NOT NULL DEFAULT CURRENT_TIMESTAMP,
  KEY (CompanyKey)
);

-- The vendor's bank account for transfers.
CREATE TABLE IF NOT EXISTS TB_Brinetec_Bank (
  BankIdx INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  BankTitle VARCHAR(50) NOT NULL,
  BankNumber VARCHAR(50) NOT NULL,
  BankName VARCHAR(50) NOT NULL
);

-- Applications for the service fee's automatic bank debit (CMS).
CREATE TABLE IF NOT EXISTS TB_Company_Cms (
  CmsKey INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  CompanyKey CHAR(36) NOT NULL,
  CmsUser VARCHAR(50) NOT NULL DEFAULT '',
  CmsMobile VARCHAR(20) NOT NULL DEFAULT '',
  CmsDay INT NOT NULL DEFAULT 0,
  BankName VARCHAR(50) NOT NULL DEFAULT '',
  BankOwner VARCHAR(50) NOT NULL DEFAULT '',
  AccountNumber VARCHAR(50) NOT NULL DEFAULT '',
  OwnerNumber VARCHAR(20) NOT NULL DEFAULT '',
  RegDate DATETIME NOT NULL DEFAULT CURRENT_TIMESTAMP
);

DELIMITER //

CREATE OR REPLACE PROCEDURE USP_Company_SELECT_FOR_RemindSms(IN CompanyKey CHAR(36))
BEGIN
  SELECT c.RealName AS AuthName, c.SmsCharge, c.LimitDate, c.PriceService, NOW() AS NowDate, c.ProgramCodeMain
    FROM TB_Company_Service c WHERE c.CompanyKey = CompanyKey;
END//

CREATE OR REPLACE PROCEDURE USP_Company_Info_SELECT(IN CompanyKey CHAR(36))
BEGIN
  SELECT c.CompanyTitle, c.EmpName, c.EmpMobile FROM TB_Company_Service c WHERE c.CompanyKey = CompanyKey;
END//

CREATE OR REPLACE PROCEDURE USP_Company_AuthName_SELECT(IN CompanyKey CHAR(36))
BEGIN
  SELECT c.RealName, c.AuthDate, c.AuthMobile FROM TB_Company_Service c WHERE c.CompanyKey = CompanyKey;
END//

CREATE OR REPLACE PROCEDURE USP_Company_AuthName_DELETE(IN CompanyKey CHAR(36))
BEGIN
  UPDATE TB_Company_Service c SET c.RealName = '', c.AuthDate = NULL, c.AuthMobile = '' WHERE c.CompanyKey = CompanyKey;
  SELECT ROW_COUNT();
END//

CREATE OR REPLACE PROCEDURE USP_Company_FavorMessage_SELECT(IN CompanyKey CHAR(36))
BEGIN
  SELECT m.MessageIdx, m.MessageText FROM TB_Company_FavorMessage m WHERE m.CompanyKey = CompanyKey ORDER BY m.MessageIdx DESC;
END//

-- MessageIdx 0 (or left out) saves a new message; another key rewrites that message. Returns the key.
CREATE OR REPLACE PROCEDURE USP_Company_FavorMessage_INSERT(IN CompanyKey CHAR(36), IN MessageIdx INT, IN MessageText TEXT)
BEGIN
  IF IFNULL(MessageIdx, 0) = 0 THEN
    INSERT INTO TB_Company_FavorMessage (CompanyKey, MessageText) VALUES (CompanyKey, IFNULL(MessageText, ''));
    SELECT LAST_INSERT_ID();
  ELSE
    UPDATE TB_Company_FavorMessage m SET m.MessageText = IFNULL(MessageText, '')
     WHERE m.CompanyKey = CompanyKey AND m.MessageIdx = MessageIdx;
    SELECT IF(ROW_COUNT() > 0, MessageIdx, 0);
  END IF;
END//

CREATE OR REPLACE PROCEDURE USP_Company_FavorMessage_DELETE(IN CompanyKey CHAR(36), IN MessageIdx INT)
BEGIN
  DELETE FROM TB_Company_FavorMessage WHERE TB_Company_FavorMessage.CompanyKey = CompanyKey
     AND TB_Company_FavorMessage.MessageIdx = MessageIdx;
  SELECT ROW_COUNT();
END//

-- Queues one message and takes its price from the company's balance. Returns the queue row's Idx, or -1 when the
-- balance does not cover the price (nothing is queued). SendDiv M without a picture is a long text (LMS).
CREATE OR REPLACE PROCEDURE USP_SMS_SEND(IN ProgramCode VARCHAR(50), IN CompanyKey CHAR(36), IN Phone VARCHAR(20),
  IN Sender VARCHAR(20), IN Message TEXT, IN SendDate DATETIME, IN MemberName VARCHAR(100), IN MemberIdx INT,
  IN SendDiv CHAR(1), IN MmsFile VARCHAR(200))
BEGIN
  DECLARE intPrice INT;
  DECLARE strKind CHAR(1);
  SET strKind = IF(IFNULL(SendDiv, 'S') = 'S', 'S', IF(IFNULL(MmsFile, '') = '', 'L', 'M'));
  SELECT p.Price INTO intPrice FROM TB_SMS_Price p WHERE p.SendDiv = strKind;
  UPDATE TB_Company_Service c SET c.SmsCharge = c.SmsCharge - intPrice
   WHERE c.CompanyKey = CompanyKey AND c.SmsCharge >= intPrice;
  IF ROW_COUNT() = 0 THEN
    SELECT -1;
  ELSE
    INSERT INTO TB_SMS (ProgramCode, CompanyKey, Phone, Sender, Message, SendDate, MemberName, MemberIdx, SendDiv, file1, Price)
    VALUES (IFNULL(ProgramCode, ''), CompanyKey, Phone, IFNULL(Sender, ''), IFNULL(Message, ''), IFNULL(SendDate, NOW()),
            IFNULL(MemberName, ''), IFNULL(MemberIdx, 0), IFNULL(SendDiv, 'S'), IFNULL(MmsFile, ''), intPrice);
    SELECT LAST_INSERT_ID();
  END IF;
END//

-- With SmsIdx: that one message (SendDate, the list's month, is not needed to find it). Without: the messages
-- sent (or reserved) on day SendDay of month SendDate ('yyyyMM'), optionally of one member, whose name, number
-- or text holds Keyword; cancelled reservations are left out.
CREATE OR REPLACE PROCEDURE USP_SMS_SELECT(IN ProgramCode VARCHAR(50), IN CompanyKey CHAR(36), IN MemberIdx INT,
  IN SendDay INT, IN SendDate VARCHAR(6), IN Keyword VARCHAR(100), IN SmsIdx INT)
BEGIN
  IF IFNULL(SmsIdx, 0) > 0 THEN
    SELECT s.Idx, s.SendDate, s.MemberName, s.Phone, s.SendDiv, s.Result, s.file1, s.Message, s.Sender, s.rsltdttm
      FROM TB_SMS s WHERE s.Idx = SmsIdx AND s.CompanyKey = CompanyKey AND s.ProgramCode = IFNULL(ProgramCode, s.ProgramCode);
  ELSE
    SELECT s.Idx, s.SendDate, s.MemberName, s.Phone, s.SendDiv, s.Result, s.file1, s.Message, s.Sender, s.rsltdttm
      FROM TB_SMS s
     WHERE s.CompanyKey = CompanyKey AND s.ProgramCode = IFNULL(ProgramCode, s.ProgramCode) AND s.CancelTF = 0
       AND (IFNULL(MemberIdx, 0) = 0 OR s.MemberIdx = MemberIdx)
       AND (SendDate IS NULL OR DATE_FORMAT(s.SendDate, '%Y%m') = SendDate)
       AND (SendDay IS NULL OR DAYOFMONTH(s.SendDate) = SendDay)
       AND (IFNULL(Keyword, '') = '' OR s.MemberName LIKE CONCAT('%', Keyword, '%') OR s.Phone LIKE CONCAT('%', Keyword, '%')
            OR s.Message LIKE CONCAT('%', Keyword, '%'))
     ORDER BY s.SendDate DESC, s.Idx DESC;
  END IF;
END//

-- Cancels a reserved message that has not gone out yet and gives its price back. Returns 1, or 0 when the
-- message is not the company's, already sent or its time has come.
CREATE OR REPLACE PROCEDURE USP_SMS_UPDATE_CANCEL(IN ProgramCode VARCHAR(50), IN CompanyKey CHAR(36), IN SmsIdx INT)
BEGIN
  DECLARE intPrice INT DEFAULT NULL;
  SELECT s.Price INTO intPrice FROM TB_SMS s
   WHERE s.Idx = SmsIdx AND s.CompanyKey = CompanyKey AND s.ProgramCode = IFNULL(ProgramCode, s.ProgramCode)
     AND s.CancelTF = 0 AND s.Result = -1 AND s.SendDate > NOW();
  IF intPrice IS NULL THEN
    SELECT 0;
  ELSE
    UPDATE TB_SMS s SET s.CancelTF = 1 WHERE s.Idx = SmsIdx;
    UPDATE TB_Company_Service c SET c.SmsCharge = c.SmsCharge + intPrice WHERE c.CompanyKey = CompanyKey;
    SELECT 1;
  END IF;
END//

-- BlockTF / UseTF: -1 = all; left out = usable numbers only (not blocked, in use), as the sender combo lists them.
CREATE OR REPLACE PROCEDURE USP_Company_SenderNum_SELECT(IN CompanyKey CHAR(36), IN SenderKey INT, IN BlockTF INT, IN UseTF INT)
BEGIN
  SELECT n.SenderKey, n.SenderName, n.SenderNumber, CONCAT(n.SenderName, ' (', n.SenderNumber, ')') AS SenderInfo,
         n.UseTF, n.BlockTF, n.RegDate
    FROM TB_Company_SenderNum n
   WHERE n.CompanyKey = CompanyKey AND (IFNULL(SenderKey, 0) = 0 OR n.SenderKey = SenderKey)
     AND (IFNULL(BlockTF, 0) = -1 OR n.BlockTF = IFNULL(BlockTF, 0))
     AND (IFNULL(UseTF, 1) = -1 OR n.UseTF = IFNULL(UseTF, 1))
   ORDER BY n.SenderKey;
END//

CREATE OR REPLACE PROCEDURE USP_Company_SenderNum_SELECT_DUPLICHECK(IN CompanyKey CHAR(36), IN SenderNumber VARCHAR(20))
BEGIN
  SELECT COUNT(*) FROM TB_Company_SenderNum n WHERE n.CompanyKey = CompanyKey AND n.SenderNumber = SenderNumber;
END//

-- SenderKey 0: registers a number (at most 10 unblocked numbers a company: -1 beyond that); else renames that
-- number and sets its use. Returns the number's key.
CREATE OR REPLACE PROCEDURE USP_Company_SenderNum_INSERT(IN CompanyKey CHAR(36), IN SenderKey INT, IN SenderName VARCHAR(50),
  IN SenderNumber VARCHAR(20), IN UseTF TINYINT(1))
BEGIN
  IF IFNULL(SenderKey, 0) > 0 THEN
    UPDATE TB_Company_SenderNum n SET n.SenderName = IFNULL(SenderName, ''), n.UseTF = IFNULL(UseTF, 1)
     WHERE n.CompanyKey = CompanyKey AND n.SenderKey = SenderKey AND n.BlockTF = 0;
    SELECT IF(ROW_COUNT() > 0, SenderKey, 0);
  ELSEIF (SELECT COUNT(*) FROM TB_Company_SenderNum n WHERE n.CompanyKey = CompanyKey AND n.BlockTF = 0) >= 10 THEN
    SELECT -1;
  ELSE
    INSERT INTO TB_Company_SenderNum (CompanyKey, SenderName, SenderNumber, UseTF)
    VALUES (CompanyKey, IFNULL(SenderName, ''), SenderNumber, IFNULL(UseTF, 1));
    SELECT LAST_INSERT_ID();
  END IF;
END//

CREATE OR REPLACE PROCEDURE USP_Company_SenderNum_DELETE(IN CompanyKey CHAR(36), IN SenderKey INT)
BEGIN
  DELETE FROM TB_Company_SenderNum WHERE TB_Company_SenderNum.CompanyKey = CompanyKey
     AND TB_Company_SenderNum.SenderKey = SenderKey AND BlockTF = 0;
  SELECT ROW_COUNT();
END//

-- Without AuthIdx: records a code mailed to Email and returns its AuthIdx. With AuthIdx and SuccessTF: marks that
-- code as confirmed and returns the rows changed.
CREATE OR REPLACE PROCEDURE USP_Company_AuthEmail_INSERT(IN CompanyKey CHAR(36), IN UserId VARCHAR(50), IN Email VARCHAR(100),
  IN AuthKey VARCHAR(20), IN SuccessTF TINYINT(1), IN AuthIdx INT)
BEGIN
  IF IFNULL(AuthIdx, 0) > 0 THEN
    UPDATE TB_Company_AuthEmail a SET a.SuccessTF = IFNULL(SuccessTF, 0), a.AuthDate = NOW()
     WHERE a.AuthIdx = AuthIdx AND a.CompanyKey = CompanyKey;
    SELECT ROW_COUNT();
  ELSE
    INSERT INTO TB_Company_AuthEmail (CompanyKey, UserId, Email, AuthKey, SuccessTF)
    VALUES (CompanyKey, IFNULL(UserId, ''), IFNULL(Email, ''), IFNULL(AuthKey, ''), IFNULL(SuccessTF, 0));
    SELECT LAST_INSERT_ID();
  END IF;
END//

CREATE OR REPLACE PROCEDURE USP_Company_Pay_SELECT(IN CompanyKey CHAR(36), IN PayDiv CHAR(1), IN StartDate DATETIME, IN EndDate DATETIME)
BEGIN
  SELECT p.PayIdx, IF(p.PayDiv = 'A', '문자 충전', p.PayDiv) AS PayDivText, -14774017 AS PayDivColor,
         p.RefundTF, p.CancelTF, p.PayTF, p.ReqUserName, p.ReqPrice, p.PayPrice, p.ChargePrice, p.MethodDiv,
         p.RegDate, p.PayDate, p.Tid
    FROM TB_Company_Pay p
   WHERE p.CompanyKey = CompanyKey AND p.PayDiv = IFNULL(PayDiv, p.PayDiv)
     AND (StartDate IS NULL OR p.RegDate >= DATE(StartDate))
     AND (EndDate IS NULL OR p.RegDate < DATE(EndDate) + INTERVAL 1 DAY)
   ORDER BY p.PayIdx DESC;
END//

-- The last request's payer, else the company's contact person.
CREATE OR REPLACE PROCEDURE USP_Company_Pay_SELECT_UserName(IN CompanyKey CHAR(36))
BEGIN
  SELECT t.ReqUserName, t.ReqUserMobile FROM (
    (SELECT 1 AS Pri, p.PayIdx AS Ord, p.ReqUserName, p.ReqUserMobile FROM TB_Company_Pay p WHERE p.CompanyKey = CompanyKey)
    UNION ALL
    (SELECT 2, 0, c.EmpName, c.EmpMobile FROM TB_Company_Service c WHERE c.CompanyKey = CompanyKey)) t
   ORDER BY t.Pri, t.Ord DESC LIMIT 1;
END//

-- A top-up request, unpaid until the payment gateway reports it. Returns its PayKey.
CREATE OR REPLACE PROCEDURE USP_Company_Pay_INSERT(IN CompanyKey CHAR(36), IN PayDiv CHAR(1), IN PayDate DATETIME, IN ReqPrice INT,
  IN ReqUserName VARCHAR(50), IN ReqUserMobile VARCHAR(20), IN UserIdx INT)
BEGIN
  INSERT INTO TB_Company_Pay (CompanyKey, PayDiv, ReqPrice, ReqUserName, ReqUserMobile, UserIdx, RegDate)
  VALUES (CompanyKey, IFNULL(PayDiv, 'A'), IFNULL(ReqPrice, 0), IFNULL(ReqUserName, ''), IFNULL(ReqUserMobile, ''),
          IFNULL(UserIdx, 0), IFNULL(PayDate, NOW()));
  SELECT LAST_INSERT_ID();
END//

CREATE OR REPLACE PROCEDURE USP_Brinetec_Bank_SELECT()
BEGIN
  SELECT b.BankTitle, b.BankNumber, b.BankName FROM TB_Brinetec_Bank b ORDER BY b.BankIdx;
END//

CREATE OR REPLACE PROCEDURE CS_COMPANY_CMS_INSERT(IN CompanyKey CHAR(36), IN CmsUser VARCHAR(50), IN CmsMobile VARCHAR(20),
  IN CmsDay INT, IN BankName VARCHAR(50), IN BankOwner VARCHAR(50), IN AccountNumber VARCHAR(50), IN OwnerNumber VARCHAR(20))
BEGIN
  INSERT INTO TB_Company_Cms (CompanyKey, CmsUser, CmsMobile, CmsDay, BankName, BankOwner, AccountNumber, OwnerNumber)
  VALUES (CompanyKey, IFNULL(CmsUser, ''), IFNULL(CmsMobile, ''), IFNULL(CmsDay, 0), IFNULL(BankName, ''),
          IFNULL(BankOwner, ''), IFNULL(AccountNumber, ''), IFNULL(OwnerNumber, ''));
  SELECT LAST_INSERT_ID();
END//

DELIMITER ;
-- ================================================================ end of SMS, top-up and service-fee dialogs

-- ================================================================ sign-up (ObmeVex frmMainUserReg)
-- The register of signed-up customer companies; each new company also gets its service account
-- (TB_Company_Service, whose fee is paid up to the day of sign-up). The schools: see "program start".
USE PJ_PublicServiceDB;

CREATE TABLE IF NOT EXISTS TB_Company_Reg (
  CompanyKey CHAR(36) NOT NULL PRIMARY KEY,
  ProgramCode VARCHAR(50) NOT NULL DEFAULT '',
  CompanyTitle VARCHAR(100) NOT NULL DEFAULT '',
  CompanyName VARCHAR(100) NOT NULL DEFAULT '',
  CompanyDiv CHAR(1) NOT NULL DEFAULT 'C',
  CompanyNumber VARCHAR(20) NOT NULL DEFAULT '',
  Tel VARCHAR(20) NOT NULL DEFAULT '',
  Fax VARCHAR(20) NOT NULL DEFAULT '',
  ZipCode VARCHAR(10) NOT NULL DEFAULT '',
  Address1 VARCHAR(200) NOT NULL DEFAULT '',
  Address2 VARCHAR(200) NOT NULL DEFAULT '',
  `Condition` VARCHAR(100) NOT NULL DEFAULT '',
  Item VARCHAR(100) NOT NULL DEFAULT '',
  HomepageURL VARCHAR(200) NOT NULL DEFAULT '',
  EtcMemo VARCHAR(1000) NOT NULL DEFAULT '',
  UserID VARCHAR(50) NOT NULL DEFAULT '',
  RegDate DATETIME NOT NULL DEFAULT CURRENT_TIMESTAMP
);

DELIMITER //

-- Registers a customer company (ModifyTF 0: a new key; 1: updates the given key) and returns its key.
CREATE OR REPLACE PROCEDURE USP_Company_INSERT_FOR_REG(IN ProgramCode VARCHAR(50), IN CompanyKey VARCHAR(36),
  IN CompanyTitle VARCHAR(100), IN CompanyName VARCHAR(100), IN CompanyDiv VARCHAR(1), IN CompanyNumber VARCHAR(20),
  IN Tel VARCHAR(20), IN Fax VARCHAR(20), IN ZipCode VARCHAR(10), IN Address1 VARCHAR(200), IN Address2 VARCHAR(200),
  IN `Condition` VARCHAR(100), IN Item VARCHAR(100), IN HomepageURL VARCHAR(200), IN EtcMemo VARCHAR(1000),
  IN UserID VARCHAR(50), IN ModifyTF TINYINT)
BEGIN
  DECLARE vKey CHAR(36);
  IF IFNULL(ModifyTF, 0) = 1 AND EXISTS (SELECT 1 FROM TB_Company_Reg r WHERE r.CompanyKey = CompanyKey) THEN
    SET vKey = CompanyKey;
    UPDATE TB_Company_Reg r SET r.CompanyTitle = IFNULL(CompanyTitle, ''), r.Address1 = IFNULL(Address1, ''),
           r.Address2 = IFNULL(Address2, '') WHERE r.CompanyKey = vKey;
  ELSE
    SET vKey = UUID();
    INSERT INTO TB_Company_Reg (CompanyKey, ProgramCode, CompanyTitle, CompanyName, CompanyDiv, CompanyNumber, Tel, Fax, ZipCode,
                                Address1, Address2, `Condition`, Item, HomepageURL, EtcMemo, UserID)
    VALUES (vKey, IFNULL(ProgramCode, ''), IFNULL(CompanyTitle, ''), IFNULL(CompanyName, ''), IFNULL(CompanyDiv, 'C'),
            IFNULL(CompanyNumber, ''), IFNULL(Tel, ''), IFNULL(Fax, ''), IFNULL(ZipCode, ''), IFNULL(Address1, ''),
            IFNULL(Address2, ''), IFNULL(`Condition`, ''), IFNULL(Item, ''), IFNULL(HomepageURL, ''), IFNULL(EtcMemo, ''),
            IFNULL(UserID, ''));
    INSERT INTO TB_Company_Service (CompanyKey, CompanyTitle, ProgramCodeMain) VALUES (vKey, IFNULL(CompanyTitle, ''), IFNULL(ProgramCode, ''));
  END IF;
  SELECT vKey AS CompanyKey;
END//

DELIMITER ;
-- ================================================================ end of sign-up

-- ================================================================ program start: error reports, school search (ObmeVex)
USE PJ_PublicServiceDB;
-- The sender the program builds is the form name plus the last frame of the stack trace, cut at .NET's
-- "   at "; Mono writes "  at ", so the whole trace comes as the sender: the column and parameter take text.
ALTER TABLE TB_Program_ErrorReports MODIFY Sender TEXT NOT NULL;

-- Schools a new customer can pick at sign-up (frmSchoolSearch), with their address.
CREATE TABLE IF NOT EXISTS TB_School (
  SchoolIdx INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  SchoolTitle VARCHAR(100) NOT NULL,
  AddressIdx INT NOT NULL DEFAULT 0,
  Address VARCHAR(200) NOT NULL DEFAULT ''
);

DELIMITER //

CREATE OR REPLACE PROCEDURE USP_Program_ErrorReports_INSERT(IN ProgramTitle VARCHAR(200), IN ComputerIP VARCHAR(100),
  IN Sender TEXT, IN ErrorMessage TEXT, IN Trace TEXT, IN Version VARCHAR(50), IN UserIdx INT, IN EtcMemo TEXT,
  IN CompanyKey VARCHAR(36))
BEGIN
  INSERT INTO TB_Program_ErrorReports (ProgramTitle, ComputerIP, Sender, ErrorMessage, Trace, Version, UserIdx, EtcMemo, CompanyKey)
  VALUES (IFNULL(ProgramTitle, ''), IFNULL(ComputerIP, ''), IFNULL(Sender, ''), IFNULL(ErrorMessage, ''), IFNULL(Trace, ''),
          IFNULL(Version, ''), IFNULL(UserIdx, 0), IFNULL(EtcMemo, ''), IFNULL(CompanyKey, ''));
END//

-- Schools whose name holds the keyword (all for an empty keyword).
CREATE OR REPLACE PROCEDURE USP_School_SELECT_FOR_Search(IN Keyword VARCHAR(100))
BEGIN
  SELECT s.SchoolTitle, s.Address, s.SchoolIdx, s.AddressIdx
    FROM TB_School s
   WHERE IFNULL(Keyword, '') = '' OR s.SchoolTitle LIKE CONCAT('%', TRIM(Keyword), '%')
   ORDER BY s.SchoolTitle, s.SchoolIdx;
END//

DELIMITER ;
-- ================================================================ end of program start: error reports, school search

-- ================================================================ address search (Quariza frmZipRoad)
USE PJ_PublicServiceDB;

-- Addresses by postal code: the road-name address and the lot-number address of one building, and its name.
CREATE TABLE IF NOT EXISTS TB_ZipRoad (
  ZipRoadIdx INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  ZipCode VARCHAR(10) NOT NULL,
  RoadAddress VARCHAR(200) NOT NULL,
  LotAddress VARCHAR(200) NOT NULL DEFAULT '',
  BuildingName VARCHAR(100) NOT NULL DEFAULT ''
);

DELIMITER //

-- Addresses whose road-name or lot-number address or building name holds the keyword, as road-name addresses
-- (RoadTF 1, the default) or lot-number addresses (RoadTF 0).
CREATE OR REPLACE PROCEDURE USP_ZipRoad_SELECT(IN Keyword VARCHAR(100), IN RoadTF TINYINT(1))
BEGIN
  SELECT z.ZipCode, IF(IFNULL(RoadTF, 1) = 1, z.RoadAddress, z.LotAddress) AS Address
    FROM TB_ZipRoad z
   WHERE z.RoadAddress LIKE CONCAT('%', TRIM(Keyword), '%') OR z.LotAddress LIKE CONCAT('%', TRIM(Keyword), '%')
      OR z.BuildingName LIKE CONCAT('%', TRIM(Keyword), '%')
   ORDER BY z.ZipCode, z.ZipRoadIdx;
END//

DELIMITER ;
-- ================================================================ end of address search
