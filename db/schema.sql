-- The hospital tables that the Visit Reopen page reads and writes.
CREATE TABLE IF NOT EXISTS insurance_company (
    inc_code varchar(10) PRIMARY KEY,
    inc_desc varchar(100) NOT NULL
);
CREATE TABLE IF NOT EXISTS patient (
    pt_no varchar(10) PRIMARY KEY,
    ptc_ptname varchar(100) NOT NULL,
    ptphoto varchar(200)
);
CREATE TABLE IF NOT EXISTS doctor (
    do_code varchar(10) PRIMARY KEY,
    do_name varchar(100) NOT NULL
);
CREATE TABLE IF NOT EXISTS visit (
    vsd_id serial PRIMARY KEY,
    pt_no varchar(10) NOT NULL REFERENCES patient,
    vsd_date timestamp NOT NULL,
    inc_code varchar(10) REFERENCES insurance_company
);
-- Each doctor of a visit; vsc_billstatus 'Y' when the doctor's visit is closed for billing.
CREATE TABLE IF NOT EXISTS visit_doctor (
    vsc_slnouniq serial PRIMARY KEY,
    vsd_id integer NOT NULL REFERENCES visit,
    do_code varchar(10) NOT NULL REFERENCES doctor,
    vsc_billstatus char(1) NOT NULL DEFAULT 'N'
);
CREATE TABLE IF NOT EXISTS visit_reopen (
    id serial PRIMARY KEY,
    do_code varchar(10) NOT NULL,
    vsc_slnouniq integer NOT NULL REFERENCES visit_doctor,
    pt_no varchar(10) NOT NULL,
    mh_code varchar(10) NOT NULL,
    us_code varchar(20) NOT NULL,
    reopened_at timestamp NOT NULL
);
