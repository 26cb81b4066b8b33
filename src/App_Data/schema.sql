-- The lab portal's tables that the admin page reads and writes, with a few rows to start from.
-- The super user 'admin' (password 'admin') signs in first.
CREATE TABLE HOSPITAL (
    MH_CODE varchar(10) PRIMARY KEY,
    MHC_DESC varchar(100) NOT NULL
);
CREATE TABLE REFHOSPITAL (
    RH_CODE varchar(10) PRIMARY KEY,
    RHC_DESC varchar(100) NOT NULL
);
CREATE TABLE CUSTOMER (
    Name varchar(100) NOT NULL,
    CustID varchar(10) PRIMARY KEY,
    RH_CODE varchar(10) REFERENCES REFHOSPITAL
);
CREATE TABLE LABPORTALUSER (
    LPN_SLNO serial PRIMARY KEY,
    LPC_NAME varchar(50) NOT NULL,
    LPC_PASSWORD varchar(50) NOT NULL,
    LPC_MOBILE varchar(15),
    LPC_EMAIL varchar(100),
    LPC_DISPLAYNAME varchar(50),
    LPC_USERTYPE varchar(3) NOT NULL DEFAULT 'NRU',
    LPN_ACTIVE integer NOT NULL DEFAULT 1,
    US_CODE varchar(20),
    RH_CODE varchar(10) REFERENCES REFHOSPITAL,
    MH_CODE varchar(10) REFERENCES HOSPITAL,
    LPC_DASHBOARD char(1) DEFAULT 'N',
    LPC_LABPRINT char(1) DEFAULT 'N',
    LPC_LABRESULT char(1) DEFAULT 'N',
    LPC_LABDUPLPRINT char(1) DEFAULT 'N',
    LPC_REPORTS char(1) DEFAULT 'N'
);

INSERT INTO HOSPITAL VALUES ('H01', 'City General Hospital'), ('H02', 'North Clinic');
INSERT INTO REFHOSPITAL VALUES ('R01', 'Central Reference Lab'), ('R02', 'Riverside Reference Lab');
INSERT INTO CUSTOMER VALUES ('Acme Diagnostics', 'C01', 'R01'), ('Beta Health', 'C02', 'R02'), ('Care Partners', 'C03', NULL);
INSERT INTO LABPORTALUSER (LPC_NAME, LPC_PASSWORD, LPC_DISPLAYNAME, LPC_USERTYPE, RH_CODE, MH_CODE)
VALUES ('admin', 'admin', 'Administrator', 'SUP', 'R01', 'H01');
