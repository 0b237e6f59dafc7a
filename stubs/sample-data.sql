-- Sample data standing in for the hospital's admission and staff modules, which lie outside this
-- program: blood groups, rooms, a few doctors and nurses, the three masters of the delivery register,
-- and two admitted mothers (IP2026001 and IP2026002).

INSERT INTO bloodgroup (bgc_code, bgc_desc) VALUES ('1', 'A+'), ('2', 'B+'), ('3', 'O+'), ('4', 'AB-');

INSERT INTO room (rm_code, rmc_desc, rm_type, rm_nursingstation) VALUES
    ('R101', 'Room 101', 'Private', 'Maternity Ward'),
    ('W12', 'Bed 12', 'General', 'Labour Ward');

INSERT INTO patient (pt_no, pt_name, pt_sex, pt_dob, pt_spouse, ptc_bloodgroup) VALUES
    ('PT1001', 'Anitha Varghese', 'F', '1996-03-14', 'Joseph Varghese', '3'),
    ('PT1002', 'Meera Nair', 'F', '1992-11-02', 'Suresh Nair', '2');

INSERT INTO admission (ip_no, pt_no, admit_date, rm_code) VALUES
    ('IP2026001', 'PT1001', '2026-12-14 09:30', 'R101'),
    ('IP2026002', 'PT1002', '2026-12-13 22:15', 'W12');

INSERT INTO doctor (do_code, do_name) VALUES
    ('D01', 'Dr. Asha Menon'), ('D02', 'Dr. Rahul Pillai'), ('D03', 'Dr. Sara Thomas'), ('D04', 'Dr. Vivek Rao');

INSERT INTO nurse (nr_slno, nr_name) VALUES ('N01', 'Bindu K'), ('N02', 'Lissy George'), ('N03', 'Priya S');

INSERT INTO deltype (dtc_code, dtc_desc) VALUES ('AT01', 'Caesarean Section'), ('AT02', 'Forceps Delivery'), ('AT03', 'Vacuum Extraction');

INSERT INTO anaesthesia (anc_code, anc_desc) VALUES ('AN01', 'Spinal'), ('AN02', 'Epidural'), ('AN03', 'General');

INSERT INTO unit (utc_code, utc_desc) VALUES ('U01', 'Obstetrics Unit I'), ('U02', 'Obstetrics Unit II');
