-- Client Data Center: the MySQL/MariaDB database that Preferences (Client Data Center tab, Test),
-- SelectCDCStation (the stations list) and ReviewAnalyze (Add to CDC, doCDCUpload) use.
-- Load it as the server's root user: mariadb < src/CDC/schema.sql (it can be loaded again).
-- The settings that reach it: Server 127.0.0.1, Database cdc, User Name cdcuser, Password cdcpassword.
-- MySql.Data 6.9 cannot read the NULL collation ids that MariaDB 10.10+ lists; this mode hides them
-- (until the server restarts: start it with --old-mode=NO_NULL_COLLATION_IDS, or load this file again).
SET GLOBAL old_mode = 'NO_NULL_COLLATION_IDS';
CREATE DATABASE IF NOT EXISTS cdc;
CREATE USER IF NOT EXISTS 'cdcuser'@'localhost' IDENTIFIED BY 'cdcpassword';
CREATE USER IF NOT EXISTS 'cdcuser'@'127.0.0.1' IDENTIFIED BY 'cdcpassword';
GRANT ALL PRIVILEGES ON cdc.* TO 'cdcuser'@'localhost';
GRANT ALL PRIVILEGES ON cdc.* TO 'cdcuser'@'127.0.0.1';
USE cdc;

-- The stations a record can be uploaded to (SelectCDCStation lists them).
CREATE TABLE IF NOT EXISTS stations (
    stationid INT AUTO_INCREMENT PRIMARY KEY,
    stationname VARCHAR(100) NOT NULL
);
INSERT IGNORE INTO stations (stationid, stationname) VALUES (1, 'Station 1');

-- One row per uploaded record (doCDCUpload). A heartbeat fills only stationid, sn,
-- eventdatetime and status.
CREATE TABLE IF NOT EXISTS records (
    recordid INT AUTO_INCREMENT PRIMARY KEY,
    stationid INT NOT NULL,
    instrumenttype VARCHAR(50),
    eventtype VARCHAR(50),
    sn VARCHAR(20),
    event INT,
    eventdatetime DATETIME,
    seismicunits VARCHAR(10),
    radialpeak DOUBLE,
    verticalpeak DOUBLE,
    transversepeak DOUBLE,
    airoff TINYINT,
    airunits VARCHAR(10),
    airpeak DOUBLE,
    airhz VARCHAR(20),
    airtrig VARCHAR(20),
    acousticgain DOUBLE,
    aweighted TINYINT,
    radialhz VARCHAR(20),
    verticalhz VARCHAR(20),
    transversehz VARCHAR(20),
    seistrig VARCHAR(20),
    duration DOUBLE,
    pretrigger DOUBLE,
    samplerate DOUBLE,
    hstinterval DOUBLE,
    hstsamples INT,
    voltage VARCHAR(20),
    seismicgain VARCHAR(20),
    comments TEXT,
    headings TEXT,
    recorddata LONGBLOB,
    status VARCHAR(100),
    calibrationdate VARCHAR(30),
    FOREIGN KEY (stationid) REFERENCES stations (stationid)
);
