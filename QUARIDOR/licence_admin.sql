-- Licence admin database of frmLicMgmt_Admin and frmLicMgmt_MasterPass (MariaDB/MySQL).
-- Run in the database named by DatabaseConnectionString (app_db): mariadb app_db < licence_admin.sql
CREATE TABLE IF NOT EXISTS Modules (
  Id INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  NameModule VARCHAR(64) NOT NULL
);
CREATE TABLE IF NOT EXISTS LicenseTypes (
  Id INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  LicenseName VARCHAR(64) NOT NULL
);
-- Label MAINPASS_USERS / MAINPASS_ADMIN, Value SHA-256 (hex) of password + salt
CREATE TABLE IF NOT EXISTS Settings (
  Id INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  Label VARCHAR(64) NOT NULL,
  Value VARCHAR(255) NOT NULL
);
-- the module names the program looks for in a user's modules
INSERT IGNORE INTO Modules (Id, NameModule) VALUES
  (1, 'Core Analysis'), (2, 'Curve Fitting'), (3, 'DataBase'), (4, 'TPF_Centri'), (5, 'KrPcCentri'),
  (6, 'EOR'), (7, 'Dispersion'), (8, 'Cuttings'), (9, 'DarcyCap'), (10, 'Darcypress'), (11, 'DarcyLog'),
  (12, 'CentriVinci'), (13, 'CentriDAQ'), (14, 'PMD'), (15, 'ATAP'), (16, 'LabCon'), (17, 'PDOS');
-- the admin form selects the fourth type by default
INSERT IGNORE INTO LicenseTypes (Id, LicenseName) VALUES
  (1, 'free'), (2, 'evaluation'), (3, 'professional'), (4, 'academic');
