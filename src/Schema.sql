-- The laboratory tables that the GTT result entry page reads and writes (PostgreSQL).
DROP TABLE IF EXISTS gttresult, samplecollection, testresult, billmaster, procedure, patient, doctor, usermenu, users, labtechnician, labparameter;

CREATE TABLE labparameter (
    ho_code varchar(10) NOT NULL,
    lb_code varchar(10) NOT NULL,
    lpc_worklistrequired char(1) NOT NULL DEFAULT 'N',
    lpc_screquired char(1) NOT NULL DEFAULT 'Y',
    PRIMARY KEY (ho_code, lb_code)
);

CREATE TABLE labtechnician (
    lt_code varchar(10) PRIMARY KEY,
    ltc_desc varchar(100) NOT NULL
);

CREATE TABLE users (
    us_code varchar(20) PRIMARY KEY,
    usc_name varchar(100) NOT NULL,
    lt_code varchar(10) REFERENCES labtechnician -- the user's default lab technician
);

-- A user's rights: module LR, type S, e.g. PROVI_RESULTMARK_INENTRY.
CREATE TABLE usermenu (
    ho_code varchar(10) NOT NULL,
    us_code varchar(20) NOT NULL REFERENCES users,
    cmenu_module varchar(10) NOT NULL,
    cmenu_type char(1) NOT NULL,
    cmenu_uniqueid varchar(30) NOT NULL,
    PRIMARY KEY (ho_code, us_code, cmenu_module, cmenu_type, cmenu_uniqueid)
);

CREATE TABLE doctor (
    do_code varchar(10) PRIMARY KEY,
    doc_name varchar(100) NOT NULL
);

CREATE TABLE patient (
    pt_no varchar(20) PRIMARY KEY,
    sac_alias varchar(10) NOT NULL, -- salutation
    ptc_name varchar(100) NOT NULL,
    ptc_sex char(1) NOT NULL,
    ptd_dob date -- NULL where the date of birth is not known
);

-- Tests; pdn_duration: minutes from the sample to the result.
CREATE TABLE procedure (
    pd_code varchar(10) PRIMARY KEY,
    pdc_desc varchar(100) NOT NULL,
    pg_code varchar(10) NOT NULL,
    pdn_duration integer NOT NULL DEFAULT 0
);

CREATE TABLE billmaster (
    bmc_slno varchar(20) PRIMARY KEY,
    ho_code varchar(10) NOT NULL,
    bm_no varchar(20) NOT NULL,
    bmd_date timestamp NOT NULL,
    bmc_cacr char(1) NOT NULL,
    bmc_ipop char(1) NOT NULL,
    pt_no varchar(20) NOT NULL REFERENCES patient,
    do_code varchar(10) NOT NULL REFERENCES doctor
);

-- A test of a bill line (bmc_cnt) and its result; entered once tsc_doneby is set.
CREATE TABLE testresult (
    bmc_slno varchar(20) NOT NULL REFERENCES billmaster,
    bmc_cnt integer NOT NULL,
    pd_code varchar(10) NOT NULL REFERENCES procedure,
    tsc_pdcodesub varchar(10) NOT NULL REFERENCES procedure,
    pdc_testreptype char(1) NOT NULL, -- G: GTT
    lb_code varchar(10) NOT NULL,
    tsc_worklistno varchar(20),
    tsc_resulthide char(1) NOT NULL DEFAULT 'N',
    tsc_checked char(1) NOT NULL DEFAULT 'N',
    tsc_printed char(1) NOT NULL DEFAULT 'N',
    tsc_verified char(1) NOT NULL DEFAULT 'N',
    tsc_doneby varchar(10) REFERENCES labtechnician,
    tsd_resulttime timestamp,
    PRIMARY KEY (bmc_slno, bmc_cnt, tsc_pdcodesub)
);

CREATE TABLE samplecollection (
    smc_slno varchar(20) PRIMARY KEY,
    ho_code varchar(10) NOT NULL,
    bmc_slno varchar(20) NOT NULL REFERENCES billmaster,
    bmc_cnt integer NOT NULL,
    smd_date timestamp -- NULL until the sample is collected
);

CREATE TABLE gttresult (
    gt_slno serial PRIMARY KEY,
    bmc_slno varchar(20) NOT NULL,
    bmc_cnt integer NOT NULL,
    tsc_pdcodesub varchar(10) NOT NULL,
    gtn_order integer NOT NULL,
    gtc_desc varchar(50) NOT NULL,
    gtc_fast varchar(20) NOT NULL,
    gtc_unit varchar(20) NOT NULL,
    gtc_normal varchar(50) NOT NULL,
    gtc_urine varchar(20) NOT NULL,
    gtc_urineunit varchar(20) NOT NULL,
    us_code varchar(20) NOT NULL,
    lb_code varchar(10) NOT NULL,
    ho_code varchar(10) NOT NULL,
    FOREIGN KEY (bmc_slno, bmc_cnt, tsc_pdcodesub) REFERENCES testresult
);
