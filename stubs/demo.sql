-- Stand-in data: what the hospital system's other modules (registration, billing, sample collection,
-- user administration) would have written, enough to try every job of the microscopy result entry page.
insert into hospital values ('H1', 'City General Hospital');
insert into lab_parameter values ('H1', 'L1', 'Y', 'Y');
insert into lab_technician values ('LT1', 'Anita Joseph'), ('LT2', 'Bala Krishnan'), ('LT3', 'Celine Mathew');
insert into users values
    ('U1', 'Asha', 'H1', 'L1', 'OU1', 'LT1'),   -- all four rights, default technician
    ('U2', 'Ravi', 'H1', 'L1', 'OU1', null),    -- no rights
    ('U3', 'Meera', 'H1', 'L1', 'OU1', 'LT2'),  -- may change the technician only
    ('U4', 'Noor', 'H1', 'L2', 'OU2', 'LT3');   -- of another lab, may view hidden results
insert into user_rights values
    ('H1', 'U1', 'LR', 'S', 'PROVI_RESULTMARK_INENTRY'),
    ('H1', 'U1', 'LR', 'S', 'ALLOW_LABTECH_CHANGE'),
    ('H1', 'U1', 'LR', 'S', 'DIRCT_APRO_MICROBIO_ENTRY'),
    ('H1', 'U1', 'LR', 'S', 'ALLOW_TO_VIEW_HIDDEN_RESU'),
    ('H1', 'U3', 'LR', 'S', 'ALLOW_LABTECH_CHANGE'),
    ('H1', 'U4', 'LR', 'S', 'ALLOW_TO_VIEW_HIDDEN_RESU');
insert into specimen values ('SP1', 'Urine'), ('SP2', 'Blood'), ('SP3', 'Sputum'), ('SP4', 'Pus swab');
insert into antibiotic values ('AB1', 'Amoxicillin'), ('AB2', 'Ciprofloxacin'), ('AB3', 'Ceftriaxone'),
    ('AB4', 'Gentamicin'), ('AB5', 'Vancomycin');
insert into lab_procedure values
    ('MB', 'Microbiology', 0, 'MIC'),
    ('UC', 'Urine Culture', 60, 'MIC'),
    ('BC', 'Blood Culture', 60, 'MIC'),
    ('SC', 'Sputum Culture', 60, 'MIC');
insert into patient values
    ('P1001', 'Mr', 'John Varghese', 'M', date '1980-04-12'),
    ('P1002', 'Mrs', 'Lakshmi Nair', 'F', date '1992-09-30'),
    ('P1003', 'Ms', 'Fathima Rahim', 'F', date '2019-01-05'),
    ('P1004', 'Mr', 'Suresh Kumar', 'M', date '1965-07-21'),
    ('P1005', 'Mr', 'Arjun Das', 'M', date '1975-11-02'),
    ('P1006', 'Mrs', 'Grace Paul', 'F', date '1988-02-14');
insert into bill values
    ('1', 'OP/1001', current_date, 'P1001', 'O', 'Dr. Thomas', 'H1'),  -- OP, no result yet
    ('2', 'IP/2001', current_date, 'P1002', 'I', 'Dr. Menon', 'H1'),   -- IP, VIP, saved result with antibiotics
    ('3', 'OP/1002', current_date, 'P1003', 'O', 'Dr. Thomas', 'H1'),  -- result already verified
    ('4', 'OP/1003', current_date, 'P1004', 'O', 'Dr. Menon', 'H1'),   -- result blocked from printing
    ('5', 'IP/2002', current_date, 'P1005', 'I', 'Dr. Thomas', 'H1'),  -- hidden result
    ('6', 'OP/1004', current_date, 'P1006', 'O', 'Dr. Menon', 'H1'),   -- OP, no result yet
    ('7', 'OP/1005', current_date, 'P1001', 'O', 'Dr. Thomas', 'H1'),  -- OP, no result yet
    ('8', 'LB/3001', current_date, 'P1004', null, 'Dr. Menon', 'H1');  -- neither IP nor OP, no result yet
insert into testresult (bmc_slno, bmc_cnt, tsc_pdcodesub, pd_code, lb_code, smc_slno, tsc_worklistno, tsd_colltime,
                        tsc_entered, tsc_checked, tsc_resulthide, tsc_printed) values
    ('1', '1', 'UC', 'MB', 'L1', 'S-101', 'W-11', now() - interval '10 minutes', 'N', 'N', 'N', 'N'),
    ('2', '1', 'BC', 'MB', 'L1', 'S-102', 'W-12', now() - interval '40 minutes', 'Y', 'P', 'N', 'N'),
    ('3', '1', 'SC', 'MB', 'L1', 'S-103', 'W-13', now() - interval '120 minutes', 'Y', 'Y', 'N', 'N'),
    ('4', '1', 'UC', 'MB', 'L1', 'S-104', 'W-14', now() - interval '20 minutes', 'Y', 'N', 'N', 'B'),
    ('5', '1', 'UC', 'MB', 'L1', 'S-105', 'W-15', now() - interval '20 minutes', 'Y', 'N', 'Y', 'N'),
    ('6', '1', 'UC', 'MB', 'L1', 'S-106', 'W-16', now() - interval '5 minutes', 'N', 'N', 'N', 'N'),
    ('7', '1', 'UC', 'MB', 'L1', 'S-107', 'W-17', now() - interval '5 minutes', 'N', 'N', 'N', 'N'),
    ('8', '1', 'UC', 'MB', 'L1', 'S-108', 'W-18', now() - interval '5 minutes', 'N', 'N', 'N', 'N');
insert into microscopy_result (bmc_slno, bmc_cnt, tsc_pdcodesub, mrc_labno, mrd_colldate, preliminary_date, mrd_receipt, sm_code,
                               mrc_site, clinical_detl, mrc_diagnosis, mrc_preliminary, mrc_report, mrc_opinion, mrc_done) values
    ('2', '1', 'BC', 'L-2001', current_date, date_trunc('minute', now()), current_date, 'SP2', 'Left arm', 'Fever for 3 days',
     'Septicaemia', 'Gram negative bacilli seen', 'Growth of E. coli', 'Sensitive to ciprofloxacin', 'LT2'),
    ('3', '1', 'SC', 'L-2002', current_date, null, current_date, 'SP3', '', 'Cough', '', '', 'No growth', '', 'LT1'),
    ('4', '1', 'UC', 'L-2003', current_date, null, current_date, 'SP1', '', '', '', '', 'No growth', '', 'LT1'),
    ('5', '1', 'UC', 'L-2004', current_date, null, current_date, 'SP1', '', '', '', '', 'Growth of Klebsiella', '', 'LT1');
insert into microscopy_antibiotic (mrc_slno, ab_code, mra_doze, mra_duration) values
    (1, 'AB2', '500 mg', '5 days'), (1, 'AB3', '1 g', '7 days');
