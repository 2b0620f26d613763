-- Test rows: three patients, two admissions of P001, schedules across statuses and dates.
DELETE FROM emr.drug_schedule;
INSERT INTO emr.drug_schedule (pt_no, ip_no, PatientName, Age, Gender, RMC_DESC, BDC_NO, doc_name, AdmitDate, schedule_date, status) VALUES
('P001', 'IP001', 'Asha Menon', '45', 'Female', 'Ward A', 'B01', 'Dr. Rao', '2026-11-01', '2026-11-02', 1),
('P001', 'IP001', 'Asha Menon', '45', 'Female', 'Ward A', 'B01', 'Dr. Rao', '2026-11-01', '2026-11-03', 2),
('P001', 'IP002', 'Asha Menon', '45', 'Female', 'Ward B', 'B07', 'Dr. Iyer', '2026-12-01', '2026-12-02', 1),
('P002', 'IP003', 'Ravi Kumar', '60', 'Male', 'ICU', 'B02', 'Dr. Rao', '2026-11-08', '2026-11-10', 2),
('P003', 'IP004', 'Meera Nair', '30', 'Female', 'Ward A', 'B03', 'Dr. Das', '2026-11-14', '2026-11-15', 3);
