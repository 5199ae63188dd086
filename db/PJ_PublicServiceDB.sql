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

CREATE OR REPLACE PROCEDURE USP_Program_ErrorReports_INSERT(IN ProgramTitle VARCHAR(200), IN ComputerIP VARCHAR(100),
  IN Sender VARCHAR(400), IN ErrorMessage TEXT, IN Trace TEXT, IN Version VARCHAR(50), IN UserIdx INT, IN EtcMemo TEXT,
  IN CompanyKey VARCHAR(36))
BEGIN
  INSERT INTO TB_Program_ErrorReports (ProgramTitle, ComputerIP, Sender, ErrorMessage, Trace, Version, UserIdx, EtcMemo, CompanyKey)
  VALUES (IFNULL(ProgramTitle, ''), IFNULL(ComputerIP, ''), IFNULL(Sender, ''), IFNULL(ErrorMessage, ''), IFNULL(Trace, ''),
          IFNULL(Version, ''), IFNULL(UserIdx, 0), IFNULL(EtcMemo, ''), IFNULL(CompanyKey, ''));
END//

DELIMITER ;
