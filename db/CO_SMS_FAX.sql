-- CO_SMS_FAX: the fax service database (CO_SMS_FAX..proc), MariaDB form. Reached through the SQL Server stand-in; conventions as in CRM_FoodDB.sql.
-- Tables, then procedures (DELIMITER //, CREATE OR REPLACE PROCEDURE), are added here as the jobs need them.
CREATE DATABASE IF NOT EXISTS CO_SMS_FAX CHARACTER SET utf8mb4 COLLATE utf8mb4_general_ci;
USE CO_SMS_FAX;
