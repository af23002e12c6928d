-- Schema and seed data of the extension page's database (PostgreSQL). Run as the owner of the database:
-- it drops and recreates the tables, so a run starts from these rows.

DROP TABLE IF EXISTS INSURANCE_PREREQUEST_MASTER, INSURANCE_MASTER, PATIENT_MASTER, HOSPITAL_MASTER, WEBLINK_SETTINGS;

-- hospital settings: name and address for the mails, decimal count of amounts, the mail server
CREATE TABLE HOSPITAL_MASTER (
    HOSP_SLNO         SERIAL PRIMARY KEY,
    HOSP_NAME         VARCHAR(100) NOT NULL,
    HOSP_ADD1         VARCHAR(100),
    HOSP_ADD2         VARCHAR(100),
    HOSP_ADD3         VARCHAR(100),
    HOSP_ADD4         VARCHAR(100),
    HOSP_DECIMAL      INTEGER NOT NULL DEFAULT 2,
    HOSP_FLASHMAIL    VARCHAR(100),          -- sender of the hospital's mails
    HOSP_MAILIDPWD    VARCHAR(100),          -- its password on the mail server ('' : none)
    HOSP_MAILSERVERIP VARCHAR(100),
    HOSP_SSLENABLE    VARCHAR(1) NOT NULL DEFAULT '0',
    HOSP_SMTPPORT     INTEGER NOT NULL DEFAULT 25
);

CREATE TABLE PATIENT_MASTER (
    PT_NO      VARCHAR(20) PRIMARY KEY,
    PTC_PTNAME VARCHAR(100) NOT NULL,
    PT_TYPE    VARCHAR(2) NOT NULL           -- IP in-patient, OP out-patient
);

-- insurance companies ('I') and third party administrators ('T')
CREATE TABLE INSURANCE_MASTER (
    INS_SLNO     SERIAL PRIMARY KEY,
    INS_TYPE     CHAR(1) NOT NULL CHECK (INS_TYPE IN ('I', 'T')),
    INS_NAME     VARCHAR(100) NOT NULL,
    INS_ADD1     VARCHAR(100),
    INS_ADD2     VARCHAR(100),
    INS_PHNO     VARCHAR(30),
    INS_EMAILID  VARCHAR(100),
    INS_EMAILREQ CHAR(1) NOT NULL DEFAULT 'Y'  -- 'N': send it no mail
);

-- pre-approval requests: P pending, A approved, R rejected; INSPRE_EXT_STATUS 'E' once extended
CREATE TABLE INSURANCE_PREREQUEST_MASTER (
    INSPRE_SLNO        SERIAL PRIMARY KEY,
    INSPRE_PT_NO       VARCHAR(20) NOT NULL REFERENCES PATIENT_MASTER (PT_NO),
    INSPRE_INS_SLNO    INTEGER REFERENCES INSURANCE_MASTER (INS_SLNO),
    INSPRE_TPA_SLNO    INTEGER REFERENCES INSURANCE_MASTER (INS_SLNO),
    INSPRE_POLICY_NO   VARCHAR(50),
    INSPRE_POLICY_NAME VARCHAR(100),
    INSPRE_DOCTOR_NAME VARCHAR(100),
    INSPRE_NO_OF_DAYS  INTEGER,
    INSPRE_REQ_DATE    DATE NOT NULL,
    INSPRE_REQ_AMOUNT  NUMERIC(14, 3),
    INSPRE_APPR_DATE   DATE,
    INSPRE_APPR_AMOUNT NUMERIC(14, 3),
    INSPRE_STATUS      CHAR(1) NOT NULL DEFAULT 'P',
    INSPRE_EXT_STATUS  CHAR(1),
    INSPRE_EXT_DATE    DATE,
    INSPRE_EXT_DAYS    INTEGER,
    INSPRE_EXT_AMOUNT  NUMERIC(14, 3),
    INSPRE_EXT_REMARKS VARCHAR(950),
    INSPRE_EXT_USER    VARCHAR(20),
    INSPRE_EDIT_USER   VARCHAR(20),
    INSPRE_EDIT_DATE   TIMESTAMP
);

-- web links of the insurance pages: the claim form and the other files
CREATE TABLE WEBLINK_SETTINGS (
    WL_WEBURL       VARCHAR(200),
    WL_OTHRS_WEBURL VARCHAR(200)
);

-- the mail server is the one on this machine (see README): no SSL, no password
INSERT INTO HOSPITAL_MASTER (HOSP_NAME, HOSP_ADD1, HOSP_ADD2, HOSP_ADD3, HOSP_ADD4, HOSP_DECIMAL,
        HOSP_FLASHMAIL, HOSP_MAILIDPWD, HOSP_MAILSERVERIP, HOSP_SSLENABLE, HOSP_SMTPPORT)
VALUES ('City General Hospital', 'PO Box 1200', 'Hospital Road', '', 'Riverside', 2,
        'insurance@hospital.test', '', 'localhost', '0', 2525);

INSERT INTO PATIENT_MASTER (PT_NO, PTC_PTNAME, PT_TYPE) VALUES
    ('000101', 'ANITA MENON', 'IP'),
    ('000102', 'RAHUL MENON', 'OP'),
    ('000103', 'JOHN MENON', 'IP'),
    ('000104', 'SARA MENON', 'IP'),
    ('000105', 'DAVID KURIAN', 'OP'),
    ('000106', 'MEERA NAIR', 'IP');

INSERT INTO INSURANCE_MASTER (INS_SLNO, INS_TYPE, INS_NAME, INS_ADD1, INS_ADD2, INS_PHNO, INS_EMAILID, INS_EMAILREQ) VALUES
    (1, 'I', 'Star Health Insurance', '12 Marine Drive', 'Kochi', '0484-2200100', 'claims@starhealth.test', 'Y'),
    (2, 'I', 'Unity Assurance', '4 Park Street', '', '', 'preauth@unity.test', 'N'),
    (3, 'T', 'MediAssist TPA', '88 MG Road', 'Bengaluru', '080-4000800', 'tpa@mediassist.test', 'Y'),
    (4, 'T', 'Quiet TPA', '9 Lake View', '', '', 'desk@quiettpa.test', 'N');
SELECT setval(pg_get_serial_sequence('insurance_master', 'ins_slno'), 4);

INSERT INTO INSURANCE_PREREQUEST_MASTER (INSPRE_SLNO, INSPRE_PT_NO, INSPRE_INS_SLNO, INSPRE_TPA_SLNO, INSPRE_POLICY_NO,
        INSPRE_POLICY_NAME, INSPRE_DOCTOR_NAME, INSPRE_NO_OF_DAYS, INSPRE_REQ_DATE, INSPRE_REQ_AMOUNT, INSPRE_APPR_DATE,
        INSPRE_APPR_AMOUNT, INSPRE_STATUS, INSPRE_EXT_STATUS) VALUES
    (1, '000101', 1, 3, 'SH-1001', 'Family Floater', 'Dr. Priya Nair', 5, '2026-11-02', 45000, '2026-11-03', 40000.5, 'A', NULL),
    (2, '000102', 1, NULL, 'SH-1002', 'Individual Care', 'Dr. Arun Das', 3, '2026-11-20', 18000, '2026-11-21', 15000, 'A', NULL),
    (3, '000103', 1, 3, 'SH-1003', 'Senior Citizen', 'Dr. Priya Nair', 7, '2026-10-15', 60000, '2026-10-16', 55000, 'A', 'E'),
    (4, '000104', 1, 3, 'SH-1004', 'Family Floater', 'Dr. Arun Das', 2, '2026-12-01', 12000, NULL, NULL, 'P', NULL),
    (5, '000105', 2, 4, 'UA-2001', 'Group Health', 'Dr. Leela Roy', 4, '2026-12-05', 30000, '2026-12-06', 25000, 'A', NULL),
    (6, '000101', 2, NULL, 'UA-2002', 'Group Health', 'Dr. Leela Roy', 2, '2026-12-08', 9000, '2026-12-09', 8000, 'A', NULL),
    (7, '000106', 1, 3, 'SH-1007', 'Individual Care', 'Dr. Arun Das', 6, '2026-12-10', 52000.75, '2026-12-11', 50000, 'A', NULL);
SELECT setval(pg_get_serial_sequence('insurance_prerequest_master', 'inspre_slno'), 7);

INSERT INTO WEBLINK_SETTINGS (WL_WEBURL, WL_OTHRS_WEBURL) VALUES ('~/Insurance/Claims/', '~/Insurance/Files/');
