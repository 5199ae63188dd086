-- CRM_FoodAdDB: the shared (advertising/community) database the code names as CRM_FoodAdDB..proc, MariaDB form.
-- Reached through the SQL Server stand-in; conventions as in CRM_FoodDB.sql.
CREATE DATABASE IF NOT EXISTS CRM_FoodAdDB CHARACTER SET utf8mb4 COLLATE utf8mb4_general_ci;
USE CRM_FoodAdDB;

-- ---------------------------------------------------------------- tables
-- The message (push) server's endpoint and shared key, one row.
CREATE TABLE IF NOT EXISTS TB_CisoCfg (
  CisoCfgIdx INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  CisoPSKey VARCHAR(100) NOT NULL DEFAULT '',
  CisoMSIP VARCHAR(100) NOT NULL DEFAULT '',
  CisoMSPort INT NOT NULL DEFAULT 0
);

-- ---------------------------------------------------------------- procedures
DELIMITER //

CREATE OR REPLACE PROCEDURE USP_CisoCfg_SELECT()
BEGIN
  SELECT c.CisoPSKey, c.CisoMSIP, c.CisoMSPort FROM TB_CisoCfg c ORDER BY c.CisoCfgIdx LIMIT 1;
END//

DELIMITER ;

-- ================================================================ note box (006_LandeTra: issue 4)
-- Notes between users (frmNoteMsgList/Send/View, frmNoteDeny; FUNC_INIT.fnSendMsg, fnCheckNewMsg). One row
-- per receiver: a note to user 0 of a company goes to each of its users but the sender. The note's own file
-- (FileRealName/FileUrl) and the list files (TB_Board_NoteMsg_File) are the attachments. Users, companies and
-- the members' push auth codes (CisoAuth) are CRM_FoodDB's.
USE CRM_FoodAdDB;

CREATE TABLE IF NOT EXISTS TB_Board_NoteMsg (
  NoteMsgIdx INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  DateIdx INT NOT NULL,
  MsgDiv VARCHAR(10) NOT NULL DEFAULT 'A0',
  NoteMsg VARCHAR(4000) NOT NULL DEFAULT '',
  SenderCompanyKey CHAR(36) NOT NULL,
  SenderUserIdx INT NOT NULL DEFAULT 0,
  SenderMemberTF TINYINT(1) NOT NULL DEFAULT 0,
  RcvCompanyKey CHAR(36) NOT NULL,
  RcvUserIdx INT NOT NULL DEFAULT 0,
  RcvMemberTF TINYINT(1) NOT NULL DEFAULT 0,
  KeyString VARCHAR(200) NOT NULL DEFAULT '',
  NotifyTF TINYINT(1) NOT NULL DEFAULT 0,
  NotifyEndDate DATETIME NULL,
  FileRealName VARCHAR(260) NOT NULL DEFAULT '',
  FileUrl VARCHAR(1000) NOT NULL DEFAULT '',
  SendDate DATETIME NOT NULL DEFAULT CURRENT_TIMESTAMP,
  ReadTF TINYINT(1) NOT NULL DEFAULT 0,
  ReadDate DATETIME NULL,
  KeepTF TINYINT(1) NOT NULL DEFAULT 0,
  RcvDeleteTF TINYINT(1) NOT NULL DEFAULT 0,
  SenderDeleteTF TINYINT(1) NOT NULL DEFAULT 0,
  KEY (RcvCompanyKey, RcvUserIdx),
  KEY (SenderCompanyKey, SenderUserIdx)
);

CREATE TABLE IF NOT EXISTS TB_Board_NoteMsg_File (
  FileIdx INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  DateIdx INT NOT NULL,
  NoteMsgIdx INT NOT NULL,
  FileRealName VARCHAR(260) NOT NULL DEFAULT '',
  FileUrl VARCHAR(1000) NOT NULL DEFAULT '',
  KEY (NoteMsgIdx)
);

-- The kinds of notes a user can refuse (frmNoteDeny), by the MsgDiv codes fnSendMsg is called with.
CREATE TABLE IF NOT EXISTS TB_MsgDiv (
  MsgDiv VARCHAR(10) NOT NULL PRIMARY KEY,
  DivText VARCHAR(50) NOT NULL,
  EtcMemo VARCHAR(200) NOT NULL DEFAULT '',
  SortIdx INT NOT NULL DEFAULT 0
);
REPLACE INTO TB_MsgDiv (MsgDiv, DivText, EtcMemo, SortIdx) VALUES
  ('A0', '쪽지', '사용자가 보낸 쪽지와 공지사항', 1),
  ('C1', '발주 알림', '웹발주 등록·수정, 수주 변경 알림', 2),
  ('C2', '발주 알림(관리)', '관리 권한 사용자의 웹발주 등록·수정 알림', 3),
  ('C3', '클레임 알림', '클레임 등록·수정·삭제 알림', 4),
  ('C4', '클레임 알림(관리)', '관리 권한 사용자의 클레임 등록·수정·삭제 알림', 5);

CREATE TABLE IF NOT EXISTS TB_User_MsgDeny (
  CompanyKey CHAR(36) NOT NULL,
  UserIdx INT NOT NULL,
  MemberTF TINYINT(1) NOT NULL DEFAULT 0,
  MsgDiv VARCHAR(10) NOT NULL,
  PRIMARY KEY (CompanyKey, UserIdx, MemberTF, MsgDiv)
);

DELIMITER //

-- Sends a note: one row per receiver (RcvUserIdx 0: every user of RcvCompanyKey but the sender), leaving out
-- receivers who refuse MsgDiv. Returns the rows made, with each receiver's push auth code.
CREATE OR REPLACE PROCEDURE USP_Board_NoteMsg_INSERT(IN MsgDiv VARCHAR(10), IN NoteMsg VARCHAR(4000),
  IN SenderCompanyKey VARCHAR(36), IN SenderUserIdx INT, IN SenderMemberTF TINYINT(1),
  IN RcvCompanyKey VARCHAR(36), IN RcvUserIdx INT, IN RcvMemberTF TINYINT(1), IN KeyString VARCHAR(200),
  IN NotifyTF TINYINT(1), IN NotifyEndDate DATETIME, IN FileRealName VARCHAR(260), IN FileUrl VARCHAR(1000))
BEGIN
  DECLARE vFirst INT DEFAULT 0;
  DECLARE vCount INT DEFAULT 0;
  INSERT INTO TB_Board_NoteMsg (DateIdx, MsgDiv, NoteMsg, SenderCompanyKey, SenderUserIdx, SenderMemberTF,
         RcvCompanyKey, RcvUserIdx, RcvMemberTF, KeyString, NotifyTF, NotifyEndDate, FileRealName, FileUrl)
  SELECT CAST(DATE_FORMAT(NOW(), '%Y%m%d') AS INT), IFNULL(MsgDiv, 'A0'), IFNULL(NoteMsg, ''), SenderCompanyKey,
         IFNULL(SenderUserIdx, 0), IFNULL(SenderMemberTF, 0), u.CompanyKey, u.UserIdx, u.MemberTF,
         IFNULL(KeyString, ''), IFNULL(NotifyTF, 0), IF(IFNULL(NotifyTF, 0) = 1, NotifyEndDate, NULL),
         IFNULL(FileRealName, ''), IFNULL(FileUrl, '')
    FROM CRM_FoodDB.TB_User u
   WHERE u.CompanyKey = RcvCompanyKey AND u.UseTF = 1
     AND ((IFNULL(RcvUserIdx, 0) = 0 AND NOT (u.CompanyKey = SenderCompanyKey AND u.UserIdx = IFNULL(SenderUserIdx, 0)))
          OR u.UserIdx = RcvUserIdx)
     AND NOT EXISTS (SELECT 1 FROM TB_User_MsgDeny d
                      WHERE d.CompanyKey = u.CompanyKey AND d.UserIdx = u.UserIdx AND d.MsgDiv = IFNULL(MsgDiv, 'A0'))
   ORDER BY u.UserIdx;
  SET vCount = ROW_COUNT();
  SET vFirst = LAST_INSERT_ID();
  SELECT n.DateIdx, n.NoteMsgIdx, IFNULL(m.CisoAuth, '') AS RcvAuthCode
    FROM TB_Board_NoteMsg n
    LEFT JOIN CRM_FoodDB.TB_User u ON u.UserIdx = n.RcvUserIdx
    LEFT JOIN CRM_FoodDB.TB_Member m ON m.CompanyKey = u.CompanyKey AND m.MemberIdx = u.MemberIdx
   WHERE vCount > 0 AND n.NoteMsgIdx BETWEEN vFirst AND vFirst + vCount - 1
   ORDER BY n.NoteMsgIdx;
END//

-- One more attachment of a note; returns its FileIdx.
CREATE OR REPLACE PROCEDURE USP_Board_NoteMsg_File_INSERT(IN DateIdx INT, IN NoteMsgIdx INT,
  IN FileRealName VARCHAR(260), IN FileUrl VARCHAR(1000))
BEGIN
  INSERT INTO TB_Board_NoteMsg_File (DateIdx, NoteMsgIdx, FileRealName, FileUrl)
  VALUES (DateIdx, NoteMsgIdx, IFNULL(FileRealName, ''), IFNULL(FileUrl, ''));
  SELECT LAST_INSERT_ID() AS FileIdx;
END//

-- Counts of the user's received notes: unread and all (deleted ones and notices past their end left out).
CREATE OR REPLACE PROCEDURE USP_Board_NoteMsg_SELECT_For_Stats(IN CompanyKey VARCHAR(36), IN UserIdx INT)
BEGIN
  SELECT CAST(IFNULL(SUM(n.ReadTF = 0), 0) AS INT) AS NewMsgCnt, COUNT(*) AS AllMsgCnt
    FROM TB_Board_NoteMsg n
   WHERE n.RcvCompanyKey = CompanyKey AND n.RcvUserIdx = UserIdx AND n.RcvDeleteTF = 0
     AND (n.NotifyTF = 0 OR n.NotifyEndDate IS NULL OR DATE(n.NotifyEndDate) >= CURDATE());
END//

-- A folder of the note box: KeepTF -1 the sender's sent notes, 0 the receiver's received ones, 1 the kept ones.
CREATE OR REPLACE PROCEDURE USP_Board_NoteMsg_SELECT_For_Rcv(IN RcvCompanyKey VARCHAR(36), IN RcvUserIdx INT,
  IN RcvMemberTF TINYINT(1), IN SenderCompanyKey VARCHAR(36), IN SenderUserIdx INT, IN SenderMemberTF TINYINT(1),
  IN KeepTF INT)
BEGIN
  SELECT IFNULL(sc.CompanyTitle, '') AS SenderCompanyTitle, IFNULL(su.UserName, '') AS SenderUserName,
         IFNULL(rc.CompanyTitle, '') AS RcvCompanyTitle, IFNULL(ru.UserName, '') AS RcvUserName,
         n.NoteMsg, n.SendDate, n.NotifyTF, n.ReadTF, n.ReadDate, n.DateIdx, n.NoteMsgIdx
    FROM TB_Board_NoteMsg n
    LEFT JOIN CRM_FoodDB.TB_Company sc ON sc.CompanyKey = n.SenderCompanyKey
    LEFT JOIN CRM_FoodDB.TB_User su ON su.UserIdx = n.SenderUserIdx
    LEFT JOIN CRM_FoodDB.TB_Company rc ON rc.CompanyKey = n.RcvCompanyKey
    LEFT JOIN CRM_FoodDB.TB_User ru ON ru.UserIdx = n.RcvUserIdx
   WHERE (KeepTF = -1 AND n.SenderCompanyKey = SenderCompanyKey AND n.SenderUserIdx = SenderUserIdx
          AND n.SenderMemberTF = IFNULL(SenderMemberTF, 0) AND n.SenderDeleteTF = 0)
      OR (KeepTF IN (0, 1) AND n.RcvCompanyKey = RcvCompanyKey AND n.RcvUserIdx = RcvUserIdx
          AND n.RcvMemberTF = IFNULL(RcvMemberTF, 0) AND n.KeepTF = KeepTF AND n.RcvDeleteTF = 0
          AND (n.NotifyTF = 0 OR n.NotifyEndDate IS NULL OR DATE(n.NotifyEndDate) >= CURDATE()))
   ORDER BY n.NoteMsgIdx DESC;
END//

-- A note with its attachments (one row per list file), marked read when its receiver reads it.
CREATE OR REPLACE PROCEDURE USP_Board_NoteMsg_SELECT_For_Read(IN DateIdx INT, IN NoteMsgIdx INT,
  IN ReadCompanyKey VARCHAR(36), IN ReadUserIdx INT, IN ReadMemberTF TINYINT(1))
BEGIN
  UPDATE TB_Board_NoteMsg n SET n.ReadTF = 1, n.ReadDate = NOW()
   WHERE n.DateIdx = DateIdx AND n.NoteMsgIdx = NoteMsgIdx AND n.ReadTF = 0
     AND n.RcvCompanyKey = ReadCompanyKey AND n.RcvUserIdx = ReadUserIdx AND n.RcvMemberTF = IFNULL(ReadMemberTF, 0);
  SELECT n.SenderCompanyKey, IFNULL(sc.CompanyTitle, '') AS SenderCompanyTitle, IFNULL(su.UserName, '') AS SenderUserName,
         n.SenderUserIdx, n.SenderMemberTF, n.RcvCompanyKey, IFNULL(rc.CompanyTitle, '') AS RcvCompanyTitle,
         IFNULL(ru.UserName, '') AS RcvUserName, n.RcvUserIdx, n.RcvMemberTF, n.SendDate, n.NoteMsg, n.MsgDiv,
         n.KeyString, n.NotifyTF, n.FileRealName, n.FileUrl, IFNULL(f.FileIdx, 0) AS FileIdx,
         IFNULL(f.FileRealName, '') AS ListFileRealName, IFNULL(f.FileUrl, '') AS ListFileUrl
    FROM TB_Board_NoteMsg n
    LEFT JOIN CRM_FoodDB.TB_Company sc ON sc.CompanyKey = n.SenderCompanyKey
    LEFT JOIN CRM_FoodDB.TB_User su ON su.UserIdx = n.SenderUserIdx
    LEFT JOIN CRM_FoodDB.TB_Company rc ON rc.CompanyKey = n.RcvCompanyKey
    LEFT JOIN CRM_FoodDB.TB_User ru ON ru.UserIdx = n.RcvUserIdx
    LEFT JOIN TB_Board_NoteMsg_File f ON f.NoteMsgIdx = n.NoteMsgIdx
   WHERE n.DateIdx = DateIdx AND n.NoteMsgIdx = NoteMsgIdx
   ORDER BY f.FileIdx;
END//

-- Unread notes received since FromDate: their count and the newest one (fnCheckNewMsg at first activation).
CREATE OR REPLACE PROCEDURE USP_Board_NoteMsg_SELECT_For_New(IN CompanyKey VARCHAR(36), IN UserIdx INT,
  IN MemberTF TINYINT(1), IN FromDate DATETIME)
BEGIN
  SELECT COUNT(*) AS NewMsgCnt, IFNULL(MAX(n.DateIdx), 0) AS DateIdx, IFNULL(MAX(n.NoteMsgIdx), 0) AS NoteMsgIdx
    FROM TB_Board_NoteMsg n
   WHERE n.RcvCompanyKey = CompanyKey AND n.RcvUserIdx = UserIdx AND n.RcvMemberTF = IFNULL(MemberTF, 0)
     AND n.ReadTF = 0 AND n.RcvDeleteTF = 0 AND n.KeepTF = 0 AND n.SendDate >= IFNULL(FromDate, '1900-01-01')
     AND (n.NotifyTF = 0 OR n.NotifyEndDate IS NULL OR DATE(n.NotifyEndDate) >= CURDATE());
END//

-- Moves a received note to the keep folder; returns the rows changed.
CREATE OR REPLACE PROCEDURE USP_Board_NoteMsg_UPDATE_For_Keep(IN DateIdx INT, IN NoteMsgIdx INT)
BEGIN
  UPDATE TB_Board_NoteMsg n SET n.KeepTF = 1 WHERE n.DateIdx = DateIdx AND n.NoteMsgIdx = NoteMsgIdx AND n.KeepTF = 0;
  SELECT ROW_COUNT() AS Cnt;
END//

-- Deletes a note from a folder: B (sent) from the sender's side, A/C from the receiver's; returns the rows changed.
CREATE OR REPLACE PROCEDURE USP_Board_NoteMsg_DELETE(IN DateIdx INT, IN NoteMsgIdx INT, IN MsgDiv VARCHAR(1))
BEGIN
  IF MsgDiv = 'B' THEN
    UPDATE TB_Board_NoteMsg n SET n.SenderDeleteTF = 1 WHERE n.DateIdx = DateIdx AND n.NoteMsgIdx = NoteMsgIdx;
  ELSE
    UPDATE TB_Board_NoteMsg n SET n.RcvDeleteTF = 1 WHERE n.DateIdx = DateIdx AND n.NoteMsgIdx = NoteMsgIdx;
  END IF;
  SELECT ROW_COUNT() AS Cnt;
END//

-- Marks all the user's received notes read.
CREATE OR REPLACE PROCEDURE USP_Board_NoteMsg_UPDATE_FOR_RealAll(IN CompanyKey VARCHAR(36), IN UserIdx INT, IN MemberTF TINYINT(1))
BEGIN
  UPDATE TB_Board_NoteMsg n SET n.ReadTF = 1, n.ReadDate = NOW()
   WHERE n.RcvCompanyKey = CompanyKey AND n.RcvUserIdx = UserIdx AND n.RcvMemberTF = IFNULL(MemberTF, 0)
     AND n.ReadTF = 0 AND n.RcvDeleteTF = 0;
  SELECT ROW_COUNT() AS Cnt;
END//

-- Each kind of note with whether the user refuses it.
CREATE OR REPLACE PROCEDURE USP_User_MsgDeny_SELECT(IN CompanyKey VARCHAR(36), IN UserIdx INT, IN MemberTF TINYINT(1))
BEGIN
  SELECT d.DivText, CAST(EXISTS (SELECT 1 FROM TB_User_MsgDeny x
                                  WHERE x.CompanyKey = CompanyKey AND x.UserIdx = UserIdx
                                    AND x.MemberTF = IFNULL(MemberTF, 0) AND x.MsgDiv = d.MsgDiv) AS INT) AS DenyTF,
         d.EtcMemo, d.MsgDiv
    FROM TB_MsgDiv d
   ORDER BY d.SortIdx;
END//

-- Switches one kind of note between received and refused for the user.
CREATE OR REPLACE PROCEDURE USP_User_MsgDeny_INSERT(IN CompanyKey VARCHAR(36), IN UserIdx INT, IN MemberTF TINYINT(1),
  IN MsgDiv VARCHAR(10))
BEGIN
  IF EXISTS (SELECT 1 FROM TB_User_MsgDeny x WHERE x.CompanyKey = CompanyKey AND x.UserIdx = UserIdx
                AND x.MemberTF = IFNULL(MemberTF, 0) AND x.MsgDiv = MsgDiv) THEN
    DELETE FROM TB_User_MsgDeny WHERE TB_User_MsgDeny.CompanyKey = CompanyKey AND TB_User_MsgDeny.UserIdx = UserIdx
       AND TB_User_MsgDeny.MemberTF = IFNULL(MemberTF, 0) AND TB_User_MsgDeny.MsgDiv = MsgDiv;
  ELSE
    INSERT INTO TB_User_MsgDeny (CompanyKey, UserIdx, MemberTF, MsgDiv) VALUES (CompanyKey, UserIdx, IFNULL(MemberTF, 0), MsgDiv);
  END IF;
  SELECT ROW_COUNT() AS Cnt;
END//

DELIMITER ;
-- ================================================================ end of note box
