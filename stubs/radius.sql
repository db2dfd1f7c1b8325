-- Stands in for the hotspot's RADIUS MySQL server (FreeRADIUS tables and the chain's own
-- databases): just the tables and columns the program's SQL uses, on Debian's MariaDB.
-- Loaded by stubs/radius.sh; loading again keeps the rows (one server serves every run on this
-- machine, so the tests use rows of their own). The code compares AcctStopTime with
-- '0000-00-00 00:00:00' (an open session), so NO_ZERO_DATE stays out of sql_mode; values are
-- read as text, so no NULLs.
SET GLOBAL sql_mode = 'NO_ENGINE_SUBSTITUTION';
SET SESSION sql_mode = 'NO_ENGINE_SUBSTITUTION';
-- MySql.Data 6.9 reads every collation id of SHOW COLLATION as a number: no NULL ids.
SET GLOBAL old_mode = 'UTF8_IS_UTF8MB3,NO_NULL_COLLATION_IDS';

CREATE DATABASE IF NOT EXISTS radius CHARACTER SET utf8mb4;
USE radius;
CREATE TABLE IF NOT EXISTS radacct (
  RadAcctId BIGINT AUTO_INCREMENT PRIMARY KEY,
  UserName VARCHAR(64) NOT NULL DEFAULT '',
  AcctStartTime DATETIME NOT NULL DEFAULT '0000-00-00 00:00:00',
  AcctStopTime DATETIME NOT NULL DEFAULT '0000-00-00 00:00:00',
  AcctSessionTime INT NOT NULL DEFAULT 0,
  FramedIPAddress VARCHAR(15) NOT NULL DEFAULT '',
  CalledStationId VARCHAR(50) NOT NULL DEFAULT '',
  CallingStationId VARCHAR(50) NOT NULL DEFAULT '');
CREATE TABLE IF NOT EXISTS radcheck (id INT AUTO_INCREMENT PRIMARY KEY, UserName VARCHAR(64) NOT NULL DEFAULT '',
  Attribute VARCHAR(64) NOT NULL DEFAULT '', op CHAR(2) NOT NULL DEFAULT '==', Value VARCHAR(253) NOT NULL DEFAULT '');
CREATE TABLE IF NOT EXISTS radreply LIKE radcheck;
CREATE TABLE IF NOT EXISTS usergroup (UserName VARCHAR(64) NOT NULL DEFAULT '', GroupName VARCHAR(64) NOT NULL DEFAULT '');
-- The cards: id is the RADIUS user name; stato A (on sale), S (sale sets time and validity),
-- M, U (sold); scadenza holds days of validity; data_scadenza dd/mm/yyyy or 00/00/0000.
CREATE TABLE IF NOT EXISTS prepagate (
  id VARCHAR(64) PRIMARY KEY,
  codice VARCHAR(64) NOT NULL DEFAULT '',
  stato CHAR(1) NOT NULL DEFAULT 'A',
  gruppo VARCHAR(64) NOT NULL DEFAULT '',
  roaming VARCHAR(255) NOT NULL DEFAULT '',
  minuti_tot INT NOT NULL DEFAULT 0,
  scadenza INT NOT NULL DEFAULT 0,
  tempo_giornaliero_max INT NOT NULL DEFAULT 0,
  data_scadenza VARCHAR(10) NOT NULL DEFAULT '00/00/0000',
  valore INT NOT NULL DEFAULT 0,
  ora_acquisto DATETIME NOT NULL DEFAULT '0000-00-00 00:00:00',
  sold_by_id INT NOT NULL DEFAULT 0,
  anagrafica_sms INT NOT NULL DEFAULT 0);

CREATE DATABASE IF NOT EXISTS gestionale CHARACTER SET utf8mb4;
USE gestionale;
CREATE TABLE IF NOT EXISTS societa (id_societa INT AUTO_INCREMENT PRIMARY KEY, nas_shortname VARCHAR(64) NOT NULL DEFAULT '',
  nas_mac VARCHAR(50) NOT NULL DEFAULT '');
CREATE TABLE IF NOT EXISTS catene (cat_id VARCHAR(64) PRIMARY KEY, password VARCHAR(64) NOT NULL DEFAULT '');
CREATE TABLE IF NOT EXISTS catene_nas (cnas_id VARCHAR(64) NOT NULL, ccat_id VARCHAR(64) NOT NULL);
CREATE TABLE IF NOT EXISTS anagrafica_sms (
  id INT AUTO_INCREMENT PRIMARY KEY,
  nome VARCHAR(100) NOT NULL DEFAULT '', cognome VARCHAR(100) NOT NULL DEFAULT '', sesso VARCHAR(1) NOT NULL DEFAULT '',
  nato_citta VARCHAR(100) NOT NULL DEFAULT '', nato_data VARCHAR(8) NOT NULL DEFAULT '',
  nazionalita VARCHAR(50) NOT NULL DEFAULT '', res_indirizzo VARCHAR(100) NOT NULL DEFAULT '',
  res_cap VARCHAR(10) NOT NULL DEFAULT '', res_citta VARCHAR(100) NOT NULL DEFAULT '', res_prov VARCHAR(5) NOT NULL DEFAULT '',
  res_nazione VARCHAR(50) NOT NULL DEFAULT '', res_tel VARCHAR(30) NOT NULL DEFAULT '', res_mail VARCHAR(100) NOT NULL DEFAULT '',
  doc_desc VARCHAR(50) NOT NULL DEFAULT '', doc_num VARCHAR(50) NOT NULL DEFAULT '', doc_rilasc_il VARCHAR(8) NOT NULL DEFAULT '',
  doc_rilasc_da VARCHAR(100) NOT NULL DEFAULT '', doc_scadenza VARCHAR(8) NOT NULL DEFAULT '',
  login_uid VARCHAR(50) NOT NULL DEFAULT '', login_pwd VARCHAR(50) NOT NULL DEFAULT '', login_scadenza VARCHAR(14) NOT NULL DEFAULT '',
  tariffa INT NOT NULL DEFAULT 0, abbonamento INT NOT NULL DEFAULT 0, sicurezza INT NOT NULL DEFAULT 0,
  extra VARCHAR(255) NOT NULL DEFAULT '', annotazioni VARCHAR(255) NOT NULL DEFAULT '', lastagg VARCHAR(14) NOT NULL DEFAULT '',
  onoff INT NOT NULL DEFAULT 1, crs_numero VARCHAR(50) NOT NULL DEFAULT '');
CREATE TABLE IF NOT EXISTS db_interbiblio LIKE anagrafica_sms;
CREATE TABLE IF NOT EXISTS velritec (id INT AUTO_INCREMENT PRIMARY KEY, tessera VARCHAR(64) NOT NULL DEFAULT '',
  ora_login VARCHAR(14) NOT NULL DEFAULT '', ora_logout VARCHAR(14) NOT NULL DEFAULT '', durata INT NOT NULL DEFAULT 0);

CREATE DATABASE IF NOT EXISTS db_flashstart CHARACTER SET utf8mb4;
USE db_flashstart;
CREATE TABLE IF NOT EXISTS db_gruppi (id INT UNSIGNED AUTO_INCREMENT PRIMARY KEY, descrizione VARCHAR(100) NOT NULL DEFAULT '');
CREATE TABLE IF NOT EXISTS db_internet_point (id INT AUTO_INCREMENT PRIMARY KEY, ip_connesso VARCHAR(15) NOT NULL DEFAULT '',
  id_gruppo INT NOT NULL DEFAULT 0, ora_login VARCHAR(14) NOT NULL DEFAULT '', nome_txt VARCHAR(100) NOT NULL DEFAULT '',
  id_velritec INT NOT NULL DEFAULT 0);

-- The customer-sharing test in Impostazioni Wi-Fi opens db_velritec with an empty user.
CREATE DATABASE IF NOT EXISTS db_velritec;

-- The accounts the code connects as, with the passwords as the code has them: sw_opz.load_nas
-- and Opz_Srv_06.Opzioni_Check build remoteuser's string with two different ones.
CREATE OR REPLACE USER 'remoteuser'@'127.0.0.1' IDENTIFIED VIA
  mysql_native_password USING PASSWORD('YOUR_DB_PASSWORD') OR mysql_native_password USING PASSWORD('<db_password>');
GRANT ALL ON radius.* TO 'remoteuser'@'127.0.0.1';
GRANT ALL ON gestionale.* TO 'remoteuser'@'127.0.0.1';
CREATE OR REPLACE USER 'root'@'127.0.0.1' IDENTIFIED BY 'YOUR_DB_PASSWORD';
GRANT ALL ON db_flashstart.* TO 'root'@'127.0.0.1';
CREATE OR REPLACE USER ''@'127.0.0.1';
GRANT ALL ON db_velritec.* TO ''@'127.0.0.1';
