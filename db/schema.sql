-- Drug Marking: the tables the nursing-station page reads and writes (PostgreSQL).
CREATE EXTENSION IF NOT EXISTS pgcrypto;

DROP TABLE IF EXISTS vital_signs, drug_schedule, prescription, item, inpatient, app_user, nursing_station, hospital_settings CASCADE;

CREATE TABLE hospital_settings (
    ho_code              varchar(10) PRIMARY KEY,
    hospital_name        varchar(100) NOT NULL,
    nurse_mark_hours     integer NOT NULL DEFAULT 0,      -- hours after a dose in which it may be un-marked
    auto_drug_schedule   char(1) NOT NULL DEFAULT 'N'
);

CREATE TABLE nursing_station (
    outlet_code          varchar(10) PRIMARY KEY,
    station_name         varchar(100) NOT NULL,
    ho_code              varchar(10) NOT NULL REFERENCES hospital_settings,
    drug_mark_hours      integer NOT NULL DEFAULT 0       -- hours before a dose from which it may be marked
);

CREATE TABLE app_user (
    user_code            varchar(10) PRIMARY KEY,
    login_name           varchar(30) NOT NULL UNIQUE,
    user_name            varchar(100) NOT NULL,
    password_hash        text NOT NULL,
    outlet_code          varchar(10) NOT NULL REFERENCES nursing_station,
    dbl_verif_permission char(1) NOT NULL DEFAULT 'N'
);

CREATE TABLE inpatient (
    ip_no                varchar(20) PRIMARY KEY,
    pt_no                varchar(20) NOT NULL,
    patient_name         varchar(100) NOT NULL,
    gender               varchar(10) NOT NULL,
    birth_date           date NOT NULL,
    admit_date           timestamp NOT NULL,
    outlet_code          varchar(10) NOT NULL REFERENCES nursing_station,
    bed_code             varchar(10),
    bed_no               varchar(10),
    room_type            varchar(30) NOT NULL,
    room_desc            varchar(50),
    doctor_name          varchar(100)
);

CREATE TABLE item (
    it_code              varchar(20) PRIMARY KEY,
    itc_desc             varchar(100) NOT NULL,
    strength             varchar(30),
    uom_desc             varchar(20),
    category_alias       varchar(20),
    high_risk            char(1) NOT NULL DEFAULT 'N',    -- needs double verification
    controlled           char(1) NOT NULL DEFAULT 'N',
    external_code        integer NOT NULL DEFAULT 0
);

CREATE TABLE prescription (
    pdc_slno             integer PRIMARY KEY,
    ip_no                varchar(20) NOT NULL REFERENCES inpatient,
    it_code              varchar(20) NOT NULL REFERENCES item,
    dosage               varchar(20),
    frequency            varchar(50),
    route_desc           varchar(30),
    remark_desc          varchar(200),
    period_of_days       integer,
    period_type          char(1),                         -- D, W, H, M or Y
    one_time             char(1) NOT NULL DEFAULT 'N',
    sos                  char(1) NOT NULL DEFAULT 'N'
);

-- One row a scheduled dose and what was done with it.
CREATE TABLE drug_schedule (
    pdc_slno             integer NOT NULL REFERENCES prescription,
    ptd_datetime         timestamp NOT NULL,
    ptc_given            char(1) NOT NULL DEFAULT 'N',    -- Y given, N not, R rejected
    given_time           timestamp,
    given_uscode         varchar(10),
    dbl_verif_chk        char(1) NOT NULL DEFAULT 'N',
    dbl_verif_uscode     varchar(10),
    rejected_time        timestamp,
    rejected_uscode      varchar(10),
    ptc_omit             char(1) NOT NULL DEFAULT 'N',
    omit_time            timestamp,
    omit_uscode          varchar(10),
    given_remarks        varchar(500),
    PRIMARY KEY (pdc_slno, ptd_datetime)
);

-- A reading not taken is 0.
CREATE TABLE vital_signs (
    vtd_slno             serial PRIMARY KEY,
    ip_no                varchar(20) NOT NULL REFERENCES inpatient,
    vtd_date             timestamp NOT NULL,
    user_code            varchar(10) REFERENCES app_user,
    temperature          numeric(5,2) NOT NULL DEFAULT 0,
    farenheat            numeric(5,2) NOT NULL DEFAULT 0,
    pulse                numeric(5,1) NOT NULL DEFAULT 0,
    respiration          numeric(5,1) NOT NULL DEFAULT 0,
    sbp                  numeric(5,1) NOT NULL DEFAULT 0,
    dbp                  numeric(5,1) NOT NULL DEFAULT 0,
    spo2                 numeric(5,1) NOT NULL DEFAULT 0,
    weight               numeric(6,2) NOT NULL DEFAULT 0,
    height               numeric(6,2) NOT NULL DEFAULT 0,
    etco2                numeric(5,1) NOT NULL DEFAULT 0,
    pco2                 numeric(5,1) NOT NULL DEFAULT 0,
    hco3                 numeric(5,1) NOT NULL DEFAULT 0,
    cvp                  numeric(5,1) NOT NULL DEFAULT 0,
    ph                   numeric(4,2) NOT NULL DEFAULT 0,
    fhs                  numeric(5,1) NOT NULL DEFAULT 0,
    rbs                  numeric(5,1) NOT NULL DEFAULT 0,
    hc                   numeric(5,1) NOT NULL DEFAULT 0,
    apgar_score          numeric(4,1) NOT NULL DEFAULT 0,
    abdomgirth           numeric(5,1) NOT NULL DEFAULT 0
);
