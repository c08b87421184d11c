-- WELROTIX: registration database (welrotixo_admin). Frmacceso looks up the registered
-- company (idref) and reads the server, database, password and user of its program database.
-- Loading this file twice changes nothing.

CREATE DATABASE IF NOT EXISTS welrotixo_admin DEFAULT CHARACTER SET utf8mb4;
USE welrotixo_admin;

CREATE TABLE IF NOT EXISTS tblempresa (
  idref VARCHAR(100) NOT NULL PRIMARY KEY,
  server VARCHAR(255) NOT NULL DEFAULT '',
  bdato VARCHAR(64) NOT NULL DEFAULT '',
  pwd VARCHAR(255) NOT NULL DEFAULT '',
  iduser VARCHAR(80) NOT NULL DEFAULT ''
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- The program connects as dbuser and only reads tblempresa.
CREATE USER IF NOT EXISTS 'dbuser'@'localhost' IDENTIFIED BY 'CHANGE_ME';
CREATE USER IF NOT EXISTS 'dbuser'@'127.0.0.1' IDENTIFIED BY 'CHANGE_ME';
GRANT SELECT ON welrotixo_admin.* TO 'dbuser'@'localhost';
GRANT SELECT ON welrotixo_admin.* TO 'dbuser'@'127.0.0.1';
