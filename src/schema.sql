-- Tables behind the EMR request approval page, with sample requests of two hospitals.
DROP TABLE IF EXISTS emr_request, patient, doctor;

CREATE TABLE patient (
    pt_no   varchar(20) PRIMARY KEY,
    pt_name varchar(100) NOT NULL,
    pt_sex  varchar(10) NOT NULL,
    pt_age  integer NOT NULL
);

CREATE TABLE doctor (
    do_code  varchar(20) PRIMARY KEY,
    doc_name varchar(100) NOT NULL
);

CREATE TABLE emr_request (
    ern_slno        serial PRIMARY KEY,
    ho_code         varchar(10) NOT NULL,
    pt_no           varchar(20) NOT NULL REFERENCES patient,
    do_code         varchar(20) NOT NULL REFERENCES doctor,
    erd_reqdate     date NOT NULL,
    duration        varchar(20),
    erc_reqreason   varchar(500),
    erc_approved    char(1) NOT NULL DEFAULT 'N',
    erc_approvedate timestamp,
    erc_approveuser varchar(20)
);

INSERT INTO patient VALUES
    ('P1001', 'Anil Kumar', 'Male', 54),
    ('P1002', 'Meera Nair', 'Female', 31),
    ('P1003', 'John Mathew', 'Male', 67),
    ('P2001', 'Fatima Beevi', 'Female', 45);

INSERT INTO doctor VALUES
    ('D01', 'Ravi Menon'),
    ('D02', 'Susan Thomas'),
    ('D03', 'Abdul Rahman');

INSERT INTO emr_request (ho_code, pt_no, do_code, erd_reqdate, duration, erc_reqreason, erc_approved, erc_approvedate, erc_approveuser) VALUES
    ('H01', 'P1001', 'D01', CURRENT_DATE, '2 Days', 'Review of old <discharge> summary', 'N', NULL, NULL),
    ('H01', 'P1002', 'D02', CURRENT_DATE, '1 Day', 'Follow-up of patient''s lab results', 'N', NULL, NULL),
    ('H01', 'P1003', 'D01', CURRENT_DATE - 2, '3 Days', 'Second opinion', 'N', NULL, NULL),
    ('H01', 'P1001', 'D02', CURRENT_DATE - 5, '1 Day', 'Insurance claim', 'Y', CURRENT_DATE - 4, 'MRD01'),
    ('H01', 'P1002', 'D03', CURRENT_DATE - 10, '7 Days', 'Research audit', 'N', NULL, NULL),
    ('H02', 'P2001', 'D03', CURRENT_DATE, '2 Days', 'Transfer from another hospital', 'N', NULL, NULL),
    ('H02', 'P1003', 'D02', CURRENT_DATE - 2, '1 Day', 'Referral letter', 'Y', CURRENT_DATE - 1, 'MRD02');
