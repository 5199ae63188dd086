-- CRM_FoodDB: the program's main (Food) database, MariaDB form of the SQL Server database the code calls.
-- Reached through the SQL Server stand-in (stubs/SqlServerStandIn). Conventions (shared/DESIGN.md): procedure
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

-- ================================================================ note box (006_LandeTra: issue 4)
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

-- ================================================================ list column sizes (004_Quariza frmVistaListSize: issue 14)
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
