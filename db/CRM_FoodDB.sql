-- CRM_FoodDB: the program's main (Food) database, MariaDB form of the SQL Server database the code calls.
-- Reached through the SQL Server stand-in (stubs/SqlServerStandIn). Conventions: procedure
-- parameters are named as the callers send them, without @; result columns as the callers read them; a
-- parameter that some callers leave out arrives as NULL and the procedure treats NULL as its default.
CREATE DATABASE IF NOT EXISTS CRM_FoodDB CHARACTER SET utf8mb4 COLLATE utf8mb4_general_ci;
USE CRM_FoodDB;

-- ---------------------------------------------------------------- tables
CREATE TABLE IF NOT EXISTS TB_Company (
  CompanyKey CHAR(36) NOT NULL PRIMARY KEY,
  CompanyTitle VARCHAR(100) NOT NULL DEFAULT '',
  ProgramDiv VARCHAR(10) NOT NULL DEFAULT '',
  RegDate DATETIME NOT NULL DEFAULT CURRENT_TIMESTAMP
);

-- A member is a shop or partner of a company; the logged-in user works for one (VAR_MEMBER_Idx).
CREATE TABLE IF NOT EXISTS TB_Member (
  MemberIdx INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  CompanyKey CHAR(36) NOT NULL,
  MemberName VARCHAR(100) NOT NULL DEFAULT '',
  CompanyTitle VARCHAR(100) NOT NULL DEFAULT '',
  CisoAuth VARCHAR(50) NOT NULL DEFAULT '',
  ProviderPwd VARCHAR(32) NOT NULL DEFAULT '',
  KEY (CompanyKey)
);

-- UserPwd holds the lowercase hex MD5 of the password, as the program hashes it.
CREATE TABLE IF NOT EXISTS TB_User (
  UserIdx INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  CompanyKey CHAR(36) NOT NULL,
  MemberIdx INT NOT NULL DEFAULT 0,
  UserID VARCHAR(50) NOT NULL,
  UserPwd VARCHAR(32) NOT NULL,
  UserName VARCHAR(50) NOT NULL DEFAULT '',
  Mobile VARCHAR(20) NOT NULL DEFAULT '',
  Email VARCHAR(100) NOT NULL DEFAULT '',
  ProgramDiv VARCHAR(10) NOT NULL DEFAULT '',
  MultiID VARCHAR(50) NOT NULL DEFAULT '',
  AuthEtc TINYINT(1) NOT NULL DEFAULT 0,
  AuthMemberIn TINYINT(1) NOT NULL DEFAULT 0,
  AuthShowOrg TINYINT(1) NOT NULL DEFAULT 0,
  GuestTF TINYINT(1) NOT NULL DEFAULT 0,
  MainUserTF TINYINT(1) NOT NULL DEFAULT 0,
  MemberTF TINYINT(1) NOT NULL DEFAULT 0,
  UseTF TINYINT(1) NOT NULL DEFAULT 1,
  UNIQUE KEY (UserID)
);

CREATE TABLE IF NOT EXISTS TB_Cfg_Synonym (
  SynonymRowIdx INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  CompanyKey CHAR(36) NOT NULL,
  SynonymIdx INT NOT NULL,
  Keyword VARCHAR(100) NOT NULL,
  KEY (CompanyKey)
);

CREATE TABLE IF NOT EXISTS TB_Member_Attend (
  AttendIdx INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  CompanyKey CHAR(36) NOT NULL,
  MemberIdx INT NOT NULL,
  AttendDate DATE NOT NULL,
  InTime DATETIME NULL,
  OutTime DATETIME NULL,
  KEY (CompanyKey, MemberIdx, AttendDate)
);

CREATE TABLE IF NOT EXISTS TB_User_JobLog (
  JobLogIdx INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  CompanyKey CHAR(36) NOT NULL,
  UserIdx INT NOT NULL,
  MeText VARCHAR(200) NOT NULL DEFAULT '',
  JobLogDiv CHAR(1) NOT NULL DEFAULT '0',
  JobMemo VARCHAR(4000) NOT NULL DEFAULT '',
  MemberIdx INT NULL,
  EtcMemo VARCHAR(4000) NOT NULL DEFAULT '',
  RegDate DATETIME NOT NULL DEFAULT CURRENT_TIMESTAMP
);

CREATE TABLE IF NOT EXISTS TB_Cfg_ListSize (
  CompanyKey CHAR(36) NOT NULL,
  Key1 VARCHAR(50) NOT NULL DEFAULT '',
  Key2 VARCHAR(50) NOT NULL DEFAULT '',
  Key3 VARCHAR(50) NOT NULL DEFAULT '',
  FormName VARCHAR(100) NOT NULL,
  ListName VARCHAR(100) NOT NULL DEFAULT '',
  ColumnName VARCHAR(100) NOT NULL,
  ColumnWidth INT NOT NULL DEFAULT 0,
  DisplayIndex INT NOT NULL DEFAULT 0,
  ShowTF TINYINT(1) NOT NULL DEFAULT 1,
  FrozenTF TINYINT(1) NOT NULL DEFAULT 0,
  PRIMARY KEY (CompanyKey, Key1, Key2, Key3, FormName, ListName, ColumnName)
);

-- ---------------------------------------------------------------- procedures
DELIMITER //

-- The login: one row for the user whose ID, password (MD5 hex) and program match, none otherwise.
CREATE OR REPLACE PROCEDURE USP_User_SELECT_FOR_Login(IN UserID VARCHAR(50), IN UserPwd VARCHAR(32), IN ProgramDiv VARCHAR(10))
BEGIN
  SELECT u.UserIdx, u.CompanyKey, u.UserID, u.UserName, u.MemberIdx, c.CompanyTitle,
         IFNULL(m.CompanyTitle, '') AS CompanyTitleMember, u.MultiID, u.AuthEtc, u.AuthMemberIn, u.AuthShowOrg,
         u.Mobile, u.GuestTF, u.MainUserTF, u.MemberTF
    FROM TB_User u
    JOIN TB_Company c ON c.CompanyKey = u.CompanyKey
    LEFT JOIN TB_Member m ON m.CompanyKey = u.CompanyKey AND m.MemberIdx = u.MemberIdx
   WHERE u.UserID = UserID AND u.UserPwd = LOWER(UserPwd) AND u.UseTF = 1
     AND (IFNULL(ProgramDiv, '') = '' OR u.ProgramDiv IN ('', ProgramDiv));
END//

-- The company's synonym dictionary: rows sharing SynonymIdx are synonyms.
CREATE OR REPLACE PROCEDURE USP_Cfg_Synonym_SELECT(IN CompanyKey VARCHAR(36))
BEGIN
  SELECT s.Keyword, s.SynonymIdx FROM TB_Cfg_Synonym s WHERE s.CompanyKey = CompanyKey ORDER BY s.SynonymIdx, s.Keyword;
END//

-- Today's clock-in/clock-out state of the member as 'in/out' (counts).
CREATE OR REPLACE PROCEDURE USP_Member_Attend_SELECT(IN CompanyKey VARCHAR(36), IN MemberIdx INT)
BEGIN
  SELECT CONCAT(COUNT(a.InTime), '/', COUNT(a.OutTime)) AS Attend
    FROM TB_Member_Attend a
   WHERE a.CompanyKey = CompanyKey AND a.MemberIdx = MemberIdx AND a.AttendDate = CURDATE();
END//

-- The member's push/CID auth code.
CREATE OR REPLACE PROCEDURE USP_Member_SELECT_FOR_AuthCode(IN CompanyKey VARCHAR(36), IN MemberIdx INT)
BEGIN
  SELECT m.MemberIdx, m.CisoAuth FROM TB_Member m WHERE m.CompanyKey = CompanyKey AND m.MemberIdx = MemberIdx;
END//

-- A user activity log row; returns its id.
CREATE OR REPLACE PROCEDURE USP_User_JobLog_INSERT(IN CompanyKey VARCHAR(36), IN UserIdx INT, IN MeText VARCHAR(200),
  IN JobLogDiv VARCHAR(1), IN JobMemo VARCHAR(4000), IN MemberIdx INT, IN EtcMemo VARCHAR(4000))
BEGIN
  INSERT INTO TB_User_JobLog (CompanyKey, UserIdx, MeText, JobLogDiv, JobMemo, MemberIdx, EtcMemo)
  VALUES (IFNULL(CompanyKey, ''), IFNULL(UserIdx, 0), IFNULL(MeText, ''), IFNULL(JobLogDiv, '0'), IFNULL(JobMemo, ''),
          MemberIdx, IFNULL(EtcMemo, ''));
  SELECT LAST_INSERT_ID() AS JobLogIdx;
END//

-- Saved column layout of a list or grid; ListName NULL (VistaList sends none) means any list of the form.
CREATE OR REPLACE PROCEDURE USP_Cfg_ListSize_Select(IN CompanyKey VARCHAR(36), IN Key1 VARCHAR(50), IN Key2 VARCHAR(50),
  IN Key3 VARCHAR(50), IN FormName VARCHAR(100), IN ListName VARCHAR(100))
BEGIN
  SELECT l.ColumnName, l.ColumnWidth, l.DisplayIndex, l.ShowTF, l.FrozenTF
    FROM TB_Cfg_ListSize l
   WHERE l.CompanyKey = CompanyKey AND l.Key1 = IFNULL(Key1, '') AND l.Key2 = IFNULL(Key2, '')
     AND l.Key3 = IFNULL(Key3, '') AND l.FormName = FormName AND (ListName IS NULL OR l.ListName = ListName)
   ORDER BY l.DisplayIndex;
END//

DELIMITER ;

-- ================================================================ note box (LandeTra)
USE CRM_FoodDB;
DELIMITER //

-- Receivers a user can write a note to (frmNoteUser): the other users of the company, by name or ID.
CREATE OR REPLACE PROCEDURE USP_User_SELECT_FOR_Note(IN CompanyKey VARCHAR(36), IN UserIdx INT, IN Keyword VARCHAR(100))
BEGIN
  SELECT u.UserID, u.UserIdx, u.UserName, c.CompanyTitle
    FROM TB_User u
    JOIN TB_Company c ON c.CompanyKey = u.CompanyKey
   WHERE u.CompanyKey = CompanyKey AND u.UseTF = 1 AND u.UserIdx <> IFNULL(UserIdx, 0)
     AND (IFNULL(Keyword, '') = '' OR u.UserName LIKE CONCAT('%', Keyword, '%') OR u.UserID LIKE CONCAT('%', Keyword, '%'))
   ORDER BY u.UserName, u.UserIdx;
END//

DELIMITER ;
-- ================================================================ end of note box

-- ================================================================ list column sizes (Quariza frmVistaListSize)
USE CRM_FoodDB;
DELIMITER //

-- One column of a saved layout (frmVistaListSize OK), replacing the one saved before; returns 1.
CREATE OR REPLACE PROCEDURE USP_Cfg_ListSize_SAVE(IN CompanyKey VARCHAR(36), IN Key1 VARCHAR(50), IN Key2 VARCHAR(50),
  IN Key3 VARCHAR(50), IN FormName VARCHAR(100), IN ListName VARCHAR(100), IN ColumnName VARCHAR(100), IN ColumnWidth INT,
  IN DisplayIndex INT, IN ShowTF TINYINT(1), IN FrozenTF TINYINT(1))
BEGIN
  REPLACE INTO TB_Cfg_ListSize (CompanyKey, Key1, Key2, Key3, FormName, ListName, ColumnName, ColumnWidth, DisplayIndex, ShowTF, FrozenTF)
  VALUES (CompanyKey, IFNULL(Key1, ''), IFNULL(Key2, ''), IFNULL(Key3, ''), FormName, IFNULL(ListName, ''), ColumnName,
          IFNULL(ColumnWidth, 0), IFNULL(DisplayIndex, 0), IFNULL(ShowTF, 1), IFNULL(FrozenTF, 0));
  SELECT 1 AS Result;
END//

-- The saved layout of one list of a form (frmVistaListSize reset); ListName NULL removes every list of the form.
CREATE OR REPLACE PROCEDURE USP_Cfg_ListSize_DELETE(IN CompanyKey VARCHAR(36), IN Key1 VARCHAR(50), IN Key2 VARCHAR(50),
  IN Key3 VARCHAR(50), IN FormName VARCHAR(100), IN ListName VARCHAR(100))
BEGIN
  DELETE FROM TB_Cfg_ListSize
   WHERE TB_Cfg_ListSize.CompanyKey = CompanyKey AND TB_Cfg_ListSize.Key1 = IFNULL(Key1, '')
     AND TB_Cfg_ListSize.Key2 = IFNULL(Key2, '') AND TB_Cfg_ListSize.Key3 = IFNULL(Key3, '')
     AND TB_Cfg_ListSize.FormName = FormName AND (ListName IS NULL OR TB_Cfg_ListSize.ListName = ListName);
  SELECT ROW_COUNT() AS Result;
END//

DELIMITER ;
-- ================================================================ end of list column sizes

-- ================================================================ account and session jobs (ObmeVex)
-- Clock in/out (frmMemberAttendReg), my info and its password (frmMemberInfo), find ID / temporary password
-- (frmMainLoginFindPWD), sign-up (frmMainUserReg: ID check, the new company's own data). A member's password
-- (ProviderPwd) is the login password of the member's users, so a change sets both.
USE CRM_FoodDB;
ALTER TABLE TB_Member_Attend
  ADD COLUMN IF NOT EXISTS AttendDiv CHAR(1) NOT NULL DEFAULT 'A',
  ADD COLUMN IF NOT EXISTS EtcMemo VARCHAR(1000) NOT NULL DEFAULT '',
  ADD COLUMN IF NOT EXISTS ComputerMac VARCHAR(50) NOT NULL DEFAULT '',
  ADD COLUMN IF NOT EXISTS ComputerIP VARCHAR(100) NOT NULL DEFAULT '',
  ADD COLUMN IF NOT EXISTS ComputerIPReal VARCHAR(100) NOT NULL DEFAULT '',
  ADD COLUMN IF NOT EXISTS ComputerDomain VARCHAR(100) NOT NULL DEFAULT '',
  ADD COLUMN IF NOT EXISTS OSVersion VARCHAR(200) NOT NULL DEFAULT '',
  ADD COLUMN IF NOT EXISTS ProgramVersion VARCHAR(50) NOT NULL DEFAULT '',
  ADD COLUMN IF NOT EXISTS CPUType VARCHAR(200) NOT NULL DEFAULT '',
  ADD COLUMN IF NOT EXISTS MemoryType VARCHAR(50) NOT NULL DEFAULT '';
ALTER TABLE TB_Member
  ADD COLUMN IF NOT EXISTS CompaNo VARCHAR(20) NOT NULL DEFAULT '',
  ADD COLUMN IF NOT EXISTS CompanyOwner VARCHAR(50) NOT NULL DEFAULT '',
  ADD COLUMN IF NOT EXISTS Address1 VARCHAR(200) NOT NULL DEFAULT '',
  ADD COLUMN IF NOT EXISTS Mobile VARCHAR(20) NOT NULL DEFAULT '',
  ADD COLUMN IF NOT EXISTS Email VARCHAR(100) NOT NULL DEFAULT '',
  ADD COLUMN IF NOT EXISTS SchoolIdx INT NOT NULL DEFAULT 0,
  ADD COLUMN IF NOT EXISTS AddressIdx INT NOT NULL DEFAULT 0;

DELIMITER //

-- Today's recorded times for display as 'in/out': the first part is the clock-in time or the absence kind
-- entered instead (기타), the second the clock-out time; a part is empty when nothing is recorded.
CREATE OR REPLACE PROCEDURE USP_Member_Attend_SELECT_Modify(IN CompanyKey VARCHAR(36), IN MemberIdx INT)
BEGIN
  SELECT CONCAT(IFNULL(MAX(CASE WHEN a.InTime IS NULL THEN NULL
                                WHEN a.AttendDiv = 'A' THEN DATE_FORMAT(a.InTime, '%H:%i:%s')
                                ELSE CONCAT(ELT(FIELD(a.AttendDiv, 'D', 'E', 'F', 'G', 'H', 'I', 'J', 'K'),
                                                '결근', '주휴', '연차', '유급', '무급', '파견', '휴무', '반차'),
                                            ' ', DATE_FORMAT(a.InTime, '%H:%i')) END), ''),
                '/', IFNULL(MAX(DATE_FORMAT(a.OutTime, '%H:%i:%s')), '')) AS AttendText
    FROM TB_Member_Attend a
   WHERE a.CompanyKey = CompanyKey AND a.MemberIdx = MemberIdx AND a.AttendDate = CURDATE();
END//

-- A clock event of the member for the day of AttendTime: A clock-in, B clock-out, D..K an absence kind in
-- place of the clock-in. Each slot of a day is recorded once.
CREATE OR REPLACE PROCEDURE USP_Member_Attend_INSERT(IN CompanyKey VARCHAR(36), IN MemberIdx INT, IN AttendTime DATETIME,
  IN AttendDiv VARCHAR(1), IN EtcMemo VARCHAR(1000), IN ComputerMac VARCHAR(50), IN ComputerIP VARCHAR(100),
  IN ComputerIPReal VARCHAR(100), IN ComputerDomain VARCHAR(100), IN OSVersion VARCHAR(200), IN ProgramVersion VARCHAR(50),
  IN CPUType VARCHAR(200), IN MemoryType VARCHAR(50))
BEGIN
  DECLARE vIdx INT DEFAULT NULL;
  DECLARE vIn DATETIME DEFAULT NULL;
  DECLARE vOut DATETIME DEFAULT NULL;
  SET AttendTime = IFNULL(AttendTime, NOW());
  SELECT a.AttendIdx, a.InTime, a.OutTime INTO vIdx, vIn, vOut
    FROM TB_Member_Attend a
   WHERE a.CompanyKey = CompanyKey AND a.MemberIdx = MemberIdx AND a.AttendDate = DATE(AttendTime)
   ORDER BY a.AttendIdx LIMIT 1;
  IF IFNULL(AttendDiv, '') NOT IN ('A', 'B', 'D', 'E', 'F', 'G', 'H', 'I', 'J', 'K') THEN
    SELECT 0 AS Idx, '출근 구분을 선택하세요.' AS ErrorMessage;
  ELSEIF AttendDiv = 'B' AND vOut IS NOT NULL THEN
    SELECT 0 AS Idx, '오늘 퇴근이 이미 등록되어 있습니다.' AS ErrorMessage;
  ELSEIF AttendDiv <> 'B' AND vIn IS NOT NULL THEN
    SELECT 0 AS Idx, '오늘 출근이 이미 등록되어 있습니다.' AS ErrorMessage;
  ELSE
    IF vIdx IS NULL THEN
      INSERT INTO TB_Member_Attend (CompanyKey, MemberIdx, AttendDate) VALUES (CompanyKey, MemberIdx, DATE(AttendTime));
      SET vIdx = LAST_INSERT_ID();
    END IF;
    UPDATE TB_Member_Attend a
       SET a.InTime = IF(AttendDiv = 'B', a.InTime, AttendTime),
           a.AttendDiv = IF(AttendDiv = 'B', a.AttendDiv, AttendDiv),
           a.OutTime = IF(AttendDiv = 'B', AttendTime, a.OutTime),
           a.EtcMemo = TRIM(CONCAT(a.EtcMemo, ' ', IFNULL(EtcMemo, ''))),
           a.ComputerMac = IFNULL(ComputerMac, ''), a.ComputerIP = IFNULL(ComputerIP, ''),
           a.ComputerIPReal = IFNULL(ComputerIPReal, ''), a.ComputerDomain = IFNULL(ComputerDomain, ''),
           a.OSVersion = IFNULL(OSVersion, ''), a.ProgramVersion = IFNULL(ProgramVersion, ''),
           a.CPUType = IFNULL(CPUType, ''), a.MemoryType = IFNULL(MemoryType, '')
     WHERE a.AttendIdx = vIdx;
    SELECT vIdx AS Idx, '' AS ErrorMessage;
  END IF;
END//

-- The member's master record, every column (ProviderPwd: MD5 hex of its password).
CREATE OR REPLACE PROCEDURE USP_Member_SELECT_FOR_Modify(IN CompanyKey VARCHAR(36), IN MemberIdx INT)
BEGIN
  SELECT m.* FROM TB_Member m WHERE m.CompanyKey = CompanyKey AND m.MemberIdx = MemberIdx;
END//

-- Changes the member's password when the old one matches; the member's users who had the old password
-- log in with the new one.
CREATE OR REPLACE PROCEDURE USP_Member_UPDATE_FOR_ProviderPwd(IN CompanyKey VARCHAR(36), IN MemberIdx INT,
  IN ProviderPwdOld VARCHAR(32), IN ProviderPwdNew VARCHAR(32))
BEGIN
  IF IFNULL(ProviderPwdNew, '') = '' THEN
    SELECT 0 AS Idx, '새 비밀번호를 입력하세요.' AS ErrorMessage;
  ELSEIF NOT EXISTS (SELECT 1 FROM TB_Member m WHERE m.CompanyKey = CompanyKey AND m.MemberIdx = MemberIdx
                                                 AND m.ProviderPwd = LOWER(ProviderPwdOld)) THEN
    SELECT 0 AS Idx, '기존 비밀번호가 일치하지 않습니다.' AS ErrorMessage;
  ELSE
    UPDATE TB_User u SET u.UserPwd = LOWER(ProviderPwdNew)
     WHERE u.CompanyKey = CompanyKey AND u.MemberIdx = MemberIdx AND u.UserPwd = LOWER(ProviderPwdOld);
    UPDATE TB_Member m SET m.ProviderPwd = LOWER(ProviderPwdNew) WHERE m.CompanyKey = CompanyKey AND m.MemberIdx = MemberIdx;
    SELECT MemberIdx AS Idx, '' AS ErrorMessage;
  END IF;
END//

-- 1 when no other user has the ID (UserIdx: the user being edited, 0 for a new one), else 0.
CREATE OR REPLACE PROCEDURE USP_User_SELECT_FOR_UserIDCheck(IN UserIdx INT, IN UserId VARCHAR(50))
BEGIN
  SELECT IF(EXISTS (SELECT 1 FROM TB_User u WHERE u.UserID = TRIM(UserId) AND u.UserIdx <> IFNULL(UserIdx, 0)), 0, 1) AS Result;
END//

-- The IDs of the users with that name and registered mobile (digits), the e-mail too when one is given: the
-- IDs go by SMS to that mobile.
CREATE OR REPLACE PROCEDURE USP_User_SELECT_FOR_IDFind(IN ProgramDiv VARCHAR(10), IN UserName VARCHAR(50), IN Mobile VARCHAR(20),
  IN Email VARCHAR(100))
BEGIN
  SELECT u.UserID FROM TB_User u
   WHERE u.UseTF = 1 AND u.UserName = TRIM(UserName) AND u.Mobile = IFNULL(Mobile, '') AND IFNULL(Mobile, '') <> ''
     AND (IFNULL(Email, '') = '' OR u.Email = Email)
     AND (IFNULL(ProgramDiv, '') = '' OR u.ProgramDiv IN ('', ProgramDiv))
   ORDER BY u.UserIdx;
END//

-- Sets the password (MD5 hex) of the user whose ID, name and registered mobile match (and e-mail when
-- given); returns the number of users changed.
CREATE OR REPLACE PROCEDURE USP_User_UPDATE_For_PWDByUser(IN UserID VARCHAR(50), IN UserName VARCHAR(50), IN Mobile VARCHAR(20),
  IN Email VARCHAR(100), IN UserPwd VARCHAR(32))
BEGIN
  UPDATE TB_User u SET u.UserPwd = LOWER(UserPwd)
   WHERE u.UseTF = 1 AND u.UserID = TRIM(UserID) AND u.UserName = TRIM(UserName) AND u.Mobile = IFNULL(Mobile, '')
     AND IFNULL(Mobile, '') <> '' AND (IFNULL(Email, '') = '' OR u.Email = Email) AND IFNULL(UserPwd, '') <> '';
  SELECT ROW_COUNT() AS Result;
END//

-- The signed-up company's own data: the company, its school as the member, the first user (main user with
-- every right). Idx = the new user's index.
CREATE OR REPLACE PROCEDURE USP_Company_INSERT_Optimize(IN CompanyKey VARCHAR(36), IN UserIdx INT, IN UserID VARCHAR(50),
  IN UserPwd VARCHAR(32), IN UserName VARCHAR(50), IN Mobile VARCHAR(20), IN Email VARCHAR(100), IN ProgramDiv VARCHAR(10),
  IN CompanyTitle VARCHAR(100), IN SchoolIdx INT, IN AddressIdx INT, IN Address1 VARCHAR(200), IN Address2 VARCHAR(200))
BEGIN
  DECLARE vMemberIdx INT;
  IF IFNULL(CompanyKey, '') = '' THEN
    SELECT 0 AS Idx, '회원 코드가 없습니다.' AS ErrorMessage;
  ELSEIF EXISTS (SELECT 1 FROM TB_User u WHERE u.UserID = TRIM(UserID)) THEN
    SELECT 0 AS Idx, '이미 사용중인 아이디입니다.' AS ErrorMessage;
  ELSE
    INSERT INTO TB_Company (CompanyKey, CompanyTitle, ProgramDiv) VALUES (CompanyKey, IFNULL(CompanyTitle, ''), IFNULL(ProgramDiv, ''));
    INSERT INTO TB_Member (CompanyKey, MemberName, CompanyTitle, ProviderPwd, Address1, Mobile, Email, SchoolIdx, AddressIdx)
    VALUES (CompanyKey, IFNULL(CompanyTitle, ''), IFNULL(CompanyTitle, ''), LOWER(UserPwd),
            TRIM(CONCAT(IFNULL(Address1, ''), ' ', IFNULL(Address2, ''))), IFNULL(Mobile, ''), IFNULL(Email, ''),
            IFNULL(SchoolIdx, 0), IFNULL(AddressIdx, 0));
    SET vMemberIdx = LAST_INSERT_ID();
    UPDATE TB_Member m SET m.CisoAuth = CONCAT('M', LPAD(vMemberIdx, 7, '0')) WHERE m.MemberIdx = vMemberIdx;
    INSERT INTO TB_User (CompanyKey, MemberIdx, UserID, UserPwd, UserName, Mobile, Email, ProgramDiv, AuthEtc, AuthMemberIn,
                         AuthShowOrg, MainUserTF)
    VALUES (CompanyKey, vMemberIdx, TRIM(UserID), LOWER(UserPwd), IFNULL(UserName, ''), IFNULL(Mobile, ''), IFNULL(Email, ''),
            IFNULL(ProgramDiv, ''), 1, 1, 1, 1);
    SELECT LAST_INSERT_ID() AS Idx, '' AS ErrorMessage;
  END IF;
END//

DELIMITER ;
-- ================================================================ end of account and session jobs

-- ================================================================ inbound list, claims, printed statements (ObmeVex frmDoOutputCart)
-- Tables are created only when missing and then given the columns these jobs read, so a table another section
-- made first (goods, orders) is shared. Keys: a document is (CompanyKey, DateIdx = yyyyMM of its date, Idx).
-- An obtain (received order) line is versioned: DetailIdxPre is the line's chain, DetailIdx its version; a
-- change writes a new version (ValidTF 1, BidModifyDiv C/H/I/D) and marks the old one ValidTF 0.
USE CRM_FoodDB;

ALTER TABLE TB_Company ADD COLUMN IF NOT EXISTS OrderCloseTime VARCHAR(5) NOT NULL DEFAULT '17:00',
  ADD COLUMN IF NOT EXISTS JobSatTF TINYINT(1) NOT NULL DEFAULT 0, ADD COLUMN IF NOT EXISTS JobSunTF TINYINT(1) NOT NULL DEFAULT 0,
  ADD COLUMN IF NOT EXISTS CheckSatTF TINYINT(1) NOT NULL DEFAULT 0, ADD COLUMN IF NOT EXISTS CheckSunTF TINYINT(1) NOT NULL DEFAULT 0,
  ADD COLUMN IF NOT EXISTS OrderSatTF TINYINT(1) NOT NULL DEFAULT 1, ADD COLUMN IF NOT EXISTS OrderSunTF TINYINT(1) NOT NULL DEFAULT 1,
  ADD COLUMN IF NOT EXISTS OrderAfterTF TINYINT(1) NOT NULL DEFAULT 1, ADD COLUMN IF NOT EXISTS OrderAutoObtain TINYINT(1) NOT NULL DEFAULT 1,
  ADD COLUMN IF NOT EXISTS NameObtain VARCHAR(50) NOT NULL DEFAULT '',
  -- where the file host serves uploaded files (claim photos): the web address of the FTP folder
  ADD COLUMN IF NOT EXISTS FileWebUrl VARCHAR(200) NOT NULL DEFAULT '';

ALTER TABLE TB_Member ADD COLUMN IF NOT EXISTS CompanyNickName VARCHAR(100) NOT NULL DEFAULT '',
  ADD COLUMN IF NOT EXISTS CompanyNumber VARCHAR(20) NOT NULL DEFAULT '', ADD COLUMN IF NOT EXISTS CompanyOwner VARCHAR(50) NOT NULL DEFAULT '',
  ADD COLUMN IF NOT EXISTS Address1 VARCHAR(200) NOT NULL DEFAULT '', ADD COLUMN IF NOT EXISTS Address2 VARCHAR(200) NOT NULL DEFAULT '',
  ADD COLUMN IF NOT EXISTS `Condition` VARCHAR(50) NOT NULL DEFAULT '', ADD COLUMN IF NOT EXISTS Item VARCHAR(50) NOT NULL DEFAULT '',
  ADD COLUMN IF NOT EXISTS Tel VARCHAR(20) NOT NULL DEFAULT '', ADD COLUMN IF NOT EXISTS Fax VARCHAR(20) NOT NULL DEFAULT '',
  ADD COLUMN IF NOT EXISTS Email VARCHAR(100) NOT NULL DEFAULT '', ADD COLUMN IF NOT EXISTS Email2 VARCHAR(100) NOT NULL DEFAULT '',
  ADD COLUMN IF NOT EXISTS StoreIdx INT NOT NULL DEFAULT 0, ADD COLUMN IF NOT EXISTS PriceLevel CHAR(1) NOT NULL DEFAULT 'B';

-- The supplier's stores (business entities) that deliver and sign documents; CompanySign is the seal image.
CREATE TABLE IF NOT EXISTS TB_Store (
  StoreIdx INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  CompanyKey CHAR(36) NOT NULL,
  KEY (CompanyKey)
);
ALTER TABLE TB_Store ADD COLUMN IF NOT EXISTS CompanyTitle VARCHAR(100) NOT NULL DEFAULT '',
  ADD COLUMN IF NOT EXISTS CompanyNickName VARCHAR(100) NOT NULL DEFAULT '', ADD COLUMN IF NOT EXISTS CompanyName VARCHAR(50) NOT NULL DEFAULT '',
  ADD COLUMN IF NOT EXISTS CompanyNumber VARCHAR(20) NOT NULL DEFAULT '', ADD COLUMN IF NOT EXISTS Address1 VARCHAR(200) NOT NULL DEFAULT '',
  ADD COLUMN IF NOT EXISTS Address2 VARCHAR(200) NOT NULL DEFAULT '', ADD COLUMN IF NOT EXISTS `Condition` VARCHAR(50) NOT NULL DEFAULT '',
  ADD COLUMN IF NOT EXISTS Item VARCHAR(50) NOT NULL DEFAULT '', ADD COLUMN IF NOT EXISTS Tel VARCHAR(20) NOT NULL DEFAULT '',
  ADD COLUMN IF NOT EXISTS Fax VARCHAR(20) NOT NULL DEFAULT '', ADD COLUMN IF NOT EXISTS BankName VARCHAR(50) NOT NULL DEFAULT '',
  ADD COLUMN IF NOT EXISTS BankAccount VARCHAR(50) NOT NULL DEFAULT '', ADD COLUMN IF NOT EXISTS BankOwner VARCHAR(50) NOT NULL DEFAULT '',
  ADD COLUMN IF NOT EXISTS CompanySign LONGBLOB NULL;

CREATE TABLE IF NOT EXISTS TB_Goods (
  GoodsIdx INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  CompanyKey CHAR(36) NOT NULL,
  KEY (CompanyKey)
);
ALTER TABLE TB_Goods ADD COLUMN IF NOT EXISTS GoodsCode VARCHAR(30) NOT NULL DEFAULT '',
  ADD COLUMN IF NOT EXISTS GoodsName VARCHAR(100) NOT NULL DEFAULT '', ADD COLUMN IF NOT EXISTS GoodsStd VARCHAR(100) NOT NULL DEFAULT '',
  ADD COLUMN IF NOT EXISTS UnitText VARCHAR(20) NOT NULL DEFAULT '', ADD COLUMN IF NOT EXISTS GoodsCompany VARCHAR(100) NOT NULL DEFAULT '',
  ADD COLUMN IF NOT EXISTS Nation VARCHAR(50) NOT NULL DEFAULT '', ADD COLUMN IF NOT EXISTS GoodsMemo VARCHAR(200) NOT NULL DEFAULT '',
  ADD COLUMN IF NOT EXISTS GoodsInfo VARCHAR(200) NOT NULL DEFAULT '', ADD COLUMN IF NOT EXISTS Explain1 VARCHAR(200) NOT NULL DEFAULT '',
  ADD COLUMN IF NOT EXISTS TaxDiv CHAR(1) NOT NULL DEFAULT 'A', ADD COLUMN IF NOT EXISTS PriceBuy DECIMAL(18,2) NOT NULL DEFAULT 0,
  ADD COLUMN IF NOT EXISTS PriceShow DECIMAL(18,2) NOT NULL DEFAULT 0, ADD COLUMN IF NOT EXISTS OrderDDay INT NOT NULL DEFAULT 0,
  ADD COLUMN IF NOT EXISTS OrderDTime VARCHAR(5) NOT NULL DEFAULT '0', ADD COLUMN IF NOT EXISTS PointOrderTF TINYINT(1) NOT NULL DEFAULT 1,
  ADD COLUMN IF NOT EXISTS Process CHAR(1) NOT NULL DEFAULT 'A', ADD COLUMN IF NOT EXISTS StoreIdx INT NOT NULL DEFAULT 0;

CREATE TABLE IF NOT EXISTS TB_Obtain (
  CompanyKey CHAR(36) NOT NULL,
  DateIdx INT NOT NULL,
  ObtainIdx INT NOT NULL,
  PRIMARY KEY (CompanyKey, DateIdx, ObtainIdx)
);
ALTER TABLE TB_Obtain ADD COLUMN IF NOT EXISTS DoDate DATETIME NOT NULL DEFAULT CURRENT_TIMESTAMP,
  ADD COLUMN IF NOT EXISTS MemberIdx INT NOT NULL DEFAULT 0, ADD COLUMN IF NOT EXISTS StoreIdx INT NOT NULL DEFAULT 0,
  ADD COLUMN IF NOT EXISTS PlaceIdx INT NOT NULL DEFAULT 0, ADD COLUMN IF NOT EXISTS OrderTitle VARCHAR(200) NOT NULL DEFAULT '',
  ADD COLUMN IF NOT EXISTS EtcMemo VARCHAR(1000) NOT NULL DEFAULT '', ADD COLUMN IF NOT EXISTS UserIdx INT NOT NULL DEFAULT 0,
  ADD COLUMN IF NOT EXISTS EstimateDateIdx INT NOT NULL DEFAULT 0, ADD COLUMN IF NOT EXISTS EstimateIdx INT NOT NULL DEFAULT 0,
  ADD COLUMN IF NOT EXISTS RegDate DATETIME NOT NULL DEFAULT CURRENT_TIMESTAMP;

CREATE TABLE IF NOT EXISTS TB_Obtain_Detail (
  CompanyKey CHAR(36) NOT NULL,
  DateIdx INT NOT NULL,
  ObtainIdx INT NOT NULL,
  DetailIdx INT NOT NULL,
  PRIMARY KEY (CompanyKey, DateIdx, ObtainIdx, DetailIdx)
);
ALTER TABLE TB_Obtain_Detail ADD COLUMN IF NOT EXISTS DetailIdxPre INT NOT NULL DEFAULT 0,
  ADD COLUMN IF NOT EXISTS ValidTF TINYINT(1) NOT NULL DEFAULT 1, ADD COLUMN IF NOT EXISTS ReserveDate DATETIME NOT NULL DEFAULT CURRENT_TIMESTAMP,
  ADD COLUMN IF NOT EXISTS GoodsIdx INT NOT NULL DEFAULT 0, ADD COLUMN IF NOT EXISTS GoodsCount DECIMAL(18,2) NOT NULL DEFAULT 0,
  ADD COLUMN IF NOT EXISTS GoodsCountOrg DECIMAL(18,2) NOT NULL DEFAULT 0, ADD COLUMN IF NOT EXISTS ExchangeX DECIMAL(18,4) NOT NULL DEFAULT 1,
  ADD COLUMN IF NOT EXISTS ExchangeD DECIMAL(18,4) NOT NULL DEFAULT 1, ADD COLUMN IF NOT EXISTS ExchangeText VARCHAR(50) NOT NULL DEFAULT '',
  ADD COLUMN IF NOT EXISTS GoodsPriceShow DECIMAL(18,2) NOT NULL DEFAULT 0, ADD COLUMN IF NOT EXISTS GoodsPrice DECIMAL(18,2) NOT NULL DEFAULT 0,
  ADD COLUMN IF NOT EXISTS GoodsTax DECIMAL(18,2) NOT NULL DEFAULT 0, ADD COLUMN IF NOT EXISTS DetailMemo VARCHAR(500) NOT NULL DEFAULT '',
  ADD COLUMN IF NOT EXISTS SchoolNickName VARCHAR(100) NOT NULL DEFAULT '', ADD COLUMN IF NOT EXISTS TargetName VARCHAR(100) NOT NULL DEFAULT '',
  ADD COLUMN IF NOT EXISTS SchoolIdx INT NOT NULL DEFAULT 0, ADD COLUMN IF NOT EXISTS BidModifyDiv CHAR(1) NOT NULL DEFAULT 'A',
  ADD COLUMN IF NOT EXISTS ReserveDatePre DATETIME NULL, ADD COLUMN IF NOT EXISTS GoodsCountPre DECIMAL(18,2) NOT NULL DEFAULT 0,
  ADD COLUMN IF NOT EXISTS ModifyMemo VARCHAR(200) NOT NULL DEFAULT '', ADD COLUMN IF NOT EXISTS DocTF TINYINT(1) NOT NULL DEFAULT 1,
  ADD COLUMN IF NOT EXISTS RequestTF TINYINT(1) NOT NULL DEFAULT 1, ADD COLUMN IF NOT EXISTS DocDate DATETIME NULL,
  ADD COLUMN IF NOT EXISTS EstimateDateIdx INT NOT NULL DEFAULT 0, ADD COLUMN IF NOT EXISTS EstimateIdx INT NOT NULL DEFAULT 0,
  ADD COLUMN IF NOT EXISTS EstimateDetailIdx INT NOT NULL DEFAULT 0, ADD COLUMN IF NOT EXISTS DetailNo INT NOT NULL DEFAULT 0,
  ADD COLUMN IF NOT EXISTS UserIdx INT NOT NULL DEFAULT 0, ADD COLUMN IF NOT EXISTS RegDate DATETIME NOT NULL DEFAULT CURRENT_TIMESTAMP;

-- A change request (수정발주) is an order with ModifyTF; its line points at the obtain line it asks to change.
CREATE TABLE IF NOT EXISTS TB_Estimate (
  CompanyKey CHAR(36) NOT NULL,
  DateIdx INT NOT NULL,
  EstimateIdx INT NOT NULL,
  PRIMARY KEY (CompanyKey, DateIdx, EstimateIdx)
);
ALTER TABLE TB_Estimate ADD COLUMN IF NOT EXISTS DoDate DATETIME NOT NULL DEFAULT CURRENT_TIMESTAMP,
  ADD COLUMN IF NOT EXISTS EstimateTitle VARCHAR(200) NOT NULL DEFAULT '', ADD COLUMN IF NOT EXISTS EtcMemo VARCHAR(1000) NOT NULL DEFAULT '',
  ADD COLUMN IF NOT EXISTS MemberIdx INT NOT NULL DEFAULT 0, ADD COLUMN IF NOT EXISTS UserIdx INT NOT NULL DEFAULT 0,
  ADD COLUMN IF NOT EXISTS EstimateStatus CHAR(1) NOT NULL DEFAULT 'A', ADD COLUMN IF NOT EXISTS DoDiv CHAR(1) NOT NULL DEFAULT 'G',
  ADD COLUMN IF NOT EXISTS DocTF TINYINT(1) NOT NULL DEFAULT 1, ADD COLUMN IF NOT EXISTS RequestTF TINYINT(1) NOT NULL DEFAULT 1,
  ADD COLUMN IF NOT EXISTS ModifyTF TINYINT(1) NOT NULL DEFAULT 0, ADD COLUMN IF NOT EXISTS RegDate DATETIME NOT NULL DEFAULT CURRENT_TIMESTAMP;
CREATE TABLE IF NOT EXISTS TB_Estimate_Detail (
  CompanyKey CHAR(36) NOT NULL,
  DateIdx INT NOT NULL,
  EstimateIdx INT NOT NULL,
  DetailIdx INT NOT NULL,
  PRIMARY KEY (CompanyKey, DateIdx, EstimateIdx, DetailIdx)
);
ALTER TABLE TB_Estimate_Detail ADD COLUMN IF NOT EXISTS ReserveDate DATETIME NOT NULL DEFAULT CURRENT_TIMESTAMP,
  ADD COLUMN IF NOT EXISTS GoodsIdx INT NOT NULL DEFAULT 0, ADD COLUMN IF NOT EXISTS GoodsCount DECIMAL(18,2) NOT NULL DEFAULT 0,
  ADD COLUMN IF NOT EXISTS DetailMemo VARCHAR(500) NOT NULL DEFAULT '', ADD COLUMN IF NOT EXISTS OrgObtainDateIdx INT NOT NULL DEFAULT 0,
  ADD COLUMN IF NOT EXISTS OrgObtainIdx INT NOT NULL DEFAULT 0, ADD COLUMN IF NOT EXISTS OrgObtainDetailIdxPre INT NOT NULL DEFAULT 0;

CREATE TABLE IF NOT EXISTS TB_Claim (
  CompanyKey CHAR(36) NOT NULL,
  DateIdx INT NOT NULL,
  ClaimIdx INT NOT NULL,
  PRIMARY KEY (CompanyKey, DateIdx, ClaimIdx)
);
ALTER TABLE TB_Claim ADD COLUMN IF NOT EXISTS DoDate DATETIME NOT NULL DEFAULT CURRENT_TIMESTAMP,
  ADD COLUMN IF NOT EXISTS GoodsCount DECIMAL(18,2) NOT NULL DEFAULT 0, ADD COLUMN IF NOT EXISTS GoodsPriceShow DECIMAL(18,2) NOT NULL DEFAULT 0,
  ADD COLUMN IF NOT EXISTS GoodsPrice DECIMAL(18,2) NOT NULL DEFAULT 0, ADD COLUMN IF NOT EXISTS GoodsTax DECIMAL(18,2) NOT NULL DEFAULT 0,
  ADD COLUMN IF NOT EXISTS EtcMemo VARCHAR(2000) NOT NULL DEFAULT '', ADD COLUMN IF NOT EXISTS EtcMemoRe VARCHAR(2000) NOT NULL DEFAULT '',
  ADD COLUMN IF NOT EXISTS ObtainDateIdx INT NOT NULL DEFAULT 0, ADD COLUMN IF NOT EXISTS ObtainIdx INT NOT NULL DEFAULT 0,
  ADD COLUMN IF NOT EXISTS ObtainDetailIdx INT NOT NULL DEFAULT 0, ADD COLUMN IF NOT EXISTS DDJUserIdx INT NOT NULL DEFAULT 0,
  ADD COLUMN IF NOT EXISTS UserIdx INT NOT NULL DEFAULT 0, ADD COLUMN IF NOT EXISTS GoodsIdx INT NOT NULL DEFAULT 0,
  ADD COLUMN IF NOT EXISTS OrderTF TINYINT(1) NOT NULL DEFAULT 1, ADD COLUMN IF NOT EXISTS OrderDateIdx INT NOT NULL DEFAULT 0,
  ADD COLUMN IF NOT EXISTS OrderIdx INT NOT NULL DEFAULT 0, ADD COLUMN IF NOT EXISTS OrderDetailIdx INT NOT NULL DEFAULT 0,
  ADD COLUMN IF NOT EXISTS OutputDateIdx INT NOT NULL DEFAULT 0, ADD COLUMN IF NOT EXISTS OutputIdx INT NOT NULL DEFAULT 0,
  ADD COLUMN IF NOT EXISTS OutputDetailIdx INT NOT NULL DEFAULT 0,
  ADD COLUMN IF NOT EXISTS Image1 VARCHAR(10) NOT NULL DEFAULT '', ADD COLUMN IF NOT EXISTS Image2 VARCHAR(10) NOT NULL DEFAULT '',
  ADD COLUMN IF NOT EXISTS Image3 VARCHAR(10) NOT NULL DEFAULT '', ADD COLUMN IF NOT EXISTS EditDate DATETIME NOT NULL DEFAULT CURRENT_TIMESTAMP,
  ADD COLUMN IF NOT EXISTS RegDate DATETIME NOT NULL DEFAULT CURRENT_TIMESTAMP;

CREATE TABLE IF NOT EXISTS TB_Cfg_Holiday (
  CompanyKey CHAR(36) NOT NULL,
  RegDate DATE NOT NULL,
  PRIMARY KEY (CompanyKey, RegDate)
);

-- Payments received from a member (the statement's balance).
CREATE TABLE IF NOT EXISTS TB_Member_Pay (
  PayIdx INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  CompanyKey CHAR(36) NOT NULL,
  MemberIdx INT NOT NULL,
  StoreIdx INT NOT NULL DEFAULT 0,
  PayDate DATETIME NOT NULL,
  PayPrice DECIMAL(18,2) NOT NULL DEFAULT 0
);

-- Print forms (#7 transaction statement, #22 receiving inspection sheet): the settings row and its columns.
-- CompanyKey '' holds the layout every company starts with; a company's own rows take its place.
CREATE TABLE IF NOT EXISTS TB_Cfg_PrintCartInfo (
  CompanyKey CHAR(36) NOT NULL,
  PrintCartIdx INT NOT NULL,
  PrintTitleReal VARCHAR(100) NOT NULL DEFAULT '',
  NameCart VARCHAR(100) NOT NULL DEFAULT '', NameOutList VARCHAR(100) NOT NULL DEFAULT '', AgreeName VARCHAR(200) NOT NULL DEFAULT '',
  FontName VARCHAR(50) NOT NULL DEFAULT 'DejaVu Sans', FontSize DECIMAL(5,1) NOT NULL DEFAULT 9,
  SizeFixTF TINYINT(1) NOT NULL DEFAULT 0, WayWidthTF TINYINT(1) NOT NULL DEFAULT 0, PrintNowDate TINYINT(1) NOT NULL DEFAULT 1,
  OptionTF1 TINYINT(1) NOT NULL DEFAULT 0, CountWayDiv CHAR(1) NOT NULL DEFAULT 'A', OrderDiv CHAR(1) NOT NULL DEFAULT 'A',
  OrderDiv2 CHAR(1) NOT NULL DEFAULT 'A', Dan INT NOT NULL DEFAULT 1, Height INT NOT NULL DEFAULT 6, HeightHeader INT NOT NULL DEFAULT 7,
  LineTF TINYINT(1) NOT NULL DEFAULT 1, DayMemoInTF TINYINT(1) NOT NULL DEFAULT 0, DayMemoOutTF TINYINT(1) NOT NULL DEFAULT 0,
  PagingTF TINYINT(1) NOT NULL DEFAULT 0, PagingTitleTF TINYINT(1) NOT NULL DEFAULT 0, PagingStoreTitleTF TINYINT(1) NOT NULL DEFAULT 0,
  PagingStoreTelTF TINYINT(1) NOT NULL DEFAULT 0, PagingMemerInTF TINYINT(1) NOT NULL DEFAULT 0,
  PagingMemberCateTF TINYINT(1) NOT NULL DEFAULT 0, PagingDetailDivTF TINYINT(1) NOT NULL DEFAULT 0,
  PagingSchoolTitleTF TINYINT(1) NOT NULL DEFAULT 0, PagingCarNumberTF TINYINT(1) NOT NULL DEFAULT 0,
  PagingReserveDateTF TINYINT(1) NOT NULL DEFAULT 0,
  TableUpTF TINYINT(1) NOT NULL DEFAULT 0, TableUpCarNumberTF TINYINT(1) NOT NULL DEFAULT 0,
  TableUpCarNumberTelTF TINYINT(1) NOT NULL DEFAULT 0, TableUpCompanyNickNameTF TINYINT(1) NOT NULL DEFAULT 0,
  TableUpCompanyNickNameTelTF TINYINT(1) NOT NULL DEFAULT 0, TableUpLocationText TINYINT(1) NOT NULL DEFAULT 0,
  TableUpReserveDateTF TINYINT(1) NOT NULL DEFAULT 0, TableUpSchoolTitleTF TINYINT(1) NOT NULL DEFAULT 0,
  TableUpSchoolTitleTelTF TINYINT(1) NOT NULL DEFAULT 0, TableUpTestTimeTF TINYINT(1) NOT NULL DEFAULT 0,
  PRIMARY KEY (CompanyKey, PrintCartIdx)
);
CREATE TABLE IF NOT EXISTS TB_Cfg_PrintCart (
  CompanyKey CHAR(36) NOT NULL,
  PrintCartIdx INT NOT NULL,
  SortNo INT NOT NULL,
  FieldName VARCHAR(50) NOT NULL,
  PrintTitleReal VARCHAR(50) NOT NULL DEFAULT '',
  Width INT NOT NULL DEFAULT 60,
  Align INT NOT NULL DEFAULT 1,
  BoldTF TINYINT(1) NOT NULL DEFAULT 0,
  UseTF TINYINT(1) NOT NULL DEFAULT 1,
  PRIMARY KEY (CompanyKey, PrintCartIdx, SortNo)
);

DELIMITER //

-- The company's order cutoff and working days, with the server time.
CREATE OR REPLACE PROCEDURE USP_Company_SELECT_FOR_OrderCloseTime(IN CompanyKey VARCHAR(36), IN MemberIdx INT)
BEGIN
  SELECT NOW() AS TimeNow, c.OrderCloseTime, c.JobSatTF, c.JobSunTF, c.CheckSatTF, c.CheckSunTF, c.OrderSatTF, c.OrderSunTF,
         c.OrderAfterTF, c.OrderAutoObtain
    FROM TB_Company c WHERE c.CompanyKey = CompanyKey;
END//

CREATE OR REPLACE PROCEDURE USP_Cfg_Holiday_SELECT_FOR_Order(IN CompanyKey VARCHAR(36))
BEGIN
  SELECT DATE_FORMAT(h.RegDate, '%Y-%m-%d') AS RegDate, DAYOFWEEK(h.RegDate) AS WeekNumber
    FROM TB_Cfg_Holiday h WHERE h.CompanyKey = CompanyKey AND h.RegDate >= CURDATE() ORDER BY h.RegDate;
END//


-- Idx > 0 refuses a change of date and count: the line is gone or a request for it is pending.
CREATE OR REPLACE PROCEDURE USP_Do_Obtain_Detail_SELECT_FOR_ChangeValidate(IN CompanyKey VARCHAR(36), IN DateIdx INT,
  IN ObtainIdx INT, IN DetailIdxPre INT)
BEGIN
  DECLARE nValid INT DEFAULT 0;
  DECLARE nPending INT DEFAULT 0;
  SELECT COUNT(*) INTO nValid FROM TB_Obtain_Detail d
   WHERE d.CompanyKey = CompanyKey AND d.DateIdx = DateIdx AND d.ObtainIdx = ObtainIdx AND d.DetailIdxPre = DetailIdxPre AND d.ValidTF = 1;
  SELECT COUNT(*) INTO nPending FROM TB_Estimate_Detail ed
    JOIN TB_Estimate e ON e.CompanyKey = ed.CompanyKey AND e.DateIdx = ed.DateIdx AND e.EstimateIdx = ed.EstimateIdx
   WHERE e.CompanyKey = CompanyKey AND e.ModifyTF = 1 AND e.EstimateStatus = 'A'
     AND ed.OrgObtainDateIdx = DateIdx AND ed.OrgObtainIdx = ObtainIdx AND ed.OrgObtainDetailIdxPre = DetailIdxPre;
  SELECT CASE WHEN nValid = 0 THEN 1 WHEN nPending > 0 THEN 2 ELSE 0 END AS Idx,
         CASE WHEN nValid = 0 THEN '변경할 수 없는 납품 내역입니다.' WHEN nPending > 0 THEN '수정 요청중인 납품 내역입니다.' ELSE '' END AS ErrorMessage;
END//

-- The current version of one line with its goods' ordering rules.
CREATE OR REPLACE PROCEDURE USP_Do_Obtain_Detail_SELECT_For_Spec(IN CompanyKey VARCHAR(36), IN DateIdx INT, IN ObtainIdx INT,
  IN DetailIdxPre INT)
BEGIN
  SELECT d.ExchangeX, d.ExchangeD, o.PlaceIdx, g.OrderDDay, g.OrderDTime, g.PointOrderTF,
         IF(d.ExchangeX = 1 AND d.ExchangeD = 1, 0, -1) AS EstimateTF, d.GoodsIdx, d.ReserveDate, d.GoodsCountOrg, g.GoodsName,
         d.DetailMemo, d.SchoolNickName, d.TargetName
    FROM TB_Obtain_Detail d
    JOIN TB_Obtain o ON o.CompanyKey = d.CompanyKey AND o.DateIdx = d.DateIdx AND o.ObtainIdx = d.ObtainIdx
    JOIN TB_Goods g ON g.GoodsIdx = d.GoodsIdx
   WHERE d.CompanyKey = CompanyKey AND d.DateIdx = DateIdx AND d.ObtainIdx = ObtainIdx AND d.DetailIdxPre = DetailIdxPre AND d.ValidTF = 1;
END//

-- Prices of goods for members at dates; @GoodsIdxTB arrives as JSON rows [GoodsIdx, TargetDate, TargetInt, MemberIdx].
CREATE OR REPLACE PROCEDURE USP_Do_Bid_DetailTot_SELECT_FOR_UpdatePrice(IN CompanyKey VARCHAR(36), IN GoodsIdxTB LONGTEXT)
BEGIN
  SELECT t.GoodsIdx, t.MemberIdx, 0 AS PriceMemberDateIdx, g.PriceShow AS PriceMember, IFNULL(m.PriceLevel, 'B') AS PriceLevel,
         g.PriceBuy, g.PriceShow AS PriceSell, g.PriceShow AS PriceSchool, g.PriceShow AS PriceAgent, g.PriceShow AS PriceEtc,
         g.PriceShow AS PriceSpecial, 0 AS MaginRate, g.Process
    FROM JSON_TABLE(GoodsIdxTB, '$[*]' COLUMNS (GoodsIdx INT PATH '$[0]', TargetDate DATETIME PATH '$[1]',
                                               TargetInt INT PATH '$[2]', MemberIdx INT PATH '$[3]')) t
    JOIN TB_Goods g ON g.GoodsIdx = t.GoodsIdx AND g.CompanyKey = CompanyKey
    LEFT JOIN TB_Member m ON m.MemberIdx = t.MemberIdx;
END//



-- Memo, school and recipient of the current version only.
CREATE OR REPLACE PROCEDURE USP_Do_Obtain_Detail_UPDATE_FOR_OrderMemo(IN CompanyKey VARCHAR(36), IN DateIdx INT, IN ObtainIdx INT,
  IN DetailIdxPre INT, IN DetailMemo VARCHAR(500), IN SchoolName VARCHAR(100), IN TargetName VARCHAR(100))
BEGIN
  UPDATE TB_Obtain_Detail d SET d.DetailMemo = IFNULL(DetailMemo, ''), d.SchoolNickName = IFNULL(SchoolName, ''),
         d.TargetName = IFNULL(TargetName, '')
   WHERE d.CompanyKey = CompanyKey AND d.DateIdx = DateIdx AND d.ObtainIdx = ObtainIdx AND d.DetailIdxPre = DetailIdxPre AND d.ValidTF = 1;
  SELECT IF(ROW_COUNT() > 0, DetailIdxPre, 0) AS Idx, IF(ROW_COUNT() > 0, '', '수정할 납품 내역이 없습니다.') AS ErrorMessage;
END//



-- One obtain line made ready for a claim, with the claim already raised on it (ClaimIdx, Dateidx 0 when none);
-- Image1..3 are the photos' web addresses.
CREATE OR REPLACE PROCEDURE USP_Do_Obtain_Detail_SELECT_FOR_Claim(IN CompanyKey VARCHAR(36), IN Dateidx INT, IN ObtainIdx INT,
  IN DetailIdx INT)
BEGIN
  SELECT d.GoodsIdx, IFNULL(c.DateIdx, 0) AS Dateidx, IFNULL(c.ClaimIdx, 0) AS ClaimIdx, g.TaxDiv, o.MemberIdx,
         o.StoreIdx AS ObtainStoreIdx, o.PlaceIdx AS ObtainPlaceIdx, d.ObtainIdx, d.DateIdx AS ObtainDateIdx, d.DetailIdx AS ObtainDetailIdx,
         IF(IFNULL(c.Image1, '') = '', '', CONCAT(co.FileWebUrl, '/service/weldero/claim/', c.CompanyKey, '/', LEFT(c.DateIdx, 6), '/claim_', c.DateIdx, c.ClaimIdx, '_1.', c.Image1)) AS Image1,
         IF(IFNULL(c.Image2, '') = '', '', CONCAT(co.FileWebUrl, '/service/weldero/claim/', c.CompanyKey, '/', LEFT(c.DateIdx, 6), '/claim_', c.DateIdx, c.ClaimIdx, '_2.', c.Image2)) AS Image2,
         IF(IFNULL(c.Image3, '') = '', '', CONCAT(co.FileWebUrl, '/service/weldero/claim/', c.CompanyKey, '/', LEFT(c.DateIdx, 6), '/claim_', c.DateIdx, c.ClaimIdx, '_3.', c.Image3)) AS Image3,
         IFNULL(c.EditDate, NOW()) AS EditDate, IFNULL(c.OrderDateIdx, 0) AS OrderDateIdx, IFNULL(c.OrderIdx, 0) AS OrderIdx,
         IFNULL(c.OrderDetailIdx, 0) AS OrderDetailIdx, o.MemberIdx AS MemberIdxOut, IFNULL(c.OutputDateIdx, 0) AS OutputDateIdx,
         IFNULL(c.OutputIdx, 0) AS OutputIdx, IFNULL(c.OutputDetailIdx, 0) AS OutputDetailIdx,
         IFNULL(c.EtcMemo, '') AS EtcMemo, IFNULL(c.EtcMemoRe, '') AS EtcMemoRe, IFNULL(c.DoDate, NOW()) AS DoDate,
         IFNULL(c.GoodsCount, d.GoodsCount) AS GoodsCount, s.CompanyNickName AS StoreCompanyNickName, s.CompanyNickName AS CompanyNickNameIn,
         m.CompanyTitle AS CompanyNickNameOut, d.GoodsPrice AS ObtainGoodsPrice, d.GoodsPriceShow AS ObtainGoodsPriceShow,
         d.GoodsCount AS ObtainGoodsCount, g.UnitText, g.GoodsStd, DATE_FORMAT(d.ReserveDate, '%Y-%m-%d') AS ReserveDate, g.GoodsName
    FROM TB_Obtain_Detail d
    JOIN TB_Obtain o ON o.CompanyKey = d.CompanyKey AND o.DateIdx = d.DateIdx AND o.ObtainIdx = d.ObtainIdx
    JOIN TB_Goods g ON g.GoodsIdx = d.GoodsIdx
    JOIN TB_Company co ON co.CompanyKey = d.CompanyKey
    LEFT JOIN TB_Store s ON s.StoreIdx = o.StoreIdx
    LEFT JOIN TB_Member m ON m.MemberIdx = o.MemberIdx
    LEFT JOIN TB_Claim c ON c.CompanyKey = d.CompanyKey AND c.ObtainDateIdx = d.DateIdx AND c.ObtainIdx = d.ObtainIdx
                        AND c.ObtainDetailIdx = d.DetailIdx
   WHERE d.CompanyKey = CompanyKey AND d.DateIdx = Dateidx AND d.ObtainIdx = ObtainIdx AND d.DetailIdx = DetailIdx
   ORDER BY c.ClaimIdx DESC LIMIT 1;
END//

-- Adds (ClaimIdx 0) or changes a claim (0 when it is gone); an image slot holds the photo's file extension, '' for none.
CREATE OR REPLACE PROCEDURE USP_Do_Claim_INSERT(IN CompanyKey VARCHAR(36), IN DateIdx INT, IN ClaimIdx INT, IN DoDate DATETIME,
  IN GoodsCount DECIMAL(18,4), IN GoodsPriceShow DECIMAL(18,2), IN GoodsPrice DECIMAL(18,2), IN GoodsTax DECIMAL(18,2),
  IN EtcMemo VARCHAR(2000), IN EtcMemoRe VARCHAR(2000), IN ObtainDateIdx INT, IN ObtainIdx INT, IN ObtainDetailIdx INT,
  IN DDJUserIdx INT, IN UserIdx INT, IN GoodsIdx INT, IN OrderTF TINYINT(1), IN Image1 VARCHAR(10), IN Image2 VARCHAR(10),
  IN Image3 VARCHAR(10))
BEGIN
  DECLARE nDate INT DEFAULT IFNULL(NULLIF(DateIdx, 0), CAST(DATE_FORMAT(IFNULL(DoDate, NOW()), '%Y%m') AS INT));
  DECLARE nIdx INT DEFAULT IFNULL(ClaimIdx, 0);
  IF nIdx = 0 THEN
    SELECT IFNULL(MAX(c.ClaimIdx), 0) + 1 INTO nIdx FROM TB_Claim c WHERE c.CompanyKey = CompanyKey AND c.DateIdx = nDate;
    INSERT INTO TB_Claim (CompanyKey, DateIdx, ClaimIdx) VALUES (CompanyKey, nDate, nIdx);
  ELSEIF NOT EXISTS (SELECT 1 FROM TB_Claim c WHERE c.CompanyKey = CompanyKey AND c.DateIdx = nDate AND c.ClaimIdx = nIdx) THEN
    SET nIdx = 0;
  END IF;
  UPDATE TB_Claim c SET c.DoDate = IFNULL(DoDate, NOW()), c.GoodsCount = IFNULL(GoodsCount, 0), c.GoodsPriceShow = IFNULL(GoodsPriceShow, 0),
         c.GoodsPrice = IFNULL(GoodsPrice, 0), c.GoodsTax = IFNULL(GoodsTax, 0), c.EtcMemo = IFNULL(EtcMemo, ''),
         c.EtcMemoRe = IFNULL(EtcMemoRe, ''), c.ObtainDateIdx = IFNULL(ObtainDateIdx, 0), c.ObtainIdx = IFNULL(ObtainIdx, 0),
         c.ObtainDetailIdx = IFNULL(ObtainDetailIdx, 0), c.DDJUserIdx = IFNULL(DDJUserIdx, 0), c.UserIdx = IFNULL(UserIdx, 0),
         c.GoodsIdx = IFNULL(GoodsIdx, 0), c.OrderTF = IFNULL(OrderTF, 1), c.Image1 = IFNULL(Image1, ''), c.Image2 = IFNULL(Image2, ''),
         c.Image3 = IFNULL(Image3, ''), c.EditDate = NOW()
   WHERE c.CompanyKey = CompanyKey AND c.DateIdx = nDate AND c.ClaimIdx = nIdx;
  SELECT nIdx AS Idx, nDate AS DateIdx, IF(nIdx = 0, '삭제된 클레임입니다.', '') AS ErrorMessage;
END//

-- Deletes a claim not yet linked to an order or an output.
CREATE OR REPLACE PROCEDURE USP_Do_Claim_DELETE(IN CompanyKey VARCHAR(36), IN DateIdx INT, IN ClaimIdx INT)
BEGIN
  DELETE FROM TB_Claim
   WHERE TB_Claim.CompanyKey = CompanyKey AND TB_Claim.DateIdx = DateIdx AND TB_Claim.ClaimIdx = ClaimIdx
     AND TB_Claim.OrderIdx = 0 AND TB_Claim.OutputIdx = 0;
  SELECT IF(ROW_COUNT() > 0, ClaimIdx, 0) AS Idx, IF(ROW_COUNT() > 0, '', '삭제할 수 없는 클레임입니다.') AS ErrorMessage;
END//

-- The layout (print form settings and columns) of print form #PrintCartIdx: the company's own, else the default.
CREATE OR REPLACE PROCEDURE USP_Cfg_PrintCartInfo_SELECT(IN CompanyKey VARCHAR(36), IN PrintCartIdx INT)
BEGIN
  SELECT i.* FROM TB_Cfg_PrintCartInfo i
   WHERE i.PrintCartIdx = PrintCartIdx AND i.CompanyKey IN (CompanyKey, '')
   ORDER BY i.CompanyKey = CompanyKey DESC LIMIT 1;
END//
CREATE OR REPLACE PROCEDURE USP_Cfg_PrintCart_SELECT(IN CompanyKey VARCHAR(36), IN PrintCartIdx INT)
BEGIN
  DECLARE sKey VARCHAR(36) DEFAULT '';
  IF EXISTS (SELECT 1 FROM TB_Cfg_PrintCart p WHERE p.CompanyKey = CompanyKey AND p.PrintCartIdx = PrintCartIdx) THEN
    SET sKey = CompanyKey;
  END IF;
  SELECT p.FieldName, p.PrintTitleReal, p.Width, p.Align, p.BoldTF, p.UseTF, p.SortNo
    FROM TB_Cfg_PrintCart p WHERE p.CompanyKey = sKey AND p.PrintCartIdx = PrintCartIdx ORDER BY p.SortNo;
END//


-- The lines of one delivery note: a store's deliveries to a member in a date range.
CREATE OR REPLACE PROCEDURE USP_Do_Obtain_Detail_SELECT_FOR_PrintDetail2(IN CompanyKey VARCHAR(36), IN StoreIdx INT, IN MemberIdx INT,
  IN TitleIdx INT, IN StartDate DATETIME, IN EndDate DATETIME, IN DayTF TINYINT(1), IN DetailTitle VARCHAR(100),
  IN ValidOnlyTF TINYINT(1), IN ShowZeroCount TINYINT(1), IN ShowZeroPrice TINYINT(1), IN MemberCompainTF TINYINT(1))
BEGIN
  SELECT d.DetailNo, d.GoodsIdx, s.CompanyNickName AS MyCompanyNickName, s.CompanyTitle, g.GoodsCompany, g.GoodsName,
         g.GoodsName AS MyGoodsName, g.GoodsInfo, g.GoodsInfo AS MyGoodsInfo, g.GoodsStd, g.GoodsStd AS MyGoodsStd, g.UnitText,
         g.UnitText AS MyUnitText, g.Nation, d.GoodsCountOrg, d.GoodsCount, d.GoodsPriceShow, d.ExchangeX, d.ExchangeD,
         d.GoodsPrice, d.GoodsTax
    FROM TB_Obtain_Detail d
    JOIN TB_Obtain o ON o.CompanyKey = d.CompanyKey AND o.DateIdx = d.DateIdx AND o.ObtainIdx = d.ObtainIdx
    JOIN TB_Goods g ON g.GoodsIdx = d.GoodsIdx
    LEFT JOIN TB_Store s ON s.StoreIdx = o.StoreIdx
   WHERE d.CompanyKey = CompanyKey AND o.StoreIdx = StoreIdx AND o.MemberIdx = MemberIdx
     AND d.ReserveDate BETWEEN StartDate AND EndDate AND (IFNULL(ValidOnlyTF, 1) = 0 OR d.ValidTF = 1)
     AND (IFNULL(ShowZeroCount, 0) = 1 OR d.GoodsCount <> 0) AND (IFNULL(ShowZeroPrice, 0) = 1 OR d.GoodsPriceShow <> 0)
   ORDER BY d.DetailNo, g.GoodsName, d.GoodsIdx;
END//

CREATE OR REPLACE PROCEDURE USP_Store_SELECT_FOR_Modify(IN CompanyKey VARCHAR(36), IN StoreIdx INT)
BEGIN
  SELECT s.StoreIdx, s.CompanyTitle, s.CompanyNumber, s.CompanyName, s.Address1, s.Address2, s.`Condition`, s.Item, s.Tel, s.Fax
    FROM TB_Store s WHERE s.CompanyKey = CompanyKey AND s.StoreIdx = StoreIdx;
END//

CREATE OR REPLACE PROCEDURE USP_Store_SELECT_FOR_Sign(IN CompanyKey VARCHAR(36), IN StoreIdx INT)
BEGIN
  SELECT s.CompanySign FROM TB_Store s WHERE s.CompanyKey = CompanyKey AND s.StoreIdx = StoreIdx;
END//

-- The two parties of a document: the store (supplier; StoreIdx 0 = the member's own store) and the member.
CREATE OR REPLACE PROCEDURE USP_Member_SELECT_FOR_Notify2(IN CompanyKey VARCHAR(36), IN MemberIdx INT, IN StoreIdx INT)
BEGIN
  SELECT s.StoreIdx, s.CompanyTitle AS StoreCompanyTitle, s.CompanyName AS StoreCompanyName, s.CompanyNumber AS StoreCompanyNumber,
         s.Address1 AS StoreAddress1, s.Address2 AS StoreAddress2, s.`Condition` AS StoreCondition, s.Item AS StoreItem,
         s.Tel AS StoreTel, s.Fax AS StoreFax, CONCAT(s.BankName, ' ', s.BankAccount, ' ', s.BankOwner) AS StoreBankAccountText,
         s.CompanyName AS CompanyOwner, s.BankName, s.BankOwner AS BankCodeName, s.BankAccount AS BankCodeAccount,
         m.CompanyTitle AS MemberCompanyTitle, m.CompanyNickName AS MemberCompanyNickName, m.CompanyNumber AS MemberCompaNo,
         m.Address1 AS MemberAddress1, m.Address2 AS MemberAddress2, m.`Condition` AS MemberCondition, m.Item AS MemberItem,
         m.Tel AS MemberTel, m.Fax AS MemberFax, m.MemberIdx, m.CompanyNickName, m.Email AS MemberEmail, m.Email2 AS MemberEmail2
    FROM TB_Member m
    JOIN TB_Store s ON s.StoreIdx = IF(IFNULL(StoreIdx, 0) = 0, m.StoreIdx, StoreIdx)
   WHERE m.CompanyKey = CompanyKey AND m.MemberIdx = MemberIdx;
END//

-- A member's balance parts before a date: deliveries and payments up to the month before, and in the month so far.
CREATE OR REPLACE PROCEDURE USP_Member_SELECT_FOR_Price(IN CompanyKey VARCHAR(36), IN MemberIdx INT, IN StoreIdx INT, IN TargetDate DATETIME)
BEGIN
  DECLARE dMonth DATE DEFAULT DATE_FORMAT(TargetDate, '%Y-%m-01');
  SELECT IFNULL((SELECT SUM(d.GoodsPrice) FROM TB_Obtain_Detail d JOIN TB_Obtain o ON o.CompanyKey = d.CompanyKey AND o.DateIdx = d.DateIdx AND o.ObtainIdx = d.ObtainIdx
                  WHERE d.CompanyKey = CompanyKey AND o.MemberIdx = MemberIdx AND (IFNULL(StoreIdx, 0) = 0 OR o.StoreIdx = StoreIdx)
                    AND d.ValidTF = 1 AND d.ReserveDate < dMonth), 0) AS PreMonthDo,
         IFNULL((SELECT SUM(p.PayPrice) FROM TB_Member_Pay p WHERE p.CompanyKey = CompanyKey AND p.MemberIdx = MemberIdx
                    AND (IFNULL(StoreIdx, 0) = 0 OR p.StoreIdx = StoreIdx) AND p.PayDate < dMonth), 0) AS PreMonthPay,
         0 AS PriceDoIn,
         IFNULL((SELECT SUM(d.GoodsPrice) FROM TB_Obtain_Detail d JOIN TB_Obtain o ON o.CompanyKey = d.CompanyKey AND o.DateIdx = d.DateIdx AND o.ObtainIdx = d.ObtainIdx
                  WHERE d.CompanyKey = CompanyKey AND o.MemberIdx = MemberIdx AND (IFNULL(StoreIdx, 0) = 0 OR o.StoreIdx = StoreIdx)
                    AND d.ValidTF = 1 AND d.ReserveDate >= dMonth AND d.ReserveDate < DATE(TargetDate)), 0) AS PriceDoOut,
         IFNULL((SELECT SUM(p.PayPrice) FROM TB_Member_Pay p WHERE p.CompanyKey = CompanyKey AND p.MemberIdx = MemberIdx
                    AND (IFNULL(StoreIdx, 0) = 0 OR p.StoreIdx = StoreIdx) AND p.PayDate >= dMonth AND p.PayDate < DATE(TargetDate)), 0) AS PricePayIn,
         0 AS PricePayOut;
END//

-- Payments of a member in a date range.
CREATE OR REPLACE PROCEDURE USP_Member_SELECT_FOR_PricePay(IN CompanyKey VARCHAR(36), IN MemberIdx INT, IN StoreIdx INT,
  IN StartDate DATETIME, IN EndDate DATETIME)
BEGIN
  SELECT IFNULL(SUM(p.PayPrice), 0) AS PayPrice FROM TB_Member_Pay p
   WHERE p.CompanyKey = CompanyKey AND p.MemberIdx = MemberIdx AND (IFNULL(StoreIdx, 0) = 0 OR p.StoreIdx = StoreIdx)
     AND p.PayDate BETWEEN StartDate AND EndDate;
END//

DELIMITER ;
-- ================================================================ end of inbound list, claims, printed statements

-- ================================================================ accounting and attendance (ObmeVex frmPayment, frmPayReg, frmMoneyInput, frmBudgetReg, frmRealStockReg, frmReportsList, frmReportsCloseReg, frmAttendReg, frmPhoneBookRegPopup)
-- Sales lines, expenses, account titles, budgets, stock counts, outputs (closed sales) with their tax invoices and
-- close records, the site's P&L and pay-rate settings, staff cards and their attendance. DateIdx is the row's
-- date as yyyyMMdd. Procedures shared with other jobs (meal times, company settings, partners) are created only
-- if no other section made them (CREATE ... IF NOT EXISTS), so the owner's version stands.
USE CRM_FoodDB;

ALTER TABLE TB_Member ADD COLUMN IF NOT EXISTS CompanyNickName VARCHAR(100) NOT NULL DEFAULT '';
ALTER TABLE TB_Member ADD COLUMN IF NOT EXISTS Process CHAR(1) NOT NULL DEFAULT 'A';
ALTER TABLE TB_Member ADD COLUMN IF NOT EXISTS StoreIdx INT NOT NULL DEFAULT 0;

CREATE TABLE IF NOT EXISTS TB_Member_Agency (
  CompanyKey CHAR(36) NOT NULL, MemberIdx INT NOT NULL, AgencyMemberIdx INT NOT NULL,
  PRIMARY KEY (CompanyKey, MemberIdx, AgencyMemberIdx)
);
CREATE TABLE IF NOT EXISTS TB_Do_Recipe_TimeDiv (
  TimeDivIdx INT NOT NULL AUTO_INCREMENT PRIMARY KEY, CompanyKey CHAR(36) NOT NULL, MemberIdx INT NOT NULL,
  TimeDivName VARCHAR(50) NOT NULL, ColorNumber INT NOT NULL DEFAULT 0, OrderNumber INT NOT NULL DEFAULT 0
);
CREATE TABLE IF NOT EXISTS TB_Member_TimeDiv (
  CompanyKey CHAR(36) NOT NULL, TimeDivIdx INT NOT NULL, MemberIdx INT NOT NULL, PRIMARY KEY (CompanyKey, TimeDivIdx, MemberIdx)
);

-- One sales line: meals of a meal time sold to a customer (MemberIdx) by the site (RegMemberIdx) on a day.
-- CloseOutputIdx is the output (closing) that took it in, 0 while open.
CREATE TABLE IF NOT EXISTS TB_Do_Menu_Sell (
  OutputIdx INT NOT NULL AUTO_INCREMENT PRIMARY KEY, DateIdx INT NOT NULL, CompanyKey CHAR(36) NOT NULL,
  RegMemberIdx INT NOT NULL, MemberIdx INT NOT NULL, DoDate DATE NOT NULL, TimeDivIdx INT NOT NULL DEFAULT 0,
  GoodsPriceShow DOUBLE NOT NULL DEFAULT 0, GoodsCount DOUBLE NOT NULL DEFAULT 0, GoodsPrice DOUBLE NOT NULL DEFAULT 0,
  GoodsTax DOUBLE NOT NULL DEFAULT 0, DetailMemo VARCHAR(500) NOT NULL DEFAULT '', TargetName VARCHAR(100) NOT NULL DEFAULT '',
  TaxDiv CHAR(1) NOT NULL DEFAULT 'A', CloseOutputIdx INT NOT NULL DEFAULT 0, KEY (CompanyKey, RegMemberIdx, DoDate)
);
CREATE TABLE IF NOT EXISTS TB_Money_Account (
  AccountIdx INT NOT NULL AUTO_INCREMENT PRIMARY KEY, CompanyKey CHAR(36) NOT NULL, GoodsCode VARCHAR(20) NOT NULL DEFAULT '',
  AccountName VARCHAR(100) NOT NULL, AccountGroup VARCHAR(100) NOT NULL DEFAULT '', AccountSumText VARCHAR(200) NOT NULL DEFAULT '',
  InOutDiv CHAR(1) NOT NULL DEFAULT 'O', OrderNumber INT NOT NULL DEFAULT 0
);
CREATE TABLE IF NOT EXISTS TB_Do_Menu_Pay (
  PayIdx INT NOT NULL AUTO_INCREMENT PRIMARY KEY, DateIdx INT NOT NULL, CompanyKey CHAR(36) NOT NULL, MemberIdx INT NOT NULL,
  PayCompany VARCHAR(100) NOT NULL DEFAULT '', DoDate DATE NOT NULL, GoodsPrice DOUBLE NOT NULL DEFAULT 0, GoodsTax DOUBLE NOT NULL DEFAULT 0,
  DetailMemo VARCHAR(500) NOT NULL DEFAULT '', BankAccount VARCHAR(200) NOT NULL DEFAULT '', ReceiptDiv CHAR(1) NOT NULL DEFAULT 'A',
  BankType CHAR(1) NOT NULL DEFAULT 'A', AccountIdx INT NOT NULL DEFAULT 0, Close1TF TINYINT(1) NOT NULL DEFAULT 0,
  Close2TF TINYINT(1) NOT NULL DEFAULT 0, Close3TF TINYINT(1) NOT NULL DEFAULT 0, EditDate DATETIME NOT NULL DEFAULT CURRENT_TIMESTAMP
);
CREATE TABLE IF NOT EXISTS TB_Money_Budget (
  CompanyKey CHAR(36) NOT NULL, MemberIdx INT NOT NULL, DateIdx INT NOT NULL, AccountIdx INT NOT NULL,
  PriceBudget DOUBLE NOT NULL DEFAULT 0, PriceReal DOUBLE NOT NULL DEFAULT 0, PRIMARY KEY (CompanyKey, MemberIdx, DateIdx, AccountIdx)
);
-- A stock count of a goods item for a period (the month range the user chose).
CREATE TABLE IF NOT EXISTS TB_Do_Menu_Stock (
  StockIdx INT NOT NULL AUTO_INCREMENT PRIMARY KEY, DateIdx INT NOT NULL, CompanyKey CHAR(36) NOT NULL, MemberIdx INT NOT NULL,
  StartDate DATE NOT NULL, EndDate DATE NOT NULL, GoodsIdx INT NOT NULL, GoodsCount DOUBLE NOT NULL DEFAULT 0,
  GoodsPriceShow DOUBLE NOT NULL DEFAULT 0, GoodsPrice DOUBLE NOT NULL DEFAULT 0, EtcMemo VARCHAR(500) NOT NULL DEFAULT '',
  EditDate DATETIME NOT NULL DEFAULT CURRENT_TIMESTAMP
);
-- An output: the closing of a customer's sales for a period (EtcMemo 'yyyy-MM-dd~yyyy-MM-dd', both days in).
CREATE TABLE IF NOT EXISTS TB_Do_Output (
  OutputIdx INT NOT NULL AUTO_INCREMENT PRIMARY KEY, DateIdx INT NOT NULL, CompanyKey CHAR(36) NOT NULL, DoDate DATE NOT NULL,
  StoreIdx INT NOT NULL DEFAULT 0, MemberIdx INT NOT NULL, UserIdx INT NOT NULL DEFAULT 0, EtcMemo VARCHAR(200) NOT NULL DEFAULT '',
  TotPrice DOUBLE NOT NULL DEFAULT 0, TotTax DOUBLE NOT NULL DEFAULT 0, TotCount DOUBLE NOT NULL DEFAULT 0, RegDate DATETIME NOT NULL DEFAULT CURRENT_TIMESTAMP
);
CREATE TABLE IF NOT EXISTS TB_Do_Output_Detail (
  DetailIdx INT NOT NULL AUTO_INCREMENT PRIMARY KEY, CompanyKey CHAR(36) NOT NULL, DateIdx INT NOT NULL, OutputIdx INT NOT NULL,
  GoodsCount DOUBLE NOT NULL DEFAULT 0, GoodsPriceShow DOUBLE NOT NULL DEFAULT 0, GoodsPrice DOUBLE NOT NULL DEFAULT 0,
  GoodsTax DOUBLE NOT NULL DEFAULT 0, GoodsIdx INT NOT NULL DEFAULT 0, DetailMemo VARCHAR(500) NOT NULL DEFAULT ''
);
CREATE TABLE IF NOT EXISTS TB_Tax (
  TaxIdx INT NOT NULL AUTO_INCREMENT PRIMARY KEY, DateIdx INT NOT NULL, CompanyKey CHAR(36) NOT NULL, TaxDiv CHAR(1) NOT NULL,
  DoDate DATE NOT NULL, PriceTotal DOUBLE NOT NULL DEFAULT 0, PriceTax DOUBLE NOT NULL DEFAULT 0, EtcMemo VARCHAR(200) NOT NULL DEFAULT '',
  MemberIdx INT NOT NULL, TaxInOut CHAR(1) NOT NULL DEFAULT 'O', StoreIdx INT NOT NULL DEFAULT 0, ESeroTF TINYINT(1) NOT NULL DEFAULT 0,
  ReceiptTF TINYINT(1) NOT NULL DEFAULT 0, SendTF TINYINT(1) NOT NULL DEFAULT 0, CancelTaxIdx INT NOT NULL DEFAULT 0
);
CREATE TABLE IF NOT EXISTS TB_Tax_Item (
  TaxDetailIdx INT NOT NULL AUTO_INCREMENT PRIMARY KEY, CompanyKey CHAR(36) NOT NULL, DateIdx INT NOT NULL, TaxIdx INT NOT NULL,
  ItemDate DATE NULL, ItemName VARCHAR(200) NOT NULL DEFAULT '', ItemCount DOUBLE NOT NULL DEFAULT 0, ItemPrice DOUBLE NOT NULL DEFAULT 0,
  PriceSum DOUBLE NOT NULL DEFAULT 0, PriceTax DOUBLE NOT NULL DEFAULT 0, ItemMemo VARCHAR(500) NOT NULL DEFAULT ''
);
CREATE TABLE IF NOT EXISTS TB_Do_Menu_SellClose (
  CloseIdx INT NOT NULL AUTO_INCREMENT PRIMARY KEY, CompanyKey CHAR(36) NOT NULL, DoDate DATE NOT NULL, TimeDivIdx INT NOT NULL,
  TargetName VARCHAR(100) NOT NULL DEFAULT '', GoodsCount DOUBLE NOT NULL DEFAULT 0, GoodsPrice DOUBLE NOT NULL DEFAULT 0,
  GoodsTax DOUBLE NOT NULL DEFAULT 0, TaxDiv CHAR(1) NOT NULL DEFAULT '', RegMemberIdx INT NOT NULL, OutputDateIdx INT NOT NULL,
  OutputIdx INT NOT NULL, OutputDetailIdx INT NOT NULL, TaxDateIdx INT NOT NULL, TaxIdx INT NOT NULL, TaxDetailIdx INT NOT NULL,
  RegDate DATETIME NOT NULL DEFAULT CURRENT_TIMESTAMP
);
-- The site's P&L and pay-rate settings from month DateIdx (yyyyMM01) on; rates in percent.
CREATE TABLE IF NOT EXISTS TB_Company_Cfg (
  CompanyKey CHAR(36) NOT NULL, DateIdx CHAR(8) NOT NULL, PriceEtcRate DOUBLE NOT NULL DEFAULT 3, PriceShareRate DOUBLE NOT NULL DEFAULT 10,
  Tax TINYINT(1) NOT NULL DEFAULT 1, CompanyPayRate DOUBLE NOT NULL DEFAULT 0.08358, AttRate1 DOUBLE NOT NULL DEFAULT 0,
  AttRate2 DOUBLE NOT NULL DEFAULT 0, AttRate3 DOUBLE NOT NULL DEFAULT 0, AttRate4 DOUBLE NOT NULL DEFAULT 0,
  AttRate5 DOUBLE NOT NULL DEFAULT 0, AttRate6 DOUBLE NOT NULL DEFAULT 0, PRIMARY KEY (CompanyKey, DateIdx)
);
-- A staff card (PhoneBookDiv B) of a site.
CREATE TABLE IF NOT EXISTS TB_PhoneBook (
  PhoneBookIdx INT NOT NULL AUTO_INCREMENT PRIMARY KEY, CompanyKey CHAR(36) NOT NULL, MemberIdx INT NOT NULL, UserIdx INT NOT NULL DEFAULT 0,
  PhoneBookDiv CHAR(1) NOT NULL DEFAULT 'B', Process CHAR(1) NOT NULL DEFAULT 'A', MemberName VARCHAR(50) NOT NULL,
  PayDiv CHAR(1) NOT NULL DEFAULT 'B', StartDate DATE NULL, EndDate DATE NULL, WorkHour DOUBLE NOT NULL DEFAULT 8,
  HealthLicEnd DATE NULL, DefaultPrice DOUBLE NOT NULL DEFAULT 0, CompanyPayRate DOUBLE NOT NULL DEFAULT -1,
  CompanyTitle VARCHAR(100) NOT NULL DEFAULT '', CompaNo VARCHAR(20) NOT NULL DEFAULT '', CompanyOwner VARCHAR(50) NOT NULL DEFAULT '',
  Uptae VARCHAR(50) NOT NULL DEFAULT '', CompanyNickName VARCHAR(100) NOT NULL DEFAULT '', AutoPrice TINYINT(1) NOT NULL DEFAULT 0,
  DefaultPriceWeek DOUBLE NOT NULL DEFAULT 0, Mobile VARCHAR(20) NOT NULL DEFAULT '', Tel VARCHAR(20) NOT NULL DEFAULT '',
  Fax VARCHAR(20) NOT NULL DEFAULT '', Email VARCHAR(100) NOT NULL DEFAULT '', Zip VARCHAR(10) NOT NULL DEFAULT '',
  Address1 VARCHAR(200) NOT NULL DEFAULT '', Address2 VARCHAR(200) NOT NULL DEFAULT '', EtcMemo VARCHAR(500) NOT NULL DEFAULT '',
  RegDate DATETIME NOT NULL DEFAULT CURRENT_TIMESTAMP
);
-- One attendance record of a staff member: the day's start (AttendDiv A, or C..K for closings and absences) or
-- end (B), with the day's hours and pay figures. SalaryClose is the monthly salary the wage close booked on it.
CREATE TABLE IF NOT EXISTS TB_PhoneBook_Attend (
  AttendIdx INT NOT NULL AUTO_INCREMENT PRIMARY KEY, CompanyKey CHAR(36) NOT NULL, MemberIdx INT NOT NULL, PhoneBookIdx INT NOT NULL,
  DoDate DATE NOT NULL, StartEnd CHAR(1) NOT NULL, AttendDiv CHAR(1) NOT NULL, AttendTime DATETIME NOT NULL,
  EtcMemo VARCHAR(500) NOT NULL DEFAULT '', GoodsPriceShow DOUBLE NOT NULL DEFAULT 0, GoodsPrice DOUBLE NOT NULL DEFAULT 0,
  PriceEtc DOUBLE NOT NULL DEFAULT 0, PriceCar DOUBLE NOT NULL DEFAULT 0, TimeTerm DOUBLE NOT NULL DEFAULT 0, TimeBasic DOUBLE NOT NULL DEFAULT 0,
  TimeOT DOUBLE NOT NULL DEFAULT 0, TimeEtc DOUBLE NOT NULL DEFAULT 0, TimeWeek DOUBLE NOT NULL DEFAULT 0, TimeNight DOUBLE NOT NULL DEFAULT 0,
  DefaultPrice DOUBLE NOT NULL DEFAULT 0, PayDiv CHAR(1) NOT NULL DEFAULT 'B', SalaryClose DOUBLE NOT NULL DEFAULT 0,
  UNIQUE KEY (CompanyKey, PhoneBookIdx, DoDate, StartEnd)
);

DELIMITER //

-- ---- meal times and company settings (shared: made here only when no other section has them)
CREATE PROCEDURE IF NOT EXISTS USP_Do_Recipe_TimeDiv_SELECT_FOR_Combo(IN CompanyKey VARCHAR(36), IN MemberIdx INT)
BEGIN
  SELECT t.TimeDivIdx, t.TimeDivName FROM TB_Do_Recipe_TimeDiv t
   WHERE t.CompanyKey = CompanyKey AND t.MemberIdx = MemberIdx ORDER BY t.OrderNumber, t.TimeDivIdx;
END//
CREATE PROCEDURE IF NOT EXISTS USP_Do_Recipe_TimeDiv_INSERT(IN CompanyKey VARCHAR(36), IN MemberIdx INT, IN TimeDividx INT,
  IN ColorNumber INT, IN TimeDivName VARCHAR(50))
BEGIN
  DECLARE v INT DEFAULT 0;
  IF IFNULL(TimeDividx, -1) <= 0 THEN
    SELECT t.TimeDivIdx INTO v FROM TB_Do_Recipe_TimeDiv t
     WHERE t.CompanyKey = CompanyKey AND t.MemberIdx = MemberIdx AND t.TimeDivName = TimeDivName LIMIT 1;
    IF v = 0 THEN
      INSERT INTO TB_Do_Recipe_TimeDiv (CompanyKey, MemberIdx, TimeDivName, ColorNumber, OrderNumber)
      VALUES (CompanyKey, MemberIdx, TimeDivName, IFNULL(ColorNumber, 0),
              (SELECT IFNULL(MAX(x.OrderNumber), 0) + 1 FROM TB_Do_Recipe_TimeDiv x WHERE x.CompanyKey = CompanyKey AND x.MemberIdx = MemberIdx));
      SET v = LAST_INSERT_ID();
    END IF;
  ELSE
    UPDATE TB_Do_Recipe_TimeDiv t SET t.TimeDivName = TimeDivName, t.ColorNumber = IFNULL(ColorNumber, t.ColorNumber)
     WHERE t.CompanyKey = CompanyKey AND t.TimeDivIdx = TimeDividx;
    SET v = TimeDividx;
  END IF;
  SELECT v AS Idx;
END//
-- The company's settings: the delivery note's title (NameObtain, for the printed statements) and the P&L and
-- pay-rate settings in force for month DateIdx (yyyyMM01): the latest row from that month or before. It takes the
-- place of the one-parameter version above, which the settings callers' @DateIdx could not reach.
CREATE OR REPLACE PROCEDURE USP_Company_Cfg_SELECT(IN CompanyKey VARCHAR(36), IN DateIdx VARCHAR(8))
BEGIN
  SELECT IF(co.NameObtain = '', '납  품  서', co.NameObtain) AS NameObtain, c.PriceEtcRate, c.PriceShareRate, c.Tax, c.CompanyPayRate,
         c.AttRate1, c.AttRate2, c.AttRate3, c.AttRate4, c.AttRate5, c.AttRate6
    FROM TB_Company co
    LEFT JOIN TB_Company_Cfg c ON c.CompanyKey = co.CompanyKey
          AND c.DateIdx = (SELECT MAX(c2.DateIdx) FROM TB_Company_Cfg c2 WHERE c2.CompanyKey = co.CompanyKey AND c2.DateIdx <= IFNULL(DateIdx, '99999999'))
   WHERE co.CompanyKey = CompanyKey;
END//

-- ---- sales (frmPayment)
-- Per day of [StartDate, EndDate) x customer of the site x meal time linked to it: the saved lines, or one
-- template row (OutputIdx 0) whose TargetName lists the customer's earlier targets as 'target;price|...'.
CREATE OR REPLACE PROCEDURE USP_Do_Menu_Sell_SELECT_FOR_Reg2(IN CompanyKey VARCHAR(36), IN MemberIdx INT, IN StartDate DATETIME,
  IN EndDate DATETIME, IN Process VARCHAR(1), IN TimeDividx INT, IN Keyword VARCHAR(100))
BEGIN
  WITH RECURSIVE days(d) AS (SELECT DATE(StartDate) UNION ALL SELECT d + INTERVAL 1 DAY FROM days WHERE d + INTERVAL 1 DAY < EndDate),
  cust AS (
    SELECT m.MemberIdx, m.CompanyNickName, m.Process, t.TimeDivIdx, t.TimeDivName, t.OrderNumber
      FROM TB_Member_Agency a
      JOIN TB_Member m ON m.CompanyKey = a.CompanyKey AND m.MemberIdx = a.AgencyMemberIdx
      JOIN TB_Member_TimeDiv mt ON mt.CompanyKey = a.CompanyKey AND mt.MemberIdx = m.MemberIdx
      JOIN TB_Do_Recipe_TimeDiv t ON t.TimeDivIdx = mt.TimeDivIdx AND t.MemberIdx = a.MemberIdx
     WHERE a.CompanyKey = CompanyKey AND a.MemberIdx = MemberIdx
       AND (IFNULL(Process, '') = '' OR m.Process = Process)
       AND (IFNULL(TimeDividx, 0) = 0 OR t.TimeDivIdx = TimeDividx)
       AND (IFNULL(Keyword, '') = '' OR m.CompanyNickName LIKE CONCAT('%', Keyword, '%')))
  SELECT s.DoDate, c.OrderNumber, c.CompanyNickName, s.TargetName, s.TaxDiv, s.OutputIdx, s.GoodsPriceShow, s.GoodsPrice, s.GoodsTax,
         c.TimeDivName AS TimeDIvName, IF(c.Process = 'A', '사용', '중지') AS ProcessText, s.GoodsCount, s.DetailMemo, s.MemberIdx,
         s.DateIdx, s.TimeDivIdx
    FROM TB_Do_Menu_Sell s JOIN cust c ON c.MemberIdx = s.MemberIdx AND c.TimeDivIdx = s.TimeDivIdx
   WHERE s.CompanyKey = CompanyKey AND s.RegMemberIdx = MemberIdx AND s.DoDate >= StartDate AND s.DoDate < EndDate
  UNION ALL
  SELECT days.d, c.OrderNumber, c.CompanyNickName,
         IFNULL((SELECT GROUP_CONCAT(DISTINCT CONCAT(p.TargetName, ';', p.GoodsPriceShow) ORDER BY p.TargetName SEPARATOR '|')
                   FROM TB_Do_Menu_Sell p WHERE p.CompanyKey = CompanyKey AND p.RegMemberIdx = MemberIdx
                    AND p.MemberIdx = c.MemberIdx AND p.TimeDivIdx = c.TimeDivIdx AND p.DoDate < days.d), ''),
         '', 0, 0, 0, 0, c.TimeDivName, IF(c.Process = 'A', '사용', '중지'), 0, '', c.MemberIdx, 0, c.TimeDivIdx
    FROM days CROSS JOIN cust c
   WHERE NOT EXISTS (SELECT 1 FROM TB_Do_Menu_Sell s WHERE s.CompanyKey = CompanyKey AND s.RegMemberIdx = MemberIdx
                        AND s.MemberIdx = c.MemberIdx AND s.TimeDivIdx = c.TimeDivIdx AND s.DoDate = days.d);
END//
-- Saves a sales line (OutputIdx 0 = new); 0 when the line is already closed.
CREATE OR REPLACE PROCEDURE USP_Do_Menu_Sell_INSERT(IN CompanyKey VARCHAR(36), IN DateIdx INT, IN OutputIdx INT, IN RegMemberIdx INT,
  IN MemberIdx INT, IN DoDate DATETIME, IN TimeDivIdx INT, IN GoodsPriceShow DOUBLE, IN GoodsCount DOUBLE, IN GoodsPrice DOUBLE,
  IN GoodsTax DOUBLE, IN DetailMemo VARCHAR(500), IN TargetName VARCHAR(100), IN TaxDiv VARCHAR(1), IN MenuIdx INT)
BEGIN
  IF IFNULL(OutputIdx, 0) > 0 THEN
    UPDATE TB_Do_Menu_Sell s SET s.GoodsPriceShow = GoodsPriceShow, s.GoodsCount = GoodsCount, s.GoodsPrice = GoodsPrice,
           s.GoodsTax = IFNULL(GoodsTax, 0), s.DetailMemo = IFNULL(DetailMemo, ''), s.TargetName = IFNULL(TargetName, ''),
           s.TaxDiv = IFNULL(TaxDiv, 'A')
     WHERE s.CompanyKey = CompanyKey AND s.OutputIdx = OutputIdx AND s.CloseOutputIdx = 0;
    SELECT IF(ROW_COUNT() > 0, OutputIdx, 0) AS Idx;
  ELSE
    INSERT INTO TB_Do_Menu_Sell (DateIdx, CompanyKey, RegMemberIdx, MemberIdx, DoDate, TimeDivIdx, GoodsPriceShow, GoodsCount,
                                 GoodsPrice, GoodsTax, DetailMemo, TargetName, TaxDiv)
    VALUES (DATE_FORMAT(DoDate, '%Y%m%d'), CompanyKey, RegMemberIdx, MemberIdx, DATE(DoDate), TimeDivIdx, GoodsPriceShow, GoodsCount,
            GoodsPrice, IFNULL(GoodsTax, 0), IFNULL(DetailMemo, ''), IFNULL(TargetName, ''), IFNULL(TaxDiv, 'A'));
    SELECT LAST_INSERT_ID() AS Idx;
  END IF;
END//
CREATE OR REPLACE PROCEDURE USP_Do_Menu_Sell_DELETE(IN CompanyKey VARCHAR(36), IN DateIdx INT, IN OutputIdx INT)
BEGIN
  IF EXISTS (SELECT 1 FROM TB_Do_Menu_Sell s WHERE s.CompanyKey = CompanyKey AND s.OutputIdx = OutputIdx AND s.CloseOutputIdx > 0) THEN
    SELECT -1 AS Idx, '마감된 매출은 삭제할 수 없습니다. 마감을 먼저 삭제하세요.' AS ErrorMessage;
  ELSE
    DELETE s FROM TB_Do_Menu_Sell s WHERE s.CompanyKey = CompanyKey AND s.OutputIdx = OutputIdx;
    SELECT IF(ROW_COUNT() > 0, OutputIdx, 0) AS Idx, IF(ROW_COUNT() > 0, '', '삭제할 매출이 없습니다.') AS ErrorMessage;
  END IF;
END//
CREATE OR REPLACE PROCEDURE USP_Do_Menu_Sell_SELECT_FOR_Reports(IN CompanyKey VARCHAR(36), IN MemberIdx INT, IN StartDate DATETIME,
  IN EndDate DATETIME, IN Keyword VARCHAR(100))
BEGIN
  SELECT s.DoDate, IFNULL(t.TimeDivName, '') AS TimeDIvName, m.CompanyNickName, s.TargetName, s.GoodsCount, s.GoodsPriceShow, s.TaxDiv,
         s.GoodsPrice - s.GoodsTax AS GoodsPriceNon, s.GoodsTax, s.GoodsPrice, s.DetailMemo
    FROM TB_Do_Menu_Sell s JOIN TB_Member m ON m.MemberIdx = s.MemberIdx
    LEFT JOIN TB_Do_Recipe_TimeDiv t ON t.TimeDivIdx = s.TimeDivIdx
   WHERE s.CompanyKey = CompanyKey AND s.RegMemberIdx = MemberIdx AND s.DoDate >= StartDate AND s.DoDate < EndDate
     AND (IFNULL(Keyword, '') = '' OR m.CompanyNickName LIKE CONCAT('%', Keyword, '%') OR s.TargetName LIKE CONCAT('%', Keyword, '%'))
   ORDER BY s.DoDate, m.CompanyNickName;
END//

-- ---- expenses (frmPayReg) and account titles (frmAccountNameSearch)
CREATE OR REPLACE PROCEDURE USP_Do_Menu_Pay_SELECT(IN CompanyKey VARCHAR(36), IN MemberIdx INT, IN StartDate DATETIME, IN EndDate DATETIME,
  IN Keyword VARCHAR(100))
BEGIN
  SELECT p.DoDate, p.PayCompany, p.DetailMemo, IFNULL(a.AccountName, '') AS AccountName,
         CASE p.BankType WHEN 'A' THEN '현금' WHEN 'B' THEN '통장' WHEN 'C' THEN '카드' ELSE '기타' END AS TypeText,
         CASE p.ReceiptDiv WHEN 'A' THEN '현금영수증' WHEN 'B' THEN '간이영수증' WHEN 'C' THEN '지로영수증' WHEN 'D' THEN '신용카드'
                           WHEN 'E' THEN '세금계산서' WHEN 'F' THEN '계산서' ELSE '기타' END AS ReceiptDivText,
         p.GoodsPrice, p.GoodsTax, p.BankAccount, p.Close1TF, p.Close2TF, p.Close3TF, p.EditDate, p.DateIdx, p.PayIdx, p.AccountIdx,
         p.BankType, p.ReceiptDiv
    FROM TB_Do_Menu_Pay p LEFT JOIN TB_Money_Account a ON a.AccountIdx = p.AccountIdx
   WHERE p.CompanyKey = CompanyKey AND p.MemberIdx = MemberIdx AND p.DoDate >= StartDate AND p.DoDate < EndDate
     AND (IFNULL(Keyword, '') = '' OR p.PayCompany LIKE CONCAT('%', Keyword, '%') OR p.DetailMemo LIKE CONCAT('%', Keyword, '%'))
   ORDER BY p.DoDate, p.PayIdx;
END//
CREATE OR REPLACE PROCEDURE USP_Do_Menu_Pay_INSERT(IN CompanyKey VARCHAR(36), IN DateIdx INT, IN PayIdx INT, IN PayCompany VARCHAR(100),
  IN DoDate DATETIME, IN GoodsPrice DOUBLE, IN GoodsTax DOUBLE, IN DetailMemo VARCHAR(500), IN BankAccount VARCHAR(200),
  IN ReceiptDiv VARCHAR(1), IN MemberIdx INT, IN BankType VARCHAR(1), IN AccountIdx INT)
BEGIN
  IF IFNULL(PayIdx, 0) > 0 THEN
    UPDATE TB_Do_Menu_Pay p SET p.PayCompany = IFNULL(PayCompany, ''), p.DoDate = DATE(DoDate), p.DateIdx = DATE_FORMAT(DoDate, '%Y%m%d'),
           p.GoodsPrice = GoodsPrice, p.GoodsTax = IFNULL(GoodsTax, 0), p.DetailMemo = IFNULL(DetailMemo, ''),
           p.BankAccount = IFNULL(BankAccount, ''), p.ReceiptDiv = IFNULL(ReceiptDiv, 'A'), p.BankType = IFNULL(BankType, 'A'),
           p.AccountIdx = IFNULL(AccountIdx, 0), p.EditDate = NOW()
     WHERE p.CompanyKey = CompanyKey AND p.PayIdx = PayIdx AND p.Close1TF = 0;
    SELECT IF(ROW_COUNT() > 0, PayIdx, 0) AS Idx;
  ELSE
    INSERT INTO TB_Do_Menu_Pay (DateIdx, CompanyKey, MemberIdx, PayCompany, DoDate, GoodsPrice, GoodsTax, DetailMemo, BankAccount,
                                ReceiptDiv, BankType, AccountIdx)
    VALUES (DATE_FORMAT(DoDate, '%Y%m%d'), CompanyKey, MemberIdx, IFNULL(PayCompany, ''), DATE(DoDate), GoodsPrice, IFNULL(GoodsTax, 0),
            IFNULL(DetailMemo, ''), IFNULL(BankAccount, ''), IFNULL(ReceiptDiv, 'A'), IFNULL(BankType, 'A'), IFNULL(AccountIdx, 0));
    SELECT LAST_INSERT_ID() AS Idx;
  END IF;
END//
CREATE OR REPLACE PROCEDURE USP_Do_Menu_Pay_DELETE(IN CompanyKey VARCHAR(36), IN DateIdx INT, IN PayIdx INT)
BEGIN
  DELETE p FROM TB_Do_Menu_Pay p WHERE p.CompanyKey = CompanyKey AND p.PayIdx = PayIdx AND p.Close1TF = 0;
  SELECT IF(ROW_COUNT() > 0, PayIdx, 0) AS Idx;
END//
CREATE OR REPLACE PROCEDURE USP_Money_Account_SELECT_FOR_SearchOrder(IN CompanyKey VARCHAR(36), IN MemberIdx INT, IN Keyword VARCHAR(100))
BEGIN
  SELECT a.GoodsCode, a.AccountName, a.AccountGroup, a.AccountIdx FROM TB_Money_Account a
   WHERE a.CompanyKey = CompanyKey AND a.InOutDiv <> 'B'
     AND (IFNULL(Keyword, '') = '' OR a.AccountName LIKE CONCAT('%', Keyword, '%') OR a.AccountGroup LIKE CONCAT('%', Keyword, '%')
          OR a.GoodsCode LIKE CONCAT(Keyword, '%'))
   ORDER BY a.OrderNumber, a.GoodsCode;
END//
-- The account and bank account last used for this payee.
CREATE OR REPLACE PROCEDURE USP_Money_Account_SELECT_FOR_SearchOrderPayCompany(IN CompanyKey VARCHAR(36), IN MemberIdx INT, IN PayCompany VARCHAR(100))
BEGIN
  SELECT IFNULL(a.AccountName, '') AS AccountName, p.AccountIdx, p.BankAccount
    FROM TB_Do_Menu_Pay p LEFT JOIN TB_Money_Account a ON a.AccountIdx = p.AccountIdx
   WHERE p.CompanyKey = CompanyKey AND p.MemberIdx = MemberIdx AND p.PayCompany = PayCompany
   ORDER BY p.DoDate DESC, p.PayIdx DESC LIMIT 1;
END//
-- The account last used for a description like this one (the most used last, as the caller keeps the last row).
CREATE OR REPLACE PROCEDURE USP_Money_Account_SELECT_FOR_SearchOrderDetailMemo(IN CompanyKey VARCHAR(36), IN MemberIdx INT,
  IN PayCompany VARCHAR(100), IN Keyword VARCHAR(500))
BEGIN
  SELECT a.AccountName, a.AccountIdx FROM TB_Do_Menu_Pay p JOIN TB_Money_Account a ON a.AccountIdx = p.AccountIdx
   WHERE p.CompanyKey = CompanyKey AND p.MemberIdx = MemberIdx AND IFNULL(Keyword, '') <> ''
     AND (p.DetailMemo LIKE CONCAT('%', Keyword, '%') OR a.AccountName = Keyword)
   GROUP BY a.AccountIdx, a.AccountName ORDER BY COUNT(*), MAX(p.PayIdx);
END//

-- ---- purchase ledger (frmMoneyInput): the goods the supplier delivered to the site (TB_Obtain_Detail, valid lines)
-- and the site's payments to it (TB_Member_Pay), in date order, after the balance carried from before StartDate.
CREATE OR REPLACE PROCEDURE USP_Do_SELECT_FOR_MoneyListDoPay(IN CompanyKey VARCHAR(36), IN StoreIdx INT, IN MemberIdx INT,
  IN StartDate DATETIME, IN EndDate DATETIME, IN UserIdx INT, IN ShowPrePrice TINYINT, IN ShowOutput TINYINT, IN ShowInput TINYINT,
  IN ShowPayIn TINYINT, IN ShowPayOut TINYINT, IN ShowDeliver TINYINT, IN ShowObtainTF TINYINT, IN ShowZeroCount TINYINT,
  IN ShowTaxTF TINYINT, IN ShowZeroPrice TINYINT)
BEGIN
  SELECT * FROM (
    SELECT IFNULL((SELECT SUM(p.PayPrice) FROM TB_Member_Pay p WHERE p.CompanyKey = CompanyKey AND p.MemberIdx = MemberIdx AND p.PayDate < StartDate), 0) AS PayPrice,
           IFNULL((SELECT SUM(d.GoodsPrice) FROM TB_Obtain_Detail d JOIN TB_Obtain o ON o.CompanyKey = d.CompanyKey AND o.DateIdx = d.DateIdx AND o.ObtainIdx = d.ObtainIdx
                    WHERE d.CompanyKey = CompanyKey AND o.MemberIdx = MemberIdx AND d.ValidTF = 1 AND d.ReserveDate < StartDate), 0) AS GoodsPrice,
           0 AS GoodsIdx, DATE(StartDate) AS DoDate, 'A' AS DoCode, '전기이월' AS GoodsName, '' AS GoodsStd, '' AS CompanyNickName,
           DATE(StartDate) AS DocDate, 'A' AS TaxDiv, 0 AS GoodsPriceShow, 0 AS GoodsTax, 0 AS NotDiscountTF, '' AS DetailMemo,
           '' AS ObtainDetailMemo, 1 AS OrderNumber, '이월' AS DoDivText, '' AS UnitText, '' AS GoodsInfo, '' AS BidGoodsName,
           '' AS BidGoodsStd, '' AS BidUnitText, '' AS BidGoodsInfo, 0 AS GoodsCount, '' AS GoodsCompany, '' AS ModifyText,
           '' AS SchoolNickName, MemberIdx AS MemberIdx, 0 AS DateIdx, 0 AS DoIdx
     WHERE IFNULL(ShowPrePrice, 1) = 1
    UNION ALL
    SELECT 0, d.GoodsPrice, d.GoodsIdx, DATE(d.ReserveDate), 'B', g.GoodsName, g.GoodsStd, IFNULL(s.CompanyNickName, ''),
           DATE(IFNULL(d.DocDate, d.ReserveDate)), g.TaxDiv, d.GoodsPriceShow, d.GoodsTax, 0, d.DetailMemo, d.DetailMemo, 1, '입고',
           g.UnitText, g.GoodsInfo, g.GoodsName, g.GoodsStd, g.UnitText, g.GoodsInfo, d.GoodsCount, g.GoodsCompany, IFNULL(d.ModifyMemo, ''),
           d.SchoolNickName, o.MemberIdx, d.DateIdx, d.ObtainIdx
      FROM TB_Obtain_Detail d JOIN TB_Obtain o ON o.CompanyKey = d.CompanyKey AND o.DateIdx = d.DateIdx AND o.ObtainIdx = d.ObtainIdx
      JOIN TB_Goods g ON g.GoodsIdx = d.GoodsIdx LEFT JOIN TB_Store s ON s.StoreIdx = o.StoreIdx
     WHERE d.CompanyKey = CompanyKey AND o.MemberIdx = MemberIdx AND d.ValidTF = 1 AND d.ReserveDate >= StartDate AND d.ReserveDate < EndDate
       AND IFNULL(ShowInput, 1) = 1 AND (IFNULL(ShowZeroCount, 0) = 1 OR d.GoodsCount <> 0) AND (IFNULL(ShowZeroPrice, 0) = 1 OR d.GoodsPrice <> 0)
    UNION ALL
    SELECT p.PayPrice, 0, 0, DATE(p.PayDate), 'E', '결제', '', IFNULL(s.CompanyNickName, ''), DATE(p.PayDate), 'A', 0, 0, 0, '', '', 1, '입금',
           '', '', '', '', '', '', 0, '', '', '', p.MemberIdx, CAST(DATE_FORMAT(p.PayDate, '%Y%m%d') AS INT), p.PayIdx
      FROM TB_Member_Pay p LEFT JOIN TB_Store s ON s.StoreIdx = p.StoreIdx
     WHERE p.CompanyKey = CompanyKey AND p.MemberIdx = MemberIdx AND p.PayDate >= StartDate AND p.PayDate < EndDate AND IFNULL(ShowPayIn, 1) = 1) x
  ORDER BY x.DoDate, x.DoCode, x.DoIdx;
END//

-- ---- budget (frmBudgetReg): every account x month of the range, with the saved budget and the real amount
CREATE OR REPLACE PROCEDURE USP_Money_Budget_SELECT(IN CompanyKey VARCHAR(36), IN MemberIdx INT, IN StartDate DATETIME,
  IN EndDate DATETIME, IN Keyword VARCHAR(100))
BEGIN
  WITH RECURSIVE months(m) AS (SELECT DATE_FORMAT(StartDate, '%Y-%m-01') + INTERVAL 0 DAY
                               UNION ALL SELECT m + INTERVAL 1 MONTH FROM months WHERE m + INTERVAL 1 MONTH < EndDate)
  SELECT a.AccountIdx, a.AccountName, a.AccountGroup, a.AccountSumText, a.InOutDiv, CAST(DATE_FORMAT(months.m, '%Y%m01') AS INT) AS DateIdx,
         IFNULL(b.PriceBudget, 0) AS PriceBudget, IFNULL(b.PriceReal, 0) AS PriceReal
    FROM TB_Money_Account a CROSS JOIN months
    LEFT JOIN TB_Money_Budget b ON b.CompanyKey = a.CompanyKey AND b.MemberIdx = MemberIdx AND b.AccountIdx = a.AccountIdx
                               AND b.DateIdx = DATE_FORMAT(months.m, '%Y%m01')
   WHERE a.CompanyKey = CompanyKey AND (IFNULL(Keyword, '') = '' OR a.AccountName LIKE CONCAT('%', Keyword, '%') OR a.AccountGroup LIKE CONCAT('%', Keyword, '%'))
   ORDER BY a.OrderNumber, a.GoodsCode, a.AccountIdx, months.m;
END//
-- The real amounts of the range's months: the expenses booked to each account.
CREATE OR REPLACE PROCEDURE USP_Money_Budget_UPDATE_FOR_Real(IN CompanyKey VARCHAR(36), IN MemberIdx INT, IN StartDate DATETIME, IN EndDate DATETIME)
BEGIN
  INSERT INTO TB_Money_Budget (CompanyKey, MemberIdx, DateIdx, AccountIdx, PriceBudget, PriceReal)
  SELECT p.CompanyKey, p.MemberIdx, DATE_FORMAT(p.DoDate, '%Y%m01'), p.AccountIdx, 0, SUM(p.GoodsPrice)
    FROM TB_Do_Menu_Pay p WHERE p.CompanyKey = CompanyKey AND p.MemberIdx = MemberIdx AND p.DoDate >= StartDate AND p.DoDate < EndDate AND p.AccountIdx > 0
   GROUP BY p.CompanyKey, p.MemberIdx, DATE_FORMAT(p.DoDate, '%Y%m01'), p.AccountIdx
  ON DUPLICATE KEY UPDATE PriceReal = VALUES(PriceReal);
  SELECT ROW_COUNT() AS Idx;
END//
CREATE OR REPLACE PROCEDURE USP_Money_Budget_INSERT(IN CompanyKey VARCHAR(36), IN DateIdx INT, IN AccountIdx INT, IN PriceBudget DOUBLE,
  IN PriceReal DOUBLE, IN MemberIdx INT)
BEGIN
  INSERT INTO TB_Money_Budget (CompanyKey, MemberIdx, DateIdx, AccountIdx, PriceBudget, PriceReal)
  VALUES (CompanyKey, MemberIdx, DateIdx, AccountIdx, IFNULL(PriceBudget, 0), IFNULL(PriceReal, 0))
  ON DUPLICATE KEY UPDATE PriceBudget = VALUES(PriceBudget);
  SELECT 1 AS Idx;
END//
CREATE OR REPLACE PROCEDURE USP_Money_Budget_DELETE(IN CompanyKey VARCHAR(36), IN DateIdx INT, IN AccountIdx INT, IN MemberIdx INT)
BEGIN
  UPDATE TB_Money_Budget b SET b.PriceBudget = 0
   WHERE b.CompanyKey = CompanyKey AND b.MemberIdx = MemberIdx AND b.DateIdx = DateIdx AND b.AccountIdx = AccountIdx;
  DELETE b FROM TB_Money_Budget b WHERE b.CompanyKey = CompanyKey AND b.MemberIdx = MemberIdx AND b.DateIdx = DateIdx
     AND b.AccountIdx = AccountIdx AND b.PriceReal = 0;
  SELECT 1 AS Idx;
END//

-- ---- stock count (frmRealStockReg, the P&L stock tab)
CREATE OR REPLACE PROCEDURE USP_Do_Menu_Stock_SELECT(IN CompanyKey VARCHAR(36), IN MemberIdx INT, IN StartDate DATETIME, IN EndDate DATETIME,
  IN Keyword VARCHAR(100))
BEGIN
  SELECT s.GoodsCount, s.GoodsPrice, IF(IFNULL(g.TaxDiv, 'A') = 'A', ROUND(s.GoodsPrice / 1.1), s.GoodsPrice) AS GoodsPriceNon,
         s.EditDate, s.GoodsPriceShow, IF(IFNULL(g.TaxDiv, 'A') = 'A', ROUND(s.GoodsPriceShow / 1.1, 2), s.GoodsPriceShow) AS GoodsPriceShowNon,
         s.GoodsPrice - IF(IFNULL(g.TaxDiv, 'A') = 'A', ROUND(s.GoodsPrice / 1.1), s.GoodsPrice) AS GoodsTax,
         IFNULL(g.GoodsCode, '') AS GoodsCode, IFNULL(g.GoodsCompany, '') AS GoodsCompany, IFNULL(g.GoodsName, '') AS GoodsName,
         IFNULL(g.GoodsStd, '') AS GoodsStd, IFNULL(g.UnitText, '') AS UnitText, s.EtcMemo, IFNULL(g.Nation, '') AS Nation,
         IF(IFNULL(g.TaxDiv, 'A') = 'A', '과세', '면세') AS TaxDivText, IFNULL(g.Explain1, '') AS Explain1, IFNULL(g.GoodsMemo, '') AS GoodsMemo,
         '' AS GoodsGroup, IFNULL(g.TaxDiv, 'A') AS TaxDiv, s.GoodsIdx, s.DateIdx, s.StockIdx
    FROM TB_Do_Menu_Stock s LEFT JOIN TB_Goods g ON g.GoodsIdx = s.GoodsIdx
   WHERE s.CompanyKey = CompanyKey AND s.MemberIdx = MemberIdx AND s.StartDate >= DATE(StartDate) AND s.EndDate <= DATE(EndDate)
     AND (IFNULL(Keyword, '') = '' OR g.GoodsName LIKE CONCAT('%', Keyword, '%'))
   ORDER BY g.GoodsName, s.StockIdx;
END//
CREATE OR REPLACE PROCEDURE USP_Do_Menu_Stock_INSERT(IN CompanyKey VARCHAR(36), IN StartDate DATETIME, IN EndDate DATETIME, IN GoodsCount DOUBLE,
  IN GoodsPriceShow DOUBLE, IN GoodsPrice DOUBLE, IN EtcMemo VARCHAR(500), IN MemberIdx INT, IN GoodsIdx INT)
BEGIN
  DECLARE v INT DEFAULT 0;
  SELECT s.StockIdx INTO v FROM TB_Do_Menu_Stock s WHERE s.CompanyKey = CompanyKey AND s.MemberIdx = MemberIdx
     AND s.StartDate = DATE(StartDate) AND s.EndDate = DATE(EndDate) AND s.GoodsIdx = GoodsIdx LIMIT 1;
  IF v > 0 THEN
    UPDATE TB_Do_Menu_Stock s SET s.GoodsCount = GoodsCount, s.GoodsPriceShow = GoodsPriceShow, s.GoodsPrice = GoodsPrice,
           s.EtcMemo = IFNULL(EtcMemo, ''), s.EditDate = NOW() WHERE s.StockIdx = v;
  ELSE
    INSERT INTO TB_Do_Menu_Stock (DateIdx, CompanyKey, MemberIdx, StartDate, EndDate, GoodsIdx, GoodsCount, GoodsPriceShow, GoodsPrice, EtcMemo)
    VALUES (DATE_FORMAT(StartDate, '%Y%m%d'), CompanyKey, MemberIdx, DATE(StartDate), DATE(EndDate), GoodsIdx, GoodsCount, GoodsPriceShow,
            GoodsPrice, IFNULL(EtcMemo, ''));
    SET v = LAST_INSERT_ID();
  END IF;
  SELECT v AS Idx;
END//
CREATE OR REPLACE PROCEDURE USP_Do_Menu_Stock_DELETE(IN CompanyKey VARCHAR(36), IN DateIdx INT, IN StockIdx INT, IN MemberIdx INT)
BEGIN
  DELETE s FROM TB_Do_Menu_Stock s WHERE s.CompanyKey = CompanyKey AND s.StockIdx = StockIdx AND s.MemberIdx = MemberIdx;
  SELECT IF(ROW_COUNT() > 0, StockIdx, 0) AS Idx;
END//

-- ---- closing (frmReportsCloseReg) and the P&L close tab
-- The sales of [StartDate, EndDate) grouped per customer x meal time x target x tax kind x unit price; the open
-- ones first (OutputIdx 0), then those an output took in, with its invoice keys. SendTF is text: '' unless sent. StoreIdx is
-- the site's business entity (0: none set, which the closing refuses).
CREATE OR REPLACE PROCEDURE USP_Do_Menu_Sell_SELECT_FOR_Close2(IN CompanyKey VARCHAR(36), IN MemberIdx INT, IN StartDate DATETIME,
  IN EndDate DATETIME, IN Keyword VARCHAR(100))
BEGIN
  SELECT s.MemberIdx, s.TimeDivIdx, s.TargetName, s.TaxDiv, s.GoodsPriceShow, SUM(s.GoodsPrice) AS GoodsPrice, SUM(s.GoodsTax) AS GoodsTax,
         m.CompanyNickName, IFNULL(t.TimeDivName, '') AS TimeDIvName,
         TRIM(CONCAT(IFNULL(t.TimeDivName, ''), ' ', s.TargetName)) AS ItemName, SUM(s.GoodsCount) AS GoodsCount, '' AS DetailMemo,
         IF(s.CloseOutputIdx > 0, 1, 0) AS OutputTF, IF(IFNULL(MAX(x.SendTF), 0) = 1, '전송', '') AS SendTF, r.StoreIdx,
         IFNULL(o.DateIdx, 0) AS OutputDateIdx, s.CloseOutputIdx AS OutputIdx, IFNULL(MAX(c.OutputDetailIdx), 0) AS OutputDetailIdx,
         IFNULL(MAX(c.TaxDateIdx), 0) AS TaxDateIdx, IFNULL(MAX(c.TaxIdx), 0) AS TaxIdx, IFNULL(MAX(c.TaxDetailIdx), 0) AS TaxDetailIdx
    FROM TB_Do_Menu_Sell s JOIN TB_Member m ON m.MemberIdx = s.MemberIdx JOIN TB_Member r ON r.MemberIdx = s.RegMemberIdx
    LEFT JOIN TB_Do_Recipe_TimeDiv t ON t.TimeDivIdx = s.TimeDivIdx
    LEFT JOIN TB_Do_Output o ON o.OutputIdx = s.CloseOutputIdx
    LEFT JOIN TB_Do_Menu_SellClose c ON c.OutputIdx = s.CloseOutputIdx AND c.TimeDivIdx = s.TimeDivIdx AND c.TargetName = s.TargetName AND c.TaxDiv = s.TaxDiv
    LEFT JOIN TB_Tax x ON x.TaxIdx = c.TaxIdx
   WHERE s.CompanyKey = CompanyKey AND s.RegMemberIdx = MemberIdx AND s.DoDate >= StartDate AND s.DoDate < EndDate AND s.GoodsCount <> 0
     AND (IFNULL(Keyword, '') = '' OR m.CompanyNickName LIKE CONCAT('%', Keyword, '%'))
   GROUP BY s.MemberIdx, m.CompanyNickName, r.StoreIdx, s.TimeDivIdx, t.TimeDivName, s.TargetName, s.TaxDiv, s.GoodsPriceShow, s.CloseOutputIdx, o.DateIdx
   ORDER BY m.CompanyNickName, s.MemberIdx, s.CloseOutputIdx, s.TimeDivIdx, s.TargetName;
END//
CREATE OR REPLACE PROCEDURE USP_Do_Output_INSERT(IN CompanyKey VARCHAR(36), IN DoDate DATETIME, IN StoreIdx INT, IN TotPrice DOUBLE,
  IN TotTax DOUBLE, IN TotCount DOUBLE, IN EtcMemo VARCHAR(200), IN MemberIdx INT, IN DayTF TINYINT, IN UserIdx INT, IN PlaceIdx INT,
  IN OutAddress VARCHAR(200))
BEGIN
  INSERT INTO TB_Do_Output (DateIdx, CompanyKey, DoDate, StoreIdx, MemberIdx, UserIdx, EtcMemo, TotPrice, TotTax, TotCount)
  VALUES (DATE_FORMAT(DoDate, '%Y%m%d'), CompanyKey, DATE(DoDate), IFNULL(StoreIdx, 0), MemberIdx, IFNULL(UserIdx, 0), IFNULL(EtcMemo, ''),
          IFNULL(TotPrice, 0), IFNULL(TotTax, 0), IFNULL(TotCount, 0));
  SELECT LAST_INSERT_ID() AS Idx, CAST(DATE_FORMAT(DoDate, '%Y%m%d') AS INT) AS DateIdx;
END//
CREATE OR REPLACE PROCEDURE USP_Do_Output_Detail_INSERT(IN CompanyKey VARCHAR(36), IN DateIdx INT, IN OutputIdx INT, IN GoodsCount DOUBLE,
  IN GoodsPriceShow DOUBLE, IN GoodsPrice DOUBLE, IN GoodsTax DOUBLE, IN GoodsIdx INT, IN DetailMemo VARCHAR(500))
BEGIN
  INSERT INTO TB_Do_Output_Detail (CompanyKey, DateIdx, OutputIdx, GoodsCount, GoodsPriceShow, GoodsPrice, GoodsTax, GoodsIdx, DetailMemo)
  VALUES (CompanyKey, DateIdx, OutputIdx, GoodsCount, GoodsPriceShow, GoodsPrice, IFNULL(GoodsTax, 0), IFNULL(GoodsIdx, 0), IFNULL(DetailMemo, ''));
  SELECT LAST_INSERT_ID() AS Idx;
END//
CREATE OR REPLACE PROCEDURE USP_Do_Output_UPDATE_FOR_Tot(IN CompanyKey VARCHAR(36), IN DateIdx INT, IN OutputIdx INT)
BEGIN
  UPDATE TB_Do_Output o SET o.TotPrice = (SELECT IFNULL(SUM(d.GoodsPrice), 0) FROM TB_Do_Output_Detail d WHERE d.OutputIdx = o.OutputIdx),
         o.TotTax = (SELECT IFNULL(SUM(d.GoodsTax), 0) FROM TB_Do_Output_Detail d WHERE d.OutputIdx = o.OutputIdx),
         o.TotCount = (SELECT IFNULL(SUM(d.GoodsCount), 0) FROM TB_Do_Output_Detail d WHERE d.OutputIdx = o.OutputIdx)
   WHERE o.CompanyKey = CompanyKey AND o.OutputIdx = OutputIdx;
  SELECT OutputIdx AS Idx;
END//
-- Deletes an output: its lines, its close records, the unsent invoices they made, and reopens its sales.
CREATE OR REPLACE PROCEDURE USP_Do_Output_DELETE(IN CompanyKey VARCHAR(36), IN DateIdx INT, IN OutputIdx INT)
BEGIN
  IF NOT EXISTS (SELECT 1 FROM TB_Do_Output o WHERE o.CompanyKey = CompanyKey AND o.OutputIdx = OutputIdx) THEN
    SELECT -1 AS Idx;
  ELSE
    DELETE i FROM TB_Tax_Item i JOIN TB_Tax x ON x.TaxIdx = i.TaxIdx
     WHERE x.SendTF = 0 AND x.TaxIdx IN (SELECT c.TaxIdx FROM TB_Do_Menu_SellClose c WHERE c.OutputIdx = OutputIdx);
    DELETE x FROM TB_Tax x WHERE x.SendTF = 0 AND x.TaxIdx IN (SELECT c.TaxIdx FROM TB_Do_Menu_SellClose c WHERE c.OutputIdx = OutputIdx);
    DELETE c FROM TB_Do_Menu_SellClose c WHERE c.CompanyKey = CompanyKey AND c.OutputIdx = OutputIdx;
    UPDATE TB_Do_Menu_Sell s SET s.CloseOutputIdx = 0 WHERE s.CompanyKey = CompanyKey AND s.CloseOutputIdx = OutputIdx;
    DELETE d FROM TB_Do_Output_Detail d WHERE d.CompanyKey = CompanyKey AND d.OutputIdx = OutputIdx;
    DELETE o FROM TB_Do_Output o WHERE o.CompanyKey = CompanyKey AND o.OutputIdx = OutputIdx;
    SELECT OutputIdx AS Idx;
  END IF;
END//
CREATE OR REPLACE PROCEDURE USP_Tax_INSERT(IN CompanyKey VARCHAR(36), IN TaxDiv VARCHAR(1), IN DoDate DATETIME, IN PriceTotal DOUBLE,
  IN PriceTax DOUBLE, IN EtcMemo VARCHAR(200), IN MemberIdx INT, IN TaxInOut VARCHAR(1), IN StoreIdx INT, IN ESeroTF TINYINT, IN ReceiptTF TINYINT)
BEGIN
  INSERT INTO TB_Tax (DateIdx, CompanyKey, TaxDiv, DoDate, PriceTotal, PriceTax, EtcMemo, MemberIdx, TaxInOut, StoreIdx, ESeroTF, ReceiptTF)
  VALUES (DATE_FORMAT(DoDate, '%Y%m%d'), CompanyKey, TaxDiv, DATE(DoDate), IFNULL(PriceTotal, 0), IFNULL(PriceTax, 0), IFNULL(EtcMemo, ''),
          MemberIdx, IFNULL(TaxInOut, 'O'), IFNULL(StoreIdx, 0), IFNULL(ESeroTF, 0), IFNULL(ReceiptTF, 0));
  SELECT LAST_INSERT_ID() AS Idx, CAST(DATE_FORMAT(DoDate, '%Y%m%d') AS INT) AS DateIdx;
END//
CREATE OR REPLACE PROCEDURE USP_Tax_Item_INSERT(IN CompanyKey VARCHAR(36), IN DateIdx INT, IN TaxIdx INT, IN ItemDate DATETIME,
  IN ItemName VARCHAR(200), IN ItemCount DOUBLE, IN ItemPrice DOUBLE, IN PriceSum DOUBLE, IN PriceTax DOUBLE, IN ItemMemo VARCHAR(500))
BEGIN
  INSERT INTO TB_Tax_Item (CompanyKey, DateIdx, TaxIdx, ItemDate, ItemName, ItemCount, ItemPrice, PriceSum, PriceTax, ItemMemo)
  VALUES (CompanyKey, DateIdx, TaxIdx, DATE(ItemDate), IFNULL(ItemName, ''), IFNULL(ItemCount, 0), IFNULL(ItemPrice, 0), IFNULL(PriceSum, 0),
          IFNULL(PriceTax, 0), IFNULL(ItemMemo, ''));
  SELECT LAST_INSERT_ID() AS Idx;
END//
CREATE OR REPLACE PROCEDURE USP_Tax_UPDATE_FOR_Tot(IN CompanyKey VARCHAR(36), IN DateIdx INT, IN TaxIdx INT)
BEGIN
  UPDATE TB_Tax x SET x.PriceTotal = (SELECT IFNULL(SUM(i.PriceSum), 0) FROM TB_Tax_Item i WHERE i.TaxIdx = x.TaxIdx),
         x.PriceTax = (SELECT IFNULL(SUM(i.PriceTax), 0) FROM TB_Tax_Item i WHERE i.TaxIdx = x.TaxIdx)
   WHERE x.CompanyKey = CompanyKey AND x.TaxIdx = TaxIdx;
  SELECT TaxIdx AS Idx;
END//
CREATE OR REPLACE PROCEDURE USP_Tax_DELETE(IN CompanyKey VARCHAR(36), IN DateIdx INT, IN Taxidx INT)
BEGIN
  DELETE i FROM TB_Tax_Item i JOIN TB_Tax x ON x.TaxIdx = i.TaxIdx WHERE x.CompanyKey = CompanyKey AND x.TaxIdx = Taxidx AND x.SendTF = 0;
  DELETE x FROM TB_Tax x WHERE x.CompanyKey = CompanyKey AND x.TaxIdx = Taxidx AND x.SendTF = 0;
  SELECT IF(ROW_COUNT() > 0, Taxidx, -1) AS Idx;
END//
-- A sent invoice is cancelled by a negative copy of it (sent through e-tax like the first).
CREATE OR REPLACE PROCEDURE USP_Tax_INSERT_FOR_Cancel(IN CompanyKey VARCHAR(36), IN DateIdx INT, IN Taxidx INT)
BEGIN
  DECLARE v INT DEFAULT 0;
  IF EXISTS (SELECT 1 FROM TB_Tax x WHERE x.CompanyKey = CompanyKey AND x.TaxIdx = Taxidx AND x.SendTF = 1 AND x.CancelTaxIdx = 0) THEN
    INSERT INTO TB_Tax (DateIdx, CompanyKey, TaxDiv, DoDate, PriceTotal, PriceTax, EtcMemo, MemberIdx, TaxInOut, StoreIdx, ESeroTF, ReceiptTF)
    SELECT DATE_FORMAT(CURDATE(), '%Y%m%d'), x.CompanyKey, x.TaxDiv, CURDATE(), -x.PriceTotal, -x.PriceTax, CONCAT('취소:', x.EtcMemo),
           x.MemberIdx, x.TaxInOut, x.StoreIdx, 1, x.ReceiptTF FROM TB_Tax x WHERE x.TaxIdx = Taxidx;
    SET v = LAST_INSERT_ID();
    INSERT INTO TB_Tax_Item (CompanyKey, DateIdx, TaxIdx, ItemDate, ItemName, ItemCount, ItemPrice, PriceSum, PriceTax, ItemMemo)
    SELECT i.CompanyKey, DATE_FORMAT(CURDATE(), '%Y%m%d'), v, CURDATE(), i.ItemName, -i.ItemCount, i.ItemPrice, -i.PriceSum, -i.PriceTax, i.ItemMemo
      FROM TB_Tax_Item i WHERE i.TaxIdx = Taxidx;
    UPDATE TB_Tax x SET x.CancelTaxIdx = v WHERE x.TaxIdx = Taxidx;
  END IF;
  SELECT IF(v > 0, v, -1) AS Idx;
END//
-- A close record; it takes the output's customer sales of this group and period in (CloseOutputIdx).
CREATE OR REPLACE PROCEDURE USP_Do_Menu_SellClose_INSERT(IN CompanyKey VARCHAR(36), IN DoDate DATETIME, IN TimeDivIdx INT, IN TargetName VARCHAR(100),
  IN GoodsCount DOUBLE, IN GoodsPrice DOUBLE, IN GoodsTax DOUBLE, IN TaxDiv VARCHAR(1), IN RegMemberIdx INT, IN OutputDateIdx INT, IN OutputIdx INT,
  IN OutputDetailIdx INT, IN TaxDateIdx INT, IN TaxIdx INT, IN TaxDetailIdx INT)
BEGIN
  DECLARE vMember INT DEFAULT 0;
  DECLARE vMemo VARCHAR(200) DEFAULT '';
  SELECT o.MemberIdx, o.EtcMemo INTO vMember, vMemo FROM TB_Do_Output o WHERE o.OutputIdx = OutputIdx;
  INSERT INTO TB_Do_Menu_SellClose (CompanyKey, DoDate, TimeDivIdx, TargetName, GoodsCount, GoodsPrice, GoodsTax, TaxDiv, RegMemberIdx, OutputDateIdx,
                                    OutputIdx, OutputDetailIdx, TaxDateIdx, TaxIdx, TaxDetailIdx)
  VALUES (CompanyKey, DATE(DoDate), TimeDivIdx, IFNULL(TargetName, ''), GoodsCount, GoodsPrice, IFNULL(GoodsTax, 0), IFNULL(TaxDiv, ''), RegMemberIdx,
          OutputDateIdx, OutputIdx, OutputDetailIdx, IFNULL(TaxDateIdx, 0), IFNULL(TaxIdx, 0), IFNULL(TaxDetailIdx, 0));
  UPDATE TB_Do_Menu_Sell s SET s.CloseOutputIdx = OutputIdx
   WHERE s.CompanyKey = CompanyKey AND s.RegMemberIdx = RegMemberIdx AND s.MemberIdx = vMember AND s.TimeDivIdx = TimeDivIdx
     AND s.TargetName = IFNULL(TargetName, '') AND s.TaxDiv = IFNULL(TaxDiv, '') AND s.CloseOutputIdx = 0
     AND s.DoDate >= SUBSTRING_INDEX(vMemo, '~', 1) AND s.DoDate <= SUBSTRING_INDEX(vMemo, '~', -1);
  SELECT LAST_INSERT_ID() AS Idx;
END//
CREATE OR REPLACE PROCEDURE USP_Do_Menu_SellClose_SELECT_FOR_ReportClose2(IN CompanyKey VARCHAR(36), IN MemberIdx INT, IN StartDate DATETIME,
  IN EndDate DATETIME, IN Keyword VARCHAR(100))
BEGIN
  SELECT c.DoDate, c.RegDate, c.GoodsPrice AS GoodsPriceOut, c.GoodsTax AS GoodsTaxOut, IFNULL(x.SendTF, 0) AS SendTF,
         m.CompanyNickName, IFNULL(t.TimeDivName, '') AS TimeDIvName, c.TargetName, c.GoodsCount,
         d.GoodsPriceShow, o.EtcMemo, '' AS DetailMemo, o.MemberIdx,
         c.TimeDivIdx, o.StoreIdx, c.OutputDateIdx, c.OutputIdx, c.OutputDetailIdx, c.TaxDateIdx, c.TaxIdx
    FROM TB_Do_Menu_SellClose c JOIN TB_Do_Output o ON o.OutputIdx = c.OutputIdx
    LEFT JOIN TB_Do_Output_Detail d ON d.DetailIdx = c.OutputDetailIdx
    JOIN TB_Member m ON m.MemberIdx = o.MemberIdx
    LEFT JOIN TB_Do_Recipe_TimeDiv t ON t.TimeDivIdx = c.TimeDivIdx
    LEFT JOIN TB_Tax x ON x.TaxIdx = c.TaxIdx
   WHERE c.CompanyKey = CompanyKey AND c.RegMemberIdx = MemberIdx AND c.DoDate >= StartDate AND c.DoDate < EndDate
     AND (IFNULL(Keyword, '') = '' OR m.CompanyNickName LIKE CONCAT('%', Keyword, '%'))
   ORDER BY c.DoDate, m.CompanyNickName, c.CloseIdx;
END//

-- ---- P&L per day (frmReportsList): A sales, B materials received (the inbound section's lines), C labour (A wage,
-- B on-costs), D stock counted for the period that ends that day, E stock counted for the period that starts that
-- day, F expenses.
CREATE OR REPLACE PROCEDURE USP_Do_Menu_Sell_SELECT_FOR_Sta(IN CompanyKey VARCHAR(36), IN MemberIdx INT, IN StartDate DATETIME, IN EndDate DATETIME)
BEGIN
  SELECT s.DoDate, 'A' AS `Div`, SUM(s.GoodsPrice) AS GoodsPriceA, SUM(s.GoodsTax) AS GoodsTaxA, 0 AS GoodsPriceB
    FROM TB_Do_Menu_Sell s WHERE s.CompanyKey = CompanyKey AND s.RegMemberIdx = MemberIdx AND s.DoDate >= StartDate AND s.DoDate < EndDate
   GROUP BY s.DoDate
  UNION ALL
  SELECT DATE(d.ReserveDate), 'B', SUM(d.GoodsPrice), SUM(d.GoodsTax), 0
    FROM TB_Obtain_Detail d JOIN TB_Obtain o ON o.CompanyKey = d.CompanyKey AND o.DateIdx = d.DateIdx AND o.ObtainIdx = d.ObtainIdx
   WHERE d.CompanyKey = CompanyKey AND o.MemberIdx = MemberIdx AND d.ValidTF = 1 AND d.ReserveDate >= StartDate AND d.ReserveDate < EndDate
   GROUP BY DATE(d.ReserveDate)
  UNION ALL
  SELECT a.DoDate, 'C', SUM(a.GoodsPrice), 0,
         SUM(a.GoodsPrice * (IF(p.PayDiv = 'D', IFNULL(c.AttRate3, 0), IFNULL(c.AttRate1, 0)) + IF(p.PayDiv = 'D', IFNULL(c.AttRate4, 0), IFNULL(c.AttRate2, 0))
                             + IFNULL(c.AttRate5, 0) + IFNULL(c.AttRate6, 0)) / 100)
    FROM TB_PhoneBook_Attend a JOIN TB_PhoneBook p ON p.PhoneBookIdx = a.PhoneBookIdx
    LEFT JOIN TB_Company_Cfg c ON c.CompanyKey = a.CompanyKey
          AND c.DateIdx = (SELECT MAX(c2.DateIdx) FROM TB_Company_Cfg c2 WHERE c2.CompanyKey = a.CompanyKey AND c2.DateIdx <= DATE_FORMAT(a.DoDate, '%Y%m01'))
   WHERE a.CompanyKey = CompanyKey AND a.MemberIdx = MemberIdx AND a.StartEnd = 'S' AND a.DoDate >= StartDate AND a.DoDate < EndDate
   GROUP BY a.DoDate
  UNION ALL
  SELECT s.EndDate - INTERVAL 1 DAY, 'D', SUM(s.GoodsPrice), SUM(s.GoodsPrice - IF(IFNULL(g.TaxDiv, 'A') = 'A', ROUND(s.GoodsPrice / 1.1), s.GoodsPrice)), 0
    FROM TB_Do_Menu_Stock s LEFT JOIN TB_Goods g ON g.GoodsIdx = s.GoodsIdx
   WHERE s.CompanyKey = CompanyKey AND s.MemberIdx = MemberIdx AND s.EndDate - INTERVAL 1 DAY >= StartDate AND s.EndDate - INTERVAL 1 DAY < EndDate
   GROUP BY s.EndDate
  UNION ALL
  SELECT s.StartDate, 'E', SUM(s.GoodsPrice), SUM(s.GoodsPrice - IF(IFNULL(g.TaxDiv, 'A') = 'A', ROUND(s.GoodsPrice / 1.1), s.GoodsPrice)), 0
    FROM TB_Do_Menu_Stock s LEFT JOIN TB_Goods g ON g.GoodsIdx = s.GoodsIdx
   WHERE s.CompanyKey = CompanyKey AND s.MemberIdx = MemberIdx AND s.StartDate >= StartDate AND s.StartDate < EndDate
   GROUP BY s.StartDate
  UNION ALL
  SELECT p.DoDate, 'F', SUM(p.GoodsPrice), SUM(p.GoodsTax), 0
    FROM TB_Do_Menu_Pay p WHERE p.CompanyKey = CompanyKey AND p.MemberIdx = MemberIdx AND p.DoDate >= StartDate AND p.DoDate < EndDate
   GROUP BY p.DoDate;
END//

-- ---- staff cards (frmPhoneBookRegPopup)
CREATE OR REPLACE PROCEDURE USP_PhoneBook_SELECT_FOR_Modify(IN CompanyKey VARCHAR(36), IN PhoneBookIdx INT)
BEGIN
  SELECT p.Process, p.MemberName, p.PayDiv, p.StartDate, p.EndDate, p.HealthLicEnd, p.WorkHour, p.DefaultPrice, p.DefaultPriceWeek,
         p.CompanyPayRate, p.AutoPrice, p.CompanyTitle, p.CompaNo, p.CompanyOwner, p.Uptae, p.CompanyNickName, p.Mobile, p.Tel, p.Fax,
         p.Email, p.Zip, p.Address1, p.Address2, p.EtcMemo
    FROM TB_PhoneBook p WHERE p.CompanyKey = CompanyKey AND p.PhoneBookIdx = PhoneBookIdx;
END//
CREATE OR REPLACE PROCEDURE USP_PhoneBook_INSERT(IN CompanyKey VARCHAR(36), IN PhoneBookIdx INT, IN MemberIdx INT, IN UserIdx INT,
  IN PhoneBookDiv VARCHAR(1), IN Process VARCHAR(1), IN MemberName VARCHAR(50), IN PayDiv VARCHAR(1), IN StartDate DATETIME, IN EndDate DATETIME,
  IN WorkHour DOUBLE, IN HealthLicEnd DATETIME, IN DefaultPrice DOUBLE, IN CompanyPayRate DOUBLE, IN CompanyTitle VARCHAR(100),
  IN CompaNo VARCHAR(20), IN CompanyOwner VARCHAR(50), IN Uptae VARCHAR(50), IN AutoPrice TINYINT, IN DefaultPriceWeek DOUBLE,
  IN Mobile VARCHAR(20), IN Tel VARCHAR(20), IN Fax VARCHAR(20), IN Email VARCHAR(100), IN Zip VARCHAR(10), IN Address1 VARCHAR(200),
  IN Address2 VARCHAR(200), IN EtcMemo VARCHAR(500))
BEGIN
  IF IFNULL(TRIM(MemberName), '') = '' THEN
    SELECT 0 AS Idx, '직원명을 입력하세요.' AS ErrorMessage;
  ELSEIF IFNULL(PhoneBookIdx, 0) > 0 THEN
    UPDATE TB_PhoneBook p SET p.Process = IFNULL(Process, 'A'), p.MemberName = MemberName, p.PayDiv = IFNULL(PayDiv, 'B'),
           p.StartDate = DATE(StartDate), p.EndDate = DATE(EndDate), p.WorkHour = IFNULL(WorkHour, 0), p.HealthLicEnd = DATE(HealthLicEnd),
           p.DefaultPrice = IFNULL(DefaultPrice, 0), p.CompanyPayRate = IFNULL(CompanyPayRate, -1), p.CompanyTitle = IFNULL(CompanyTitle, ''),
           p.CompaNo = IFNULL(CompaNo, ''), p.CompanyOwner = IFNULL(CompanyOwner, ''), p.Uptae = IFNULL(Uptae, ''), p.AutoPrice = IFNULL(AutoPrice, 0),
           p.DefaultPriceWeek = IFNULL(DefaultPriceWeek, 0), p.Mobile = IFNULL(Mobile, ''), p.Tel = IFNULL(Tel, ''), p.Fax = IFNULL(Fax, ''),
           p.Email = IFNULL(Email, ''), p.Zip = IFNULL(Zip, ''), p.Address1 = IFNULL(Address1, ''), p.Address2 = IFNULL(Address2, ''),
           p.EtcMemo = IFNULL(EtcMemo, '')
     WHERE p.CompanyKey = CompanyKey AND p.PhoneBookIdx = PhoneBookIdx;
    SELECT PhoneBookIdx AS Idx, '' AS ErrorMessage;
  ELSE
    INSERT INTO TB_PhoneBook (CompanyKey, MemberIdx, UserIdx, PhoneBookDiv, Process, MemberName, PayDiv, StartDate, EndDate, WorkHour, HealthLicEnd,
                              DefaultPrice, CompanyPayRate, CompanyTitle, CompaNo, CompanyOwner, Uptae, AutoPrice, DefaultPriceWeek, Mobile, Tel,
                              Fax, Email, Zip, Address1, Address2, EtcMemo)
    VALUES (CompanyKey, MemberIdx, IFNULL(UserIdx, 0), IFNULL(PhoneBookDiv, 'B'), IFNULL(Process, 'A'), MemberName, IFNULL(PayDiv, 'B'),
            DATE(StartDate), DATE(EndDate), IFNULL(WorkHour, 0), DATE(HealthLicEnd), IFNULL(DefaultPrice, 0), IFNULL(CompanyPayRate, -1),
            IFNULL(CompanyTitle, ''), IFNULL(CompaNo, ''), IFNULL(CompanyOwner, ''), IFNULL(Uptae, ''), IFNULL(AutoPrice, 0),
            IFNULL(DefaultPriceWeek, 0), IFNULL(Mobile, ''), IFNULL(Tel, ''), IFNULL(Fax, ''), IFNULL(Email, ''), IFNULL(Zip, ''),
            IFNULL(Address1, ''), IFNULL(Address2, ''), IFNULL(EtcMemo, ''));
    SELECT LAST_INSERT_ID() AS Idx, '' AS ErrorMessage;
  END IF;
END//
CREATE OR REPLACE PROCEDURE USP_PhoneBook_Delete(IN CompanyKey VARCHAR(36), IN PhoneBookIdx INT)
BEGIN
  IF EXISTS (SELECT 1 FROM TB_PhoneBook_Attend a WHERE a.CompanyKey = CompanyKey AND a.PhoneBookIdx = PhoneBookIdx) THEN
    SELECT 0 AS Idx, '입력된 근태 자료가 있는 직원은 삭제할 수 없습니다. 사용여부를 중지로 바꾸세요.' AS ErrorMessage;
  ELSE
    DELETE p FROM TB_PhoneBook p WHERE p.CompanyKey = CompanyKey AND p.PhoneBookIdx = PhoneBookIdx;
    SELECT IF(ROW_COUNT() > 0, PhoneBookIdx, 0) AS Idx, IF(ROW_COUNT() > 0, '', '삭제할 직원이 없습니다.') AS ErrorMessage;
  END IF;
END//

-- ---- attendance and pay sheet (frmAttendReg, the P&L labour tab, the wage closes)
-- One row per staff member and day with a start record in [StartDate, EndDate), and one row (DateIdx 0, on
-- StartDate) for each staff member without any, so every staff member shows. Pay per hour column is hours x
-- GoodsPriceShow, the day's 시급, or the card's (DefaultPriceWeek) for a staff member with 시급자동계산 (AutoPrice,
-- which the sheet locks); PriceRate1/2/5/6 are GoodsPrice x the month's AttRate (a 가사원's 3대보험 and 산재보험 rates
-- are AttRate3 and AttRate4) in percent; PriceSum is GoodsPrice plus them.
CREATE OR REPLACE PROCEDURE USP_PhoneBook_Attend_SELECT_FOR_Reg(IN CompanyKey VARCHAR(36), IN MemberIdx INT, IN StartDate DATETIME,
  IN EndDate DATETIME, IN Process VARCHAR(1), IN Keyword VARCHAR(100))
BEGIN
  SELECT x.*, ROUND(x.TimeBasic * x.GoodsPriceShow) AS TimeBasicPrice, ROUND(x.TimeOT * x.GoodsPriceShow) AS TimeOTPrice,
         ROUND(x.TimeNight * x.GoodsPriceShow) AS TimeNightPrice, ROUND(x.TimeEtc * x.GoodsPriceShow) AS TimeEtcPrice,
         ROUND(x.TimeWeek * x.GoodsPriceShow) AS TimeWeekPrice, ROUND(x.GoodsPrice * x.AttRate1 / 100) AS PriceRate1,
         ROUND(x.GoodsPrice * x.AttRate2 / 100) AS PriceRate2, ROUND(x.GoodsPrice * x.AttRate5 / 100) AS PriceRate5,
         ROUND(x.GoodsPrice * x.AttRate6 / 100) AS PriceRate6,
         x.GoodsPrice + ROUND(x.GoodsPrice * x.AttRate1 / 100) + ROUND(x.GoodsPrice * x.AttRate2 / 100)
           + ROUND(x.GoodsPrice * x.AttRate5 / 100) + ROUND(x.GoodsPrice * x.AttRate6 / 100) AS PriceSum
  FROM (
    SELECT IFNULL(CAST(DATE_FORMAT(a.DoDate, '%Y%m%d') AS INT), 0) AS DateIdx, p.MemberName, p.PhoneBookIdx, IFNULL(a.DoDate, DATE(StartDate)) AS DoDate,
           IFNULL(a.PayDiv, p.PayDiv) AS PayDiv, IFNULL(a.AttendIdx, 0) AS AttendIdx, a.AttendDiv,
           CASE a.AttendDiv WHEN 'A' THEN '출근' WHEN 'C' THEN '주마감' WHEN 'D' THEN '결근' WHEN 'E' THEN '주휴' WHEN 'F' THEN '연차'
                            WHEN 'G' THEN '유급' WHEN 'H' THEN '무급' WHEN 'I' THEN '파견' WHEN 'J' THEN '휴무' WHEN 'K' THEN '반차' ELSE '' END AS AttendDivText,
           a.AttendTime, IFNULL(e.AttendIdx, 0) AS AttendIdxEnd, e.AttendTime AS AttendTimeEnd, IFNULL(a.EtcMemo, '') AS EtcMemo,
           IFNULL(p.HealthLicEnd, '2099-12-31') AS HealthLicEnd, p.AutoPrice, IFNULL(a.TimeTerm, 0) AS TimeTerm, IFNULL(a.TimeBasic, 0) AS TimeBasic,
           IFNULL(a.TimeOT, 0) AS TimeOT, IFNULL(a.TimeEtc, 0) AS TimeEtc, IFNULL(a.TimeWeek, 0) AS TimeWeek, IFNULL(a.TimeNight, 0) AS TimeNight,
           IFNULL(a.PriceEtc, 0) AS PriceEtc, IFNULL(a.PriceCar, 0) AS PriceCar, IFNULL(a.GoodsPrice, 0) AS GoodsPrice,
           IF(p.AutoPrice, p.DefaultPriceWeek, IFNULL(a.GoodsPriceShow, p.DefaultPriceWeek)) AS GoodsPriceShow, IFNULL(a.DefaultPrice, p.DefaultPrice) AS DefaultPriceOrg,
           IF(p.Process = 'A', '사용', '중지') AS ProcessText, p.WorkHour, p.CompanyPayRate,
           IFNULL(IF(IFNULL(a.PayDiv, p.PayDiv) = 'D', c.AttRate3, c.AttRate1), 0) AS AttRate1,
           IFNULL(IF(IFNULL(a.PayDiv, p.PayDiv) = 'D', c.AttRate4, c.AttRate2), 0) AS AttRate2,
           IFNULL(c.AttRate5, 0) AS AttRate5, IFNULL(c.AttRate6, 0) AS AttRate6
      FROM TB_PhoneBook p
      LEFT JOIN TB_PhoneBook_Attend a ON a.CompanyKey = p.CompanyKey AND a.PhoneBookIdx = p.PhoneBookIdx AND a.StartEnd = 'S'
            AND a.DoDate >= StartDate AND a.DoDate < EndDate
      LEFT JOIN TB_PhoneBook_Attend e ON e.CompanyKey = p.CompanyKey AND e.PhoneBookIdx = p.PhoneBookIdx AND e.StartEnd = 'E' AND e.DoDate = a.DoDate
      LEFT JOIN TB_Company_Cfg c ON c.CompanyKey = p.CompanyKey
            AND c.DateIdx = (SELECT MAX(c2.DateIdx) FROM TB_Company_Cfg c2 WHERE c2.CompanyKey = p.CompanyKey
                              AND c2.DateIdx <= DATE_FORMAT(IFNULL(a.DoDate, StartDate), '%Y%m01'))
     WHERE p.CompanyKey = CompanyKey AND p.MemberIdx = MemberIdx AND p.PhoneBookDiv = 'B'
       AND (IFNULL(Process, '') = '' OR p.Process = Process)
       AND (IFNULL(Keyword, '') = '' OR p.MemberName LIKE CONCAT('%', Keyword, '%'))) x
  ORDER BY x.DoDate, x.MemberName, x.PhoneBookIdx;
END//
-- Saves one attendance record: AttendDiv B is the day's end, any other the day's start; the day's figures go on it.
CREATE OR REPLACE PROCEDURE USP_PhoneBook_Attend_INSERT(IN CompanyKey VARCHAR(36), IN MemberIdx INT, IN PhoneBookIdx INT, IN AttendTime DATETIME,
  IN AttendDiv VARCHAR(1), IN EtcMemo VARCHAR(500), IN GoodsPriceShow DOUBLE, IN GoodsPrice DOUBLE, IN PriceEtc DOUBLE, IN PriceCar DOUBLE,
  IN TimeTerm DOUBLE, IN TimeBasic DOUBLE, IN TimeOT DOUBLE, IN TimeEtc DOUBLE, IN TimeWeek DOUBLE, IN TimeNight DOUBLE, IN DefaultPrice DOUBLE,
  IN PayDiv VARCHAR(1))
BEGIN
  INSERT INTO TB_PhoneBook_Attend (CompanyKey, MemberIdx, PhoneBookIdx, DoDate, StartEnd, AttendDiv, AttendTime, EtcMemo, GoodsPriceShow, GoodsPrice,
                                   PriceEtc, PriceCar, TimeTerm, TimeBasic, TimeOT, TimeEtc, TimeWeek, TimeNight, DefaultPrice, PayDiv)
  VALUES (CompanyKey, MemberIdx, PhoneBookIdx, DATE(AttendTime), IF(AttendDiv = 'B', 'E', 'S'), AttendDiv, AttendTime, IFNULL(EtcMemo, ''),
          IFNULL(GoodsPriceShow, 0), IFNULL(GoodsPrice, 0), IFNULL(PriceEtc, 0), IFNULL(PriceCar, 0), IFNULL(TimeTerm, 0), IFNULL(TimeBasic, 0),
          IFNULL(TimeOT, 0), IFNULL(TimeEtc, 0), IFNULL(TimeWeek, 0), IFNULL(TimeNight, 0), IFNULL(DefaultPrice, 0), IFNULL(PayDiv, 'B'))
  ON DUPLICATE KEY UPDATE AttendDiv = VALUES(AttendDiv), AttendTime = VALUES(AttendTime), EtcMemo = VALUES(EtcMemo),
     GoodsPriceShow = VALUES(GoodsPriceShow), GoodsPrice = VALUES(GoodsPrice), PriceEtc = VALUES(PriceEtc), PriceCar = VALUES(PriceCar),
     TimeTerm = VALUES(TimeTerm), TimeBasic = VALUES(TimeBasic), TimeOT = VALUES(TimeOT), TimeEtc = VALUES(TimeEtc), TimeWeek = VALUES(TimeWeek),
     TimeNight = VALUES(TimeNight), DefaultPrice = VALUES(DefaultPrice), PayDiv = VALUES(PayDiv), MemberIdx = VALUES(MemberIdx);
  SELECT a.AttendIdx FROM TB_PhoneBook_Attend a WHERE a.CompanyKey = CompanyKey AND a.PhoneBookIdx = PhoneBookIdx
     AND a.DoDate = DATE(AttendTime) AND a.StartEnd = IF(AttendDiv = 'B', 'E', 'S');
END//
CREATE OR REPLACE PROCEDURE USP_PhoneBook_Attend_DELETE(IN CompanyKey VARCHAR(36), IN PhoneBookIdx INT, IN AttendTime DATETIME)
BEGIN
  DELETE a FROM TB_PhoneBook_Attend a WHERE a.CompanyKey = CompanyKey AND a.PhoneBookIdx = PhoneBookIdx AND a.DoDate = DATE(AttendTime);
  SELECT IF(ROW_COUNT() > 0, PhoneBookIdx, 0) AS Idx, IF(ROW_COUNT() > 0, '', '삭제할 근태 자료가 없습니다.') AS ErrorMessage;
END//
-- Each staff member's last worked day (start and end) before TargetDate.
CREATE OR REPLACE PROCEDURE USP_PhoneBook_Attend_SELECT_FOR_PreDate(IN CompanyKey VARCHAR(36), IN MemberIdx INT, IN TargetDate DATETIME)
BEGIN
  SELECT a.PhoneBookIdx, a.AttendTime, e.AttendTime AS AttendTimeEnd, a.TimeBasic, a.TimeOT, a.TimeEtc, a.TimeWeek, a.TimeNight,
         a.GoodsPriceShow, a.GoodsPrice, a.PriceEtc
    FROM TB_PhoneBook_Attend a JOIN TB_PhoneBook_Attend e ON e.PhoneBookIdx = a.PhoneBookIdx AND e.DoDate = a.DoDate AND e.StartEnd = 'E'
   WHERE a.CompanyKey = CompanyKey AND a.MemberIdx = MemberIdx AND a.StartEnd = 'S' AND a.AttendDiv = 'A'
     AND a.DoDate = (SELECT MAX(b.DoDate) FROM TB_PhoneBook_Attend b WHERE b.PhoneBookIdx = a.PhoneBookIdx AND b.StartEnd = 'S'
                      AND b.AttendDiv = 'A' AND b.DoDate < DATE(TargetDate));
END//
-- The weekly close: a monthly-paid staff member's week share of the salary (x 12 / 52) booked on the Sunday EndDate,
-- as 기타수당 of that day's record (a 주마감 record when there is none). Idx = staff booked.
CREATE OR REPLACE PROCEDURE USP_PhoneBook_Attend_INSERT_FOR_Week(IN CompanyKey VARCHAR(36), IN MemberIdx INT, IN EndDate DATETIME)
BEGIN
  INSERT INTO TB_PhoneBook_Attend (CompanyKey, MemberIdx, PhoneBookIdx, DoDate, StartEnd, AttendDiv, AttendTime, PriceEtc, GoodsPrice, SalaryClose,
                                   DefaultPrice, PayDiv, GoodsPriceShow)
  SELECT p.CompanyKey, p.MemberIdx, p.PhoneBookIdx, DATE(EndDate), 'S', 'C', DATE(EndDate), ROUND(p.DefaultPrice * 12 / 52),
         ROUND(p.DefaultPrice * 12 / 52), ROUND(p.DefaultPrice * 12 / 52), p.DefaultPrice, 'A', p.DefaultPriceWeek
    FROM TB_PhoneBook p
   WHERE p.CompanyKey = CompanyKey AND p.MemberIdx = MemberIdx AND p.PhoneBookDiv = 'B' AND p.Process = 'A' AND p.PayDiv = 'A' AND p.DefaultPrice > 0
     AND NOT EXISTS (SELECT 1 FROM TB_PhoneBook_Attend b WHERE b.PhoneBookIdx = p.PhoneBookIdx AND b.DoDate = DATE(EndDate) AND b.SalaryClose <> 0)
  ON DUPLICATE KEY UPDATE PriceEtc = PriceEtc + VALUES(SalaryClose), GoodsPrice = GoodsPrice + VALUES(SalaryClose),
     SalaryClose = SalaryClose + VALUES(SalaryClose);
  SELECT ROW_COUNT() AS Idx;
END//
-- The monthly wage close: what is left of a monthly-paid staff member's salary for the month before EndDate, after the
-- weekly closes, booked as 기타수당 on the last day with a record in that month.
CREATE OR REPLACE PROCEDURE USP_PhoneBook_Attend_INSERT_FOR_A(IN CompanyKey VARCHAR(36), IN MemberIdx INT, IN EndDate DATETIME)
BEGIN
  DECLARE vFrom DATE DEFAULT DATE_FORMAT(DATE(EndDate) - INTERVAL 1 DAY, '%Y-%m-01');
  CREATE OR REPLACE TEMPORARY TABLE tmpClose AS
  SELECT p.PhoneBookIdx, p.DefaultPrice - IFNULL((SELECT SUM(b.SalaryClose) FROM TB_PhoneBook_Attend b WHERE b.PhoneBookIdx = p.PhoneBookIdx
                                                    AND b.DoDate >= vFrom AND b.DoDate < DATE(EndDate)), 0) AS Rest,
         (SELECT MAX(b.DoDate) FROM TB_PhoneBook_Attend b WHERE b.PhoneBookIdx = p.PhoneBookIdx AND b.StartEnd = 'S'
            AND b.DoDate >= vFrom AND b.DoDate < DATE(EndDate)) AS LastDay
    FROM TB_PhoneBook p
   WHERE p.CompanyKey = CompanyKey AND p.MemberIdx = MemberIdx AND p.PhoneBookDiv = 'B' AND p.PayDiv = 'A' AND p.DefaultPrice > 0;
  UPDATE TB_PhoneBook_Attend a JOIN tmpClose t ON t.PhoneBookIdx = a.PhoneBookIdx AND t.LastDay = a.DoDate AND a.StartEnd = 'S'
     SET a.PriceEtc = a.PriceEtc + t.Rest, a.GoodsPrice = a.GoodsPrice + t.Rest, a.SalaryClose = a.SalaryClose + t.Rest
   WHERE t.Rest > 0;
  SELECT ROW_COUNT() AS Idx;
  DROP TEMPORARY TABLE tmpClose;
END//

DELIMITER ;
-- ================================================================ end of accounting and attendance

-- ================================================================ menus and recipes (ObmeVex frmMenuManager2, frmSelectRecipe, frmRecipeSelect, frmRecipeReg, frmRecipeDivCfg, the two pickers, frmMenuManagerRegExcel)
-- A site (member) keeps its own food types (주/부식), meal times (급식종류), recipes with their ingredient lines,
-- and a meal plan: one day row per site and date, one menu per day and meal time, its recipes (Detail) and
-- their ingredient lines (DetailRecipe), which carry the matched goods, the order quantity and the order made.
USE CRM_FoodDB;

CREATE TABLE IF NOT EXISTS TB_Do_Recipe_FoodDiv (
  FoodDivIdx INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  CompanyKey CHAR(36) NOT NULL,
  MemberIdx INT NOT NULL,
  FoodDivName VARCHAR(50) NOT NULL,
  ColorNumber INT NOT NULL DEFAULT -16777216,
  OrderNumber INT NOT NULL DEFAULT 0,
  KEY (CompanyKey, MemberIdx)
);

CREATE TABLE IF NOT EXISTS TB_Do_Recipe_TimeDiv (
  TimeDivIdx INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  CompanyKey CHAR(36) NOT NULL,
  MemberIdx INT NOT NULL,
  TimeDivName VARCHAR(50) NOT NULL,
  ColorNumber INT NOT NULL DEFAULT -16777216,
  OrderNumber INT NOT NULL DEFAULT 0,
  KEY (CompanyKey, MemberIdx)
);

-- Process 'A' in use, 'B' stopped; PublicTF lets the company's other sites see (and copy) it.
CREATE TABLE IF NOT EXISTS TB_Do_Recipe (
  RecipeIdx INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  CompanyKey CHAR(36) NOT NULL,
  MemberIdx INT NOT NULL,
  RecipeName VARCHAR(100) NOT NULL,
  FoodDivIdx INT NOT NULL DEFAULT 0,
  TimeDivIdx INT NOT NULL DEFAULT 0,
  Process CHAR(1) NOT NULL DEFAULT 'A',
  PublicTF TINYINT(1) NOT NULL DEFAULT 0,
  EtcMemo VARCHAR(1000) NOT NULL DEFAULT '',
  RegDate DATETIME NOT NULL DEFAULT CURRENT_TIMESTAMP,
  KEY (CompanyKey, MemberIdx)
);

-- One ingredient: the name as written (Bid*), the amount per serving, and the goods it is matched to (0 = none).
CREATE TABLE IF NOT EXISTS TB_Do_Recipe_Detail (
  DetailIdx INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  CompanyKey CHAR(36) NOT NULL,
  RecipeIdx INT NOT NULL,
  GoodsIdx INT NOT NULL DEFAULT 0,
  GoodsCountOne DECIMAL(18,4) NOT NULL DEFAULT 0,
  BidGoodsName VARCHAR(200) NOT NULL DEFAULT '',
  BidGoodsStd VARCHAR(200) NOT NULL DEFAULT '',
  Unit VARCHAR(50) NOT NULL DEFAULT '',
  BidGoodsMemo VARCHAR(500) NOT NULL DEFAULT '',
  GoodsPriceOrg DECIMAL(18,2) NOT NULL DEFAULT 0,
  DetailMemo VARCHAR(500) NOT NULL DEFAULT '',
  KEY (RecipeIdx)
);

CREATE TABLE IF NOT EXISTS TB_Do_Menu_Date (
  DateIdx INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  CompanyKey CHAR(36) NOT NULL,
  MemberIdx INT NOT NULL,
  DoDate DATE NOT NULL,
  UNIQUE KEY (CompanyKey, MemberIdx, DoDate)
);

CREATE TABLE IF NOT EXISTS TB_Do_Menu (
  MenuIdx INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  CompanyKey CHAR(36) NOT NULL,
  DateIdx INT NOT NULL,
  MemberIdx INT NOT NULL,
  DoDate DATE NOT NULL,
  TimeDivIdx INT NOT NULL DEFAULT 0,
  EtcMemo VARCHAR(1000) NOT NULL DEFAULT '',
  ServingCount DECIMAL(18,2) NOT NULL DEFAULT 0,
  GoodsPriceOrg DECIMAL(18,2) NOT NULL DEFAULT 0,
  KEY (DateIdx, TimeDivIdx)
);

-- DetailRecipeTF: the recipe's ingredient lines are the menu's (the workbook import); they follow the recipe's
-- lines until saved from the meal plan screen or ordered.
CREATE TABLE IF NOT EXISTS TB_Do_Menu_Detail (
  DetailIdx INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  CompanyKey CHAR(36) NOT NULL,
  DateIdx INT NOT NULL,
  MenuIdx INT NOT NULL,
  RecipeIdx INT NOT NULL DEFAULT 0,
  ServingCount DECIMAL(18,2) NOT NULL DEFAULT 0,
  RecipePriceOrg DECIMAL(18,2) NOT NULL DEFAULT 0,
  DetailRecipeTF TINYINT(1) NOT NULL DEFAULT 0,
  KEY (MenuIdx)
);

-- RecipeDetailIdx2 is the recipe's own ingredient line it came from; the order line made from it points back
-- here (TB_Estimate_Detail.MenuRecipeDetailIdx).
CREATE TABLE IF NOT EXISTS TB_Do_Menu_DetailRecipe (
  RecipeDetailIdx INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  CompanyKey CHAR(36) NOT NULL,
  DateIdx INT NOT NULL,
  MenuIdx INT NOT NULL,
  DetailIdx INT NOT NULL,
  RecipeIdx INT NOT NULL DEFAULT 0,
  RecipeDetailIdx2 INT NOT NULL DEFAULT 0,
  BidGoodsName VARCHAR(200) NOT NULL DEFAULT '',
  BidGoodsStd VARCHAR(200) NOT NULL DEFAULT '',
  Unit VARCHAR(50) NOT NULL DEFAULT '',
  BidGoodsMemo VARCHAR(500) NOT NULL DEFAULT '',
  UnitExchangeX DECIMAL(18,4) NOT NULL DEFAULT 1,
  UnitExchangeD DECIMAL(18,4) NOT NULL DEFAULT 1,
  UnitExchangeText VARCHAR(50) NOT NULL DEFAULT '',
  GoodsPriceOrg DECIMAL(18,2) NOT NULL DEFAULT 0,
  GoodsIdx INT NOT NULL DEFAULT 0,
  GoodsCountOne DECIMAL(18,4) NOT NULL DEFAULT 0,
  GoodsCount DECIMAL(18,2) NOT NULL DEFAULT 0,
  ReserveDate DATE NULL,
  KEY (DetailIdx),
  KEY (MenuIdx)
);

DELIMITER //

-- ---------------------------------------------------------------- food types and meal times
-- Process 'A' (the pickers) narrows the list to names holding Keyword; the settings screen sends neither.
CREATE OR REPLACE PROCEDURE USP_Do_Recipe_FoodDiv_SELECT(IN CompanyKey VARCHAR(36), IN MemberIdx INT, IN Process VARCHAR(1), IN Keyword VARCHAR(100))
BEGIN
  SELECT f.FoodDivName, f.FoodDivIdx, f.ColorNumber
    FROM TB_Do_Recipe_FoodDiv f
   WHERE f.CompanyKey = CompanyKey AND f.MemberIdx = MemberIdx
     AND (IFNULL(Keyword, '') = '' OR f.FoodDivName LIKE CONCAT('%', Keyword, '%'))
   ORDER BY f.OrderNumber, f.FoodDivIdx;
END//

CREATE OR REPLACE PROCEDURE USP_Do_Recipe_TimeDiv_SELECT(IN CompanyKey VARCHAR(36), IN MemberIdx INT, IN Process VARCHAR(1), IN Keyword VARCHAR(100))
BEGIN
  SELECT t.TimeDivName, t.TimeDivIdx, t.ColorNumber
    FROM TB_Do_Recipe_TimeDiv t
   WHERE t.CompanyKey = CompanyKey AND t.MemberIdx = MemberIdx
     AND (IFNULL(Keyword, '') = '' OR t.TimeDivName LIKE CONCAT('%', Keyword, '%'))
   ORDER BY t.OrderNumber, t.TimeDivIdx;
END//

-- Combos: the code in column 0, the name in column 1.
CREATE OR REPLACE PROCEDURE USP_Do_Recipe_FoodDiv_SELECT_FOR_Combo(IN CompanyKey VARCHAR(36), IN MemberIdx INT)
BEGIN
  SELECT f.FoodDivIdx, f.FoodDivName FROM TB_Do_Recipe_FoodDiv f
   WHERE f.CompanyKey = CompanyKey AND f.MemberIdx = MemberIdx ORDER BY f.OrderNumber, f.FoodDivIdx;
END//

CREATE OR REPLACE PROCEDURE USP_Do_Recipe_TimeDiv_SELECT_FOR_Combo(IN CompanyKey VARCHAR(36), IN MemberIdx INT)
BEGIN
  SELECT t.TimeDivIdx, t.TimeDivName FROM TB_Do_Recipe_TimeDiv t
   WHERE t.CompanyKey = CompanyKey AND t.MemberIdx = MemberIdx ORDER BY t.OrderNumber, t.TimeDivIdx;
END//

-- Idx 0 adds, above 0 renames/recolours, -1 (the pickers) gives the site's type of that name, made if new.
-- Returns the idx (0 when the name is empty).
CREATE OR REPLACE PROCEDURE USP_Do_Recipe_FoodDiv_INSERT(IN CompanyKey VARCHAR(36), IN MemberIdx INT, IN FoodDivIdx INT,
  IN ColorNumber INT, IN FoodDivName VARCHAR(50))
BEGIN
  DECLARE vIdx INT DEFAULT IFNULL(FoodDivIdx, 0);
  DECLARE vName VARCHAR(50) DEFAULT TRIM(IFNULL(FoodDivName, ''));
  IF vName = '' THEN
    SET vIdx = 0;
  ELSEIF vIdx > 0 THEN
    UPDATE TB_Do_Recipe_FoodDiv f SET f.FoodDivName = vName, f.ColorNumber = IFNULL(ColorNumber, f.ColorNumber)
     WHERE f.FoodDivIdx = vIdx AND f.CompanyKey = CompanyKey AND f.MemberIdx = MemberIdx;
  ELSE
    IF vIdx < 0 THEN
      SET vIdx = IFNULL((SELECT MIN(f.FoodDivIdx) FROM TB_Do_Recipe_FoodDiv f
                          WHERE f.CompanyKey = CompanyKey AND f.MemberIdx = MemberIdx AND f.FoodDivName = vName), 0);
    ELSE
      SET vIdx = 0;
    END IF;
    IF vIdx = 0 THEN
      INSERT INTO TB_Do_Recipe_FoodDiv (CompanyKey, MemberIdx, FoodDivName, ColorNumber, OrderNumber)
      SELECT CompanyKey, MemberIdx, vName, IFNULL(ColorNumber, -16777216), IFNULL(MAX(f.OrderNumber), 0) + 1
        FROM TB_Do_Recipe_FoodDiv f WHERE f.CompanyKey = CompanyKey AND f.MemberIdx = MemberIdx;
      SET vIdx = LAST_INSERT_ID();
    END IF;
  END IF;
  SELECT vIdx AS Idx;
END//

CREATE OR REPLACE PROCEDURE USP_Do_Recipe_TimeDiv_INSERT(IN CompanyKey VARCHAR(36), IN MemberIdx INT, IN TimeDivIdx INT,
  IN ColorNumber INT, IN TimeDivName VARCHAR(50))
BEGIN
  DECLARE vIdx INT DEFAULT IFNULL(TimeDivIdx, 0);
  DECLARE vName VARCHAR(50) DEFAULT TRIM(IFNULL(TimeDivName, ''));
  IF vName = '' THEN
    SET vIdx = 0;
  ELSEIF vIdx > 0 THEN
    UPDATE TB_Do_Recipe_TimeDiv t SET t.TimeDivName = vName, t.ColorNumber = IFNULL(ColorNumber, t.ColorNumber)
     WHERE t.TimeDivIdx = vIdx AND t.CompanyKey = CompanyKey AND t.MemberIdx = MemberIdx;
  ELSE
    IF vIdx < 0 THEN
      SET vIdx = IFNULL((SELECT MIN(t.TimeDivIdx) FROM TB_Do_Recipe_TimeDiv t
                          WHERE t.CompanyKey = CompanyKey AND t.MemberIdx = MemberIdx AND t.TimeDivName = vName), 0);
    ELSE
      SET vIdx = 0;
    END IF;
    IF vIdx = 0 THEN
      INSERT INTO TB_Do_Recipe_TimeDiv (CompanyKey, MemberIdx, TimeDivName, ColorNumber, OrderNumber)
      SELECT CompanyKey, MemberIdx, vName, IFNULL(ColorNumber, -16777216), IFNULL(MAX(t.OrderNumber), 0) + 1
        FROM TB_Do_Recipe_TimeDiv t WHERE t.CompanyKey = CompanyKey AND t.MemberIdx = MemberIdx;
      SET vIdx = LAST_INSERT_ID();
    END IF;
  END IF;
  SELECT vIdx AS Idx;
END//

-- Refused (0) while a recipe or a menu uses it.
CREATE OR REPLACE PROCEDURE USP_Do_Recipe_FoodDiv_DELETE(IN CompanyKey VARCHAR(36), IN MemberIdx INT, IN FoodDivIdx INT)
BEGIN
  IF EXISTS (SELECT 1 FROM TB_Do_Recipe r WHERE r.FoodDivIdx = FoodDivIdx) THEN
    SELECT 0 AS Idx;
  ELSE
    DELETE FROM TB_Do_Recipe_FoodDiv
     WHERE TB_Do_Recipe_FoodDiv.FoodDivIdx = FoodDivIdx AND TB_Do_Recipe_FoodDiv.CompanyKey = CompanyKey
       AND TB_Do_Recipe_FoodDiv.MemberIdx = MemberIdx;
    SELECT ROW_COUNT() AS Idx;
  END IF;
END//

CREATE OR REPLACE PROCEDURE USP_Do_Recipe_TimeDiv_DELETE(IN CompanyKey VARCHAR(36), IN MemberIdx INT, IN TimeDivIdx INT)
BEGIN
  IF EXISTS (SELECT 1 FROM TB_Do_Recipe r WHERE r.TimeDivIdx = TimeDivIdx)
     OR EXISTS (SELECT 1 FROM TB_Do_Menu m WHERE m.TimeDivIdx = TimeDivIdx) THEN
    SELECT 0 AS Idx;
  ELSE
    DELETE FROM TB_Do_Recipe_TimeDiv
     WHERE TB_Do_Recipe_TimeDiv.TimeDivIdx = TimeDivIdx AND TB_Do_Recipe_TimeDiv.CompanyKey = CompanyKey
       AND TB_Do_Recipe_TimeDiv.MemberIdx = MemberIdx;
    SELECT ROW_COUNT() AS Idx;
  END IF;
END//

-- Swaps the item with its neighbour above (UpTF 1) or below; 0 when there is none.
CREATE OR REPLACE PROCEDURE USP_Do_Recipe_FoodDiv_UPDATE_FOR_Order(IN CompanyKey VARCHAR(36), IN MemberIdx INT, IN UpTF TINYINT(1), IN FoodDivIdx INT)
BEGIN
  DECLARE vOrder INT;
  DECLARE vOther INT DEFAULT 0;
  DECLARE vOtherOrder INT;
  SET @n = 0;
  UPDATE TB_Do_Recipe_FoodDiv f SET f.OrderNumber = (@n := @n + 1)
   WHERE f.CompanyKey = CompanyKey AND f.MemberIdx = MemberIdx ORDER BY f.OrderNumber, f.FoodDivIdx;
  SELECT f.OrderNumber INTO vOrder FROM TB_Do_Recipe_FoodDiv f WHERE f.FoodDivIdx = FoodDivIdx;
  IF UpTF THEN
    SELECT f.FoodDivIdx, f.OrderNumber INTO vOther, vOtherOrder FROM TB_Do_Recipe_FoodDiv f
     WHERE f.CompanyKey = CompanyKey AND f.MemberIdx = MemberIdx AND f.OrderNumber < vOrder ORDER BY f.OrderNumber DESC LIMIT 1;
  ELSE
    SELECT f.FoodDivIdx, f.OrderNumber INTO vOther, vOtherOrder FROM TB_Do_Recipe_FoodDiv f
     WHERE f.CompanyKey = CompanyKey AND f.MemberIdx = MemberIdx AND f.OrderNumber > vOrder ORDER BY f.OrderNumber LIMIT 1;
  END IF;
  IF vOther > 0 THEN
    UPDATE TB_Do_Recipe_FoodDiv f SET f.OrderNumber = vOtherOrder WHERE f.FoodDivIdx = FoodDivIdx;
    UPDATE TB_Do_Recipe_FoodDiv f SET f.OrderNumber = vOrder WHERE f.FoodDivIdx = vOther;
  END IF;
  SELECT vOther AS Idx;
END//

CREATE OR REPLACE PROCEDURE USP_Do_Recipe_TimeDiv_UPDATE_FOR_Order(IN CompanyKey VARCHAR(36), IN MemberIdx INT, IN UpTF TINYINT(1), IN TimeDivIdx INT)
BEGIN
  DECLARE vOrder INT;
  DECLARE vOther INT DEFAULT 0;
  DECLARE vOtherOrder INT;
  SET @n = 0;
  UPDATE TB_Do_Recipe_TimeDiv t SET t.OrderNumber = (@n := @n + 1)
   WHERE t.CompanyKey = CompanyKey AND t.MemberIdx = MemberIdx ORDER BY t.OrderNumber, t.TimeDivIdx;
  SELECT t.OrderNumber INTO vOrder FROM TB_Do_Recipe_TimeDiv t WHERE t.TimeDivIdx = TimeDivIdx;
  IF UpTF THEN
    SELECT t.TimeDivIdx, t.OrderNumber INTO vOther, vOtherOrder FROM TB_Do_Recipe_TimeDiv t
     WHERE t.CompanyKey = CompanyKey AND t.MemberIdx = MemberIdx AND t.OrderNumber < vOrder ORDER BY t.OrderNumber DESC LIMIT 1;
  ELSE
    SELECT t.TimeDivIdx, t.OrderNumber INTO vOther, vOtherOrder FROM TB_Do_Recipe_TimeDiv t
     WHERE t.CompanyKey = CompanyKey AND t.MemberIdx = MemberIdx AND t.OrderNumber > vOrder ORDER BY t.OrderNumber LIMIT 1;
  END IF;
  IF vOther > 0 THEN
    UPDATE TB_Do_Recipe_TimeDiv t SET t.OrderNumber = vOtherOrder WHERE t.TimeDivIdx = TimeDivIdx;
    UPDATE TB_Do_Recipe_TimeDiv t SET t.OrderNumber = vOrder WHERE t.TimeDivIdx = vOther;
  END IF;
  SELECT vOther AS Idx;
END//

-- ---------------------------------------------------------------- recipes
-- The site's own recipes, and with PublicTF the public ones of the company's other sites. Process ''/'0'/NULL
-- = any; FoodDivIdx/TimeDivIdx 0 = any (another site's recipe matches by the type's name).
CREATE OR REPLACE PROCEDURE USP_Do_Recipe_SELECT_For_List(IN CompanyKey VARCHAR(36), IN MemberIdx INT, IN Process VARCHAR(1),
  IN FoodDivIdx INT, IN TimeDivIdx INT, IN PublicTF TINYINT(1), IN Keyword VARCHAR(100))
BEGIN
  DECLARE vFoodName VARCHAR(50) DEFAULT (SELECT f.FoodDivName FROM TB_Do_Recipe_FoodDiv f WHERE f.FoodDivIdx = IFNULL(FoodDivIdx, 0));
  DECLARE vTimeName VARCHAR(50) DEFAULT (SELECT t.TimeDivName FROM TB_Do_Recipe_TimeDiv t WHERE t.TimeDivIdx = IFNULL(TimeDivIdx, 0));
  SELECT r.RecipeIdx, r.RecipeName, IFNULL(t.TimeDivName, '') AS TimeDIvName, IFNULL(t.ColorNumber, -16777216) AS TimeDivColor,
         IFNULL(f.FoodDivName, '') AS FoodDIvName, IFNULL(f.ColorNumber, -16777216) AS FoodDivColor, r.PublicTF, r.MemberIdx,
         IFNULL(m.CompanyTitle, '') AS CompanyNickName, IF(r.Process = 'B', '중지', '사용') AS ProcessText,
         r.FoodDivIdx, r.TimeDivIdx, r.Process
    FROM TB_Do_Recipe r
    LEFT JOIN TB_Do_Recipe_FoodDiv f ON f.FoodDivIdx = r.FoodDivIdx
    LEFT JOIN TB_Do_Recipe_TimeDiv t ON t.TimeDivIdx = r.TimeDivIdx
    LEFT JOIN TB_Member m ON m.MemberIdx = r.MemberIdx
   WHERE r.CompanyKey = CompanyKey
     AND (r.MemberIdx = MemberIdx OR (IFNULL(PublicTF, 0) = 1 AND r.PublicTF = 1))
     AND (IFNULL(Process, '') IN ('', '0') OR r.Process = Process)
     AND (IFNULL(FoodDivIdx, 0) = 0 OR r.FoodDivIdx = FoodDivIdx OR (r.MemberIdx <> MemberIdx AND f.FoodDivName = vFoodName))
     AND (IFNULL(TimeDivIdx, 0) = 0 OR r.TimeDivIdx = TimeDivIdx OR (r.MemberIdx <> MemberIdx AND t.TimeDivName = vTimeName))
     AND (IFNULL(Keyword, '') = '' OR r.RecipeName LIKE CONCAT('%', Keyword, '%'))
   ORDER BY r.MemberIdx <> MemberIdx, t.OrderNumber, f.OrderNumber, r.RecipeName;
END//

CREATE OR REPLACE PROCEDURE USP_Do_Recipe_SELECT_FOR_Modify(IN CompanyKey VARCHAR(36), IN RecipeIdx INT)
BEGIN
  SELECT r.RecipeName, r.EtcMemo, r.TimeDivIdx, r.FoodDivIdx, r.Process, r.PublicTF, r.MemberIdx
    FROM TB_Do_Recipe r WHERE r.CompanyKey = CompanyKey AND r.RecipeIdx = RecipeIdx;
END//

-- Saves the header. RecipeIdx 0 (or -1, the picker) adds; above 0 updates the site's own recipe and drops its
-- ingredient lines, which the caller sends again. FoodDivIdx -1 takes the type named FoodDIvName (made if new).
CREATE OR REPLACE PROCEDURE USP_Do_Recipe_INSERT(IN CompanyKey VARCHAR(36), IN MemberIdx INT, IN RecipeIdx INT, IN FoodDivIdx INT,
  IN TimeDivIdx INT, IN FoodDIvName VARCHAR(50), IN RecipeName VARCHAR(100), IN Process VARCHAR(1), IN PublicTF TINYINT(1),
  IN EtcMemo VARCHAR(1000))
BEGIN
  DECLARE vIdx INT DEFAULT IFNULL(RecipeIdx, 0);
  DECLARE vFood INT DEFAULT IFNULL(FoodDivIdx, 0);
  DECLARE vName VARCHAR(100) DEFAULT TRIM(IFNULL(RecipeName, ''));
  IF vName = '' THEN
    SELECT 0 AS Idx, vFood AS FoodDivIdx, '레시피명을 입력하세요.' AS ErrorMessage;
  ELSEIF vIdx > 0 AND NOT EXISTS (SELECT 1 FROM TB_Do_Recipe r WHERE r.RecipeIdx = vIdx AND r.CompanyKey = CompanyKey AND r.MemberIdx = MemberIdx) THEN
    SELECT 0 AS Idx, vFood AS FoodDivIdx, '다른 현장에서 등록한 레시피는 수정할 수 없습니다.' AS ErrorMessage;
  ELSE
    IF vFood < 0 THEN
      SET vFood = 0;
      IF TRIM(IFNULL(FoodDIvName, '')) <> '' THEN
        SET vFood = IFNULL((SELECT MIN(f.FoodDivIdx) FROM TB_Do_Recipe_FoodDiv f
                             WHERE f.CompanyKey = CompanyKey AND f.MemberIdx = MemberIdx AND f.FoodDivName = TRIM(FoodDIvName)), 0);
        IF vFood = 0 THEN
          INSERT INTO TB_Do_Recipe_FoodDiv (CompanyKey, MemberIdx, FoodDivName, OrderNumber)
          SELECT CompanyKey, MemberIdx, TRIM(FoodDIvName), IFNULL(MAX(f.OrderNumber), 0) + 1
            FROM TB_Do_Recipe_FoodDiv f WHERE f.CompanyKey = CompanyKey AND f.MemberIdx = MemberIdx;
          SET vFood = LAST_INSERT_ID();
        END IF;
      END IF;
    END IF;
    IF vIdx > 0 THEN
      UPDATE TB_Do_Recipe r SET r.RecipeName = vName, r.FoodDivIdx = vFood, r.TimeDivIdx = IFNULL(TimeDivIdx, r.TimeDivIdx),
             r.Process = IFNULL(NULLIF(Process, ''), r.Process), r.PublicTF = IFNULL(PublicTF, r.PublicTF), r.EtcMemo = IFNULL(EtcMemo, r.EtcMemo)
       WHERE r.RecipeIdx = vIdx;
      DELETE FROM TB_Do_Recipe_Detail WHERE TB_Do_Recipe_Detail.RecipeIdx = vIdx;
      DELETE x FROM TB_Do_Menu_DetailRecipe x JOIN TB_Do_Menu_Detail md ON md.DetailIdx = x.DetailIdx AND md.DetailRecipeTF = 1
       WHERE md.RecipeIdx = vIdx
         AND NOT EXISTS (SELECT 1 FROM TB_Estimate_Detail ed WHERE ed.CompanyKey = x.CompanyKey AND ed.MenuRecipeDetailIdx = x.RecipeDetailIdx);
    ELSE
      INSERT INTO TB_Do_Recipe (CompanyKey, MemberIdx, RecipeName, FoodDivIdx, TimeDivIdx, Process, PublicTF, EtcMemo)
      VALUES (CompanyKey, MemberIdx, vName, vFood, IFNULL(TimeDivIdx, 0), IFNULL(NULLIF(Process, ''), 'A'), IFNULL(PublicTF, 0), IFNULL(EtcMemo, ''));
      SET vIdx = LAST_INSERT_ID();
    END IF;
    SELECT vIdx AS Idx, vFood AS FoodDivIdx, '' AS ErrorMessage;
  END IF;
END//

-- Copies another site's recipe, with its ingredient lines, to this site under the named food type
-- (or a type of the source's name); returns the copy.
CREATE OR REPLACE PROCEDURE USP_Do_Recipe_INSERT_FOR_Copy(IN CompanyKey VARCHAR(36), IN MemberIdx INT, IN RecipeIdx INT,
  IN FoodDivIdx INT, IN TimeDivIdx INT, IN FoodDIvName VARCHAR(50))
BEGIN
  DECLARE vNew INT DEFAULT 0;
  DECLARE vFood INT DEFAULT IFNULL(FoodDivIdx, 0);
  DECLARE vFoodName VARCHAR(50) DEFAULT TRIM(IFNULL(FoodDIvName, ''));
  DECLARE vTime INT DEFAULT IFNULL(TimeDivIdx, 0);
  IF NOT EXISTS (SELECT 1 FROM TB_Do_Recipe r WHERE r.RecipeIdx = RecipeIdx AND r.CompanyKey = CompanyKey) THEN
    SELECT 0 AS Idx, 0 AS FoodDivIdx, '레시피가 없습니다.' AS ErrorMessage;
  ELSE
    IF vFoodName = '' THEN
      SET vFoodName = IFNULL((SELECT f.FoodDivName FROM TB_Do_Recipe r JOIN TB_Do_Recipe_FoodDiv f ON f.FoodDivIdx = r.FoodDivIdx
                               WHERE r.RecipeIdx = RecipeIdx), '');
    END IF;
    IF vFood <= 0 THEN
      SET vFood = IFNULL((SELECT MIN(f.FoodDivIdx) FROM TB_Do_Recipe_FoodDiv f
                           WHERE f.CompanyKey = CompanyKey AND f.MemberIdx = MemberIdx AND f.FoodDivName = vFoodName), 0);
      IF vFood = 0 AND vFoodName <> '' THEN
        INSERT INTO TB_Do_Recipe_FoodDiv (CompanyKey, MemberIdx, FoodDivName, OrderNumber)
        SELECT CompanyKey, MemberIdx, vFoodName, IFNULL(MAX(f.OrderNumber), 0) + 1
          FROM TB_Do_Recipe_FoodDiv f WHERE f.CompanyKey = CompanyKey AND f.MemberIdx = MemberIdx;
        SET vFood = LAST_INSERT_ID();
      END IF;
    END IF;
    IF vTime <= 0 THEN
      SET vTime = IFNULL((SELECT MIN(t2.TimeDivIdx) FROM TB_Do_Recipe r JOIN TB_Do_Recipe_TimeDiv t ON t.TimeDivIdx = r.TimeDivIdx
                           JOIN TB_Do_Recipe_TimeDiv t2 ON t2.CompanyKey = CompanyKey AND t2.MemberIdx = MemberIdx AND t2.TimeDivName = t.TimeDivName
                          WHERE r.RecipeIdx = RecipeIdx), 0);
    END IF;
    INSERT INTO TB_Do_Recipe (CompanyKey, MemberIdx, RecipeName, FoodDivIdx, TimeDivIdx, Process, PublicTF, EtcMemo)
    SELECT r.CompanyKey, MemberIdx, r.RecipeName, vFood, vTime, 'A', 0, r.EtcMemo FROM TB_Do_Recipe r WHERE r.RecipeIdx = RecipeIdx;
    SET vNew = LAST_INSERT_ID();
    INSERT INTO TB_Do_Recipe_Detail (CompanyKey, RecipeIdx, GoodsIdx, GoodsCountOne, BidGoodsName, BidGoodsStd, Unit, BidGoodsMemo, GoodsPriceOrg, DetailMemo)
    SELECT d.CompanyKey, vNew, d.GoodsIdx, d.GoodsCountOne, d.BidGoodsName, d.BidGoodsStd, d.Unit, d.BidGoodsMemo, d.GoodsPriceOrg, d.DetailMemo
      FROM TB_Do_Recipe_Detail d WHERE d.RecipeIdx = RecipeIdx ORDER BY d.DetailIdx;
    SELECT vNew AS Idx, vFood AS FoodDivIdx, '' AS ErrorMessage;
  END IF;
END//

-- Deletes the site's own recipe and its lines unless a menu uses it; returns 1 or 0 (0 for another site's).
CREATE OR REPLACE PROCEDURE USP_Do_Recipe_DELETE(IN CompanyKey VARCHAR(36), IN MemberIdx INT, IN RecipeIdx INT)
BEGIN
  IF EXISTS (SELECT 1 FROM TB_Do_Menu_Detail d WHERE d.RecipeIdx = RecipeIdx)
     OR NOT EXISTS (SELECT 1 FROM TB_Do_Recipe r WHERE r.RecipeIdx = RecipeIdx AND r.CompanyKey = CompanyKey AND r.MemberIdx = MemberIdx) THEN
    SELECT 0 AS Idx;
  ELSE
    DELETE FROM TB_Do_Recipe_Detail WHERE TB_Do_Recipe_Detail.RecipeIdx = RecipeIdx AND TB_Do_Recipe_Detail.CompanyKey = CompanyKey;
    DELETE FROM TB_Do_Recipe WHERE TB_Do_Recipe.RecipeIdx = RecipeIdx AND TB_Do_Recipe.CompanyKey = CompanyKey;
    SELECT ROW_COUNT() AS Idx;
  END IF;
END//

-- All ingredient lines of a recipe (the workbook import sends them again).
CREATE OR REPLACE PROCEDURE USP_Do_Recipe_Detail_Delete(IN CompanyKey VARCHAR(36), IN RecipeIdx INT)
BEGIN
  DECLARE vCount INT DEFAULT 0;
  DELETE FROM TB_Do_Recipe_Detail WHERE TB_Do_Recipe_Detail.RecipeIdx = RecipeIdx AND TB_Do_Recipe_Detail.CompanyKey = CompanyKey;
  SET vCount = ROW_COUNT();
  -- the lines of menus following the recipe go with them, unless ordered
  DELETE x FROM TB_Do_Menu_DetailRecipe x JOIN TB_Do_Menu_Detail md ON md.DetailIdx = x.DetailIdx AND md.DetailRecipeTF = 1
   WHERE md.RecipeIdx = RecipeIdx AND x.CompanyKey = CompanyKey
     AND NOT EXISTS (SELECT 1 FROM TB_Estimate_Detail ed WHERE ed.CompanyKey = x.CompanyKey AND ed.MenuRecipeDetailIdx = x.RecipeDetailIdx);
  SELECT vCount AS Idx;
END//

-- One ingredient line; GoodsCount (frmRecipeReg) and GoodsCountOne (the import) are both the amount per serving.
CREATE OR REPLACE PROCEDURE USP_Do_Recipe_Detail_INSERT(IN CompanyKey VARCHAR(36), IN MemberIdx INT, IN RecipeIdx INT, IN DetailIdx INT,
  IN GoodsCount DECIMAL(18,4), IN GoodsCountOne DECIMAL(18,4), IN GoodsIdx INT, IN DetailMemo VARCHAR(500),
  IN BidGoodsName VARCHAR(200), IN BidGoodsMemo VARCHAR(500), IN BidGoodsStd VARCHAR(200), IN Unit VARCHAR(50), IN GoodsPriceOrg DECIMAL(18,2))
BEGIN
  DECLARE vIdx INT DEFAULT 0;
  INSERT INTO TB_Do_Recipe_Detail (CompanyKey, RecipeIdx, GoodsIdx, GoodsCountOne, BidGoodsName, BidGoodsStd, Unit, BidGoodsMemo, GoodsPriceOrg, DetailMemo)
  VALUES (CompanyKey, RecipeIdx, IFNULL(GoodsIdx, 0), IFNULL(GoodsCountOne, IFNULL(GoodsCount, 0)), IFNULL(BidGoodsName, ''),
          IFNULL(BidGoodsStd, ''), IFNULL(Unit, ''), IFNULL(BidGoodsMemo, ''), IFNULL(GoodsPriceOrg, 0), IFNULL(DetailMemo, ''));
  SET vIdx = LAST_INSERT_ID();
  -- menus following the recipe get the line too
  INSERT INTO TB_Do_Menu_DetailRecipe (CompanyKey, DateIdx, MenuIdx, DetailIdx, RecipeIdx, RecipeDetailIdx2, BidGoodsName, BidGoodsStd,
                                       Unit, BidGoodsMemo, GoodsPriceOrg, GoodsIdx, GoodsCountOne, GoodsCount, ReserveDate)
  SELECT md.CompanyKey, md.DateIdx, md.MenuIdx, md.DetailIdx, d.RecipeIdx, d.DetailIdx, d.BidGoodsName, d.BidGoodsStd, d.Unit, d.BidGoodsMemo,
         d.GoodsPriceOrg, d.GoodsIdx, d.GoodsCountOne, 0, m.DoDate
    FROM TB_Do_Recipe_Detail d
    JOIN TB_Do_Menu_Detail md ON md.RecipeIdx = d.RecipeIdx AND md.DetailRecipeTF = 1
    JOIN TB_Do_Menu m ON m.MenuIdx = md.MenuIdx
   WHERE d.DetailIdx = vIdx;
  SELECT vIdx AS Idx;
END//

-- ---------------------------------------------------------------- the meal plan
-- Finds or creates the day (DateIdx) and the menu of that day and meal time (Idx = MenuIdx); given keys update it.
CREATE OR REPLACE PROCEDURE USP_Do_Menu_INSERT(IN CompanyKey VARCHAR(36), IN MemberIdx INT, IN DateIdx INT, IN MenuIdx INT,
  IN DoDate DATE, IN TimeDivIdx INT, IN EtcMemo VARCHAR(1000), IN ServingCount DECIMAL(18,2), IN GoodsPriceOrg DECIMAL(18,2))
BEGIN
  DECLARE vDate INT DEFAULT 0;
  DECLARE vMenu INT DEFAULT IFNULL(MenuIdx, 0);
  IF DoDate IS NULL THEN
    SELECT 0 AS Idx, 0 AS DateIdx, '급식일자를 확인하세요.' AS ErrorMessage;
  ELSE
    INSERT IGNORE INTO TB_Do_Menu_Date (CompanyKey, MemberIdx, DoDate) VALUES (CompanyKey, MemberIdx, DoDate);
    SELECT d.DateIdx INTO vDate FROM TB_Do_Menu_Date d WHERE d.CompanyKey = CompanyKey AND d.MemberIdx = MemberIdx AND d.DoDate = DoDate;
    IF vMenu <= 0 THEN
      SET vMenu = IFNULL((SELECT MIN(m.MenuIdx) FROM TB_Do_Menu m WHERE m.DateIdx = vDate AND m.TimeDivIdx = IFNULL(TimeDivIdx, 0)), 0);
    END IF;
    IF vMenu > 0 THEN
      UPDATE TB_Do_Menu m SET m.DateIdx = vDate, m.DoDate = DoDate, m.TimeDivIdx = IFNULL(TimeDivIdx, m.TimeDivIdx),
             m.EtcMemo = IFNULL(EtcMemo, m.EtcMemo), m.ServingCount = IFNULL(ServingCount, m.ServingCount),
             m.GoodsPriceOrg = IFNULL(GoodsPriceOrg, m.GoodsPriceOrg)
       WHERE m.MenuIdx = vMenu;
    ELSE
      INSERT INTO TB_Do_Menu (CompanyKey, DateIdx, MemberIdx, DoDate, TimeDivIdx, EtcMemo, ServingCount, GoodsPriceOrg)
      VALUES (CompanyKey, vDate, MemberIdx, DoDate, IFNULL(TimeDivIdx, 0), IFNULL(EtcMemo, ''), IFNULL(ServingCount, 0), IFNULL(GoodsPriceOrg, 0));
      SET vMenu = LAST_INSERT_ID();
    END IF;
    SELECT vMenu AS Idx, vDate AS DateIdx, '' AS ErrorMessage;
  END IF;
END//

-- A recipe of a menu: DetailIdx above 0 updates that one; 0/-1/NULL finds the menu's row of that recipe or adds it.
-- DetailRecipeTF 1 (the workbook import) makes the menu follow the recipe's ingredient lines (those it lacks are
-- copied in now, later ones as the import adds them); 0 (the meal plan screen) keeps the lines it sends.
CREATE OR REPLACE PROCEDURE USP_Do_Menu_Detail_INSERT(IN CompanyKey VARCHAR(36), IN DateIdx INT, IN MenuIdx INT, IN DetailRecipeTF TINYINT(1),
  IN DetailIdx INT, IN RecipeIdx INT, IN ServingCount DECIMAL(18,2), IN RecipePriceOrg DECIMAL(18,2))
BEGIN
  DECLARE vDetail INT DEFAULT IFNULL(DetailIdx, 0);
  IF vDetail > 0 AND NOT EXISTS (SELECT 1 FROM TB_Do_Menu_Detail d WHERE d.DetailIdx = vDetail AND d.MenuIdx = MenuIdx) THEN
    SET vDetail = 0;
  END IF;
  IF vDetail <= 0 THEN
    SET vDetail = IFNULL((SELECT MIN(d.DetailIdx) FROM TB_Do_Menu_Detail d WHERE d.MenuIdx = MenuIdx AND d.RecipeIdx = IFNULL(RecipeIdx, 0)), 0);
  END IF;
  IF vDetail > 0 THEN
    UPDATE TB_Do_Menu_Detail d SET d.RecipeIdx = IFNULL(RecipeIdx, d.RecipeIdx), d.ServingCount = IFNULL(ServingCount, d.ServingCount),
           d.RecipePriceOrg = IFNULL(RecipePriceOrg, d.RecipePriceOrg), d.DetailRecipeTF = IFNULL(DetailRecipeTF, 0)
     WHERE d.DetailIdx = vDetail;
  ELSE
    INSERT INTO TB_Do_Menu_Detail (CompanyKey, DateIdx, MenuIdx, RecipeIdx, ServingCount, RecipePriceOrg, DetailRecipeTF)
    SELECT CompanyKey, DateIdx, MenuIdx, IFNULL(RecipeIdx, 0), IFNULL(ServingCount, m.ServingCount), IFNULL(RecipePriceOrg, 0), IFNULL(DetailRecipeTF, 0)
      FROM TB_Do_Menu m WHERE m.MenuIdx = MenuIdx;
    SET vDetail = LAST_INSERT_ID();
  END IF;
  IF IFNULL(DetailRecipeTF, 0) = 1 THEN
    DELETE x FROM TB_Do_Menu_DetailRecipe x
     WHERE x.DetailIdx = vDetail
       AND NOT EXISTS (SELECT 1 FROM TB_Do_Recipe_Detail r WHERE r.DetailIdx = x.RecipeDetailIdx2 AND r.RecipeIdx = x.RecipeIdx)
       AND NOT EXISTS (SELECT 1 FROM TB_Estimate_Detail ed WHERE ed.CompanyKey = x.CompanyKey AND ed.MenuRecipeDetailIdx = x.RecipeDetailIdx);
    INSERT INTO TB_Do_Menu_DetailRecipe (CompanyKey, DateIdx, MenuIdx, DetailIdx, RecipeIdx, RecipeDetailIdx2, BidGoodsName, BidGoodsStd,
                                         Unit, BidGoodsMemo, GoodsPriceOrg, GoodsIdx, GoodsCountOne, GoodsCount, ReserveDate)
    SELECT CompanyKey, DateIdx, MenuIdx, vDetail, r.RecipeIdx, r.DetailIdx, r.BidGoodsName, r.BidGoodsStd, r.Unit, r.BidGoodsMemo,
           r.GoodsPriceOrg, r.GoodsIdx, r.GoodsCountOne, 0, m.DoDate
      FROM TB_Do_Recipe_Detail r JOIN TB_Do_Menu m ON m.MenuIdx = MenuIdx
     WHERE r.RecipeIdx = RecipeIdx
       AND NOT EXISTS (SELECT 1 FROM TB_Do_Menu_DetailRecipe x WHERE x.DetailIdx = vDetail AND x.RecipeDetailIdx2 = r.DetailIdx)
     ORDER BY r.DetailIdx;
  END IF;
  SELECT vDetail AS Idx;
END//

-- One ingredient line of a menu's recipe: RecipeDetailIdx above 0 updates it (unless ordered), else adds one.
CREATE OR REPLACE PROCEDURE USP_Do_Menu_DetailRecipe_INSERT(IN CompanyKey VARCHAR(36), IN DateIdx INT, IN MenuIdx INT, IN DetailIdx INT,
  IN RecipeDetailIdx INT, IN BidGoodsName VARCHAR(200), IN BidGoodsStd VARCHAR(200), IN Unit VARCHAR(50), IN BidGoodsMemo VARCHAR(500),
  IN UnitExchangeX DECIMAL(18,4), IN UnitExchangeD DECIMAL(18,4), IN UnitExchangeText VARCHAR(50), IN GoodsPriceOrg DECIMAL(18,2),
  IN GoodsIdx INT, IN GoodsCountOne DECIMAL(18,4), IN GoodsCount DECIMAL(18,2), IN RecipeIdx INT, IN RecipeDetailIdx2 INT, IN ReserveDate DATE)
BEGIN
  DECLARE vIdx INT DEFAULT IFNULL(RecipeDetailIdx, 0);
  IF IFNULL(DetailIdx, 0) <= 0 OR IFNULL(MenuIdx, 0) <= 0 THEN
    SELECT 0 AS Idx;
  ELSEIF vIdx > 0 AND EXISTS (SELECT 1 FROM TB_Do_Menu_DetailRecipe x WHERE x.RecipeDetailIdx = vIdx) THEN
    UPDATE TB_Do_Menu_DetailRecipe x
       SET x.DateIdx = DateIdx, x.MenuIdx = MenuIdx, x.DetailIdx = DetailIdx, x.BidGoodsName = IFNULL(BidGoodsName, ''),
           x.BidGoodsStd = IFNULL(BidGoodsStd, ''), x.Unit = IFNULL(Unit, ''), x.BidGoodsMemo = IFNULL(BidGoodsMemo, ''),
           x.UnitExchangeX = IFNULL(NULLIF(UnitExchangeX, 0), 1), x.UnitExchangeD = IFNULL(NULLIF(UnitExchangeD, 0), 1),
           x.UnitExchangeText = IFNULL(UnitExchangeText, ''), x.GoodsPriceOrg = IFNULL(GoodsPriceOrg, 0), x.GoodsIdx = IFNULL(GoodsIdx, 0),
           x.GoodsCountOne = IFNULL(GoodsCountOne, 0), x.GoodsCount = IFNULL(GoodsCount, 0), x.RecipeIdx = IFNULL(RecipeIdx, 0),
           x.RecipeDetailIdx2 = IFNULL(RecipeDetailIdx2, 0), x.ReserveDate = ReserveDate
     WHERE x.RecipeDetailIdx = vIdx
       AND NOT EXISTS (SELECT 1 FROM TB_Estimate_Detail ed WHERE ed.CompanyKey = x.CompanyKey AND ed.MenuRecipeDetailIdx = vIdx);
    SELECT vIdx AS Idx;
  ELSE
    INSERT INTO TB_Do_Menu_DetailRecipe (CompanyKey, DateIdx, MenuIdx, DetailIdx, RecipeIdx, RecipeDetailIdx2, BidGoodsName, BidGoodsStd, Unit,
                                         BidGoodsMemo, UnitExchangeX, UnitExchangeD, UnitExchangeText, GoodsPriceOrg, GoodsIdx, GoodsCountOne,
                                         GoodsCount, ReserveDate)
    VALUES (CompanyKey, DateIdx, MenuIdx, DetailIdx, IFNULL(RecipeIdx, 0), IFNULL(RecipeDetailIdx2, 0), IFNULL(BidGoodsName, ''),
            IFNULL(BidGoodsStd, ''), IFNULL(Unit, ''), IFNULL(BidGoodsMemo, ''), IFNULL(NULLIF(UnitExchangeX, 0), 1),
            IFNULL(NULLIF(UnitExchangeD, 0), 1), IFNULL(UnitExchangeText, ''), IFNULL(GoodsPriceOrg, 0), IFNULL(GoodsIdx, 0),
            IFNULL(GoodsCountOne, 0), IFNULL(GoodsCount, 0), ReserveDate);
    SELECT LAST_INSERT_ID() AS Idx;
  END IF;
END//

-- Deletes one ingredient line unless it has been ordered (Idx 0); a recipe left without lines goes too,
-- and a menu left without recipes.
CREATE OR REPLACE PROCEDURE USP_Do_Menu_DetailRecipe_DELETE(IN CompanyKey VARCHAR(36), IN DateIdx INT, IN MenuIdx INT, IN DetailIdx INT, IN RecipeDetailIdx INT)
BEGIN
  DECLARE vCount INT DEFAULT 0;
  DELETE FROM TB_Do_Menu_DetailRecipe
   WHERE TB_Do_Menu_DetailRecipe.RecipeDetailIdx = RecipeDetailIdx AND TB_Do_Menu_DetailRecipe.CompanyKey = CompanyKey
     AND NOT EXISTS (SELECT 1 FROM TB_Estimate_Detail ed WHERE ed.CompanyKey = CompanyKey AND ed.MenuRecipeDetailIdx = RecipeDetailIdx);
  SET vCount = ROW_COUNT();
  IF vCount > 0 THEN
    DELETE FROM TB_Do_Menu_Detail
     WHERE TB_Do_Menu_Detail.DetailIdx = DetailIdx
       AND NOT EXISTS (SELECT 1 FROM TB_Do_Menu_DetailRecipe x WHERE x.DetailIdx = DetailIdx);
    DELETE FROM TB_Do_Menu
     WHERE TB_Do_Menu.MenuIdx = MenuIdx AND NOT EXISTS (SELECT 1 FROM TB_Do_Menu_Detail d WHERE d.MenuIdx = MenuIdx);
  END IF;
  SELECT vCount AS Idx;
END//

-- Deletes a recipe from a menu with its lines unless one of them has been ordered (Idx 0).
CREATE OR REPLACE PROCEDURE USP_Do_Menu_Detail_DELETE(IN CompanyKey VARCHAR(36), IN DateIdx INT, IN MenuIdx INT, IN DetailIdx INT)
BEGIN
  DECLARE vCount INT DEFAULT 0;
  IF NOT EXISTS (SELECT 1 FROM TB_Estimate_Detail ed WHERE ed.CompanyKey = CompanyKey AND ed.MenuDetailIdx = DetailIdx) THEN
    DELETE FROM TB_Do_Menu_DetailRecipe WHERE TB_Do_Menu_DetailRecipe.DetailIdx = DetailIdx;
    DELETE FROM TB_Do_Menu_Detail WHERE TB_Do_Menu_Detail.DetailIdx = DetailIdx AND TB_Do_Menu_Detail.CompanyKey = CompanyKey;
    SET vCount = ROW_COUNT();
    DELETE FROM TB_Do_Menu
     WHERE TB_Do_Menu.MenuIdx = MenuIdx AND NOT EXISTS (SELECT 1 FROM TB_Do_Menu_Detail d WHERE d.MenuIdx = MenuIdx);
  END IF;
  SELECT vCount AS Idx;
END//

DELIMITER ;

-- ---------------------------------------------------------------- ingredient lines with their goods, the meal-plan list, ordering from it
-- An order line made from the menu keeps the menu line it came from (MenuRecipeDetailIdx).
ALTER TABLE TB_Estimate_Detail ADD COLUMN IF NOT EXISTS GoodsPriceShow DECIMAL(18,2) NOT NULL DEFAULT 0,
  ADD COLUMN IF NOT EXISTS GoodsPrice DECIMAL(18,2) NOT NULL DEFAULT 0, ADD COLUMN IF NOT EXISTS SchoolName VARCHAR(100) NOT NULL DEFAULT '',
  ADD COLUMN IF NOT EXISTS MemberName VARCHAR(100) NOT NULL DEFAULT '',
  ADD COLUMN IF NOT EXISTS MenuDateIdx INT NOT NULL DEFAULT 0, ADD COLUMN IF NOT EXISTS MenuIdx INT NOT NULL DEFAULT 0,
  ADD COLUMN IF NOT EXISTS MenuDetailIdx INT NOT NULL DEFAULT 0, ADD COLUMN IF NOT EXISTS MenuRecipeDetailIdx INT NOT NULL DEFAULT 0;
ALTER TABLE TB_Estimate ADD COLUMN IF NOT EXISTS TotPrice DECIMAL(18,2) NOT NULL DEFAULT 0,
  ADD COLUMN IF NOT EXISTS TotCount DECIMAL(18,2) NOT NULL DEFAULT 0, ADD COLUMN IF NOT EXISTS GroupDiv CHAR(1) NOT NULL DEFAULT 'A';

DELIMITER //

-- A recipe's ingredient lines with the matched goods and its price on TargetDate (GoodsPriceSum: per serving);
-- the line's key is RecipeDetailIdx2, as the meal plan names it (an order made from the lines gives them keys of its own).
CREATE OR REPLACE PROCEDURE USP_Do_Recipe_Detail_SELECT(IN CompanyKey VARCHAR(36), IN RecipeIdx INT, IN TargetDate DATETIME)
BEGIN
  SELECT r.FoodDivIdx, IFNULL(f.FoodDivName, '') AS FoodDIvName, d.GoodsCountOne, d.GoodsCountOne AS GoodsCount, d.DetailIdx AS RecipeDetailIdx2,
         d.BidGoodsName, d.BidGoodsMemo, d.BidGoodsStd, d.Unit, d.GoodsIdx,
         IFNULL(g.GoodsName, '') AS GoodsName, IFNULL(g.GoodsStd, '') AS GoodsStd, IFNULL(g.UnitText, '') AS UnitText,
         IFNULL(g.PriceShow, 0) AS GoodsPriceShow, ROUND(d.GoodsCountOne * IFNULL(g.PriceShow, 0), 2) AS GoodsPriceSum,
         IFNULL(g.PointOrderTF, 0) AS PointOrderTF, 1 AS UnitExchangeD, 1 AS UnitExchangeX, '' AS UnitExchangeText,
         IFNULL(g.OrderDDay, 0) AS OrderDDay, IFNULL(NULLIF(g.OrderDTime, ''), '0') AS OrderDTime,
         IFNULL(g.GoodsCompany, '') AS GoodsCompany, IFNULL(s.CompanyNickName, '') AS CompanyNickName, IFNULL(g.Nation, '') AS Nation,
         IFNULL(g.GoodsInfo, '') AS GoodsInfo, '' AS GoodsDiv, IFNULL(g.TaxDiv, '') AS TaxDiv, d.DetailMemo
    FROM TB_Do_Recipe_Detail d
    JOIN TB_Do_Recipe r ON r.RecipeIdx = d.RecipeIdx
    LEFT JOIN TB_Do_Recipe_FoodDiv f ON f.FoodDivIdx = r.FoodDivIdx
    LEFT JOIN TB_Goods g ON g.GoodsIdx = d.GoodsIdx AND d.GoodsIdx > 0
    LEFT JOIN TB_Store s ON s.StoreIdx = g.StoreIdx AND g.StoreIdx > 0
   WHERE d.CompanyKey = CompanyKey AND d.RecipeIdx = RecipeIdx
   ORDER BY d.DetailIdx;
END//

-- The meal plan of the site in [StartDate, EndDate): one row per ingredient line, with its order line (Estimate*)
-- and the accepted order line (Obtain*) when made. Keyword finds menu, ingredient or goods names.
CREATE OR REPLACE PROCEDURE USP_Do_Menu_SELECT_For_List2(IN CompanyKey VARCHAR(36), IN MemberIdx INT, IN StartDate DATETIME,
  IN EndDate DATETIME, IN Keyword VARCHAR(100))
BEGIN
  SELECT m.DoDate, IFNULL(x.ReserveDate, m.DoDate) AS ReserveDate, IFNULL(t.TimeDivName, '') AS TimeDIvName,
         IFNULL(f.FoodDivName, '') AS FoodDIvName, IFNULL(r.RecipeName, '') AS RecipeName, x.BidGoodsName, md.ServingCount,
         x.GoodsCountOne, x.BidGoodsStd, x.Unit, x.BidGoodsMemo, ROUND(x.GoodsCountOne * md.ServingCount, 2) AS GoodsCountServing,
         x.GoodsPriceOrg AS GoodsPriceShowOrg, ROUND(x.GoodsCountOne * md.ServingCount * x.GoodsPriceOrg, 2) AS GoodsPriceOrg,
         IFNULL(g.GoodsName, '') AS GoodsName, IFNULL(g.GoodsStd, '') AS GoodsStd, IFNULL(g.UnitText, '') AS UnitText,
         x.UnitExchangeText, ROUND(x.GoodsCountOne * md.ServingCount * x.UnitExchangeX / x.UnitExchangeD, 2) AS GoodsCountExchange,
         IFNULL(ed.GoodsCount, x.GoodsCount) AS GoodsCount,
         IF(ed.EstimateIdx IS NULL, IFNULL(g.PriceShow, 0), ed.GoodsPriceShow) AS GoodsPriceShow,
         ROUND(IFNULL(ed.GoodsCount, x.GoodsCount) * IF(ed.EstimateIdx IS NULL, IFNULL(g.PriceShow, 0), ed.GoodsPriceShow), 0) AS GoodsPrice,
         IFNULL(e.EstimateTitle, '') AS OrderTitle, IFNULL(ed.DetailMemo, '') AS DetailMemo,
         IFNULL(g.OrderDDay, 0) AS OrderDDay, IFNULL(NULLIF(g.OrderDTime, ''), '0') AS OrderDTime, IFNULL(g.PointOrderTF, 0) AS PointOrderTF,
         1 AS OrderAbleTF, m.TimeDivIdx, IFNULL(r.FoodDivIdx, 0) AS FoodDivIdx, x.UnitExchangeX, x.UnitExchangeD,
         x.DateIdx, x.MenuIdx, x.DetailIdx, x.RecipeIdx, x.RecipeDetailIdx, x.RecipeDetailIdx2, x.GoodsIdx,
         IFNULL(ed.DateIdx, 0) AS EstimateDateIdx, IFNULL(ed.EstimateIdx, 0) AS EstimateIdx, IFNULL(ed.DetailIdx, 0) AS EstimateDetailIdx,
         IFNULL(od.DateIdx, 0) AS ObtainDateIdx, IFNULL(od.ObtainIdx, 0) AS ObtainIdx, IFNULL(od.DetailIdx, 0) AS ObtainDetailIdx
    FROM TB_Do_Menu_DetailRecipe x
    JOIN TB_Do_Menu m ON m.MenuIdx = x.MenuIdx
    JOIN TB_Do_Menu_Detail md ON md.DetailIdx = x.DetailIdx
    LEFT JOIN TB_Do_Recipe r ON r.RecipeIdx = x.RecipeIdx
    LEFT JOIN TB_Do_Recipe_FoodDiv f ON f.FoodDivIdx = r.FoodDivIdx
    LEFT JOIN TB_Do_Recipe_TimeDiv t ON t.TimeDivIdx = m.TimeDivIdx
    LEFT JOIN TB_Goods g ON g.GoodsIdx = x.GoodsIdx AND x.GoodsIdx > 0
    LEFT JOIN TB_Estimate_Detail ed ON ed.CompanyKey = x.CompanyKey AND ed.MenuRecipeDetailIdx = x.RecipeDetailIdx
    LEFT JOIN TB_Estimate e ON e.CompanyKey = ed.CompanyKey AND e.DateIdx = ed.DateIdx AND e.EstimateIdx = ed.EstimateIdx
    LEFT JOIN TB_Obtain_Detail od ON od.CompanyKey = ed.CompanyKey AND od.EstimateDateIdx = ed.DateIdx
          AND od.EstimateIdx = ed.EstimateIdx AND od.EstimateDetailIdx = ed.DetailIdx AND od.ValidTF = 1
   WHERE x.CompanyKey = CompanyKey AND m.MemberIdx = MemberIdx
     AND m.DoDate >= DATE(StartDate) AND m.DoDate < IFNULL(EndDate, '9999-12-31')
     AND (IFNULL(Keyword, '') = '' OR r.RecipeName LIKE CONCAT('%', Keyword, '%') OR x.BidGoodsName LIKE CONCAT('%', Keyword, '%')
          OR g.GoodsName LIKE CONCAT('%', Keyword, '%'))
   ORDER BY m.DoDate, t.OrderNumber, m.TimeDivIdx, md.DetailIdx, x.RecipeDetailIdx;
END//

-- An order line (all callers' parameters). The menu's order (frmMenuManager2 발주등록) also sends the menu line it
-- orders (Menu*); the line keeps it, so the meal plan shows the order made from it.
CREATE OR REPLACE PROCEDURE USP_Do_Estimate_Detail_INSERT(IN CompanyKey VARCHAR(36), IN DateIdx INT, IN EstimateIdx INT, IN DetailIdx INT,
  IN ReserveDate DATETIME, IN GoodsCount DECIMAL(18,4), IN GoodsPriceShow DECIMAL(18,2), IN GoodsPrice DECIMAL(18,2), IN GoodsIdx INT,
  IN DetailMemo VARCHAR(500), IN SchoolName VARCHAR(100), IN MemberName VARCHAR(100), IN OrgObtainDateIdx INT, IN OrgObtainIdx INT,
  IN OrgObtainDetailIdxPre INT, IN MenuDateidx INT, IN Menuidx INT, IN MenuDetailidx INT, IN MenuRecipeDetailidx INT)
BEGIN
  DECLARE nIdx INT DEFAULT IFNULL(DetailIdx, 0);
  DECLARE nGoods INT DEFAULT IFNULL(GoodsIdx, 0);
  DECLARE nPrice DECIMAL(18,2) DEFAULT GoodsPriceShow;
  IF nGoods = 0 AND IFNULL(OrgObtainIdx, 0) > 0 THEN
    SELECT d.GoodsIdx, d.GoodsPriceShow INTO nGoods, nPrice FROM TB_Obtain_Detail d
     WHERE d.CompanyKey = CompanyKey AND d.DateIdx = OrgObtainDateIdx AND d.ObtainIdx = OrgObtainIdx
       AND d.DetailIdxPre = OrgObtainDetailIdxPre AND d.ValidTF = 1 LIMIT 1;
  END IF;
  IF nIdx = 0 THEN
    SELECT IFNULL(MAX(ed.DetailIdx), 0) + 1 INTO nIdx FROM TB_Estimate_Detail ed
     WHERE ed.CompanyKey = CompanyKey AND ed.DateIdx = DateIdx AND ed.EstimateIdx = EstimateIdx;
  END IF;
  INSERT INTO TB_Estimate_Detail (CompanyKey, DateIdx, EstimateIdx, DetailIdx, ReserveDate, GoodsIdx, GoodsCount, DetailMemo,
         OrgObtainDateIdx, OrgObtainIdx, OrgObtainDetailIdxPre, GoodsPriceShow, GoodsPrice, SchoolName, MemberName,
         MenuDateIdx, MenuIdx, MenuDetailIdx, MenuRecipeDetailIdx)
  VALUES (CompanyKey, DateIdx, EstimateIdx, nIdx, IFNULL(ReserveDate, NOW()), nGoods, IFNULL(GoodsCount, 0), IFNULL(DetailMemo, ''),
          IFNULL(OrgObtainDateIdx, 0), IFNULL(OrgObtainIdx, 0), IFNULL(OrgObtainDetailIdxPre, 0), IFNULL(nPrice, 0),
          IFNULL(GoodsPrice, ROUND(IFNULL(nPrice, 0) * IFNULL(GoodsCount, 0))), IFNULL(SchoolName, ''), IFNULL(MemberName, ''),
          IFNULL(MenuDateidx, 0), IFNULL(Menuidx, 0), IFNULL(MenuDetailidx, 0), IFNULL(MenuRecipeDetailidx, 0))
  ON DUPLICATE KEY UPDATE ReserveDate = VALUES(ReserveDate), GoodsIdx = VALUES(GoodsIdx), GoodsCount = VALUES(GoodsCount),
         DetailMemo = VALUES(DetailMemo), GoodsPriceShow = VALUES(GoodsPriceShow), GoodsPrice = VALUES(GoodsPrice),
         SchoolName = VALUES(SchoolName), MemberName = VALUES(MemberName);
  SELECT nIdx AS DetailIdx, nIdx AS idx;
END//

-- The order header's totals from its lines.
CREATE PROCEDURE IF NOT EXISTS USP_Do_Estimate_UPDATE_FOR_Tot(IN CompanyKey VARCHAR(36), IN DateIdx INT, IN EstimateIdx INT)
BEGIN
  UPDATE TB_Estimate e
     SET e.TotCount = (SELECT IFNULL(SUM(d.GoodsCount), 0) FROM TB_Estimate_Detail d
                        WHERE d.CompanyKey = e.CompanyKey AND d.DateIdx = e.DateIdx AND d.EstimateIdx = e.EstimateIdx),
         e.TotPrice = (SELECT IFNULL(SUM(d.GoodsPrice), 0) FROM TB_Estimate_Detail d
                        WHERE d.CompanyKey = e.CompanyKey AND d.DateIdx = e.DateIdx AND d.EstimateIdx = e.EstimateIdx)
   WHERE e.CompanyKey = CompanyKey AND e.DateIdx = DateIdx AND e.EstimateIdx = EstimateIdx;
  SELECT ROW_COUNT() AS Result;
END//

-- Accepts an order (the company's automatic acceptance): an obtain header for the order's member and month,
-- one current obtain line per order line, the order marked accepted. Once per order.
CREATE PROCEDURE IF NOT EXISTS USP_Do_Obtain_INSERT_at_Estimate(IN CompanyKey VARCHAR(36), IN DateIdx INT, IN EstimateIdx INT, IN RunDiv VARCHAR(1))
BEGIN
  DECLARE nDate INT;
  DECLARE nObtain INT DEFAULT 0;
  IF NOT EXISTS (SELECT 1 FROM TB_Estimate e WHERE e.CompanyKey = CompanyKey AND e.DateIdx = DateIdx AND e.EstimateIdx = EstimateIdx) THEN
    SELECT 0 AS Idx, 0 AS DateIdx, '발주가 없습니다.' AS ErrorMessage;
  ELSEIF EXISTS (SELECT 1 FROM TB_Obtain o WHERE o.CompanyKey = CompanyKey AND o.EstimateDateIdx = DateIdx AND o.EstimateIdx = EstimateIdx) THEN
    SELECT 0 AS Idx, 0 AS DateIdx, '이미 수주된 발주입니다.' AS ErrorMessage;
  ELSE
    SELECT CAST(DATE_FORMAT(e.DoDate, '%Y%m') AS INT) INTO nDate FROM TB_Estimate e
     WHERE e.CompanyKey = CompanyKey AND e.DateIdx = DateIdx AND e.EstimateIdx = EstimateIdx;
    SELECT IFNULL(MAX(o.ObtainIdx), 0) + 1 INTO nObtain FROM TB_Obtain o WHERE o.CompanyKey = CompanyKey AND o.DateIdx = nDate;
    INSERT INTO TB_Obtain (CompanyKey, DateIdx, ObtainIdx, DoDate, MemberIdx, StoreIdx, OrderTitle, EtcMemo, UserIdx, EstimateDateIdx, EstimateIdx)
    SELECT e.CompanyKey, nDate, nObtain, e.DoDate, e.MemberIdx, IFNULL(m.StoreIdx, 0), e.EstimateTitle, e.EtcMemo, e.UserIdx, e.DateIdx, e.EstimateIdx
      FROM TB_Estimate e LEFT JOIN TB_Member m ON m.MemberIdx = e.MemberIdx
     WHERE e.CompanyKey = CompanyKey AND e.DateIdx = DateIdx AND e.EstimateIdx = EstimateIdx;
    INSERT INTO TB_Obtain_Detail (CompanyKey, DateIdx, ObtainIdx, DetailIdx, DetailIdxPre, ValidTF, ReserveDate, GoodsIdx, GoodsCount,
                                  GoodsCountOrg, GoodsPriceShow, GoodsPrice, DetailMemo, EstimateDateIdx, EstimateIdx, EstimateDetailIdx, DetailNo)
    SELECT d.CompanyKey, nDate, nObtain, d.DetailIdx, d.DetailIdx, 1, d.ReserveDate, d.GoodsIdx, d.GoodsCount, d.GoodsCount,
           IFNULL(NULLIF(d.GoodsPriceShow, 0), IFNULL(g.PriceShow, 0)),
           ROUND(d.GoodsCount * IFNULL(NULLIF(d.GoodsPriceShow, 0), IFNULL(g.PriceShow, 0)), 0),
           d.DetailMemo, d.DateIdx, d.EstimateIdx, d.DetailIdx, d.DetailIdx
      FROM TB_Estimate_Detail d LEFT JOIN TB_Goods g ON g.GoodsIdx = d.GoodsIdx
     WHERE d.CompanyKey = CompanyKey AND d.DateIdx = DateIdx AND d.EstimateIdx = EstimateIdx;
    UPDATE TB_Estimate e SET e.EstimateStatus = 'B'
     WHERE e.CompanyKey = CompanyKey AND e.DateIdx = DateIdx AND e.EstimateIdx = EstimateIdx;
    SELECT nObtain AS Idx, nDate AS DateIdx, '' AS ErrorMessage;
  END IF;
END//

DELIMITER ;
-- ================================================================ end of menus and recipes

-- ================================================================ orders, goods, partners, workbook drafts (ObmeVex)
-- Keys as in the shared tables: a document is (CompanyKey, DateIdx = yyyyMM of its date, Idx = the next number in
-- that month); accepted lines are versioned (ValidTF marks the current version, BidModifyDiv 'D' a deleted line).
-- Workbook drafts keep their own AUTO_INCREMENT keys.
USE CRM_FoodDB;

-- The shared tables (goods, orders, accepted orders, holidays, company ordering rules: made by the inbound section)
-- get the columns these jobs read. TB_Company.FileWebUrl is where pictures are served.
ALTER TABLE TB_Goods ADD COLUMN IF NOT EXISTS GoodsGroupIdx INT NOT NULL DEFAULT 0, ADD COLUMN IF NOT EXISTS GroupDiv CHAR(1) NOT NULL DEFAULT 'A',
  ADD COLUMN IF NOT EXISTS Explain3 VARCHAR(200) NOT NULL DEFAULT '', ADD COLUMN IF NOT EXISTS Image1 VARCHAR(10) NOT NULL DEFAULT '',
  ADD COLUMN IF NOT EXISTS Image2 VARCHAR(10) NOT NULL DEFAULT '', ADD COLUMN IF NOT EXISTS Image3 VARCHAR(10) NOT NULL DEFAULT '',
  ADD COLUMN IF NOT EXISTS EditDate DATETIME NOT NULL DEFAULT CURRENT_TIMESTAMP;
-- Orders: EstimateStatus A 확인중, B 확인, C 완료 (반려 for a line without accepted line), D 삭제요청; DoDiv G, K change request.
ALTER TABLE TB_Estimate ADD COLUMN IF NOT EXISTS GroupDiv CHAR(1) NOT NULL DEFAULT 'A', ADD COLUMN IF NOT EXISTS StoreIdx INT NOT NULL DEFAULT 0,
  ADD COLUMN IF NOT EXISTS PlaceIdx INT NOT NULL DEFAULT 0, ADD COLUMN IF NOT EXISTS TotPrice DECIMAL(18,2) NOT NULL DEFAULT 0,
  ADD COLUMN IF NOT EXISTS TotCount DECIMAL(18,2) NOT NULL DEFAULT 0, ADD COLUMN IF NOT EXISTS ConfirmDate DATETIME NULL;
ALTER TABLE TB_Estimate_Detail ADD COLUMN IF NOT EXISTS GoodsPriceShow DECIMAL(18,2) NOT NULL DEFAULT 0,
  ADD COLUMN IF NOT EXISTS GoodsPrice DECIMAL(18,2) NOT NULL DEFAULT 0, ADD COLUMN IF NOT EXISTS SchoolName VARCHAR(100) NOT NULL DEFAULT '',
  ADD COLUMN IF NOT EXISTS MemberName VARCHAR(100) NOT NULL DEFAULT '';
ALTER TABLE TB_Obtain ADD COLUMN IF NOT EXISTS TotPrice DECIMAL(18,2) NOT NULL DEFAULT 0, ADD COLUMN IF NOT EXISTS TotTax DECIMAL(18,2) NOT NULL DEFAULT 0,
  ADD COLUMN IF NOT EXISTS TotCount DECIMAL(18,2) NOT NULL DEFAULT 0;
-- Downstream state of an accepted line: ordered from the maker, output (shipped) counts; printed flags.
ALTER TABLE TB_Obtain_Detail ADD COLUMN IF NOT EXISTS OrderTF INT NOT NULL DEFAULT 0, ADD COLUMN IF NOT EXISTS OutputTF INT NOT NULL DEFAULT 0,
  ADD COLUMN IF NOT EXISTS PrintCartTF TINYINT(1) NOT NULL DEFAULT 0, ADD COLUMN IF NOT EXISTS PrintLabelTF TINYINT(1) NOT NULL DEFAULT 0;

CREATE TABLE IF NOT EXISTS TB_Goods_Group (
  GoodsGroupIdx INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  CompanyKey CHAR(36) NOT NULL,
  GoodsGroupName VARCHAR(100) NOT NULL,
  KEY (CompanyKey)
);

-- 0 and 1 as a bit column: result columns the code reads as Boolean join it (an expression would come back as a number).
CREATE TABLE IF NOT EXISTS TB_Order_Bit (BitValue TINYINT(1) NOT NULL PRIMARY KEY);
INSERT IGNORE INTO TB_Order_Bit (BitValue) VALUES (0), (1);

-- Workbook order drafts (엑셀 임시저장). Detail texts are the workbook's; GoodsIdx 0 = not matched yet.
CREATE TABLE IF NOT EXISTS TB_Do_OrderExcel (
  OrderExcelIdx INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  CompanyKey CHAR(36) NOT NULL,
  DateIdx INT NOT NULL,
  DoDate DATETIME NOT NULL,
  OrderExcelTitle VARCHAR(200) NOT NULL DEFAULT '',
  EtcMemo VARCHAR(1000) NOT NULL DEFAULT '',
  ServingCount DECIMAL(18,2) NOT NULL DEFAULT 0,
  MemberIdx INT NOT NULL DEFAULT 0,
  TotPrice DECIMAL(18,2) NOT NULL DEFAULT 0, TotTax DECIMAL(18,2) NOT NULL DEFAULT 0, TotCount DECIMAL(18,2) NOT NULL DEFAULT 0,
  GroupDiv CHAR(1) NOT NULL DEFAULT 'A',
  RegDate DATETIME NOT NULL DEFAULT CURRENT_TIMESTAMP
);

CREATE TABLE IF NOT EXISTS TB_Do_OrderExcel_Detail (
  DetailIdx INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  CompanyKey CHAR(36) NOT NULL,
  DateIdx INT NOT NULL,
  OrderExcelIdx INT NOT NULL,
  ReserveDate DATE NOT NULL,
  GoodsPriceShow DECIMAL(18,2) NOT NULL DEFAULT 0,
  GoodsCount DECIMAL(18,2) NOT NULL DEFAULT 0,
  GoodsIdx INT NOT NULL DEFAULT 0,
  DetailMemo VARCHAR(500) NOT NULL DEFAULT '',
  FoodGroup VARCHAR(100) NOT NULL DEFAULT '', FoodName VARCHAR(100) NOT NULL DEFAULT '',
  GoodsName VARCHAR(200) NOT NULL DEFAULT '', GoodsStd VARCHAR(100) NOT NULL DEFAULT '',
  UnitText VARCHAR(20) NOT NULL DEFAULT '', Nation VARCHAR(50) NOT NULL DEFAULT '',
  GoodsCompany VARCHAR(100) NOT NULL DEFAULT '', GoodsCode VARCHAR(50) NOT NULL DEFAULT '',
  GoodsMemo VARCHAR(500) NOT NULL DEFAULT '',
  SchoolName VARCHAR(100) NOT NULL DEFAULT '', MemberName VARCHAR(100) NOT NULL DEFAULT '',
  UnitExchangeX DECIMAL(18,4) NOT NULL DEFAULT 1, UnitExchangeD DECIMAL(18,4) NOT NULL DEFAULT 1,
  UnitExchangeText VARCHAR(50) NOT NULL DEFAULT '',
  KEY (OrderExcelIdx)
);

-- Partners (거래처) are members linked to the member that uses them (TB_Member_Agency); the partner card's columns.
ALTER TABLE TB_Member ADD COLUMN IF NOT EXISTS RepresentTel VARCHAR(20) NOT NULL DEFAULT '',
  ADD COLUMN IF NOT EXISTS OwnerMobile VARCHAR(20) NOT NULL DEFAULT '', ADD COLUMN IF NOT EXISTS Zip VARCHAR(10) NOT NULL DEFAULT '',
  ADD COLUMN IF NOT EXISTS Upjong VARCHAR(50) NOT NULL DEFAULT '', ADD COLUMN IF NOT EXISTS Uptae VARCHAR(50) NOT NULL DEFAULT '',
  ADD COLUMN IF NOT EXISTS Mobile VARCHAR(20) NOT NULL DEFAULT '', ADD COLUMN IF NOT EXISTS CompaNo VARCHAR(20) NOT NULL DEFAULT '';

DELIMITER //

-- 1 when the list is empty or any of its comma-separated words occurs in the text.
CREATE OR REPLACE FUNCTION UFN_Order_LikeAny(Txt VARCHAR(1000), Lst VARCHAR(1000)) RETURNS TINYINT DETERMINISTIC
BEGIN
  DECLARE i INT DEFAULT 1;
  DECLARE w VARCHAR(200);
  DECLARE n INT;
  IF IFNULL(TRIM(REPLACE(Lst, ',', '')), '') = '' THEN RETURN 1; END IF;
  SET n = 1 + LENGTH(Lst) - LENGTH(REPLACE(Lst, ',', ''));
  WHILE i <= n DO
    SET w = TRIM(SUBSTRING_INDEX(SUBSTRING_INDEX(Lst, ',', i), ',', -1));
    IF w <> '' AND INSTR(Txt, w) > 0 THEN RETURN 1; END IF;
    SET i = i + 1;
  END WHILE;
  RETURN 0;
END//

-- Goods groups for the combo: value, text.
CREATE OR REPLACE PROCEDURE USP_Goods_Group_SELECT(IN CompanyKey VARCHAR(36))
BEGIN
  SELECT g.GoodsGroupIdx, g.GoodsGroupName FROM TB_Goods_Group g WHERE g.CompanyKey = CompanyKey ORDER BY g.GoodsGroupName;
END//

-- The goods search (frmGoodsSearch) with a name keyword (Search1) or without (Search2): the company's goods matching
-- the comma lists (any word), priced at TargetDate, with the member's last ordered price and the pictures' addresses.
CREATE OR REPLACE PROCEDURE USP_Goods_SELECT_FOR_OrderSearch1(IN CompanyKey VARCHAR(36), IN Keyword VARCHAR(1000),
  IN CompanyKeyword VARCHAR(1000), IN KeywordExept VARCHAR(1000), IN Keyword2 VARCHAR(1000), IN KeywordSynonym VARCHAR(1000),
  IN MemberIdxOut INT, IN Process VARCHAR(1), IN TargetDate DATETIME, IN GoodsGroupIdx INT, IN GroupDiv VARCHAR(1))
BEGIN
  DECLARE strHost VARCHAR(200) DEFAULT IFNULL((SELECT c.FileWebUrl FROM TB_Company c WHERE c.CompanyKey = CompanyKey), '');
  DECLARE dtTarget DATETIME DEFAULT IFNULL(TargetDate, NOW());
  SELECT b0.BitValue AS SelectTF, g.GoodsIdx, g.GoodsCode, g.GoodsCompany, IFNULL(NULLIF(st.CompanyNickName, ''), g.GoodsCompany) AS CompanyNickName,
         g.GoodsName, g.GoodsStd, g.UnitText,
         g.Nation, g.GoodsMemo, g.Explain1, g.Explain3, g.PriceShow, g.PriceShow AS PriceShowNon, g.GoodsInfo, g.OrderDDay,
         g.OrderDTime, g.PointOrderTF, CAST(DATE_FORMAT(dtTarget, '%Y%m%d') AS CHAR(8)) AS DateIdx, 'A' AS PriceKind, g.TaxDiv,
         g.EditDate, g.Process, g.GroupDiv, g.GoodsGroupIdx, g.PriceBuy,
         IF(g.Image1 = '', '', CONCAT(strHost, '/service/weldero/goods/', g.CompanyKey, '/', g.GoodsIdx MOD 10, '/Goods_', g.GoodsIdx, '_1.', g.Image1)) AS Image1,
         IF(g.Image2 = '', '', CONCAT(strHost, '/service/weldero/goods/', g.CompanyKey, '/', g.GoodsIdx MOD 10, '/Goods_', g.GoodsIdx, '_2.', g.Image2)) AS Image2,
         IF(g.Image3 = '', '', CONCAT(strHost, '/service/weldero/goods/', g.CompanyKey, '/', g.GoodsIdx MOD 10, '/Goods_', g.GoodsIdx, '_3.', g.Image3)) AS Image3,
         IFNULL((SELECT CONCAT(d.GoodsCount, '/', d.GoodsPriceShow, '/', DATE_FORMAT(d.ReserveDate, '%Y-%m-%d'))
                   FROM TB_Estimate_Detail d
                   JOIN TB_Estimate e ON e.CompanyKey = d.CompanyKey AND e.DateIdx = d.DateIdx AND e.EstimateIdx = d.EstimateIdx
                  WHERE d.GoodsIdx = g.GoodsIdx AND e.CompanyKey = g.CompanyKey AND e.MemberIdx = IFNULL(MemberIdxOut, 0)
                  ORDER BY d.ReserveDate DESC, d.DetailIdx DESC LIMIT 1), '0/0/1900-01-01') AS LastPriceString,
         b0.BitValue AS PriceLastTF, CAST('' AS CHAR(10)) AS PriceDate, g.PriceShow AS LastPrice, CAST('' AS CHAR(10)) AS LastDate, CAST(NULL AS SIGNED) AS CloseColor
    FROM TB_Goods g JOIN TB_Order_Bit b0 ON b0.BitValue = 0
    LEFT JOIN TB_Store st ON st.StoreIdx = g.StoreIdx AND g.StoreIdx > 0
   WHERE g.CompanyKey = CompanyKey
     AND (IFNULL(Process, '') = '' OR g.Process = Process)
     AND (IFNULL(GoodsGroupIdx, 0) = 0 OR g.GoodsGroupIdx = GoodsGroupIdx)
     AND (IFNULL(GroupDiv, '') = '' OR g.GroupDiv = GroupDiv)
     AND (UFN_Order_LikeAny(g.GoodsName, Keyword) = 1
          OR (IFNULL(KeywordSynonym, '') <> '' AND UFN_Order_LikeAny(g.GoodsName, KeywordSynonym) = 1))
     AND UFN_Order_LikeAny(g.GoodsCompany, CompanyKeyword) = 1
     AND UFN_Order_LikeAny(CONCAT(g.GoodsName, ' ', g.GoodsStd, ' ', g.GoodsMemo), Keyword2) = 1
     AND (IFNULL(REPLACE(KeywordExept, ',', ''), '') = '' OR UFN_Order_LikeAny(g.GoodsName, KeywordExept) = 0)
   ORDER BY g.GoodsName, g.GoodsStd, g.GoodsIdx;
END//

CREATE OR REPLACE PROCEDURE USP_Goods_SELECT_FOR_OrderSearch2(IN CompanyKey VARCHAR(36), IN Keyword VARCHAR(1000),
  IN CompanyKeyword VARCHAR(1000), IN KeywordExept VARCHAR(1000), IN Keyword2 VARCHAR(1000), IN KeywordSynonym VARCHAR(1000),
  IN MemberIdxOut INT, IN Process VARCHAR(1), IN TargetDate DATETIME, IN GoodsGroupIdx INT, IN GroupDiv VARCHAR(1))
BEGIN
  CALL USP_Goods_SELECT_FOR_OrderSearch1(CompanyKey, '', CompanyKeyword, KeywordExept, Keyword2, KeywordSynonym,
                                         MemberIdxOut, Process, TargetDate, GoodsGroupIdx, GroupDiv);
END//

CREATE OR REPLACE PROCEDURE USP_Goods_SELECT_FOR_OrderSearchAllCount(IN CompanyKey VARCHAR(36), IN MemberIdxOut INT, IN TargetDate DATETIME)
BEGIN
  SELECT COUNT(*) AS GoodsCount FROM TB_Goods g WHERE g.CompanyKey = CompanyKey AND g.Process = 'A';
END//

-- Stores (the extension) or clears ('aa' with DeleteTF) one picture slot; returns the goods key.
CREATE OR REPLACE PROCEDURE USP_Goods_UPDATE_FOR_OrderImage(IN CompanyKey VARCHAR(36), IN GoodsIdx INT, IN Image1 VARCHAR(10),
  IN Image2 VARCHAR(10), IN Image3 VARCHAR(10), IN DeleteTF TINYINT(1))
BEGIN
  UPDATE TB_Goods g
     SET g.Image1 = IF(Image1 IS NULL, g.Image1, IF(IFNULL(DeleteTF, 0) = 1, '', Image1)),
         g.Image2 = IF(Image2 IS NULL, g.Image2, IF(IFNULL(DeleteTF, 0) = 1, '', Image2)),
         g.Image3 = IF(Image3 IS NULL, g.Image3, IF(IFNULL(DeleteTF, 0) = 1, '', Image3)),
         g.EditDate = NOW()
   WHERE g.CompanyKey = CompanyKey AND g.GoodsIdx = GoodsIdx;
  IF ROW_COUNT() > 0 THEN
    SELECT GoodsIdx AS Idx, '' AS ErrorMessage;
  ELSE
    SELECT 0 AS Idx, '상품을 찾을 수 없습니다.' AS ErrorMessage;
  END IF;
END//

-- ---------------------------------------------------------------- orders (발주) and accepted orders (수주)
-- The orders of the member and of its partners (발주처, TB_Member_Agency).
CREATE OR REPLACE PROCEDURE USP_Do_Estimate_SELECT_For_Order(IN CompanyKey VARCHAR(36), IN MemberIdx INT, IN StartDate DATETIME,
  IN EndDate DATETIME, IN EstimateStatus VARCHAR(1), IN Keyword VARCHAR(200))
BEGIN
  SELECT e.DoDate, e.CompanyKey, e.DateIdx, e.EstimateIdx, e.EstimateStatus, e.EstimateTitle,
         CASE e.EstimateStatus WHEN 'A' THEN '확인중' WHEN 'B' THEN '확인' WHEN 'C' THEN '완료' WHEN 'D' THEN '삭제요청' ELSE '' END AS EstimateStatusText,
         e.ModifyTF, e.ConfirmDate, CASE e.GroupDiv WHEN 'A' THEN '일반' WHEN 'B' THEN '양념' WHEN 'C' THEN '소모품' ELSE '' END AS GroupDivText
    FROM TB_Estimate e
   WHERE e.CompanyKey = CompanyKey AND e.DoDiv = 'G'
     AND (e.MemberIdx = MemberIdx OR e.MemberIdx IN (SELECT a.AgencyMemberIdx FROM TB_Member_Agency a
                                                      WHERE a.CompanyKey = CompanyKey AND a.MemberIdx = MemberIdx))
     AND e.DoDate >= IFNULL(StartDate, '1900-01-01') AND e.DoDate <= IFNULL(EndDate, '2999-12-31')
     AND (IFNULL(EstimateStatus, '') = '' OR e.EstimateStatus = EstimateStatus)
     AND (IFNULL(Keyword, '') = '' OR e.EstimateTitle LIKE CONCAT('%', Keyword, '%') OR e.EtcMemo LIKE CONCAT('%', Keyword, '%'))
   ORDER BY e.DoDate DESC, e.DateIdx DESC, e.EstimateIdx DESC;
END//

-- One order header with the accepted order made from it.
CREATE OR REPLACE PROCEDURE USP_Do_Estimate_SELECT_FOR_Modify(IN CompanyKey VARCHAR(36), IN DateIdx INT, IN EstimateIdx INT)
BEGIN
  SELECT e.MemberIdx AS Memberidx, e.EstimateStatus, e.GroupDiv, e.EstimateTitle, e.EtcMemo, e.DoDate,
         CASE e.EstimateStatus WHEN 'A' THEN '확인중' WHEN 'B' THEN '확인' WHEN 'C' THEN '완료' WHEN 'D' THEN '삭제요청' ELSE '' END AS EstimateStatusText,
         IFNULL(o.DateIdx, 0) AS ObtainDateIdx, IFNULL(o.ObtainIdx, 0) AS ObtainIdx
    FROM TB_Estimate e
    LEFT JOIN TB_Obtain o ON o.CompanyKey = e.CompanyKey AND o.EstimateDateIdx = e.DateIdx AND o.EstimateIdx = e.EstimateIdx
   WHERE e.CompanyKey = CompanyKey AND e.DateIdx = DateIdx AND e.EstimateIdx = EstimateIdx
   ORDER BY o.ObtainIdx DESC LIMIT 1;
END//

-- The lines of one order with goods data and the state of their accepted lines.
CREATE OR REPLACE PROCEDURE USP_Do_Estimate_Detail_SELECT(IN CompanyKey VARCHAR(36), IN DateIdx INT, IN EstimateIdx INT)
BEGIN
  SELECT d.DetailIdx, d.GoodsIdx, d.GoodsCount, d.ReserveDate, g.TaxDiv, d.GoodsPriceShow,
         IF(g.TaxDiv = 'A', ROUND(d.GoodsPrice / 11), 0) AS GoodsTax, d.GoodsPrice AS GoodsPriceSum, d.GoodsPrice,
         g.PointOrderTF, g.GoodsCompany, g.GoodsName, g.GoodsStd, g.UnitText, d.SchoolName, d.MemberName, d.DetailMemo,
         g.Nation, g.GoodsInfo, g.GoodsMemo, g.GroupDiv AS GoodsDiv, 0 AS DetailIdx2, IFNULL(od.OutputTF, 0) AS DetailIdx3,
         IFNULL(od.DateIdx, 0) AS OrgDateIdx, IFNULL(od.ObtainIdx, 0) AS OrgIdx, IFNULL(od.DetailIdx, 0) AS OrgDetailIdx,
         g.OrderDDay, g.OrderDTime, g.Process,
         bv.BitValue AS ObtainValidTF, IFNULL(od.OrderTF, 0) AS OrderTF, IFNULL(od.OutputTF, 0) AS OutputTF, 0 AS ObtainTF,
         bp.BitValue AS PrintCartTF
    FROM TB_Estimate_Detail d
    JOIN TB_Goods g ON g.GoodsIdx = d.GoodsIdx
    LEFT JOIN TB_Obtain_Detail od ON od.CompanyKey = d.CompanyKey AND od.EstimateDateIdx = d.DateIdx AND od.EstimateIdx = d.EstimateIdx
         AND od.EstimateDetailIdx = d.DetailIdx AND od.ValidTF = 1
    JOIN TB_Order_Bit bv ON bv.BitValue = IF(od.DetailIdx IS NULL OR od.BidModifyDiv <> 'D', 1, 0)
    JOIN TB_Order_Bit bp ON bp.BitValue = IFNULL(od.PrintCartTF, 0)
   WHERE d.CompanyKey = CompanyKey AND d.DateIdx = DateIdx AND d.EstimateIdx = EstimateIdx
   ORDER BY d.DetailIdx;
END//

-- An order header: new (EstimateIdx 0) or changed. A change of an order its supplier has accepted, outside the
-- company's own auto-accept (which removes the accepted order first), is refused with -100.
CREATE OR REPLACE PROCEDURE USP_Do_Estimate_INSERT(IN CompanyKey VARCHAR(36), IN DateIdx INT, IN EstimateIdx INT, IN DoDate DATETIME,
  IN TotPrice DECIMAL(18,2), IN TotCount DECIMAL(18,2), IN EstimateTitle VARCHAR(200), IN EtcMemo VARCHAR(1000), IN GroupDiv VARCHAR(1),
  IN MemberIdx INT, IN UserIdx INT, IN DoDiv VARCHAR(1), IN DocTF VARCHAR(5), IN RequestTF VARCHAR(5), IN ModifyTF VARCHAR(5))
BEGIN
  DECLARE nDate INT DEFAULT IFNULL(NULLIF(DateIdx, 0), CAST(DATE_FORMAT(IFNULL(DoDate, NOW()), '%Y%m') AS INT));
  DECLARE nIdx INT DEFAULT IFNULL(EstimateIdx, 0);
  DECLARE nStore INT DEFAULT IFNULL((SELECT m.StoreIdx FROM TB_Member m WHERE m.MemberIdx = MemberIdx), 0);
  IF nIdx > 0 AND EXISTS (SELECT 1 FROM TB_Obtain o WHERE o.CompanyKey = CompanyKey AND o.EstimateDateIdx = nDate AND o.EstimateIdx = nIdx) THEN
    SELECT -100 AS Idx, nDate AS DateIdx, 0 AS StoreIdx, 0 AS PlaceIdx, '업체에서 수주한 발주입니다.' AS ErrorMessage;
  ELSE
    IF nIdx = 0 THEN
      SELECT IFNULL(MAX(e.EstimateIdx), 0) + 1 INTO nIdx FROM TB_Estimate e WHERE e.CompanyKey = CompanyKey AND e.DateIdx = nDate;
      INSERT INTO TB_Estimate (CompanyKey, DateIdx, EstimateIdx, DoDate, EstimateTitle, EtcMemo, MemberIdx, UserIdx, DoDiv, DocTF, RequestTF,
                               ModifyTF, GroupDiv, StoreIdx, TotPrice, TotCount)
      VALUES (CompanyKey, nDate, nIdx, IFNULL(DoDate, NOW()), IFNULL(EstimateTitle, ''), IFNULL(EtcMemo, ''), IFNULL(MemberIdx, 0),
              IFNULL(UserIdx, 0), IFNULL(DoDiv, 'G'), UFN_Order_Bit(DocTF, 1), UFN_Order_Bit(RequestTF, 1), UFN_Order_Bit(ModifyTF, 0),
              IFNULL(NULLIF(GroupDiv, ''), 'A'), nStore, IFNULL(TotPrice, 0), IFNULL(TotCount, 0));
    ELSE
      UPDATE TB_Estimate e SET e.DoDate = IFNULL(DoDate, e.DoDate), e.EstimateTitle = IFNULL(EstimateTitle, e.EstimateTitle),
             e.EtcMemo = IFNULL(EtcMemo, e.EtcMemo), e.GroupDiv = IFNULL(NULLIF(GroupDiv, ''), e.GroupDiv),
             e.TotPrice = IFNULL(TotPrice, e.TotPrice), e.TotCount = IFNULL(TotCount, e.TotCount), e.EstimateStatus = 'A', e.ModifyTF = 1
       WHERE e.CompanyKey = CompanyKey AND e.DateIdx = nDate AND e.EstimateIdx = nIdx;
    END IF;
    SELECT nIdx AS Idx, nDate AS DateIdx, nStore AS StoreIdx, 0 AS PlaceIdx, '' AS ErrorMessage;
  END IF;
END//

-- The order line itself (USP_Do_Estimate_Detail_INSERT) is the menus section's version, which takes every caller's parameters.

CREATE OR REPLACE PROCEDURE USP_Do_Estimate_Detail_DELETE_One(IN CompanyKey VARCHAR(36), IN DateIdx INT, IN EstimateIdx INT, IN DetailIdx INT)
BEGIN
  DELETE FROM TB_Estimate_Detail WHERE TB_Estimate_Detail.CompanyKey = CompanyKey AND TB_Estimate_Detail.DateIdx = DateIdx
     AND TB_Estimate_Detail.EstimateIdx = EstimateIdx AND TB_Estimate_Detail.DetailIdx = DetailIdx;
  SELECT ROW_COUNT() AS Result;
END//

-- Deletes an order not yet confirmed, or one whose accepted order nothing has touched yet when the company
-- accepts orders itself (the caller has checked the cut-off); any other order becomes a delete request (D).
CREATE OR REPLACE PROCEDURE USP_Do_Estimate_DELETE_FOR_Other(IN CompanyKey VARCHAR(36), IN DateIdx INT, IN EstimateIdx INT)
BEGIN
  DECLARE strStatus CHAR(1);
  DECLARE blnAuto TINYINT DEFAULT IFNULL((SELECT c.OrderAutoObtain FROM TB_Company c WHERE c.CompanyKey = CompanyKey), 0);
  SELECT e.EstimateStatus INTO strStatus FROM TB_Estimate e
   WHERE e.CompanyKey = CompanyKey AND e.DateIdx = DateIdx AND e.EstimateIdx = EstimateIdx;
  IF strStatus IS NULL THEN
    SELECT 0 AS Idx, '발주서를 찾을 수 없습니다.' AS ErrorMessage;
  ELSEIF strStatus = 'A' OR (blnAuto = 1 AND NOT EXISTS (
           SELECT 1 FROM TB_Obtain_Detail od JOIN TB_Obtain o ON o.CompanyKey = od.CompanyKey AND o.DateIdx = od.DateIdx AND o.ObtainIdx = od.ObtainIdx
            WHERE o.CompanyKey = CompanyKey AND o.EstimateDateIdx = DateIdx AND o.EstimateIdx = EstimateIdx
              AND (od.OutputTF > 0 OR od.OrderTF > 0 OR od.PrintCartTF = 1))) THEN
    DELETE od FROM TB_Obtain_Detail od JOIN TB_Obtain o ON o.CompanyKey = od.CompanyKey AND o.DateIdx = od.DateIdx AND o.ObtainIdx = od.ObtainIdx
     WHERE o.CompanyKey = CompanyKey AND o.EstimateDateIdx = DateIdx AND o.EstimateIdx = EstimateIdx;
    DELETE FROM TB_Obtain WHERE TB_Obtain.CompanyKey = CompanyKey AND TB_Obtain.EstimateDateIdx = DateIdx AND TB_Obtain.EstimateIdx = EstimateIdx;
    DELETE FROM TB_Estimate_Detail WHERE TB_Estimate_Detail.CompanyKey = CompanyKey AND TB_Estimate_Detail.DateIdx = DateIdx
       AND TB_Estimate_Detail.EstimateIdx = EstimateIdx;
    DELETE FROM TB_Estimate WHERE TB_Estimate.CompanyKey = CompanyKey AND TB_Estimate.DateIdx = DateIdx AND TB_Estimate.EstimateIdx = EstimateIdx;
    SELECT EstimateIdx AS Idx, '' AS ErrorMessage;
  ELSE
    UPDATE TB_Estimate e SET e.EstimateStatus = 'D' WHERE e.CompanyKey = CompanyKey AND e.DateIdx = DateIdx AND e.EstimateIdx = EstimateIdx;
    SELECT EstimateIdx AS Idx, '' AS ErrorMessage;
  END IF;
END//

-- Accepts a saved order as a whole (frmEstimateReg with the company's auto-accept): header and one line per order line.
CREATE OR REPLACE PROCEDURE USP_Do_Obtain_INSERT_at_Estimate(IN CompanyKey VARCHAR(36), IN DateIdx INT, IN EstimateIdx INT, IN RunDiv VARCHAR(1))
BEGIN
  DECLARE nDate INT;
  DECLARE nIdx INT;
  SELECT CAST(DATE_FORMAT(e.DoDate, '%Y%m') AS INT) INTO nDate FROM TB_Estimate e
   WHERE e.CompanyKey = CompanyKey AND e.DateIdx = DateIdx AND e.EstimateIdx = EstimateIdx;
  IF nDate IS NULL THEN
    SELECT 0 AS Idx, 0 AS DateIdx, '발주서를 찾을 수 없습니다.' AS ErrorMessage;
  ELSEIF EXISTS (SELECT 1 FROM TB_Obtain o WHERE o.CompanyKey = CompanyKey AND o.EstimateDateIdx = DateIdx AND o.EstimateIdx = EstimateIdx) THEN
    SELECT 0 AS Idx, 0 AS DateIdx, '이미 수주된 발주입니다.' AS ErrorMessage;
  ELSE
    SELECT IFNULL(MAX(o.ObtainIdx), 0) + 1 INTO nIdx FROM TB_Obtain o WHERE o.CompanyKey = CompanyKey AND o.DateIdx = nDate;
    INSERT INTO TB_Obtain (CompanyKey, DateIdx, ObtainIdx, DoDate, MemberIdx, StoreIdx, PlaceIdx, OrderTitle, EtcMemo, UserIdx, EstimateDateIdx, EstimateIdx)
    SELECT e.CompanyKey, nDate, nIdx, e.DoDate, e.MemberIdx, e.StoreIdx, e.PlaceIdx, e.EstimateTitle, e.EtcMemo, e.UserIdx, e.DateIdx, e.EstimateIdx
      FROM TB_Estimate e WHERE e.CompanyKey = CompanyKey AND e.DateIdx = DateIdx AND e.EstimateIdx = EstimateIdx;
    INSERT INTO TB_Obtain_Detail (CompanyKey, DateIdx, ObtainIdx, DetailIdx, DetailIdxPre, ReserveDate, GoodsIdx, GoodsCount, GoodsCountOrg,
           GoodsPriceShow, GoodsPrice, GoodsTax, DetailMemo, SchoolNickName, TargetName, DocDate, EstimateDateIdx, EstimateIdx, EstimateDetailIdx,
           DetailNo, UserIdx)
    SELECT d.CompanyKey, nDate, nIdx, d.DetailIdx, d.DetailIdx, d.ReserveDate, d.GoodsIdx, d.GoodsCount, d.GoodsCount,
           IFNULL(NULLIF(d.GoodsPriceShow, 0), g.PriceShow), IF(d.GoodsPrice = 0, ROUND(d.GoodsCount * g.PriceShow), d.GoodsPrice),
           IF(g.TaxDiv = 'A', ROUND(IF(d.GoodsPrice = 0, ROUND(d.GoodsCount * g.PriceShow), d.GoodsPrice) / 11), 0), d.DetailMemo, d.SchoolName, d.MemberName, d.ReserveDate,
           d.DateIdx, d.EstimateIdx, d.DetailIdx, d.DetailIdx, e.UserIdx
      FROM TB_Estimate_Detail d
      JOIN TB_Estimate e ON e.CompanyKey = d.CompanyKey AND e.DateIdx = d.DateIdx AND e.EstimateIdx = d.EstimateIdx
      JOIN TB_Goods g ON g.GoodsIdx = d.GoodsIdx
     WHERE d.CompanyKey = CompanyKey AND d.DateIdx = DateIdx AND d.EstimateIdx = EstimateIdx;
    CALL USP_Do_Obtain_UPDATE_FOR_Tot_Row(CompanyKey, nDate, nIdx);
    UPDATE TB_Estimate e SET e.EstimateStatus = 'B', e.ConfirmDate = NOW()
     WHERE e.CompanyKey = CompanyKey AND e.DateIdx = DateIdx AND e.EstimateIdx = EstimateIdx;
    SELECT nIdx AS Idx, nDate AS DateIdx, '' AS ErrorMessage;
  END IF;
END//

-- Removes an accepted order before it is made again from its changed order: refused once a line is ordered,
-- output or (CheckPrintTF) printed. The order goes back to 확인중.
CREATE OR REPLACE PROCEDURE USP_Do_Obtain_DELETE(IN CompanyKey VARCHAR(36), IN DateIdx INT, IN ObtainIdx INT, IN OrderDeleteTF TINYINT(1),
  IN CheckPrintTF TINYINT(1))
BEGIN
  IF EXISTS (SELECT 1 FROM TB_Obtain_Detail od WHERE od.CompanyKey = CompanyKey AND od.DateIdx = DateIdx AND od.ObtainIdx = ObtainIdx
              AND od.ValidTF = 1 AND (od.OrderTF > 0 OR od.OutputTF > 0 OR (IFNULL(CheckPrintTF, 1) = 1 AND od.PrintCartTF = 1))) THEN
    SELECT 0 AS Idx, '출력 또는 출고된 수주가 있어 변경할 수 없습니다.' AS ErrorMessage;
  ELSE
    UPDATE TB_Estimate e JOIN TB_Obtain o ON o.CompanyKey = e.CompanyKey AND o.EstimateDateIdx = e.DateIdx AND o.EstimateIdx = e.EstimateIdx
       SET e.EstimateStatus = 'A', e.ConfirmDate = NULL
     WHERE o.CompanyKey = CompanyKey AND o.DateIdx = DateIdx AND o.ObtainIdx = ObtainIdx;
    DELETE FROM TB_Obtain_Detail WHERE TB_Obtain_Detail.CompanyKey = CompanyKey AND TB_Obtain_Detail.DateIdx = DateIdx
       AND TB_Obtain_Detail.ObtainIdx = ObtainIdx;
    DELETE FROM TB_Obtain WHERE TB_Obtain.CompanyKey = CompanyKey AND TB_Obtain.DateIdx = DateIdx AND TB_Obtain.ObtainIdx = ObtainIdx;
    SELECT ObtainIdx AS Idx, '' AS ErrorMessage;
  END IF;
END//

-- An empty accepted-order header for lines of one member, store, place and month (frmEstimateReg2).
CREATE OR REPLACE PROCEDURE USP_Do_Obtain_INSERT_at_Estimate2(IN CompanyKey VARCHAR(36), IN DoDate DATETIME, IN StoreIdx INT, IN PlaceIdx INT,
  IN EstimateDateIdx INT, IN EstimateIdx INT, IN MemberIdx INT, IN OrderTitle VARCHAR(200), IN EtcMemo VARCHAR(1000), IN UserIdx INT)
BEGIN
  DECLARE nDate INT DEFAULT CAST(DATE_FORMAT(IFNULL(DoDate, NOW()), '%Y%m') AS INT);
  DECLARE nIdx INT;
  SELECT IFNULL(MAX(o.ObtainIdx), 0) + 1 INTO nIdx FROM TB_Obtain o WHERE o.CompanyKey = CompanyKey AND o.DateIdx = nDate;
  INSERT INTO TB_Obtain (CompanyKey, DateIdx, ObtainIdx, DoDate, MemberIdx, StoreIdx, PlaceIdx, OrderTitle, EtcMemo, UserIdx, EstimateDateIdx, EstimateIdx)
  VALUES (CompanyKey, nDate, nIdx, IFNULL(DoDate, NOW()), IFNULL(MemberIdx, 0), IFNULL(StoreIdx, 0), IFNULL(PlaceIdx, 0), IFNULL(OrderTitle, ''),
          IFNULL(EtcMemo, ''), IFNULL(UserIdx, 0), IFNULL(EstimateDateIdx, 0), IFNULL(EstimateIdx, 0));
  SELECT nIdx AS Idx, nDate AS DateIdx, '' AS ErrorMessage;
END//

-- One accepted line made from an order line; returns its DetailIdx first. Its order becomes 확인.
CREATE OR REPLACE PROCEDURE USP_Do_Obtain_Detail_INSERT_at_Estimate(IN CompanyKey VARCHAR(36), IN DateIdx INT, IN ObtainIdx INT,
  IN ReserveDate DATETIME, IN GoodsPriceShow DECIMAL(18,2), IN GoodsCount DECIMAL(18,4), IN GoodsCountOrg DECIMAL(18,4),
  IN ExchangeX DECIMAL(18,4), IN ExchangeD DECIMAL(18,4), IN ExchangeText VARCHAR(50), IN GoodsPrice DECIMAL(18,2), IN GoodsTax DECIMAL(18,2),
  IN DetailMemo VARCHAR(500), IN SchoolNickName VARCHAR(100), IN TargetName VARCHAR(100), IN GoodsIdx INT, IN SchoolIdx INT,
  IN EstimateDateIdx INT, IN EstimateIdx INT, IN EstimateDetailIdx INT)
BEGIN
  DECLARE nIdx INT;
  SELECT IFNULL(MAX(d.DetailIdx), 0) + 1 INTO nIdx FROM TB_Obtain_Detail d
   WHERE d.CompanyKey = CompanyKey AND d.DateIdx = DateIdx AND d.ObtainIdx = ObtainIdx;
  INSERT INTO TB_Obtain_Detail (CompanyKey, DateIdx, ObtainIdx, DetailIdx, DetailIdxPre, ReserveDate, GoodsIdx, GoodsCount, GoodsCountOrg,
         ExchangeX, ExchangeD, ExchangeText, GoodsPriceShow, GoodsPrice, GoodsTax, DetailMemo, SchoolNickName, TargetName, SchoolIdx, DocDate,
         EstimateDateIdx, EstimateIdx, EstimateDetailIdx, DetailNo)
  VALUES (CompanyKey, DateIdx, ObtainIdx, nIdx, nIdx, ReserveDate, IFNULL(GoodsIdx, 0), IFNULL(GoodsCount, 0), IFNULL(GoodsCountOrg, IFNULL(GoodsCount, 0)),
          IFNULL(NULLIF(ExchangeX, 0), 1), IFNULL(NULLIF(ExchangeD, 0), 1), IFNULL(ExchangeText, ''), IFNULL(GoodsPriceShow, 0),
          IFNULL(GoodsPrice, 0), IFNULL(GoodsTax, 0), IFNULL(DetailMemo, ''), IFNULL(SchoolNickName, ''), IFNULL(TargetName, ''),
          IFNULL(SchoolIdx, 0), ReserveDate, IFNULL(EstimateDateIdx, 0), IFNULL(EstimateIdx, 0), IFNULL(EstimateDetailIdx, 0), nIdx);
  UPDATE TB_Estimate e SET e.EstimateStatus = 'B', e.ConfirmDate = IFNULL(e.ConfirmDate, NOW())
   WHERE e.CompanyKey = CompanyKey AND e.DateIdx = EstimateDateIdx AND e.EstimateIdx = EstimateIdx;
  SELECT nIdx AS Idx;
END//

-- Removes every version of the accepted line (its current DetailIdx given) whose order line was removed.
CREATE OR REPLACE PROCEDURE USP_Do_Obtain_Detail_DELETE_Order(IN CompanyKey VARCHAR(36), IN DateIdx INT, IN ObtainIdx INT, IN DetailIdx INT)
BEGIN
  DECLARE nPre INT DEFAULT IFNULL((SELECT d.DetailIdxPre FROM TB_Obtain_Detail d WHERE d.CompanyKey = CompanyKey AND d.DateIdx = DateIdx
                                    AND d.ObtainIdx = ObtainIdx AND d.DetailIdx = DetailIdx), 0);
  DELETE FROM TB_Obtain_Detail WHERE TB_Obtain_Detail.CompanyKey = CompanyKey AND TB_Obtain_Detail.DateIdx = DateIdx
     AND TB_Obtain_Detail.ObtainIdx = ObtainIdx AND TB_Obtain_Detail.DetailIdxPre = nPre;
  CALL USP_Do_Obtain_UPDATE_FOR_Tot_Row(CompanyKey, DateIdx, ObtainIdx);
  SELECT nPre AS Idx;
END//

-- Header totals from the current lines.
CREATE OR REPLACE PROCEDURE USP_Do_Obtain_UPDATE_FOR_Tot_Row(IN CompanyKey VARCHAR(36), IN DateIdx INT, IN ObtainIdx INT)
BEGIN
  UPDATE TB_Obtain o
     SET o.TotPrice = IFNULL((SELECT SUM(d.GoodsPrice) FROM TB_Obtain_Detail d WHERE d.CompanyKey = o.CompanyKey AND d.DateIdx = o.DateIdx
                               AND d.ObtainIdx = o.ObtainIdx AND d.ValidTF = 1), 0),
         o.TotTax = IFNULL((SELECT SUM(d.GoodsTax) FROM TB_Obtain_Detail d WHERE d.CompanyKey = o.CompanyKey AND d.DateIdx = o.DateIdx
                             AND d.ObtainIdx = o.ObtainIdx AND d.ValidTF = 1), 0),
         o.TotCount = IFNULL((SELECT SUM(d.GoodsCount) FROM TB_Obtain_Detail d WHERE d.CompanyKey = o.CompanyKey AND d.DateIdx = o.DateIdx
                               AND d.ObtainIdx = o.ObtainIdx AND d.ValidTF = 1), 0)
   WHERE o.CompanyKey = CompanyKey AND o.DateIdx = DateIdx AND o.ObtainIdx = ObtainIdx;
END//

CREATE OR REPLACE PROCEDURE USP_Do_Obtain_UPDATE_FOR_Tot(IN CompanyKey VARCHAR(36), IN DateIdx INT, IN ObtainIdx INT)
BEGIN
  CALL USP_Do_Obtain_UPDATE_FOR_Tot_Row(CompanyKey, DateIdx, ObtainIdx);
  SELECT ObtainIdx AS Idx;
END//

DELIMITER ;

-- Every order line of the new layout (frmEstimateReg2) with its current accepted line: the grid's columns.
CREATE OR REPLACE VIEW VW_Estimate_Line AS
SELECT d.CompanyKey, e.MemberIdx, e.EstimateStatus, e.DoDiv,
       bv.BitValue AS ObtainValidTF, DATE(IFNULL(od.ReserveDate, d.ReserveDate)) AS ReserveDate, e.DoDate, IFNULL(od.OutputTF, 0) AS OutputTF,
       IFNULL(od.OrderTF, 0) AS OrderTF, IFNULL(od.ObtainIdx, 0) AS ObtainIdx, IFNULL(od.DateIdx, 0) AS ObtainDateIdx,
       bl.BitValue AS PrintLabelTF, IFNULL(od.PrintCartTF, 0) AS PrintCartTF,
       (SELECT COUNT(*) FROM TB_Estimate_Detail k
          JOIN TB_Estimate ke ON ke.CompanyKey = k.CompanyKey AND ke.DateIdx = k.DateIdx AND ke.EstimateIdx = k.EstimateIdx
         WHERE ke.CompanyKey = d.CompanyKey AND ke.ModifyTF = 1 AND ke.EstimateStatus = 'A' AND k.OrgObtainDateIdx = od.DateIdx
           AND k.OrgObtainIdx = od.ObtainIdx AND k.OrgObtainDetailIdxPre = od.DetailIdxPre) AS ModifyOrderTF,
       d.OrgObtainDetailIdxPre AS DetailIdxPrePre, d.GoodsPriceShow AS GoodsPriceOrder, g.TaxDiv, d.GoodsPriceShow,
       IFNULL(od.GoodsPrice, d.GoodsPrice) AS GoodsPrice, IFNULL(od.GoodsTax, IF(g.TaxDiv = 'A', ROUND(d.GoodsPrice / 11), 0)) AS GoodsTax,
       g.PointOrderTF, g.GoodsName, g.GoodsStd, IFNULL(od.GoodsCount, d.GoodsCount) AS GoodsCount, g.UnitText,
       CASE IFNULL(od.BidModifyDiv, '') WHEN 'C' THEN '일자변경' WHEN 'H' THEN '수량증가' WHEN 'I' THEN '수량감소' WHEN 'D' THEN '삭제' ELSE '' END AS ModifyText,
       d.SchoolName AS SchoolNickName, d.MemberName AS TargetName, IFNULL(NULLIF(m.CompanyNickName, ''), m.CompanyTitle) AS CompanyNickNameOut,
       d.DetailMemo, e.EstimateTitle, e.EtcMemo, g.GoodsCompany, g.Nation, g.OrderDDay, g.OrderDTime, g.Explain1, d.GoodsIdx,
       e.StoreIdx, e.PlaceIdx, e.MemberIdx AS MemberOutIdx, 0 AS MemberInIdx, g.GoodsInfo, 1 AS UnitExchangeX, 1 AS UnitExchangeD,
       0 AS NewMatchTF, 0 AS SchoolIdx, d.DateIdx, d.EstimateIdx, d.DetailIdx, IFNULL(od.DetailIdx, 0) AS ObtainDetailIdx,
       IFNULL(od.DetailIdxPre, 0) AS ObtainDetailIdxPre, d.OrgObtainDateIdx AS ObtainDateIdxPre, d.OrgObtainIdx AS ObtainIdxPre,
       e.DocTF, e.RequestTF, IFNULL(m.PriceLevel, 'B') AS PriceLevel, IFNULL(od.GoodsCount, d.GoodsCount) AS OrgGoodsCount,
       DATE(IFNULL(od.ReserveDate, d.ReserveDate)) AS OrgReserveDate, '' AS BidGoodsName, '' AS BidGoodsStd, '' AS Unit, '' AS BidGoodsMemo
  FROM TB_Estimate_Detail d
  JOIN TB_Estimate e ON e.CompanyKey = d.CompanyKey AND e.DateIdx = d.DateIdx AND e.EstimateIdx = d.EstimateIdx
  JOIN TB_Goods g ON g.GoodsIdx = d.GoodsIdx
  LEFT JOIN TB_Member m ON m.MemberIdx = e.MemberIdx
  LEFT JOIN TB_Obtain_Detail od ON od.CompanyKey = d.CompanyKey AND od.EstimateDateIdx = d.DateIdx AND od.EstimateIdx = d.EstimateIdx
       AND od.EstimateDetailIdx = d.DetailIdx AND od.ValidTF = 1
  JOIN TB_Order_Bit bv ON bv.BitValue = IF(od.DetailIdx IS NULL OR od.BidModifyDiv <> 'D', 1, 0)
  JOIN TB_Order_Bit bl ON bl.BitValue = IFNULL(od.PrintLabelTF, 0);

DELIMITER //

-- The member's order lines in a period. EstimateStatus: A 등록 (accepted), B 미등록 (waiting), C 반려.
CREATE OR REPLACE PROCEDURE USP_Do_Estimate_Detail_SELECT_For_Order(IN CompanyKey VARCHAR(36), IN MemberIdx INT, IN EstimateStatus VARCHAR(1),
  IN StartDate DATETIME, IN EndDate DATETIME, IN Keyword VARCHAR(200), IN ShowZeroCount TINYINT(1), IN OnyValidTF TINYINT(1))
BEGIN
  SELECT v.* FROM VW_Estimate_Line v
   WHERE v.CompanyKey = CompanyKey AND v.MemberIdx = MemberIdx
     AND v.ReserveDate >= DATE(IFNULL(StartDate, '1900-01-01')) AND v.ReserveDate <= IFNULL(EndDate, '2999-12-31')
     AND (IFNULL(EstimateStatus, '') = '' OR (EstimateStatus = 'A' AND v.ObtainIdx > 0)
          OR (EstimateStatus = 'B' AND v.ObtainIdx = 0 AND v.EstimateStatus <> 'C') OR (EstimateStatus = 'C' AND v.ObtainIdx = 0 AND v.EstimateStatus = 'C'))
     AND (IFNULL(Keyword, '') = '' OR v.GoodsName LIKE CONCAT('%', Keyword, '%') OR v.EstimateTitle LIKE CONCAT('%', Keyword, '%'))
     AND (IFNULL(ShowZeroCount, 0) = 1 OR v.GoodsCount <> 0)
     AND (IFNULL(OnyValidTF, 0) = 0 OR v.ObtainValidTF = 1)
   ORDER BY v.ReserveDate, v.DetailIdx;
END//

-- Line counts per delivery date: accepted, waiting, rejected.
CREATE OR REPLACE PROCEDURE USP_Do_Estimate_Detail_SELECT_For_Order_Date(IN CompanyKey VARCHAR(36), IN EstimateStatus VARCHAR(1),
  IN StartDate DATETIME, IN EndDate DATETIME, IN Keyword VARCHAR(200), IN OnyValidTF TINYINT(1), IN ShowZeroCount TINYINT(1), IN MemberIdx INT)
BEGIN
  SELECT v.ReserveDate, SUM(v.ObtainIdx > 0) AS CountReg, SUM(v.ObtainIdx = 0 AND v.EstimateStatus <> 'C') AS CountNon,
         SUM(v.ObtainIdx = 0 AND v.EstimateStatus = 'C') AS CountNonC
    FROM VW_Estimate_Line v
   WHERE v.CompanyKey = CompanyKey AND v.MemberIdx = MemberIdx
     AND v.ReserveDate >= DATE(IFNULL(StartDate, '1900-01-01')) AND v.ReserveDate <= IFNULL(EndDate, '2999-12-31')
     AND (IFNULL(EstimateStatus, '') = '' OR (EstimateStatus = 'A' AND v.ObtainIdx > 0)
          OR (EstimateStatus = 'B' AND v.ObtainIdx = 0 AND v.EstimateStatus <> 'C') OR (EstimateStatus = 'C' AND v.ObtainIdx = 0 AND v.EstimateStatus = 'C'))
     AND (IFNULL(Keyword, '') = '' OR v.GoodsName LIKE CONCAT('%', Keyword, '%') OR v.EstimateTitle LIKE CONCAT('%', Keyword, '%'))
     AND (IFNULL(ShowZeroCount, 0) = 1 OR v.GoodsCount <> 0)
     AND (IFNULL(OnyValidTF, 0) = 0 OR v.ObtainValidTF = 1)
   GROUP BY v.ReserveDate ORDER BY v.ReserveDate;
END//

-- ---------------------------------------------------------------- workbook order drafts (엑셀 임시저장)
-- Creates or updates a draft header; an update drops the old lines, which the caller then writes again.
CREATE OR REPLACE PROCEDURE USP_Do_OrderExcel_INSERT(IN CompanyKey VARCHAR(36), IN DateIdx INT, IN OrderExcelIdx INT, IN DoDate DATETIME,
  IN OrderExcelTitle VARCHAR(200), IN EtcMemo VARCHAR(1000), IN ServingCount DECIMAL(18,2), IN MemberIdx INT, IN TotPrice DECIMAL(18,2),
  IN TotTax DECIMAL(18,2), IN TotCount DECIMAL(18,2), IN GroupDiv VARCHAR(1))
BEGIN
  DECLARE intIdx INT DEFAULT IFNULL(OrderExcelIdx, 0);
  IF intIdx > 0 AND NOT EXISTS (SELECT 1 FROM TB_Do_OrderExcel x WHERE x.OrderExcelIdx = intIdx AND x.CompanyKey = CompanyKey) THEN
    SET intIdx = 0;
  END IF;
  IF intIdx = 0 THEN
    INSERT INTO TB_Do_OrderExcel (CompanyKey, DateIdx, DoDate, OrderExcelTitle, EtcMemo, ServingCount, MemberIdx, TotPrice, TotTax, TotCount, GroupDiv)
    VALUES (CompanyKey, DATE_FORMAT(IFNULL(DoDate, NOW()), '%Y%m'), IFNULL(DoDate, NOW()), IFNULL(OrderExcelTitle, ''), IFNULL(EtcMemo, ''),
            IFNULL(ServingCount, 0), IFNULL(MemberIdx, 0), IFNULL(TotPrice, 0), IFNULL(TotTax, 0), IFNULL(TotCount, 0), IFNULL(NULLIF(GroupDiv, ''), 'A'));
    SET intIdx = LAST_INSERT_ID();
  ELSE
    UPDATE TB_Do_OrderExcel x
       SET x.DoDate = IFNULL(DoDate, x.DoDate), x.OrderExcelTitle = IFNULL(OrderExcelTitle, x.OrderExcelTitle), x.EtcMemo = IFNULL(EtcMemo, x.EtcMemo),
           x.ServingCount = IFNULL(ServingCount, x.ServingCount), x.TotPrice = IFNULL(TotPrice, x.TotPrice), x.TotTax = IFNULL(TotTax, x.TotTax),
           x.TotCount = IFNULL(TotCount, x.TotCount), x.GroupDiv = IFNULL(NULLIF(GroupDiv, ''), x.GroupDiv)
     WHERE x.OrderExcelIdx = intIdx;
    DELETE FROM TB_Do_OrderExcel_Detail WHERE TB_Do_OrderExcel_Detail.OrderExcelIdx = intIdx;
  END IF;
  SELECT x.OrderExcelIdx AS Idx, x.DateIdx, '' AS ErrorMessage FROM TB_Do_OrderExcel x WHERE x.OrderExcelIdx = intIdx;
END//

-- One draft line (the header save has dropped the old ones, so every line is written anew).
CREATE OR REPLACE PROCEDURE USP_Do_OrderExcel_Detail_INSERT(IN CompanyKey VARCHAR(36), IN DateIdx INT, IN OrderExcelIdx INT, IN DetailIdx INT,
  IN ReserveDate DATETIME, IN GoodsPriceShow DECIMAL(18,2), IN GoodsCount DECIMAL(18,2), IN GoodsIdx INT, IN DetailMemo VARCHAR(500),
  IN FoodGroup VARCHAR(100), IN FoodName VARCHAR(100), IN GoodsName VARCHAR(200), IN GoodsStd VARCHAR(100), IN UnitText VARCHAR(20),
  IN Nation VARCHAR(50), IN GoodsCompany VARCHAR(100), IN GoodsCode VARCHAR(50), IN GoodsMemo VARCHAR(500), IN SchoolName VARCHAR(100),
  IN MemberName VARCHAR(100), IN UnitExchangeX DECIMAL(18,4), IN UnitExchangeD DECIMAL(18,4), IN UnitExchangeText VARCHAR(50))
BEGIN
  INSERT INTO TB_Do_OrderExcel_Detail (CompanyKey, DateIdx, OrderExcelIdx, ReserveDate, GoodsPriceShow, GoodsCount, GoodsIdx, DetailMemo, FoodGroup,
                                       FoodName, GoodsName, GoodsStd, UnitText, Nation, GoodsCompany, GoodsCode, GoodsMemo, SchoolName, MemberName,
                                       UnitExchangeX, UnitExchangeD, UnitExchangeText)
  VALUES (CompanyKey, IFNULL(DateIdx, 0), OrderExcelIdx, IFNULL(ReserveDate, CURDATE()), IFNULL(GoodsPriceShow, 0), IFNULL(GoodsCount, 0),
          IFNULL(GoodsIdx, 0), IFNULL(DetailMemo, ''), IFNULL(FoodGroup, ''), IFNULL(FoodName, ''), IFNULL(GoodsName, ''), IFNULL(GoodsStd, ''),
          IFNULL(UnitText, ''), IFNULL(Nation, ''), IFNULL(GoodsCompany, ''), IFNULL(GoodsCode, ''), IFNULL(GoodsMemo, ''), IFNULL(SchoolName, ''),
          IFNULL(MemberName, ''), IFNULL(NULLIF(UnitExchangeX, 0), 1), IFNULL(NULLIF(UnitExchangeD, 0), 1), IFNULL(UnitExchangeText, ''));
  SELECT LAST_INSERT_ID() AS Idx;
END//

CREATE OR REPLACE PROCEDURE USP_Do_OrderExcel_SELECT_FOR_Modify(IN CompanyKey VARCHAR(36), IN DateIdx INT, IN OrderExcelIdx INT, IN MemberIdx INT)
BEGIN
  SELECT x.OrderExcelTitle, x.EtcMemo, x.GroupDiv, x.DoDate, x.ServingCount, x.DateIdx, x.OrderExcelIdx
    FROM TB_Do_OrderExcel x WHERE x.CompanyKey = CompanyKey AND x.OrderExcelIdx = OrderExcelIdx;
END//

CREATE OR REPLACE PROCEDURE USP_Do_OrderExcel_SELECT_For_List(IN CompanyKey VARCHAR(36), IN MemberIdx INT, IN Keyword VARCHAR(200),
  IN StartDate DATETIME, IN EndDate DATETIME)
BEGIN
  SELECT x.RegDate AS DoDate, x.OrderExcelTitle, x.ServingCount, x.EtcMemo, x.DateIdx, x.OrderExcelIdx
    FROM TB_Do_OrderExcel x
   WHERE x.CompanyKey = CompanyKey AND x.MemberIdx = IFNULL(MemberIdx, x.MemberIdx)
     AND x.RegDate >= IFNULL(StartDate, '1900-01-01') AND x.RegDate <= IFNULL(EndDate, '2999-12-31')
     AND (IFNULL(Keyword, '') = '' OR x.OrderExcelTitle LIKE CONCAT('%', Keyword, '%') OR x.EtcMemo LIKE CONCAT('%', Keyword, '%'))
   ORDER BY x.RegDate DESC, x.OrderExcelIdx DESC;
END//

-- Draft lines: the workbook's texts (Bid*) beside the matched goods' current data.
CREATE OR REPLACE PROCEDURE USP_Do_OrderExcel_Detail_SELECT(IN CompanyKey VARCHAR(36), IN DateIdx INT, IN OrderExcelIdx INT, IN MemberIdx INT)
BEGIN
  SELECT x.ReserveDate, x.GoodsCode, x.GoodsName AS BidGoodsName, x.GoodsStd AS BidGoodsStd, x.UnitText AS Unit, x.GoodsCount,
         x.GoodsPriceShow AS GoodsPriceOrder, x.FoodGroup, x.FoodName, x.SchoolName, x.MemberName, x.GoodsMemo AS BidGoodsMemo,
         x.Nation AS BidNation, x.GoodsCompany AS BidGoodsCompany, bm.BitValue AS MatchTF, IFNULL(g.GoodsCompany, '') AS CompanyNickName,
         IFNULL(g.GoodsCompany, '') AS GoodsCompany, IFNULL(g.GoodsName, '') AS GoodsName, IFNULL(g.GoodsStd, '') AS GoodsStd,
         IFNULL(g.UnitText, '') AS UnitText, IFNULL(g.Nation, '') AS Nation, IFNULL(g.PriceShow, 0) AS GoodsPriceShow,
         x.UnitExchangeText AS BidUnitExchangeText, IFNULL(g.PriceShow, 0) * x.UnitExchangeX / x.UnitExchangeD AS PriceExchange,
         ROUND(IFNULL(g.PriceShow, 0) * x.UnitExchangeX / x.UnitExchangeD * x.GoodsCount) AS GoodsPrice,
         ROUND(IFNULL(g.PriceShow, 0) * x.UnitExchangeX / x.UnitExchangeD * x.GoodsCount) AS GoodsPriceSum,
         IF(IFNULL(g.TaxDiv, 'A') = 'A', ROUND(IFNULL(g.PriceShow, 0) * x.UnitExchangeX / x.UnitExchangeD * x.GoodsCount / 11), 0) AS GoodsTax,
         IFNULL(g.TaxDiv, 'A') AS TaxDiv, x.DetailMemo, IFNULL(g.OrderDDay, 0) AS OrderDDay, IFNULL(g.OrderDTime, 0) AS OrderDTime,
         IFNULL(g.PointOrderTF, bz.BitValue) AS PointOrderTF, x.GoodsIdx, IFNULL(g.GoodsInfo, '') AS GoodsInfo, IFNULL(g.GoodsMemo, '') AS GoodsMemo,
         IFNULL(g.Process, 'A') AS Process, IFNULL(g.GroupDiv, '') AS GoodsDiv,
         x.UnitExchangeX AS BidUnitExchangeX, x.UnitExchangeD AS BidUnitExchangeD, x.DateIdx, x.OrderExcelIdx, x.DetailIdx, bz.BitValue AS ModifyTF
    FROM TB_Do_OrderExcel_Detail x
    LEFT JOIN TB_Goods g ON g.GoodsIdx = x.GoodsIdx AND x.GoodsIdx > 0
    JOIN TB_Order_Bit bm ON bm.BitValue = IF(x.GoodsIdx > 0, 1, 0)
    JOIN TB_Order_Bit bz ON bz.BitValue = 0
   WHERE x.CompanyKey = CompanyKey AND x.OrderExcelIdx = OrderExcelIdx
   ORDER BY x.DetailIdx;
END//

-- Draft lines as new, unsaved lines of the new order layout (matched lines only; nothing is saved yet).
CREATE OR REPLACE PROCEDURE USP_Do_OrderExcel_Detail_SELECT2(IN CompanyKey VARCHAR(36), IN DateIdx INT, IN OrderExcelIdx INT, IN MemberIdx INT)
BEGIN
  SELECT b1.BitValue AS ObtainValidTF, x.ReserveDate, h.DoDate, 0 AS OutputTF, 0 AS OrderTF, 0 AS ObtainIdx, 0 AS ObtainDateIdx,
         b0.BitValue AS PrintLabelTF, 0 AS PrintCartTF, 0 AS ModifyOrderTF, 0 AS DetailIdxPrePre, x.GoodsPriceShow AS GoodsPriceOrder, g.TaxDiv,
         g.PriceShow AS GoodsPriceShow, ROUND(g.PriceShow * x.UnitExchangeX / x.UnitExchangeD * x.GoodsCount) AS GoodsPrice,
         IF(g.TaxDiv = 'A', ROUND(g.PriceShow * x.UnitExchangeX / x.UnitExchangeD * x.GoodsCount / 11), 0) AS GoodsTax, g.PointOrderTF,
         g.GoodsName, g.GoodsStd, x.GoodsCount, g.UnitText, '' AS ModifyText, x.SchoolName AS SchoolNickName, x.MemberName AS TargetName,
         IFNULL(NULLIF(m.CompanyNickname, ''), m.CompanyTitle) AS CompanyNickNameOut, x.DetailMemo, h.OrderExcelTitle AS EstimateTitle,
         h.EtcMemo, g.GoodsCompany, g.Nation, g.OrderDDay, g.OrderDTime, g.Explain1, x.GoodsIdx, 0 AS StoreIdx, 0 AS PlaceIdx,
         h.MemberIdx AS MemberOutIdx, 0 AS MemberInIdx, g.GoodsInfo, x.UnitExchangeX, x.UnitExchangeD, 0 AS NewMatchTF, 0 AS SchoolIdx,
         0 AS DateIdx, 0 AS EstimateIdx, 0 AS DetailIdx, 0 AS ObtainDetailIdx, 0 AS ObtainDetailIdxPre, 0 AS ObtainDateIdxPre, 0 AS ObtainIdxPre,
         b0.BitValue AS DocTF, b0.BitValue AS RequestTF, 'A' AS PriceLevel, x.GoodsCount AS OrgGoodsCount, x.ReserveDate AS OrgReserveDate,
         x.GoodsName AS BidGoodsName, x.GoodsStd AS BidGoodsStd, x.UnitText AS Unit, x.GoodsMemo AS BidGoodsMemo, 'A' AS EstimateStatus
    FROM TB_Do_OrderExcel_Detail x
    JOIN TB_Do_OrderExcel h ON h.OrderExcelIdx = x.OrderExcelIdx
    JOIN TB_Goods g ON g.GoodsIdx = x.GoodsIdx
    LEFT JOIN TB_Member m ON m.MemberIdx = h.MemberIdx
    JOIN TB_Order_Bit b0 ON b0.BitValue = 0
    JOIN TB_Order_Bit b1 ON b1.BitValue = 1
   WHERE x.CompanyKey = CompanyKey AND x.OrderExcelIdx = OrderExcelIdx
   ORDER BY x.ReserveDate, x.DetailIdx;
END//

-- The goods an earlier draft matched to the same workbook texts, or else goods of exactly that name; priced now.
CREATE OR REPLACE PROCEDURE USP_Do_OrderExcel_Detail_SELECT_FOR_Matching(IN CompanyKey VARCHAR(36), IN MemberIdx INT, IN GoodsName VARCHAR(200),
  IN GoodsMemo VARCHAR(500), IN GoodsStd VARCHAR(100), IN UnitText VARCHAR(20), IN TargetDate DATETIME)
BEGIN
  SELECT g.GoodsCompany, g.GoodsCompany AS CompanyNickName, g.GoodsName, g.GoodsStd, g.UnitText, g.GoodsIdx, g.Nation,
         m.UnitExchangeText, m.UnitExchangeX, m.UnitExchangeD, g.PriceShow AS GoodsPriceShow
    FROM (SELECT x.GoodsIdx, x.UnitExchangeText, x.UnitExchangeX, x.UnitExchangeD, 0 AS Rank1, x.DetailIdx AS Rank2
            FROM TB_Do_OrderExcel_Detail x JOIN TB_Do_OrderExcel h ON h.OrderExcelIdx = x.OrderExcelIdx
           WHERE x.CompanyKey = CompanyKey AND h.MemberIdx = IFNULL(MemberIdx, h.MemberIdx) AND x.GoodsIdx > 0
             AND x.GoodsName = IFNULL(GoodsName, '') AND x.GoodsStd = IFNULL(GoodsStd, '') AND x.UnitText = IFNULL(UnitText, '')
             AND x.GoodsMemo = IFNULL(GoodsMemo, '')
          UNION ALL
          SELECT g2.GoodsIdx, '', 1, 1, 1, g2.GoodsIdx FROM TB_Goods g2
           WHERE g2.CompanyKey = CompanyKey AND g2.GoodsName = IFNULL(GoodsName, '') AND g2.Process = 'A') m
    JOIN TB_Goods g ON g.GoodsIdx = m.GoodsIdx
   ORDER BY m.Rank1, m.Rank2 DESC LIMIT 1;
END//

-- ---------------------------------------------------------------- partners (거래처)
-- The member's partners; Process '' = all, 'A' = in use. ProcessColor is an ARGB colour.
CREATE OR REPLACE PROCEDURE USP_Member_Agency_SELECT(IN CompanyKey VARCHAR(36), IN MemberIdx INT, IN Process VARCHAR(1), IN Keyword VARCHAR(200))
BEGIN
  SELECT m.MemberIdx, IFNULL(NULLIF(m.CompanyNickname, ''), m.CompanyTitle) AS CompanyNickName, m.RepresentTel, m.MemberName, m.Mobile,
         m.Address1, m.Address2, IF(m.Process = 'A', '사용', '중지') AS ProcessText,
         IF(m.Process = 'A', -16777216, -65536) AS ProcessColor
    FROM TB_Member_Agency a JOIN TB_Member m ON m.MemberIdx = a.AgencyMemberIdx
   WHERE a.CompanyKey = CompanyKey AND a.MemberIdx = MemberIdx
     AND (IFNULL(Process, '') = '' OR m.Process = Process)
     AND (IFNULL(Keyword, '') = '' OR m.CompanyNickname LIKE CONCAT('%', Keyword, '%') OR m.CompanyTitle LIKE CONCAT('%', Keyword, '%')
          OR m.MemberName LIKE CONCAT('%', Keyword, '%'))
   ORDER BY CompanyNickName;
END//

-- Adds (MemberIdx 0) or updates a partner.
CREATE OR REPLACE PROCEDURE USP_Member_INSERT_FOR_Order(IN CompanyKey VARCHAR(36), IN RegMemberIdx INT, IN MemberIdx INT, IN MemberName VARCHAR(100),
  IN CompanyTitle VARCHAR(100), IN CompanyNickname VARCHAR(100), IN RepresentTel VARCHAR(20), IN OwnerMobile VARCHAR(20), IN Mobile VARCHAR(20),
  IN Tel VARCHAR(20), IN Fax VARCHAR(20), IN Zip VARCHAR(10), IN Address1 VARCHAR(200), IN Address2 VARCHAR(200), IN Email VARCHAR(100),
  IN CompaNo VARCHAR(20), IN CompanyOwner VARCHAR(50), IN Upjong VARCHAR(50), IN Uptae VARCHAR(50), IN Process VARCHAR(1))
BEGIN
  DECLARE intIdx INT DEFAULT IFNULL(MemberIdx, 0);
  IF intIdx = 0 THEN
    INSERT INTO TB_Member (CompanyKey, MemberName, CompanyTitle, CompanyNickname, RepresentTel, OwnerMobile, Mobile, Tel, Fax, Zip, Address1, Address2,
                           Email, CompaNo, CompanyOwner, Upjong, Uptae, Process)
    VALUES (CompanyKey, IFNULL(MemberName, ''), IFNULL(CompanyTitle, ''), IFNULL(CompanyNickname, ''), IFNULL(RepresentTel, ''), IFNULL(OwnerMobile, ''),
            IFNULL(Mobile, ''), IFNULL(Tel, ''), IFNULL(Fax, ''), IFNULL(Zip, ''), IFNULL(Address1, ''), IFNULL(Address2, ''), IFNULL(Email, ''),
            IFNULL(CompaNo, ''), IFNULL(CompanyOwner, ''), IFNULL(Upjong, ''), IFNULL(Uptae, ''), IFNULL(NULLIF(Process, ''), 'A'));
    SET intIdx = LAST_INSERT_ID();
  ELSE
    UPDATE TB_Member m
       SET m.MemberName = IFNULL(MemberName, ''), m.CompanyTitle = IFNULL(CompanyTitle, ''), m.CompanyNickname = IFNULL(CompanyNickname, ''),
           m.RepresentTel = IFNULL(RepresentTel, ''), m.OwnerMobile = IFNULL(OwnerMobile, ''), m.Mobile = IFNULL(Mobile, ''), m.Tel = IFNULL(Tel, ''),
           m.Fax = IFNULL(Fax, ''), m.Zip = IFNULL(Zip, ''), m.Address1 = IFNULL(Address1, ''), m.Address2 = IFNULL(Address2, ''),
           m.Email = IFNULL(Email, ''), m.CompaNo = IFNULL(CompaNo, ''), m.CompanyOwner = IFNULL(CompanyOwner, ''), m.Upjong = IFNULL(Upjong, ''),
           m.Uptae = IFNULL(Uptae, ''), m.Process = IFNULL(NULLIF(Process, ''), m.Process)
     WHERE m.CompanyKey = CompanyKey AND m.MemberIdx = intIdx;
  END IF;
  SELECT intIdx AS Idx, '' AS ErrorMessage;
END//

CREATE OR REPLACE PROCEDURE USP_Member_Agency_INSERT(IN CompanyKey VARCHAR(36), IN MemberIdx INT, IN AgencyMemberIdx INT)
BEGIN
  INSERT IGNORE INTO TB_Member_Agency (CompanyKey, MemberIdx, AgencyMemberIdx) VALUES (CompanyKey, MemberIdx, AgencyMemberIdx);
  SELECT AgencyMemberIdx AS Idx, '' AS ErrorMessage;
END//

-- The registering member's meal times (TB_Do_Recipe_TimeDiv, the sales section's); Memberidx > 0 where the partner is linked to one.
CREATE OR REPLACE PROCEDURE USP_Member_TimeDiv_SELECT(IN CompanyKey VARCHAR(36), IN RegMemberIdx INT, IN MemberIdx INT)
BEGIN
  SELECT n.TimeDivName AS TimeDIvName, n.TimeDivIdx, IFNULL(t.MemberIdx, 0) AS Memberidx
    FROM TB_Do_Recipe_TimeDiv n
    LEFT JOIN TB_Member_TimeDiv t ON t.TimeDivIdx = n.TimeDivIdx AND t.MemberIdx = IFNULL(MemberIdx, 0) AND IFNULL(MemberIdx, 0) > 0
   WHERE n.CompanyKey = CompanyKey AND n.MemberIdx = RegMemberIdx
   ORDER BY n.OrderNumber, n.TimeDivIdx;
END//

CREATE OR REPLACE PROCEDURE USP_Member_TimeDiv_INSERT_DELETE(IN CompanyKey VARCHAR(36), IN TimeDivIdx INT, IN MemberIdx INT, IN InsertTF TINYINT(1))
BEGIN
  IF IFNULL(InsertTF, 0) = 1 THEN
    INSERT IGNORE INTO TB_Member_TimeDiv (CompanyKey, TimeDivIdx, MemberIdx) VALUES (CompanyKey, TimeDivIdx, MemberIdx);
  ELSE
    DELETE FROM TB_Member_TimeDiv WHERE TB_Member_TimeDiv.CompanyKey = CompanyKey AND TB_Member_TimeDiv.TimeDivIdx = TimeDivIdx
       AND TB_Member_TimeDiv.MemberIdx = MemberIdx;
  END IF;
  SELECT TimeDivIdx AS Idx;
END//

DELIMITER ;
-- Flags that the new layout sends from its grid cells arrive as the text 'True'/'False' (SQL Server turns such
-- text into bit); the two line changes of the inbound section take them that way here.
DELIMITER //
CREATE OR REPLACE FUNCTION UFN_Order_Bit(Flag VARCHAR(5), DefaultValue TINYINT) RETURNS TINYINT DETERMINISTIC
BEGIN
  RETURN CASE WHEN Flag IS NULL OR Flag = '' THEN DefaultValue WHEN Flag IN ('1', 'True', 'true', 'TRUE') THEN 1 ELSE 0 END;
END//

CREATE OR REPLACE PROCEDURE USP_Do_Obtain_Detail_UPDATE_For_Order2(IN CompanyKey VARCHAR(36), IN DateIdx INT, IN ObtainIdx INT,
  IN DetailIdxPre INT, IN ReserveDate DATETIME, IN GoodsCount DECIMAL(18,4), IN GoodsCountOrg DECIMAL(18,4), IN DocTF VARCHAR(5),
  IN DetailMemo VARCHAR(500), IN ModifyMemo VARCHAR(200), IN SchoolName VARCHAR(100), IN TargetName VARCHAR(100), IN RequestTF VARCHAR(5))
BEGIN
  DECLARE nOld INT DEFAULT NULL;
  DECLARE nNew INT DEFAULT 0;
  DECLARE dOld DATETIME;
  DECLARE cOld DECIMAL(18,2);
  SELECT d.DetailIdx, d.ReserveDate, d.GoodsCount INTO nOld, dOld, cOld FROM TB_Obtain_Detail d
   WHERE d.CompanyKey = CompanyKey AND d.DateIdx = DateIdx AND d.ObtainIdx = ObtainIdx AND d.DetailIdxPre = DetailIdxPre AND d.ValidTF = 1
   ORDER BY d.DetailIdx DESC LIMIT 1;
  IF nOld IS NULL THEN
    SELECT 0 AS Idx, DateIdx AS DateIdx, '변경할 납품 내역이 없습니다.' AS ErrorMessage;
  ELSE
    SELECT IFNULL(MAX(d.DetailIdx), 0) + 1 INTO nNew FROM TB_Obtain_Detail d
     WHERE d.CompanyKey = CompanyKey AND d.DateIdx = DateIdx AND d.ObtainIdx = ObtainIdx;
    INSERT INTO TB_Obtain_Detail (CompanyKey, DateIdx, ObtainIdx, DetailIdx, DetailIdxPre, ValidTF, ReserveDate, GoodsIdx, GoodsCount,
           GoodsCountOrg, ExchangeX, ExchangeD, ExchangeText, GoodsPriceShow, GoodsPrice, GoodsTax, DetailMemo, SchoolNickName, TargetName,
           SchoolIdx, BidModifyDiv, ReserveDatePre, GoodsCountPre, ModifyMemo, DocTF, RequestTF, DocDate, EstimateDateIdx, EstimateIdx,
           EstimateDetailIdx, DetailNo, UserIdx)
    SELECT d.CompanyKey, d.DateIdx, d.ObtainIdx, nNew, d.DetailIdxPre, 1, IFNULL(ReserveDate, d.ReserveDate), d.GoodsIdx,
           IFNULL(GoodsCount, d.GoodsCount), IFNULL(GoodsCountOrg, d.GoodsCountOrg), d.ExchangeX, d.ExchangeD, d.ExchangeText,
           d.GoodsPriceShow, ROUND(d.GoodsPriceShow * IFNULL(GoodsCountOrg, d.GoodsCountOrg)),
           IF(g.TaxDiv = 'A', ROUND(d.GoodsPriceShow * IFNULL(GoodsCountOrg, d.GoodsCountOrg) / 11), 0),
           IFNULL(DetailMemo, d.DetailMemo), IFNULL(SchoolName, d.SchoolNickName), IFNULL(TargetName, d.TargetName), d.SchoolIdx,
           CASE WHEN DATE(IFNULL(ReserveDate, d.ReserveDate)) <> DATE(d.ReserveDate) THEN 'C'
                WHEN IFNULL(GoodsCount, d.GoodsCount) > d.GoodsCount THEN 'H' WHEN IFNULL(GoodsCount, d.GoodsCount) < d.GoodsCount THEN 'I'
                ELSE 'A' END,
           d.ReserveDate, d.GoodsCount, IFNULL(ModifyMemo, ''), UFN_Order_Bit(DocTF, 1), UFN_Order_Bit(RequestTF, 1),
           IF(UFN_Order_Bit(DocTF, 1) = 1, IFNULL(ReserveDate, d.ReserveDate), d.ReserveDate), d.EstimateDateIdx, d.EstimateIdx,
           d.EstimateDetailIdx, d.DetailNo, d.UserIdx
      FROM TB_Obtain_Detail d JOIN TB_Goods g ON g.GoodsIdx = d.GoodsIdx
     WHERE d.CompanyKey = CompanyKey AND d.DateIdx = DateIdx AND d.ObtainIdx = ObtainIdx AND d.DetailIdx = nOld;
    UPDATE TB_Obtain_Detail d SET d.ValidTF = 0
     WHERE d.CompanyKey = CompanyKey AND d.DateIdx = DateIdx AND d.ObtainIdx = ObtainIdx AND d.DetailIdx = nOld;
    SELECT nNew AS Idx, DateIdx AS DateIdx, '' AS ErrorMessage;
  END IF;
END//

CREATE OR REPLACE PROCEDURE USP_Do_Obtain_Detail_UPDATE_For_Del_Order2(IN CompanyKey VARCHAR(36), IN DateIdx INT, IN ObtainIdx INT,
  IN DetailIdxPre INT, IN DetailMemo VARCHAR(500), IN DocTF VARCHAR(5), IN SchoolName VARCHAR(100), IN TargetName VARCHAR(100),
  IN RequestTF VARCHAR(5), IN ModifyMemo VARCHAR(200))
BEGIN
  DECLARE nOld INT DEFAULT NULL;
  DECLARE nNew INT DEFAULT 0;
  SELECT d.DetailIdx INTO nOld FROM TB_Obtain_Detail d
   WHERE d.CompanyKey = CompanyKey AND d.DateIdx = DateIdx AND d.ObtainIdx = ObtainIdx AND d.DetailIdxPre = DetailIdxPre AND d.ValidTF = 1
   ORDER BY d.DetailIdx DESC LIMIT 1;
  IF nOld IS NULL THEN
    SELECT 0 AS Idx, DateIdx AS DateIdx, '삭제할 납품 내역이 없습니다.' AS ErrorMessage;
  ELSE
    SELECT IFNULL(MAX(d.DetailIdx), 0) + 1 INTO nNew FROM TB_Obtain_Detail d
     WHERE d.CompanyKey = CompanyKey AND d.DateIdx = DateIdx AND d.ObtainIdx = ObtainIdx;
    INSERT INTO TB_Obtain_Detail (CompanyKey, DateIdx, ObtainIdx, DetailIdx, DetailIdxPre, ValidTF, ReserveDate, GoodsIdx, GoodsCount,
           GoodsCountOrg, ExchangeX, ExchangeD, ExchangeText, GoodsPriceShow, GoodsPrice, GoodsTax, DetailMemo, SchoolNickName, TargetName,
           SchoolIdx, BidModifyDiv, ReserveDatePre, GoodsCountPre, ModifyMemo, DocTF, RequestTF, DocDate, EstimateDateIdx, EstimateIdx,
           EstimateDetailIdx, DetailNo, UserIdx)
    SELECT d.CompanyKey, d.DateIdx, d.ObtainIdx, nNew, d.DetailIdxPre, 1, d.ReserveDate, d.GoodsIdx, 0, 0, d.ExchangeX, d.ExchangeD,
           d.ExchangeText, d.GoodsPriceShow, 0, 0, IFNULL(DetailMemo, d.DetailMemo), IFNULL(SchoolName, d.SchoolNickName),
           IFNULL(TargetName, d.TargetName), d.SchoolIdx, 'D', d.ReserveDate, d.GoodsCount, IFNULL(ModifyMemo, ''), UFN_Order_Bit(DocTF, 1),
           UFN_Order_Bit(RequestTF, 1), d.DocDate, d.EstimateDateIdx, d.EstimateIdx, d.EstimateDetailIdx, d.DetailNo, d.UserIdx
      FROM TB_Obtain_Detail d
     WHERE d.CompanyKey = CompanyKey AND d.DateIdx = DateIdx AND d.ObtainIdx = ObtainIdx AND d.DetailIdx = nOld;
    UPDATE TB_Obtain_Detail d SET d.ValidTF = 0
     WHERE d.CompanyKey = CompanyKey AND d.DateIdx = DateIdx AND d.ObtainIdx = ObtainIdx AND d.DetailIdx = nOld;
    SELECT nNew AS Idx, DateIdx AS DateIdx, '' AS ErrorMessage;
  END IF;
END//

DELIMITER ;
-- ================================================================ end of orders, goods, partners, workbook drafts

-- ================================================================ P&L materials tab (ObmeVex frmReportsList)
-- The received-lines procedure of the inbound section above, as it stands, with the two things the P&L materials
-- tab also needs: the @GroupDiv it sends ('' there; no line is filtered by it) and each line's goods TaxDiv.
USE CRM_FoodDB;
DELIMITER //
CREATE OR REPLACE PROCEDURE USP_Do_Obtain_Detail_SELECT_FOR_OutputChart_Order(IN CompanyKey VARCHAR(36), IN MemberIdxOut INT,
  IN ShowZeroCount TINYINT(1), IN ShowZeroPrice TINYINT(1), IN StartDate DATETIME, IN EndDate DATETIME, IN Keyword VARCHAR(100),
  IN GroupDiv VARCHAR(10))
BEGIN
  SELECT g.TaxDiv, d.DateIdx, d.ObtainIdx, d.DetailIdx, d.DetailIdxPre, d.ReserveDate, d.GoodsIdx, g.GoodsCode, g.GoodsName, g.GoodsStd,
         g.UnitText, g.GoodsCompany, g.Nation, g.GoodsMemo, g.GoodsInfo, g.Explain1, g.OrderDDay, g.OrderDTime, g.PointOrderTF,
         s.CompanyNickName, s.CompanyTitle AS StoreCompanyTitle, s.Tel AS StoreTel, o.StoreIdx, o.MemberIdx, o.MemberIdx AS SchoolMemberIdx,
         m.CompanyTitle AS SchoolTitle, m.Tel AS SchoolTitleTel, '' AS OutAddress, '' AS DetailTitle, d.ValidTF AS DayTF, d.SchoolIdx,
         d.SchoolNickName, d.TargetName, d.DetailMemo, d.DetailMemo AS CartMemo, o.OrderTitle AS EstimateTitle, o.EtcMemo,
         d.GoodsPriceShow, g.PriceShow, g.PriceShow AS BidGoodsPriceShow, g.PriceBuy, 0.0 AS DiscountRate,
         g.PriceShow AS PriceSchool, g.PriceShow AS PriceSchool2, d.ValidTF AND 0 AS UseStockTF,
         d.GoodsCount, d.GoodsCountOrg, d.GoodsPrice AS GoodsPriceTot, d.GoodsPrice - d.GoodsTax AS GoodsPrice, d.GoodsTax,
         d.GoodsPrice AS BuyGoodsPriceTot, d.GoodsTax AS BuyGoodsTax,
         d.GoodsPrice AS PrintGoodsPriceTot, d.GoodsTax AS PrintGoodsTax, d.GoodsCount AS PrintGoodsCount,
         d.ValidTF, d.BidModifyDiv, d.ReserveDatePre, d.GoodsCountPre, d.ModifyMemo, IFNULL(d.DocDate, d.ReserveDate) AS DocDate,
         '' AS BidModifyDivNext, d.ReserveDate AS ReserveDateNext, d.GoodsCount AS GoodsCountNext, '' AS CompanyNickNamePre,
         '' AS GoodsNamePre, d.DetailNo,
         IF(r.DetailIdx IS NULL, 0, 1) AS ModifyOrderTF, IFNULL(r.ReserveDate, d.ReserveDate) AS ModifyReserveDate,
         IFNULL(r.GoodsCount, d.GoodsCountOrg) AS ModifyGoodsCount,
         IFNULL((SELECT MAX(c.ClaimIdx) FROM TB_Claim c WHERE c.CompanyKey = d.CompanyKey AND c.ObtainDateIdx = d.DateIdx
                   AND c.ObtainIdx = d.ObtainIdx AND c.ObtainDetailIdx = d.DetailIdx), 0) AS ClaimIdx,
         d.DateIdx AS OrgDateIdx, d.ObtainIdx AS OrgDoIdx, d.DetailIdx AS OrgDetailIdx,
         d.RegDate, IFNULL(u.UserName, '') AS UserName,
         '' AS CarNumber, 0 AS CarIdx, '' AS TestTime, '' AS LocationText, '' AS MemberCateNameOut, s.Tel AS CompanyNickNameTel,
         '' AS CompanyNickNameMobile, '' AS DriverName1, '' AS DriverMobile, -16777216 AS GoodsColor, -1 AS GoodsBackColor,
         '' AS DayMemoIn, '' AS DayMemoOut
    FROM TB_Obtain_Detail d
    JOIN TB_Obtain o ON o.CompanyKey = d.CompanyKey AND o.DateIdx = d.DateIdx AND o.ObtainIdx = d.ObtainIdx
    JOIN TB_Goods g ON g.GoodsIdx = d.GoodsIdx
    LEFT JOIN TB_Store s ON s.StoreIdx = o.StoreIdx
    LEFT JOIN TB_Member m ON m.MemberIdx = o.MemberIdx
    LEFT JOIN TB_User u ON u.UserIdx = d.UserIdx
    LEFT JOIN (SELECT ed.OrgObtainDateIdx, ed.OrgObtainIdx, ed.OrgObtainDetailIdxPre, MAX(ed.DetailIdx) AS DetailIdx,
                      MAX(ed.ReserveDate) AS ReserveDate, MAX(ed.GoodsCount) AS GoodsCount
                 FROM TB_Estimate_Detail ed
                 JOIN TB_Estimate e ON e.CompanyKey = ed.CompanyKey AND e.DateIdx = ed.DateIdx AND e.EstimateIdx = ed.EstimateIdx
                WHERE e.CompanyKey = CompanyKey AND e.ModifyTF = 1 AND e.EstimateStatus = 'A'
                GROUP BY ed.OrgObtainDateIdx, ed.OrgObtainIdx, ed.OrgObtainDetailIdxPre) r
           ON r.OrgObtainDateIdx = d.DateIdx AND r.OrgObtainIdx = d.ObtainIdx AND r.OrgObtainDetailIdxPre = d.DetailIdxPre
   WHERE d.CompanyKey = CompanyKey AND o.MemberIdx = MemberIdxOut AND d.ValidTF = 1
     AND d.ReserveDate BETWEEN StartDate AND EndDate
     AND (IFNULL(ShowZeroCount, 0) = 1 OR d.GoodsCount <> 0)
     AND (IFNULL(ShowZeroPrice, 0) = 1 OR d.GoodsPriceShow <> 0)
     AND (IFNULL(Keyword, '') = '' OR g.GoodsName LIKE CONCAT('%', Keyword, '%') OR d.DetailMemo LIKE CONCAT('%', Keyword, '%')
          OR d.SchoolNickName LIKE CONCAT('%', Keyword, '%') OR d.TargetName LIKE CONCAT('%', Keyword, '%'))
   ORDER BY d.ReserveDate, g.GoodsName, d.DetailIdxPre;
END//
DELIMITER ;
-- ================================================================ end of P&L materials tab

