-- Sample ward for trying the page: doses are scheduled around the time this file is loaded.
INSERT INTO hospital_settings VALUES ('H01', 'City General Hospital', 2, 'Y');
INSERT INTO nursing_station VALUES ('NS1', 'Ward 3A', 'H01', 1);

INSERT INTO app_user VALUES
    ('U01', 'nurse1', 'ASHA NAIR',   crypt('nurse1', gen_salt('bf')), 'NS1', 'N'),
    ('U02', 'nurse2', 'BEN JOSEPH',  crypt('nurse2', gen_salt('bf')), 'NS1', 'Y'),
    ('U03', 'nurse3', 'CARA D''SOUZA', crypt('nurse3', gen_salt('bf')), 'NS1', 'N');

INSERT INTO inpatient VALUES
    ('IP0001', 'PT1001', 'JOHN MATHEW', 'Male',   DATE '1958-04-12', localtimestamp - interval '3 days', 'NS1', 'B12', '12', 'Semi Private', 'Room 305', 'RAVI KUMAR'),
    ('IP0002', 'PT1002', 'MARY THOMAS', 'Female', DATE '1990-09-30', localtimestamp - interval '1 day',  'NS1', 'B14', '14', 'General',      'Ward 3A',  'LEENA GEORGE');

INSERT INTO item VALUES
    ('PARA500', 'Paracetamol 500 mg Tablet',     '500 mg',  'TAB', 'TAB', 'N', 'N', 0),
    ('INSUL',   'Insulin Regular Injection',     '40 IU/ml','IU',  'INJ', 'Y', 'N', 0),
    ('MORPH',   'Morphine Sulphate Injection',   '10 mg',   'MG',  'INJ', 'N', 'Y', 0),
    ('CEFTRI',  'Ceftriaxone 1 g Injection',     '1 g',     'VIAL','INJ', 'N', 'N', 0),
    ('ONDAN',   'Ondansetron 4 mg Tablet',       '4 mg',    'TAB', 'TAB', 'N', 'N', 0),
    ('PANTO',   'Pantoprazole 40 mg Tablet',     '40 mg',   'TAB', 'TAB', 'N', 'N', 0),
    ('TTOX',    'Tetanus Toxoid Injection',      '0.5 ml',  'ML',  'INJ', 'N', 'N', 0);

INSERT INTO prescription VALUES
    (1, 'IP0001', 'PARA500', '1',  '06:00,12:00,18:00,24:00', 'Oral', 'After food', 5, 'D', 'N', 'N'),
    (2, 'IP0001', 'INSUL',   '8',  'Before meals',            'Subcutaneous', 'Check RBS first', 7, 'D', 'N', 'N'),
    (3, 'IP0001', 'MORPH',   '5',  'Once',                    'Intravenous', NULL, 1, 'D', 'N', 'N'),
    (4, 'IP0001', 'CEFTRI',  '1',  'Stat',                    'Intravenous', NULL, 1, 'D', 'Y', 'N'),
    (5, 'IP0001', 'ONDAN',   '1',  'When nauseous',           'Oral', NULL, 3, 'D', 'N', 'Y'),
    (6, 'IP0002', 'PANTO',   '1',  'Before breakfast',        'Oral', NULL, 2, 'W', 'N', 'N'),
    (7, 'IP0002', 'PARA500', '1',  '08:00,20:00',             'Oral', NULL, 3, 'D', 'N', 'N'),
    (8, 'IP0002', 'TTOX',    '1',  'Stat',                    'Intramuscular', NULL, 1, 'D', 'Y', 'N');

-- now, truncated to the minute, as the point every dose is placed from
INSERT INTO drug_schedule (pdc_slno, ptd_datetime, ptc_given, given_time, given_uscode, given_remarks)
SELECT p, date_trunc('minute', localtimestamp) + d, g, CASE WHEN g = 'Y' THEN date_trunc('minute', localtimestamp) + d END,
       CASE WHEN g = 'Y' THEN 'U01' END, r
FROM (VALUES
    (1, interval '-5 hours',      'Y', 'Given with water'),
    (1, interval '-1 hour',       'N', NULL),
    (1, interval '30 minutes',    'N', NULL),
    (1, interval '90 minutes',    'N', NULL),
    (1, interval '5 hours',       'N', NULL),
    (2, interval '-30 minutes',   'N', NULL),
    (2, interval '4 hours',       'N', NULL),
    (3, interval '-20 minutes',   'N', NULL),
    (4, interval '-2 hours',      'N', NULL),
    (5, interval '-4 hours',      'Y', NULL),
    (5, interval '3 hours',       'N', NULL),
    (6, interval '-1 hour',       'Y', NULL),
    (6, interval '-50 minutes',   'N', NULL),
    (6, interval '3 hours',       'N', NULL),
    (7, interval '-40 minutes',   'N', NULL),
    (7, interval '-25 minutes',   'N', NULL),
    (7, interval '-10 minutes',   'N', NULL),
    (8, interval '-1 hour',       'Y', NULL)
) AS dose(p, d, g, r);

-- user_code NULL: an entry whose recorder is not known
INSERT INTO vital_signs (ip_no, vtd_date, user_code, temperature, farenheat, pulse, respiration, sbp, dbp, spo2, weight, height) VALUES
    ('IP0001', localtimestamp - interval '8 hours', 'U01', 37.2, 99.0, 82, 18, 130, 85, 97, 72.5, 170),
    ('IP0001', localtimestamp - interval '4 hours', 'U02', 0, 0, 88, 0, 0, 0, 96, 0, 0),
    ('IP0001', localtimestamp - interval '1 hour', NULL, 37.6, 99.7, 90, 18, 0, 0, 98, 0, 0),
    ('IP0002', localtimestamp - interval '6 hours', 'U01', 36.8, 98.2, 76, 16, 118, 76, 99, 58, 162);
INSERT INTO vital_signs (ip_no, vtd_date, user_code, etco2, pco2, hco3, cvp, ph, rbs) VALUES
    ('IP0001', localtimestamp - interval '2 hours', 'U02', 35, 40, 24, 8, 7.40, 142),
    ('IP0001', localtimestamp - interval '1 hour', NULL, 36, 41, 25, 9, 7.36, 150);
