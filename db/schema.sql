-- The tables that the microscopy result entry page reads and writes.
create table hospital (
    ho_code varchar(10) primary key,
    hospital_name varchar(100) not null
);

create table lab_parameter (
    ho_code varchar(10) not null,
    lb_code varchar(10) not null,
    worklist_required char(1) not null default 'N',
    sc_required char(1) not null default 'Y',
    primary key (ho_code, lb_code)
);

create table lab_technician (
    lt_code varchar(10) primary key,
    ltc_desc varchar(100) not null
);

create table users (
    user_code varchar(10) primary key,
    user_name varchar(100) not null,
    ho_code varchar(10) not null,
    lb_code varchar(10) not null,
    outlet_code varchar(10) not null,
    lt_code varchar(10) references lab_technician -- the user's default lab technician
);

create table user_rights (
    ho_code varchar(10) not null,
    user_code varchar(10) not null references users,
    module varchar(5) not null,
    menu_type char(1) not null,
    cmenu_uniqueid varchar(50) not null,
    primary key (ho_code, user_code, module, menu_type, cmenu_uniqueid)
);

create table specimen (
    sm_code varchar(10) primary key,
    smc_desc varchar(100) not null
);

create table antibiotic (
    ab_code varchar(10) primary key,
    abc_desc varchar(100) not null
);

create table patient (
    pt_no varchar(20) primary key,
    sac_alias varchar(10),
    ptc_name varchar(100) not null,
    ptc_sex char(1) not null,
    ptd_dob date
);

create table bill (
    bmc_slno varchar(20) primary key,
    bm_no varchar(20) not null,
    bmd_date timestamp not null,
    pt_no varchar(20) not null references patient,
    bmc_ipop char(1), -- I, O or none
    doc_name varchar(100),
    ho_code varchar(10) not null
);

create table lab_procedure (
    pd_code varchar(10) primary key,
    pdc_desc varchar(100) not null,
    pdn_duration integer not null default 0, -- minutes the test may take from sample collection
    pg_code varchar(10)
);

-- One test of a bill and the state of its result.
create table testresult (
    bmc_slno varchar(20) not null references bill,
    bmc_cnt varchar(5) not null,
    tsc_pdcodesub varchar(10) not null references lab_procedure, -- the test
    pd_code varchar(10) not null references lab_procedure, -- its main procedure
    lb_code varchar(10) not null,
    pdc_testreptype char(1) not null default 'P',
    smc_slno varchar(20), -- sample no
    tsc_worklistno varchar(20),
    tsd_colltime timestamp, -- when the sample was collected
    tsc_entered char(1) not null default 'N',
    tsc_checked char(1) not null default 'N', -- P provisional, Y verified
    tsc_resulthide char(1) not null default 'N',
    tsc_printed char(1) not null default 'N', -- B blocked from printing
    primary key (bmc_slno, bmc_cnt, tsc_pdcodesub)
);

create table microscopy_result (
    mrc_slno serial primary key,
    bmc_slno varchar(20) not null,
    bmc_cnt varchar(5) not null,
    tsc_pdcodesub varchar(10) not null,
    mrc_labno varchar(10),
    mrd_colldate date,
    preliminary_date timestamp,
    mrd_receipt date,
    sm_code varchar(10),
    mrc_site varchar(50),
    clinical_detl varchar(2500),
    mrc_diagnosis varchar(2500),
    mrc_preliminary varchar(2000),
    mrc_report varchar(2000),
    mrc_opinion varchar(2000),
    mrc_done varchar(10), -- the technician
    ho_code varchar(10),
    mrc_user varchar(10),
    ou_code varchar(10),
    unique (bmc_slno, bmc_cnt, tsc_pdcodesub),
    foreign key (bmc_slno, bmc_cnt, tsc_pdcodesub) references testresult
);

create table microscopy_antibiotic (
    mra_slno serial primary key,
    mrc_slno integer not null references microscopy_result,
    ab_code varchar(10) not null references antibiotic,
    mra_doze varchar(50),
    mra_duration varchar(50),
    unique (mrc_slno, ab_code)
);
