-- CRM_BradeZoDB: the shared database the code names as CRM_BradeZoDB..proc, MariaDB form. Reached through the SQL Server stand-in; conventions as in CRM_FoodDB.sql.
-- Tables, then procedures (DELIMITER //, CREATE OR REPLACE PROCEDURE), are added here as the jobs need them.
CREATE DATABASE IF NOT EXISTS CRM_BradeZoDB CHARACTER SET utf8mb4 COLLATE utf8mb4_general_ci;
USE CRM_BradeZoDB;
