-- The hospital DB (cs2002) and the central server (cpm) for lorvoVan; one MariaDB server may hold both.
CREATE DATABASE IF NOT EXISTS cs2002 DEFAULT CHARACTER SET utf8mb4;
CREATE DATABASE IF NOT EXISTS cpm DEFAULT CHARACTER SET utf8mb4;

-- su_kwamok: account (00 server setup, 01-04 businesses); su_no: row of the setup screen, three digits.
CREATE TABLE IF NOT EXISTS cs2002.setup (
  su_kwamok CHAR(2) NOT NULL,
  su_no CHAR(3) NOT NULL,
  su_value MEDIUMTEXT,
  PRIMARY KEY (su_kwamok, su_no)
);

-- A clinic's SuClient.ini per computer ('' = the clinic's default), AES_ENCRYPT-ed when su_encrypt = '1'.
CREATE TABLE IF NOT EXISTS cpm.suclient (
  su_yoyangkiho VARCHAR(20) NOT NULL,
  su_computer VARCHAR(64) NOT NULL DEFAULT '',
  su_text MEDIUMBLOB,
  su_encrypt CHAR(1) NOT NULL DEFAULT '0',
  PRIMARY KEY (su_yoyangkiho, su_computer)
);

-- The programs handed out; ef_file holds the file GZip-packed.
CREATE TABLE IF NOT EXISTS cpm.eclickfiles (
  ef_filename VARCHAR(100) NOT NULL,
  ef_version VARCHAR(30) NOT NULL,
  ef_file LONGBLOB,
  ef_lastwritetime DATETIME,
  ef_path VARCHAR(255) NOT NULL DEFAULT '',
  PRIMARY KEY (ef_filename, ef_version)
);

-- The accounts the program names.
CREATE USER IF NOT EXISTS 'root'@'127.0.0.1' IDENTIFIED VIA mysql_native_password USING PASSWORD('<db-password>') OR mysql_native_password USING PASSWORD('YOUR_DB_PASSWORD');
GRANT ALL PRIVILEGES ON *.* TO 'root'@'127.0.0.1';
CREATE USER IF NOT EXISTS 'appuser'@'127.0.0.1' IDENTIFIED BY '<DB_PASSWORD>';
GRANT ALL PRIVILEGES ON cs2002.* TO 'appuser'@'127.0.0.1';
