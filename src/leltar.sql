-- The inventory database of the program (MySQL / MariaDB).
-- Codes (telephely, epulet, emelet, geptipus) are stored as text, '0'..'15', and mapped to names
-- by the program.
CREATE DATABASE IF NOT EXISTS leltar CHARACTER SET utf8mb4;
USE leltar;

CREATE TABLE IF NOT EXISTS list (
  id INT AUTO_INCREMENT PRIMARY KEY,
  mac VARCHAR(17) NOT NULL DEFAULT '',
  ip VARCHAR(15) NOT NULL DEFAULT '',
  telephely VARCHAR(2) NOT NULL DEFAULT '0',
  epulet VARCHAR(2) NOT NULL DEFAULT '0',
  emelet VARCHAR(2) NOT NULL DEFAULT '0',
  osztaly VARCHAR(100) NOT NULL DEFAULT '',
  helyseg VARCHAR(100) NOT NULL DEFAULT '',
  gepinfserial VARCHAR(20) NOT NULL DEFAULT '',
  geptipus VARCHAR(2) NOT NULL DEFAULT '0',
  monitortipus VARCHAR(50) NOT NULL DEFAULT '',
  monitorinfserial VARCHAR(20) NOT NULL DEFAULT '',
  nyomtato VARCHAR(50) NOT NULL DEFAULT '',
  nyomtatoinfserial VARCHAR(20) NOT NULL DEFAULT '',
  torolt VARCHAR(1) NOT NULL DEFAULT ''
);

CREATE TABLE IF NOT EXISTS szerverek (
  szerver VARCHAR(50) NOT NULL PRIMARY KEY,
  password VARCHAR(100) NOT NULL DEFAULT ''
);

-- The program's user, as its connection strings name it.
CREATE USER IF NOT EXISTS '<DB_USER>'@'%' IDENTIFIED BY '<DB_PASSWORD>';
GRANT SELECT ON leltar.* TO '<DB_USER>'@'%';
