-- Stand-in for the hospital's admission records and the pharmacy's medicine and frequency
-- masters: example rows, loaded by the start command. Made-up people and codes.
INSERT INTO inpatient (ip_no, pt_no, admitdate, sex, yearage, monthage, dayage, patientname, nursingstation, bedno, roomtype, bedcode, rmc_desc, doctorname) VALUES
    ('IP1001', 'PT5001', '2026-12-10 09:30:00', 'F', 45, 3, NULL, 'Mary Thomas', 'NS 2 - General Ward', 'B-12', 'General', 'BC12', 'Room 204', 'Anil Kumar'),
    ('IP1002', 'PT5002', '2026-12-12 16:05:00', 'M', NULL, 8, 14, 'Baby of Rani', 'NS 4 - Paediatrics', 'C-03', 'Semi Private', 'BC33', NULL, 'Leela Menon')
ON CONFLICT DO NOTHING;

INSERT INTO medicine (it_code, itc_desc) VALUES
    ('IT001', 'Paracetamol 500 mg Tablet'),
    ('IT002', 'Amoxicillin 250 mg Capsule'),
    ('IT003', 'Ceftriaxone 1 g Injection'),
    ('IT004', 'Salbutamol Syrup 2 mg/5 ml'),
    ('IT005', 'Mupirocin 2% Ointment'),
    ('IT006', 'Pantoprazole 40 mg Injection')
ON CONFLICT DO NOTHING;

INSERT INTO frequency (ds_code, dsc_alias) VALUES
    ('OD', 'Once daily'),
    ('BD', 'Twice daily'),
    ('TDS', 'Three times daily'),
    ('QID', 'Four times daily'),
    ('SOS', 'When required'),
    ('STAT', 'Immediately')
ON CONFLICT DO NOTHING;
