-- CO_SMS_FAX: the fax service database (CO_SMS_FAX..proc), MariaDB form. Reached through the SQL Server stand-in; conventions as in CRM_FoodDB.sql.
-- Tables, then procedures (DELIMITER //, CREATE OR REPLACE PROCEDURE), are added here as the jobs need them.
CREATE DATABASE IF NOT EXISTS CO_SMS_FAX CHARACTER SET utf8mb4 COLLATE utf8mb4_general_ci;
USE CO_SMS_FAX;

-- ================================================================ fax resend (Quariza)
-- Fax batches a company sent (one row per batch: its document, page count and price) and the companies that
-- subscribed to the fax service with their price per page. The balance is the company's prepaid balance in
-- PJ_PublicServiceDB.TB_Company_Service (the same top-up as SMS).
USE CO_SMS_FAX;
CREATE TABLE IF NOT EXISTS TB_Fax_Service (
  CompanyKey CHAR(36) NOT NULL PRIMARY KEY,
  PagePrice INT NOT NULL DEFAULT 0,
  RegDate DATETIME NOT NULL DEFAULT CURRENT_TIMESTAMP
);

CREATE TABLE IF NOT EXISTS TB_Fax_Batch (
  TR_BATCHID INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  CompanyKey CHAR(36) NOT NULL,
  UserIdx INT NOT NULL DEFAULT 0,
  FaxNumber VARCHAR(20) NOT NULL,
  CallBack VARCHAR(20) NOT NULL DEFAULT '',
  Title VARCHAR(200) NOT NULL DEFAULT '',
  FileName VARCHAR(400) NOT NULL DEFAULT '',
  Pages INT NOT NULL DEFAULT 1,
  Price INT NOT NULL DEFAULT 0,
  ReserveTF TINYINT(1) NOT NULL DEFAULT 0,
  SendDate DATETIME NOT NULL,
  ParentBatchId INT NOT NULL DEFAULT 0,
  Result INT NOT NULL DEFAULT -1,
  RegDate DATETIME NOT NULL DEFAULT CURRENT_TIMESTAMP,
  KEY (CompanyKey)
);

DELIMITER //

-- Sends batch TR_BATCHID's document again to FaxNumber. Returns the new batch's id; -1000 when the company has
-- not subscribed to the fax service; -101 when its balance does not cover the pages; 0 when the batch is not its.
CREATE OR REPLACE PROCEDURE USP_Fax_Send_FOR_REAL_RESEND(IN CompanyKey CHAR(36), IN TR_BATCHID INT, IN UserIdx INT,
  IN FaxNumber VARCHAR(20), IN CallBack VARCHAR(20), IN Title VARCHAR(200), IN ReserveTF TINYINT(1), IN SendDate DATETIME)
BEGIN
  DECLARE intPagePrice INT DEFAULT NULL;
  DECLARE intPages INT DEFAULT NULL;
  DECLARE strFileName VARCHAR(400);
  SELECT f.PagePrice INTO intPagePrice FROM TB_Fax_Service f WHERE f.CompanyKey = CompanyKey;
  SELECT b.Pages, b.FileName INTO intPages, strFileName FROM TB_Fax_Batch b
   WHERE b.TR_BATCHID = TR_BATCHID AND b.CompanyKey = CompanyKey;
  IF intPagePrice IS NULL THEN
    SELECT -1000;
  ELSEIF intPages IS NULL THEN
    SELECT 0;
  ELSE
    UPDATE PJ_PublicServiceDB.TB_Company_Service c SET c.SmsCharge = c.SmsCharge - intPages * intPagePrice
     WHERE c.CompanyKey = CompanyKey AND c.SmsCharge >= intPages * intPagePrice;
    IF ROW_COUNT() = 0 THEN
      SELECT -101;
    ELSE
      INSERT INTO TB_Fax_Batch (CompanyKey, UserIdx, FaxNumber, CallBack, Title, FileName, Pages, Price, ReserveTF, SendDate, ParentBatchId)
      VALUES (CompanyKey, IFNULL(UserIdx, 0), FaxNumber, IFNULL(CallBack, ''), IFNULL(Title, ''), strFileName, intPages,
              intPages * intPagePrice, IFNULL(ReserveTF, 0), IFNULL(SendDate, NOW()), TR_BATCHID);
      SELECT LAST_INSERT_ID();
    END IF;
  END IF;
END//

DELIMITER ;
-- ================================================================ end of fax resend
