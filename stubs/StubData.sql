-- Stand-in: the rest of the hospital system's data (hospital H01, its labs, users, technicians, doctors, patients,
-- bills, tests, samples and results), loaded after src/Schema.sql. Samples are dated from now, for the elapsed colours.
INSERT INTO labparameter VALUES ('H01', 'L01', 'Y', 'Y'), ('H01', 'L02', 'N', 'N');

INSERT INTO labtechnician VALUES ('LT01', 'Anil Kumar'), ('LT02', 'Beena Thomas'), ('LT03', 'Chitra Menon');

-- ADMIN has all three rights, CLERK none.
INSERT INTO users VALUES ('ADMIN', 'Admin User', 'LT01'), ('CLERK', 'Lab Clerk', 'LT02');
INSERT INTO usermenu VALUES
    ('H01', 'ADMIN', 'LR', 'S', 'PROVI_RESULTMARK_INENTRY'),
    ('H01', 'ADMIN', 'LR', 'S', 'ALLOW_LABTECH_CHANGE'),
    ('H01', 'ADMIN', 'LR', 'S', 'ALLOW_TO_VIEW_HIDDEN_RESU');

INSERT INTO doctor VALUES ('D01', 'Dr. Rajesh Nair'), ('D02', 'Dr. Sunita Rao');

INSERT INTO patient VALUES
    ('P0001', 'Mr.', 'John Mathew', 'M', '1980-05-10'),
    ('P0002', 'Mrs', 'Lakshmi Devi', 'F', '1992-11-25'),
    ('P0003', 'Ms.', 'Priya Varma', 'F', '2001-02-14'),
    ('P0004', 'Mr.', 'Rahul Menon', 'M', '1975-08-30'),
    ('P0005', 'Baby', 'Anu Joseph', 'F', '2026-06-12'),
    ('P0006', 'Mr.', 'Unknown Male', 'M', NULL);

INSERT INTO procedure VALUES
    ('GTT', 'Glucose Tolerance Test', 'BIO', 180),
    ('FBS', 'Fasting Blood Sugar', 'BIO', 60),
    ('HB', 'Haemoglobin', 'HEM', 30),
    ('PPBS', 'Post Prandial Blood Sugar', 'BIO', 60);

-- 1001: GTT rows saved, other tests entered (one hidden, one blocked), sample past the duration.
-- 1002: no GTT rows, sample at more than half the duration. 1003: no rows, new sample (the VIP in the README).
-- 1004: GTT verified. 1005: GTT entered and hidden. 1006: GTT entered and blocked.
-- 1007: patient without a date of birth, sample not yet collected.
INSERT INTO billmaster VALUES
    ('1001', 'H01', 'OP/26/1001', '2026-12-10 09:15', 'C', 'O', 'P0001', 'D01'),
    ('1002', 'H01', 'IP/26/1002', '2026-12-11 08:40', 'I', 'I', 'P0002', 'D02'),
    ('1003', 'H01', 'OP/26/1003', '2026-12-12 10:05', 'R', 'O', 'P0003', 'D01'),
    ('1004', 'H01', 'OP/26/1004', '2026-12-13 07:50', 'O', 'O', 'P0004', 'D02'),
    ('1005', 'H01', 'OP/26/1005', '2026-12-14 11:30', 'c', 'O', 'P0005', 'D01'),
    ('1006', 'H01', 'OP/26/1006', '2026-12-15 12:10', 'C', 'O', 'P0004', 'D01'),
    ('1007', 'H01', 'OP/26/1007', '2026-12-16 08:00', 'C', 'O', 'P0006', 'D01');

INSERT INTO testresult (bmc_slno, bmc_cnt, pd_code, tsc_pdcodesub, pdc_testreptype, lb_code, tsc_worklistno, tsc_resulthide, tsc_checked, tsc_printed, tsc_verified, tsc_doneby, tsd_resulttime) VALUES
    ('1001', 1, 'GTT', 'GTT', 'G', 'L01', 'WL-0101', 'N', 'P', 'N', 'N', 'LT03', '2026-12-10 11:20:05'),
    ('1001', 2, 'FBS', 'FBS', 'N', 'L01', 'WL-0102', 'N', 'N', 'N', 'N', 'LT01', '2026-12-10 10:00:00'),
    ('1001', 3, 'HB', 'HB', 'N', 'L01', 'WL-0103', 'Y', 'N', 'N', 'N', 'LT01', '2026-12-10 10:10:00'),
    ('1001', 4, 'PPBS', 'PPBS', 'N', 'L01', 'WL-0104', 'N', 'N', 'B', 'N', 'LT01', '2026-12-10 10:20:00'),
    ('1002', 1, 'GTT', 'GTT', 'G', 'L01', 'WL-0201', 'N', 'N', 'N', 'N', NULL, NULL),
    ('1003', 1, 'GTT', 'GTT', 'G', 'L01', 'WL-0301', 'N', 'N', 'N', 'N', NULL, NULL),
    ('1004', 1, 'GTT', 'GTT', 'G', 'L01', 'WL-0401', 'N', 'N', 'N', 'Y', 'LT02', '2026-12-13 10:00:00'),
    ('1005', 1, 'GTT', 'GTT', 'G', 'L01', 'WL-0501', 'Y', 'N', 'N', 'N', 'LT01', '2026-12-14 13:00:00'),
    ('1006', 1, 'GTT', 'GTT', 'G', 'L01', 'WL-0601', 'N', 'N', 'B', 'N', 'LT01', '2026-12-15 14:00:00'),
    ('1007', 1, 'GTT', 'GTT', 'G', 'L01', 'WL-0701', 'N', 'N', 'N', 'N', NULL, NULL);

INSERT INTO samplecollection VALUES
    ('S1001', 'H01', '1001', 1, now() - interval '2 days'),
    ('S1002', 'H01', '1002', 1, now() - interval '100 minutes'),
    ('S1003', 'H01', '1003', 1, now() - interval '10 minutes'),
    ('S1004', 'H01', '1004', 1, now() - interval '1 day'),
    ('S1005', 'H01', '1005', 1, now() - interval '1 day'),
    ('S1006', 'H01', '1006', 1, now() - interval '1 day'),
    ('S1007', 'H01', '1007', 1, NULL);

INSERT INTO gttresult (bmc_slno, bmc_cnt, tsc_pdcodesub, gtn_order, gtc_desc, gtc_fast, gtc_unit, gtc_normal, gtc_urine, gtc_urineunit, us_code, lb_code, ho_code) VALUES
    ('1001', 1, 'GTT', 1, 'Fasting', '92', 'mg/dL', '70 - 100', 'Nil', '-', 'ADMIN', 'L01', 'H01'),
    ('1001', 1, 'GTT', 2, '1 Hour', '165', 'mg/dL', 'Below 180', 'Nil', '-', 'ADMIN', 'L01', 'H01'),
    ('1001', 1, 'GTT', 3, '2 Hours', '128', 'mg/dL', 'Below 140', 'Trace', '-', 'ADMIN', 'L01', 'H01'),
    ('1004', 1, 'GTT', 1, 'Fasting', '88', 'mg/dL', '70 - 100', 'Nil', '-', 'ADMIN', 'L01', 'H01'),
    ('1005', 1, 'GTT', 1, 'Fasting', '101', 'mg/dL', '70 - 100', 'Nil', '-', 'ADMIN', 'L01', 'H01'),
    ('1006', 1, 'GTT', 1, 'Fasting', '97', 'mg/dL', '70 - 100', 'Nil', '-', 'ADMIN', 'L01', 'H01');
