-- CO_CALROFEN: the notices/billing service database (CO_CALROFEN..proc), MariaDB form. Reached through the SQL Server stand-in; conventions as in CRM_FoodDB.sql.
-- Tables, then procedures (DELIMITER //, CREATE OR REPLACE PROCEDURE), are added here as the jobs need them.
CREATE DATABASE IF NOT EXISTS CO_CALROFEN CHARACTER SET utf8mb4 COLLATE utf8mb4_general_ci;
USE CO_CALROFEN;

-- ================================================================ vendor notices (Quariza)
-- The vendor's announcements per program (frmZalsanixNotice, DF.fnShowUpdateMemo); NoticeTF = pinned.
USE CO_CALROFEN;
CREATE TABLE IF NOT EXISTS CS_NOTICE (
  NoticeKey INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  ProgramCode VARCHAR(50) NOT NULL DEFAULT '',
  NoticeTF TINYINT(1) NOT NULL DEFAULT 0,
  NoticeTitle VARCHAR(200) NOT NULL,
  NoticeContents TEXT NOT NULL,
  LinkTitle VARCHAR(100) NOT NULL DEFAULT '',
  LinkUrl VARCHAR(400) NOT NULL DEFAULT '',
  ReadCount INT NOT NULL DEFAULT 0,
  RegDate DATETIME NOT NULL DEFAULT CURRENT_TIMESTAMP
);

DELIMITER //

CREATE OR REPLACE PROCEDURE CS_NOTICE_SELECT(IN ProgramCode VARCHAR(50), IN StartDate DATETIME, IN EndDate DATETIME)
BEGIN
  SELECT n.NoticeKey, n.NoticeTF, n.RegDate, n.NoticeTitle, n.NoticeContents, n.LinkTitle, n.LinkUrl
    FROM CS_NOTICE n
   WHERE n.ProgramCode = ProgramCode AND (StartDate IS NULL OR n.RegDate >= StartDate) AND (EndDate IS NULL OR n.RegDate <= EndDate)
   ORDER BY n.NoticeTF DESC, n.RegDate DESC;
END//

CREATE OR REPLACE PROCEDURE CS_NOTICE_UPDATE_ReadCount(IN NoticeKey INT)
BEGIN
  UPDATE CS_NOTICE n SET n.ReadCount = n.ReadCount + 1 WHERE n.NoticeKey = NoticeKey;
  SELECT ROW_COUNT() AS ReadCount;
END//

-- Notices newer than StartDate (the last one the user saw), newest first.
CREATE OR REPLACE PROCEDURE CS_NOTICE_SELECT_NewAlarm(IN ProgramCode VARCHAR(50), IN StartDate DATETIME)
BEGIN
  SELECT n.NoticeKey, n.RegDate FROM CS_NOTICE n
   WHERE n.ProgramCode = ProgramCode AND n.RegDate > IFNULL(StartDate, '1900-01-01') ORDER BY n.RegDate DESC;
END//

DELIMITER ;
-- ================================================================ end of vendor notices
