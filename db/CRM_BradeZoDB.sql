-- CRM_BradeZoDB: the shared database the code names as CRM_BradeZoDB..proc, MariaDB form. Reached through the SQL Server stand-in; conventions as in CRM_FoodDB.sql.
-- Tables, then procedures (DELIMITER //, CREATE OR REPLACE PROCEDURE), are added here as the jobs need them.
CREATE DATABASE IF NOT EXISTS CRM_BradeZoDB CHARACTER SET utf8mb4 COLLATE utf8mb4_general_ci;
USE CRM_BradeZoDB;

-- ================================================================ community board (ObmeVex frmCommunityList)
-- The board list's view of the boards and articles kept in CRM_FoodAdDB (see its community board section).
USE CRM_BradeZoDB;
DELIMITER //

-- Boards shown in the program (ErpVisibleTF 1; NULL = every board).
CREATE OR REPLACE PROCEDURE USP_Def_Board_SELECT(IN ErpVisibleTF TINYINT)
BEGIN
  SELECT b.BoardCode, b.BoardName FROM CRM_FoodAdDB.TB_Def_Board b
   WHERE ErpVisibleTF IS NULL OR b.ErpVisibleTF = ErpVisibleTF
   ORDER BY b.SortNo, b.BoardCode;
END//

-- Articles of a board ('' = every shown board) written from StartDate to EndDate (whole days) whose title,
-- contents or author holds the keyword; newest first. A hidden author reads 익명.
CREATE OR REPLACE PROCEDURE USP_Board_Article_SELECT(IN BoardCode VARCHAR(20), IN ErpVisibleTF TINYINT, IN StartDate DATETIME,
  IN EndDate DATETIME, IN Keyword VARCHAR(200))
BEGIN
  SELECT a.ArticleIdx, b.BoardName, a.ArticleTitle,
         (SELECT COUNT(*) FROM CRM_FoodAdDB.TB_Board_Comment c WHERE c.ArticleIdx = a.ArticleIdx AND c.DeleteTF = 0) AS CommentCount,
         IF(a.AuthorHideTF = 1, '익명', a.AuthorName) AS AuthorName, IF(a.AuthorHideTF = 1, '', a.AuthorCompany) AS AuthorCompany,
         a.ReadCount, a.RegDate
    FROM CRM_FoodAdDB.TB_Board_Article a JOIN CRM_FoodAdDB.TB_Def_Board b ON b.BoardCode = a.BoardCode
   WHERE a.DeleteTF = 0
     AND (IFNULL(BoardCode, '') = '' OR a.BoardCode = BoardCode)
     AND (ErpVisibleTF IS NULL OR b.ErpVisibleTF = ErpVisibleTF)
     AND (StartDate IS NULL OR a.RegDate >= DATE(StartDate))
     AND (EndDate IS NULL OR a.RegDate < DATE(EndDate) + INTERVAL 1 DAY)
     AND (IFNULL(Keyword, '') = '' OR a.ArticleTitle LIKE CONCAT('%', Keyword, '%') OR a.ArticleContents LIKE CONCAT('%', Keyword, '%')
          OR (a.AuthorHideTF = 0 AND a.AuthorName LIKE CONCAT('%', Keyword, '%')))
   ORDER BY a.ArticleIdx DESC;
END//

DELIMITER ;
-- ================================================================ end of community board
