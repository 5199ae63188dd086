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

-- ================================================================ note box (LandeTra)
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

-- ================================================================ community board (ObmeVex)
-- Boards, their articles and comments, and reports of articles (frmArticleView, frmArticleWrite; the list,
-- frmCommunityList, reads the same tables through CRM_BradeZoDB). A writer may hide the author on a board that
-- allows it (AuthorHideTF): readers then see 익명. Deleting marks the row (DeleteTF).
USE CRM_FoodAdDB;
CREATE TABLE IF NOT EXISTS TB_Def_Board (
  BoardCode VARCHAR(20) NOT NULL PRIMARY KEY,
  BoardName VARCHAR(100) NOT NULL,
  ErpVisibleTF TINYINT(1) NOT NULL DEFAULT 1,
  MarketWriteTF TINYINT(1) NOT NULL DEFAULT 1,
  AuthorHideTF TINYINT(1) NOT NULL DEFAULT 0,
  CommentTF TINYINT(1) NOT NULL DEFAULT 1,
  SortNo INT NOT NULL DEFAULT 0
);

CREATE TABLE IF NOT EXISTS TB_Board_Article (
  ArticleIdx INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  BoardCode VARCHAR(20) NOT NULL,
  ArticleTitle VARCHAR(200) NOT NULL,
  ArticleContents TEXT NOT NULL,
  AuthorHideTF TINYINT(1) NOT NULL DEFAULT 0,
  CommentTF TINYINT(1) NOT NULL DEFAULT 1,
  AuthorName VARCHAR(50) NOT NULL DEFAULT '',
  AuthorCompany VARCHAR(100) NOT NULL DEFAULT '',
  AuthorMobile VARCHAR(20) NOT NULL DEFAULT '',
  CompanyKey VARCHAR(36) NOT NULL DEFAULT '',
  UserIdx INT NOT NULL DEFAULT 0,
  ReadCount INT NOT NULL DEFAULT 0,
  DeleteTF TINYINT(1) NOT NULL DEFAULT 0,
  RegDate DATETIME NOT NULL DEFAULT CURRENT_TIMESTAMP,
  ModifyDate DATETIME NULL,
  KEY (BoardCode, RegDate),
  KEY (CompanyKey, UserIdx, RegDate)
);

CREATE TABLE IF NOT EXISTS TB_Board_Comment (
  CommentIdx INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  ArticleIdx INT NOT NULL,
  CommentContents VARCHAR(1000) NOT NULL,
  AuthorName VARCHAR(50) NOT NULL DEFAULT '',
  AuthorCompany VARCHAR(100) NOT NULL DEFAULT '',
  AuthorMobile VARCHAR(20) NOT NULL DEFAULT '',
  CompanyKey VARCHAR(36) NOT NULL DEFAULT '',
  UserIdx INT NOT NULL DEFAULT 0,
  DeleteTF TINYINT(1) NOT NULL DEFAULT 0,
  RegDate DATETIME NOT NULL DEFAULT CURRENT_TIMESTAMP,
  KEY (ArticleIdx)
);

CREATE TABLE IF NOT EXISTS TB_Board_Article_Police (
  ArticleIdx INT NOT NULL,
  CompanyKey VARCHAR(36) NOT NULL,
  UserIdx INT NOT NULL,
  RegDate DATETIME NOT NULL DEFAULT CURRENT_TIMESTAMP,
  PRIMARY KEY (ArticleIdx, CompanyKey, UserIdx)
);

DELIMITER //

-- Boards one may write on (MarketWriteTF 1; NULL = every board): col 0 BoardCode, col 1 BoardName.
CREATE OR REPLACE PROCEDURE USP_Def_Board_SELECT(IN MarketWriteTF TINYINT)
BEGIN
  SELECT b.BoardCode, b.BoardName, b.AuthorHideTF, b.CommentTF FROM TB_Def_Board b
   WHERE MarketWriteTF IS NULL OR b.MarketWriteTF = MarketWriteTF
   ORDER BY b.SortNo, b.BoardCode;
END//

-- One article for reading; counts the read. A hidden author reads 익명.
CREATE OR REPLACE PROCEDURE USP_Board_Article_SELECT_For_View(IN ArticleIdx INT, IN UserIdx INT)
BEGIN
  UPDATE TB_Board_Article a SET a.ReadCount = a.ReadCount + 1 WHERE a.ArticleIdx = ArticleIdx AND a.DeleteTF = 0;
  SELECT b.BoardName, a.ArticleTitle, IF(a.AuthorHideTF = 1, '익명', a.AuthorName) AS AuthorName, a.ReadCount, a.RegDate,
         a.ArticleContents, a.CompanyKey, a.UserIdx, a.AuthorHideTF, a.CommentTF
    FROM TB_Board_Article a JOIN TB_Def_Board b ON b.BoardCode = a.BoardCode
   WHERE a.ArticleIdx = ArticleIdx AND a.DeleteTF = 0;
END//

CREATE OR REPLACE PROCEDURE USP_Board_Comment_SELECT(IN ArticleIdx INT)
BEGIN
  SELECT c.CommentIdx, c.AuthorName, c.CommentContents, c.RegDate, c.CompanyKey, c.UserIdx
    FROM TB_Board_Comment c WHERE c.ArticleIdx = ArticleIdx AND c.DeleteTF = 0 ORDER BY c.CommentIdx;
END//

-- A comment; -1 when the user wrote 3 in the last 5 minutes.
CREATE OR REPLACE PROCEDURE USP_Board_Comment_INSERT(IN ArticleIdx INT, IN CommentContents VARCHAR(1000), IN AuthorName VARCHAR(50),
  IN AuthorCompany VARCHAR(100), IN AuthorMobile VARCHAR(20), IN CompanyKey VARCHAR(36), IN UserIdx INT)
BEGIN
  IF (SELECT COUNT(*) FROM TB_Board_Comment c WHERE c.CompanyKey = CompanyKey AND c.UserIdx = UserIdx
         AND c.RegDate > NOW() - INTERVAL 5 MINUTE) >= 3 THEN
    SELECT -1 AS Result;
  ELSEIF NOT EXISTS (SELECT 1 FROM TB_Board_Article a WHERE a.ArticleIdx = ArticleIdx AND a.DeleteTF = 0 AND a.CommentTF = 1) THEN
    SELECT 0 AS Result;
  ELSE
    INSERT INTO TB_Board_Comment (ArticleIdx, CommentContents, AuthorName, AuthorCompany, AuthorMobile, CompanyKey, UserIdx)
    VALUES (ArticleIdx, CommentContents, IFNULL(AuthorName, ''), IFNULL(AuthorCompany, ''), IFNULL(AuthorMobile, ''),
            IFNULL(CompanyKey, ''), IFNULL(UserIdx, 0));
    SELECT LAST_INSERT_ID() AS Result;
  END IF;
END//

-- Deletes one's own comment; the number deleted.
CREATE OR REPLACE PROCEDURE USP_Board_Comment_DELETE(IN ArticleIdx INT, IN CommentIdx INT, IN CompanyKey VARCHAR(36), IN UserIdx INT)
BEGIN
  UPDATE TB_Board_Comment c SET c.DeleteTF = 1
   WHERE c.ArticleIdx = ArticleIdx AND c.CommentIdx = CommentIdx AND c.CompanyKey = CompanyKey AND c.UserIdx = UserIdx AND c.DeleteTF = 0;
  SELECT ROW_COUNT() AS Result;
END//

-- Deletes one's own article; the number deleted.
CREATE OR REPLACE PROCEDURE USP_Board_Article_DELETE(IN ArticleIdx INT, IN CompanyKey VARCHAR(36), IN UserIdx INT)
BEGIN
  UPDATE TB_Board_Article a SET a.DeleteTF = 1
   WHERE a.ArticleIdx = ArticleIdx AND a.CompanyKey = CompanyKey AND a.UserIdx = UserIdx AND a.DeleteTF = 0;
  SELECT ROW_COUNT() AS Result;
END//

-- Reports another's article as illegal or spam (once per user); 1 when recorded.
CREATE OR REPLACE PROCEDURE USP_Board_Article_POLICE(IN ArticleIdx INT, IN CompanyKey VARCHAR(36), IN UserIdx INT)
BEGIN
  INSERT IGNORE INTO TB_Board_Article_Police (ArticleIdx, CompanyKey, UserIdx)
  SELECT a.ArticleIdx, CompanyKey, UserIdx FROM TB_Board_Article a
   WHERE a.ArticleIdx = ArticleIdx AND a.DeleteTF = 0 AND NOT (a.CompanyKey = CompanyKey AND a.UserIdx = UserIdx);
  SELECT ROW_COUNT() AS Result;
END//

CREATE OR REPLACE PROCEDURE USP_Board_Article_SELECT_For_Modify(IN ArticleIdx INT)
BEGIN
  SELECT a.BoardCode, a.ArticleTitle, a.ArticleContents, a.AuthorName, a.AuthorHideTF, a.CommentTF
    FROM TB_Board_Article a WHERE a.ArticleIdx = ArticleIdx AND a.DeleteTF = 0;
END//

-- Writes a new article (ArticleIdx 0) or edits one's own; the article's index, -1 when the user wrote 2 new
-- ones in the last 5 minutes, 0 when the article is not one's own or the board takes no writing.
CREATE OR REPLACE PROCEDURE USP_Board_Article_INSERT(IN ArticleIdx INT, IN BoardCode VARCHAR(20), IN ArticleTitle VARCHAR(200),
  IN ArticleContents TEXT, IN AuthorHideTF TINYINT, IN AuthorName VARCHAR(50), IN AuthorCompany VARCHAR(100),
  IN AuthorMobile VARCHAR(20), IN CompanyKey VARCHAR(36), IN UserIdx INT, IN CommentTF TINYINT)
BEGIN
  IF NOT EXISTS (SELECT 1 FROM TB_Def_Board b WHERE b.BoardCode = BoardCode AND b.MarketWriteTF = 1) THEN
    SELECT 0 AS Result;
  ELSEIF IFNULL(ArticleIdx, 0) > 0 THEN
    UPDATE TB_Board_Article a
       SET a.BoardCode = BoardCode, a.ArticleTitle = ArticleTitle, a.ArticleContents = ArticleContents,
           a.AuthorHideTF = IFNULL(AuthorHideTF, 0), a.CommentTF = IFNULL(CommentTF, 1), a.AuthorName = IFNULL(AuthorName, ''),
           a.AuthorCompany = IFNULL(AuthorCompany, ''), a.AuthorMobile = IFNULL(AuthorMobile, ''), a.ModifyDate = NOW()
     WHERE a.ArticleIdx = ArticleIdx AND a.CompanyKey = CompanyKey AND a.UserIdx = UserIdx AND a.DeleteTF = 0;
    SELECT IF(ROW_COUNT() > 0, ArticleIdx, 0) AS Result;
  ELSEIF (SELECT COUNT(*) FROM TB_Board_Article a WHERE a.CompanyKey = CompanyKey AND a.UserIdx = UserIdx
             AND a.RegDate > NOW() - INTERVAL 5 MINUTE) >= 2 THEN
    SELECT -1 AS Result;
  ELSE
    INSERT INTO TB_Board_Article (BoardCode, ArticleTitle, ArticleContents, AuthorHideTF, CommentTF, AuthorName, AuthorCompany,
                                  AuthorMobile, CompanyKey, UserIdx)
    VALUES (BoardCode, ArticleTitle, ArticleContents, IFNULL(AuthorHideTF, 0), IFNULL(CommentTF, 1), IFNULL(AuthorName, ''),
            IFNULL(AuthorCompany, ''), IFNULL(AuthorMobile, ''), IFNULL(CompanyKey, ''), IFNULL(UserIdx, 0));
    SELECT LAST_INSERT_ID() AS Result;
  END IF;
END//

DELIMITER ;
-- ================================================================ end of community board
