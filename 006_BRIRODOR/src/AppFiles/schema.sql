-- The program's local database (MariaDB). mdlMain.OpenDB runs these statements on the first
-- connection of each start, so missing tables are created. Dates are text in yyyy.MM.dd-HH:mm:ss,
-- a parcel whose deleted is '' or NULL is live.
CREATE TABLE IF NOT EXISTS parcels (
  parcelnr VARCHAR(11) NOT NULL PRIMARY KEY, firstpnr VARCHAR(11), nr INT, pcount INT,
  clientnr VARCHAR(10), iclientnr VARCHAR(10),
  from_name VARCHAR(255), from_address VARCHAR(255), from_housenumber INT, from_housenumberinfo VARCHAR(255),
  from_zip VARCHAR(20), from_city VARCHAR(255), from_country VARCHAR(255), from_contact VARCHAR(255),
  from_phone VARCHAR(255), from_email VARCHAR(255),
  to_matchcode VARCHAR(50), to_name VARCHAR(255), to_address VARCHAR(255), to_housenumber INT,
  to_housenumberinfo VARCHAR(255), to_zip VARCHAR(20), to_city VARCHAR(255), to_country VARCHAR(255),
  to_contact VARCHAR(255), to_phone VARCHAR(255), email VARCHAR(255), smsnr VARCHAR(30), sendemail TINYINT DEFAULT 0,
  cod DECIMAL(12,2) DEFAULT 0, curr VARCHAR(5), codref VARCHAR(255), clientref VARCHAR(50), info VARCHAR(1000),
  weight DECIMAL(10,2) DEFAULT 0, realweight DECIMAL(10,2), parcelcost DECIMAL(12,2),
  depo VARCHAR(5), sortinginfo VARCHAR(5), b2c TINYINT DEFAULT 0, driver VARCHAR(5),
  imported VARCHAR(19), printed VARCHAR(19), datasent VARCHAR(255), deleted VARCHAR(19),
  emailsent VARCHAR(19), smssent VARCHAR(19), stcode VARCHAR(5), stdate VARCHAR(30), stinfo VARCHAR(255),
  returntosender TINYINT, pcname VARCHAR(50), username VARCHAR(50),
  KEY (firstpnr), KEY (printed), KEY (clientref)
);
CREATE TABLE IF NOT EXISTS services (
  parcelnr VARCHAR(11) NOT NULL, serviceid INT NOT NULL, info VARCHAR(255), KEY (parcelnr)
);
CREATE TABLE IF NOT EXISTS smsdata (
  parcelnr VARCHAR(11) NOT NULL PRIMARY KEY, smstext VARCHAR(1000), sendasap TINYINT DEFAULT 0
);
-- Parcel-number ranges: fromnr..tonr without the check digit, nextnr the next free one. Export
-- ranges serve other countries, pds ranges P&S/P&R parcels, and iclientnr is the partner client number.
CREATE TABLE IF NOT EXISTS pnrange (
  id INT NOT NULL AUTO_INCREMENT PRIMARY KEY, clientnr VARCHAR(10) NOT NULL, iclientnr VARCHAR(10),
  clientname VARCHAR(255), matchcode VARCHAR(50), fromnr BIGINT NOT NULL, tonr BIGINT NOT NULL,
  nextnr BIGINT NOT NULL, export TINYINT DEFAULT 0, pds TINYINT DEFAULT 0, b2c TINYINT DEFAULT 0,
  icountries VARCHAR(255)
);
-- The address book of senders and consignees (mdlDataStructures.ClientData).
CREATE TABLE IF NOT EXISTS clients (
  cid INT NOT NULL AUTO_INCREMENT PRIMARY KEY, matchcode VARCHAR(50), name VARCHAR(255),
  zip VARCHAR(20), city VARCHAR(255), address VARCHAR(255), housenumber VARCHAR(10),
  housenumberinfo VARCHAR(255), country VARCHAR(255), contact VARCHAR(255), phone VARCHAR(255),
  email VARCHAR(255), sms VARCHAR(30), issender TINYINT DEFAULT 0, defsender TINYINT DEFAULT 0,
  pnrangeid VARCHAR(10)
);
CREATE TABLE IF NOT EXISTS users (
  username VARCHAR(50) NOT NULL PRIMARY KEY, password VARCHAR(255), isadmin TINYINT DEFAULT 0
);
-- The users of the program (LoginUtility.Login): a new database has the administrator admin with an empty password.
INSERT IGNORE INTO users (username, password, isadmin) VALUES ('admin', '', 1);
-- Program settings shared by every program on the database (the deletion password: 'delpwd').
CREATE TABLE IF NOT EXISTS settings (
  name VARCHAR(50) NOT NULL PRIMARY KEY, value VARCHAR(255)
);
-- Parcels selected in a label list, by the program (owner) that selected them (ParcelLocker).
CREATE TABLE IF NOT EXISTS locks (
  pclid VARCHAR(20) NOT NULL PRIMARY KEY, owner VARCHAR(100) NOT NULL, locked VARCHAR(19)
)
