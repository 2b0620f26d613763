-- The page's data: the database, its drug schedule table and the user that web.config names.
-- It can be loaded again.
CREATE DATABASE IF NOT EXISTS emr;

CREATE TABLE IF NOT EXISTS emr.drug_schedule (
    pt_no VARCHAR(10) NOT NULL,
    ip_no VARCHAR(20) NOT NULL,
    PatientName VARCHAR(60) NOT NULL,
    Age VARCHAR(10),
    Gender VARCHAR(10),
    RMC_DESC VARCHAR(30),
    BDC_NO VARCHAR(10),
    doc_name VARCHAR(60),
    AdmitDate DATE,
    schedule_date DATE NOT NULL,
    status TINYINT NOT NULL -- 1 Pending, 2 Completed, 3 Rejected
);

CREATE USER IF NOT EXISTS 'emr'@'localhost' IDENTIFIED BY 'emr';
GRANT SELECT ON emr.* TO 'emr'@'localhost';
