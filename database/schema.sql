-- The program's MariaDB database: every table and view that its code reads or writes, and the
-- SAOB report procedures. Load it into an empty database:  mysql <database> < database/schema.sql
-- Columns that the code compares without a NULL check are NOT NULL, with 0 or '' for "none".

CREATE TABLE gl_sectors (
  sectorid INT PRIMARY KEY,
  sectorname VARCHAR(100) NOT NULL
);

CREATE TABLE gl_offices (
  id INT AUTO_INCREMENT PRIMARY KEY,
  officeid INT NOT NULL UNIQUE,                 -- the office number that every other table uses
  officeaccronym VARCHAR(20) NOT NULL,
  officedescription VARCHAR(200) NOT NULL,
  officecode_acctg VARCHAR(20) NOT NULL DEFAULT '',
  sectorid INT NOT NULL DEFAULT 0
);

CREATE TABLE gl_users (
  id INT AUTO_INCREMENT PRIMARY KEY,
  username VARCHAR(50) NOT NULL UNIQUE,
  hashpassword CHAR(32) NOT NULL,               -- MD5 of the password, in lowercase hex
  firstname VARCHAR(50) NOT NULL DEFAULT '',
  middlename VARCHAR(50) NOT NULL DEFAULT '',
  lastname VARCHAR(50) NOT NULL DEFAULT '',
  accesslevel INT NOT NULL,                     -- 2 and below: the obligations screen
  officeid INT NOT NULL
);

CREATE TABLE gl_accounttype (
  accounttypeid INT PRIMARY KEY,
  accounttype VARCHAR(100) NOT NULL
);
INSERT INTO gl_accounttype VALUES (1, 'REGULAR ACCOUNTS'), (2, 'PROGRAMS, PROJECTS AND ACTIVITIES');

CREATE TABLE gl_accounts (
  id INT AUTO_INCREMENT PRIMARY KEY,
  accountcode VARCHAR(30) NOT NULL,
  accountdescription VARCHAR(200) NOT NULL
);

-- One budget line of an office for a year. registryid is its expense class: 1 PS, 2 MOOE, 3 CO,
-- 4 FE. Account type 1 lines charge an account (acctid); type 2 lines are a program, project or
-- activity (transidprogram, PPAs, aipcode).
CREATE TABLE pbo_appropriation (
  id INT AUTO_INCREMENT PRIMARY KEY,
  budgetyear INT NOT NULL,
  officeid INT NOT NULL,
  accounttypeid INT NOT NULL DEFAULT 1,
  registryid INT NOT NULL,
  acctid INT NOT NULL DEFAULT 0,
  transid INT NOT NULL DEFAULT 0,
  transidprogram INT NOT NULL DEFAULT 0,
  transidproject INT NOT NULL DEFAULT 0,
  sourceid INT NOT NULL DEFAULT 0,
  orgid INT NOT NULL DEFAULT 0,
  PPAs VARCHAR(300) NOT NULL DEFAULT '',
  aipcode VARCHAR(50) NOT NULL DEFAULT '',
  amount DECIMAL(15,2) NOT NULL DEFAULT 0,      -- the original appropriation
  logdate DATETIME NOT NULL DEFAULT CURRENT_TIMESTAMP
);

-- Allotment release orders (ARO) against an appropriation.
CREATE TABLE pbo_allotment (
  id INT AUTO_INCREMENT PRIMARY KEY,
  approid INT NOT NULL,
  aronumber VARCHAR(50) NOT NULL,
  amount DECIMAL(15,2) NOT NULL DEFAULT 0,
  datereleased DATE NULL
);

CREATE TABLE pbo_supplementaldata (
  id INT AUTO_INCREMENT PRIMARY KEY,
  approid INT NOT NULL,
  officeid INT NOT NULL,
  accounttypeid INT NOT NULL DEFAULT 1,
  aipcode VARCHAR(50) NULL,
  ppas VARCHAR(300) NOT NULL DEFAULT '',
  amount DECIMAL(15,2) NOT NULL DEFAULT 0,
  status VARCHAR(30) NOT NULL DEFAULT '',
  logdate DATETIME NOT NULL DEFAULT CURRENT_TIMESTAMP
);

CREATE TABLE pbo_savingsdata (
  id INT AUTO_INCREMENT PRIMARY KEY,
  approid INT NOT NULL,
  officeid INT NOT NULL,
  accounttypeid INT NOT NULL DEFAULT 1,
  aipcode VARCHAR(50) NULL,
  ppas VARCHAR(300) NOT NULL DEFAULT '',
  amount DECIMAL(15,2) NOT NULL DEFAULT 0,
  status VARCHAR(30) NOT NULL DEFAULT '',
  logdate DATETIME NOT NULL DEFAULT CURRENT_TIMESTAMP
);

-- An obligation request (OBR) from the Budget Office. obligationid is the OBR's id there, the
-- same number as id; transid is its transaction number (Trans#). budgetyear is a date (its year
-- is the budget year).
CREATE TABLE pbo_obligation (
  id INT AUTO_INCREMENT PRIMARY KEY,
  obligationid INT NOT NULL,
  transid INT NOT NULL DEFAULT 0,
  allotmentid INT NOT NULL DEFAULT 0,
  registryid INT NOT NULL DEFAULT 0,
  userid INT NOT NULL DEFAULT 0,
  reviewofficerid INT NOT NULL DEFAULT 0,
  officeid INT NOT NULL DEFAULT 0,
  spcfundid INT NULL,
  budgetyear DATE NOT NULL,
  transdate DATE NULL,
  obrnumber VARCHAR(50) NOT NULL,
  dvnumber VARCHAR(50) NOT NULL DEFAULT '',
  dvdate DATE NULL,
  payee VARCHAR(300) NOT NULL DEFAULT '',
  particulars VARCHAR(1000) NOT NULL DEFAULT '',
  totalamount DECIMAL(15,2) NOT NULL DEFAULT 0,
  auditedamount DECIMAL(15,2) NOT NULL DEFAULT 0,
  status VARCHAR(30) NOT NULL DEFAULT '',
  note VARCHAR(1000) NOT NULL DEFAULT '',
  logdate DATETIME NOT NULL DEFAULT CURRENT_TIMESTAMP,
  datetimeupdate DATETIME NOT NULL DEFAULT CURRENT_TIMESTAMP ON UPDATE CURRENT_TIMESTAMP
);

-- The OBR list as the obligations screen shows it: the shown columns first, then the hidden ones.
CREATE VIEW pbo_obligation_query AS
SELECT o.transid AS `Trans#`, o.obrnumber, o.dvnumber, o.dvdate, o.payee, o.particulars, o.totalamount,
       o.status, o.logdate, o.id, o.obligationid, o.allotmentid, o.registryid, o.userid,
       o.reviewofficerid, o.officeid, o.budgetyear, o.transdate, o.note, o.datetimeupdate
FROM pbo_obligation o;

-- The account lines of an OBR. budgetyear is a year number; transidprogram is NULL on a line of a
-- regular account and names the program on a line of a PPA. obrqueueid is the line's id in the
-- Budget Office's records, the same number as id; the columns from it on are read only by lookups,
-- so they come after the ones the screens show.
CREATE TABLE pbo_obligationqueue (
  id INT AUTO_INCREMENT PRIMARY KEY,
  obligationid INT NOT NULL,
  transid INT NOT NULL DEFAULT 0,
  userid INT NOT NULL DEFAULT 0,
  allotmentid INT NOT NULL DEFAULT 0,
  acctid INT NOT NULL,
  registryid INT NOT NULL,
  transidprogram INT NULL,
  officeid INT NOT NULL,
  budgetyear INT NOT NULL,
  accountdetails VARCHAR(300) NOT NULL DEFAULT '',
  amount DECIMAL(15,2) NOT NULL DEFAULT 0,
  dvamount DECIMAL(15,2) NOT NULL DEFAULT 0,
  balance DECIMAL(15,2) NOT NULL DEFAULT 0,
  status VARCHAR(30) NOT NULL DEFAULT '',
  audited TINYINT NOT NULL DEFAULT 0,
  logdate DATETIME NOT NULL DEFAULT CURRENT_TIMESTAMP,
  datetimeupdated DATETIME NOT NULL DEFAULT CURRENT_TIMESTAMP ON UPDATE CURRENT_TIMESTAMP,
  obrqueueid INT NOT NULL,
  obrnumber VARCHAR(50) NOT NULL,
  transidproject INT NOT NULL DEFAULT 0,
  fundsourceid INT NOT NULL DEFAULT 0,
  orgid INT NOT NULL DEFAULT 0
);

CREATE VIEW pbo_obligationqueue_query AS
SELECT q.*, o.payee, o.particulars, o.status AS obrstatus
FROM pbo_obligationqueue q JOIN pbo_obligation o ON o.id = q.obligationid;

-- A disbursement voucher (DV): of one OBR (obligationid), or of several (obrmultivoucherid lists
-- their ids, obligationid is 0). budgetyear is a year number.
CREATE TABLE pbo_obligationvoucher (
  id INT AUTO_INCREMENT PRIMARY KEY,
  obligationid INT NOT NULL DEFAULT 0,
  obrmultivoucherid VARCHAR(500) NULL,
  userid INT NOT NULL DEFAULT 0,
  officeid INT NOT NULL DEFAULT 0,
  registryid INT NOT NULL DEFAULT 0,
  receiveofficerid INT NOT NULL DEFAULT 0,
  reviewofficerid INT NOT NULL DEFAULT 0,
  accounttypeid INT NOT NULL DEFAULT 0,
  fundid INT NOT NULL DEFAULT 0,
  spcfundid INT NOT NULL DEFAULT 0,
  payee VARCHAR(300) NOT NULL DEFAULT '',
  linkvoucher VARCHAR(50) NULL,
  obrnumber VARCHAR(50) NOT NULL DEFAULT '',
  note VARCHAR(1000) NOT NULL DEFAULT '',
  budgetyear INT NOT NULL,
  particulars VARCHAR(1000) NOT NULL DEFAULT '',
  dvdate DATE NOT NULL,
  dvnumber VARCHAR(50) NOT NULL DEFAULT '',
  totalamount DECIMAL(15,2) NOT NULL DEFAULT 0,
  status VARCHAR(30) NOT NULL DEFAULT '',
  logdate DATETIME NOT NULL DEFAULT CURRENT_TIMESTAMP,
  datetimeupdated DATETIME NOT NULL DEFAULT CURRENT_TIMESTAMP ON UPDATE CURRENT_TIMESTAMP
);

-- A voucher's line against one OBR line (obrqueueid), and so against that line's OBR.
CREATE TABLE pbo_obligationvoucherdetail (
  id INT AUTO_INCREMENT PRIMARY KEY,
  obrvoucherid INT NOT NULL,
  obrqueueid INT NOT NULL,
  transid INT NOT NULL DEFAULT 0,
  userid INT NOT NULL DEFAULT 0,
  acctid INT NOT NULL,
  officeid INT NOT NULL,
  subofficeid INT NOT NULL DEFAULT 0,
  registryid INT NOT NULL,
  accounttypeid INT NOT NULL DEFAULT 1,
  transidprogram INT NULL,
  spcfundid INT NULL,
  fundid INT NULL,
  receiveofficerid INT NOT NULL DEFAULT 0,
  reviewofficerid INT NOT NULL DEFAULT 0,
  budgetyear INT NULL,                          -- the year of its OBR line when not given
  accountdetails VARCHAR(300) NOT NULL DEFAULT '',
  dvamount DECIMAL(15,2) NOT NULL DEFAULT 0,
  status VARCHAR(30) NOT NULL DEFAULT '',
  dvdate DATE NULL,
  logdate DATETIME NOT NULL DEFAULT CURRENT_TIMESTAMP,
  datetimeupdated DATETIME NOT NULL DEFAULT CURRENT_TIMESTAMP ON UPDATE CURRENT_TIMESTAMP,
  obligationid INT NULL                         -- the OBR of its OBR line when not given
);

DELIMITER //
CREATE TRIGGER pbo_obligationvoucherdetail_line BEFORE INSERT ON pbo_obligationvoucherdetail
FOR EACH ROW BEGIN
  SET NEW.budgetyear = IFNULL(NEW.budgetyear, (SELECT q.budgetyear FROM pbo_obligationqueue q WHERE q.id = NEW.obrqueueid));
  SET NEW.obligationid = IFNULL(NEW.obligationid, (SELECT q.obligationid FROM pbo_obligationqueue q WHERE q.id = NEW.obrqueueid));
END //
DELIMITER ;

-- An augmentation: funds moved from source lines to target (destination) lines. A line's
-- detailid is the appropriation it takes from or adds to.
CREATE TABLE pbo_augmentationid (
  id INT AUTO_INCREMENT PRIMARY KEY,
  augmentyr INT NOT NULL,
  justification VARCHAR(1000) NOT NULL DEFAULT '',
  totalamount DECIMAL(15,2) NOT NULL DEFAULT 0,
  status VARCHAR(30) NOT NULL DEFAULT '',
  logdate DATETIME NOT NULL DEFAULT CURRENT_TIMESTAMP,
  qrcode VARCHAR(100) NOT NULL DEFAULT '',
  officeid INT NOT NULL,
  userid INT NOT NULL DEFAULT 0,
  revofficerid INT NOT NULL DEFAULT 0,
  ordinanceno VARCHAR(50) NOT NULL DEFAULT '',
  accounttype INT NOT NULL DEFAULT 1,
  lastupdate DATETIME NOT NULL DEFAULT CURRENT_TIMESTAMP ON UPDATE CURRENT_TIMESTAMP
);

CREATE TABLE pbo_augsourcedetail (
  id INT AUTO_INCREMENT PRIMARY KEY,
  augmentationid INT NOT NULL,
  officeid INT NOT NULL,
  detailid INT NOT NULL,
  accountid INT NOT NULL,
  transidprogram INT NULL,
  registryid INT NOT NULL DEFAULT 0,
  fundid INT NOT NULL DEFAULT 0,
  spcfundid INT NOT NULL DEFAULT 0,
  userid INT NOT NULL DEFAULT 0,
  reviewofficerid INT NOT NULL DEFAULT 0,
  amount DECIMAL(15,2) NOT NULL DEFAULT 0,
  status VARCHAR(30) NOT NULL DEFAULT '',
  datetimeupdate DATETIME NOT NULL DEFAULT CURRENT_TIMESTAMP ON UPDATE CURRENT_TIMESTAMP,
  logdate DATETIME NOT NULL DEFAULT CURRENT_TIMESTAMP
);

CREATE TABLE pbo_augtargetdetail LIKE pbo_augsourcedetail;

-- Every augmentation line, of both sides.
CREATE VIEW pbo_augmentation AS
SELECT 'SOURCE' AS side, s.* FROM pbo_augsourcedetail s
UNION ALL
SELECT 'TARGET' AS side, t.* FROM pbo_augtargetdetail t;

DELIMITER //

-- The SAOB rows of the appropriations of one office (_scopeoffice), of the offices of one sector
-- (_scopesector) or, with both NULL, of all offices, for a budget year, an account type and a date
-- range. Its obligations and disbursements are the OBR and voucher lines of the office and year
-- that charge the account (type 1) or the program (type 2), as the report's drill-down windows
-- select them. Each account or program gives one row; type 1 adds a TOTAL row per
-- expense class, whose EXPENSE ACCT. is NULL. The columns from ORIGINAL APPROPRIATION on are the
-- amounts:
--   ACTUAL APPROPRIATION = original + augmentation to - augmentation from + supplemental - savings
--   ALLOTMENT = ARO releases in the range + augmentation to - from + supplemental - savings
--   ALLOTMENT BALANCE = allotment - disbursement; UNOBLIGATED BALANCE = allotment - obligation
CREATE PROCEDURE reports_pbo_saob(IN _scopeoffice INT, IN _scopesector INT, IN _budgetyear INT,
                                  IN _accounttypeid INT, IN _datefrom DATE, IN _dateto DATE)
BEGIN
  SELECT * FROM (
    WITH line AS (
      SELECT a.id AS approid, a.acctid, a.officeid, a.registryid, a.accounttypeid,
             IF(a.accounttypeid = 2, a.transidprogram, NULL) AS transidprogram,
             IF(a.accounttypeid = 2, a.aipcode, ac.accountcode) AS code,
             IF(a.accounttypeid = 2, a.PPAs, ac.accountdescription) AS accountname,
             a.amount AS original,
             (SELECT IFNULL(SUM(t.amount), 0) FROM pbo_augtargetdetail t
               WHERE t.detailid = a.id AND DATE(t.logdate) BETWEEN _datefrom AND _dateto) AS augto,
             (SELECT IFNULL(SUM(s.amount), 0) FROM pbo_augsourcedetail s
               WHERE s.detailid = a.id AND DATE(s.logdate) BETWEEN _datefrom AND _dateto) AS augfrom,
             (SELECT IFNULL(SUM(p.amount), 0) FROM pbo_supplementaldata p WHERE p.approid = a.id) AS supplemental,
             (SELECT IFNULL(SUM(v.amount), 0) FROM pbo_savingsdata v WHERE v.approid = a.id) AS savings,
             (SELECT IFNULL(SUM(r.amount), 0) FROM pbo_allotment r
               WHERE r.approid = a.id AND r.datereleased BETWEEN _datefrom AND _dateto) AS released,
             (SELECT IFNULL(SUM(q.amount), 0) FROM pbo_obligationqueue q
               WHERE q.officeid = a.officeid AND q.budgetyear = a.budgetyear
                 AND DATE(q.logdate) BETWEEN _datefrom AND _dateto
                 AND IF(a.accounttypeid = 2, q.transidprogram <=> a.transidprogram, q.acctid = a.acctid)) AS obligation,
             (SELECT IFNULL(SUM(d.dvamount), 0) FROM pbo_obligationvoucherdetail d
               WHERE d.officeid = a.officeid AND d.budgetyear = a.budgetyear
                 AND DATE(d.logdate) BETWEEN _datefrom AND _dateto
                 AND IF(a.accounttypeid = 2, d.transidprogram <=> a.transidprogram, d.acctid = a.acctid)) AS disbursement
      FROM pbo_appropriation a
      JOIN gl_offices o ON o.officeid = a.officeid
      LEFT JOIN gl_accounts ac ON ac.id = a.acctid
      WHERE a.budgetyear = _budgetyear AND a.accounttypeid = _accounttypeid
        AND (_scopeoffice IS NULL OR a.officeid = _scopeoffice)
        AND (_scopesector IS NULL OR o.sectorid = _scopesector)
    ), account AS (
      SELECT MIN(approid) AS approid, acctid, MIN(officeid) AS officeid, registryid, accounttypeid,
             transidprogram, code, accountname, SUM(original) AS original, SUM(augto) AS augto,
             SUM(augfrom) AS augfrom, SUM(supplemental) AS supplemental, SUM(savings) AS savings,
             SUM(released + augto - augfrom + supplemental - savings) AS allotment,
             SUM(obligation) AS obligation, SUM(disbursement) AS disbursement
      FROM line
      GROUP BY registryid, accounttypeid, acctid, transidprogram, code, accountname
    ), shown AS (
      SELECT approid, acctid, officeid, registryid, accounttypeid, transidprogram, code AS `EXPENSE ACCT.`,
             _budgetyear AS budgetyear, accountname AS ACCOUNTS, code AS `ACCOUNT CODE`,
             original, augto, augfrom, supplemental, savings, allotment, obligation, disbursement
      FROM account
      UNION ALL
      SELECT 0, 0, MIN(officeid), registryid, accounttypeid, NULL, NULL, _budgetyear, '', 'TOTAL',
             SUM(original), SUM(augto), SUM(augfrom), SUM(supplemental), SUM(savings), SUM(allotment),
             SUM(obligation), SUM(disbursement)
      FROM account
      WHERE accounttypeid = 1
      GROUP BY registryid, accounttypeid
    )
    SELECT approid, acctid, officeid, registryid, accounttypeid, transidprogram, `EXPENSE ACCT.`,
           budgetyear, ACCOUNTS, `ACCOUNT CODE`,
           original AS `ORIGINAL APPROPRIATION`,
           augto AS `AUG. TO`,
           augfrom AS `AUG. FROM`,
           supplemental AS SUPPLEMENTAL,
           savings AS SAVINGS,
           original + augto - augfrom + supplemental - savings AS `ACTUAL APPROPRIATION`,
           allotment AS ALLOTMENT,
           obligation AS OBLIGATION,
           disbursement AS DISBURSEMENT,
           allotment - disbursement AS `ALLOTMENT BALANCE`,
           allotment - obligation AS `UNOBLIGATED BALANCE`
    FROM shown
  ) saob
  ORDER BY registryid, `ACCOUNT CODE` = 'TOTAL', `ACCOUNT CODE`;
END //

-- The report procedures that the program calls, each with the parameter names its callers pass.
CREATE PROCEDURE reports_pbo_saob_sortoffices(IN _officeid INT, IN _budgetyear INT, IN accounttypeid INT, IN _datefrom DATE, IN _dateto DATE)
  CALL reports_pbo_saob(_officeid, NULL, _budgetyear, accounttypeid, _datefrom, _dateto) //
CREATE PROCEDURE reports_pbo_saob_sortoffices_PPAs(IN _officeid INT, IN _budgetyear INT, IN accounttypeid INT, IN _datefrom DATE, IN _dateto DATE)
  CALL reports_pbo_saob(_officeid, NULL, _budgetyear, accounttypeid, _datefrom, _dateto) //
CREATE PROCEDURE reports_pbo_saob_sectoral(IN _sectorid INT, IN _budgetyear INT, IN accounttypeid INT, IN _datefrom DATE, IN _dateto DATE)
  CALL reports_pbo_saob(NULL, _sectorid, _budgetyear, accounttypeid, _datefrom, _dateto) //
CREATE PROCEDURE reports_pbo_saob_sectoral_PPAs(IN _sectorid INT, IN _budgetyear INT, IN accounttypeid INT, IN _datefrom DATE, IN _dateto DATE)
  CALL reports_pbo_saob(NULL, _sectorid, _budgetyear, accounttypeid, _datefrom, _dateto) //
CREATE PROCEDURE reports_pbo_saob_alloffices(IN _officeid INT, IN _budgetyear INT, IN accounttypeid INT, IN _datefrom DATE, IN _dateto DATE)
  CALL reports_pbo_saob(NULL, NULL, _budgetyear, accounttypeid, _datefrom, _dateto) //
CREATE PROCEDURE reports_pbo_saob_alloffices_PPAs(IN _officeid INT, IN _budgetyear INT, IN accounttypeid INT, IN _datefrom DATE, IN _dateto DATE)
  CALL reports_pbo_saob(NULL, NULL, _budgetyear, accounttypeid, _datefrom, _dateto) //

DELIMITER ;
