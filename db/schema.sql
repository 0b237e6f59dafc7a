-- Tables of the Delivery Entry page: the delivery register with its doctor and nurse links, the masters
-- that it names, and the patient, admission and room data behind the page's banner.

CREATE TABLE bloodgroup (
    bgc_code varchar(5) PRIMARY KEY,
    bgc_desc varchar(20) NOT NULL
);

CREATE TABLE patient (
    pt_no varchar(20) PRIMARY KEY,
    pt_name varchar(100) NOT NULL,
    pt_sex char(1) NOT NULL,
    pt_dob date,
    pt_spouse varchar(100),
    ptc_bloodgroup varchar(5) REFERENCES bloodgroup
);

CREATE TABLE room (
    rm_code varchar(10) PRIMARY KEY,
    rmc_desc varchar(50),
    rm_type varchar(50) NOT NULL,
    rm_nursingstation varchar(50) NOT NULL
);

CREATE TABLE admission (
    ip_no varchar(20) PRIMARY KEY,
    pt_no varchar(20) NOT NULL REFERENCES patient,
    admit_date timestamp NOT NULL,
    rm_code varchar(10) NOT NULL REFERENCES room
);

CREATE TABLE doctor (
    do_code varchar(10) PRIMARY KEY,
    do_name varchar(100) NOT NULL
);

CREATE TABLE nurse (
    nr_slno varchar(10) PRIMARY KEY,
    nr_name varchar(100) NOT NULL
);

-- Abnormal delivery types.
CREATE TABLE deltype (
    dtc_code varchar(10) PRIMARY KEY,
    dtc_desc varchar(100) NOT NULL
);

CREATE TABLE anaesthesia (
    anc_code varchar(10) PRIMARY KEY,
    anc_desc varchar(100) NOT NULL
);

CREATE TABLE unit (
    utc_code varchar(10) PRIMARY KEY,
    utc_desc varchar(100) NOT NULL
);

CREATE SEQUENCE delreg_slno_seq;

CREATE TABLE delreg (
    drc_slno varchar(20) PRIMARY KEY,
    pt_no varchar(20) NOT NULL,
    ip_no varchar(20) NOT NULL REFERENCES admission,
    do_code varchar(10),
    drc_deltype char(1) NOT NULL,
    drc_abnormaltype varchar(10) REFERENCES deltype,
    drd_deliverydate timestamp NOT NULL,
    drn_gravida numeric,
    drn_para numeric,
    drn_hb numeric,
    drn_terminweeks numeric,
    drd_edd date,
    drc_complication varchar(500),
    drc_deliverynotes varchar(500),
    drn_firsthour numeric,
    drn_firstmin numeric,
    drn_sechour numeric,
    drn_secmin numeric,
    drn_thirdhour numeric,
    drn_thirdmin numeric,
    drn_placentawt numeric,
    drc_placentaunit char(1),
    drn_cordlength numeric,
    drc_bloodloss varchar(50),
    drn_apgarone numeric,
    drn_apgarfive numeric,
    drc_anesthtype varchar(10) REFERENCES anaesthesia,
    drc_anesdocode varchar(10) REFERENCES doctor,
    drc_babysex char(1),
    drn_babywt numeric,
    drn_babyht numeric,
    drc_alive char(1),
    drc_stillbirth char(1),
    drc_iud char(1),
    drc_pddocode varchar(10) REFERENCES doctor,
    drn_conducteddocode varchar(10) REFERENCES doctor,
    drc_unit varchar(10) REFERENCES unit
);

CREATE TABLE delreg_doctor (
    drc_slno varchar(20) NOT NULL REFERENCES delreg,
    do_code varchar(10) NOT NULL REFERENCES doctor,
    PRIMARY KEY (drc_slno, do_code)
);

CREATE TABLE delreg_nurse (
    drc_slno varchar(20) NOT NULL REFERENCES delreg,
    nr_slno varchar(10) NOT NULL REFERENCES nurse,
    PRIMARY KEY (drc_slno, nr_slno)
);
