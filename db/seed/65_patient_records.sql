-- Patients of the record jobs (revisit and renewal, update, cancel, linked patients, photo; helper j79).
-- OP900101 registered 01/06/2024 (lapsed); OP900102 ten days ago (valid, with photo, linked to OP900101); OP900103 for updates.
INSERT INTO patient (pt_no, mh_code, ptd_date, ptd_renw, salutationcode, firstname, ptlastname, ptc_ptname, ptc_sex, ptd_dob,
  ptc_mobile, ptc_loadd1, ptc_nationality, nationalcode, pt_code, ptc_type, ptc_pttype, foreigner, ptc_patient, ptc_ent, patientphoto) VALUES
  ('OP900101', '1', '2024-06-01 09:00', '2024-06-01 09:00', '1', 'OMAR', 'HADI', 'OMAR HADI', 'M', '1975-02-14', '0501110101', 'DEIRA', 'EMIRATI', '1', 'G', 'O', 'NO', 'N', 'N', '1', NULL),
  ('OP900102', '1', localtimestamp - interval '10 days', localtimestamp - interval '10 days', '2', 'LEILA', 'SAAD', 'LEILA SAAD', 'F', '1985-09-09', '0501110102', 'BARSHA', 'EMIRATI', '1', 'G', 'O', 'NO', 'N', 'N', '1', 'OP900102.jpg'),
  ('OP900103', '1', localtimestamp - interval '2 days', localtimestamp - interval '2 days', '1', 'KARIM', 'NASSER', 'KARIM NASSER', 'M', '1990-01-20', '0501110103', 'MIRDIF', 'EMIRATI', '1', 'G', 'O', 'NO', 'N', 'N', '1', NULL),
  ('OP900104', '1', localtimestamp - interval '5 days', localtimestamp - interval '5 days', '1', 'SAMI', 'AZIZ', 'SAMI AZIZ', 'M', '1982-03-03', '0501110104', 'QUSAIS', 'EMIRATI', '1', 'G', 'O', 'NO', 'N', 'N', '1', NULL),
  ('OP900105', '1', localtimestamp - interval '5 days', localtimestamp - interval '5 days', '2', 'HANA', 'YOUSEF', 'HANA YOUSEF', 'F', '1979-07-07', '0501110105', 'SATWA', 'EMIRATI', '1', 'G', 'O', 'NO', 'N', 'N', '1', NULL),
  ('OP900106', '1', localtimestamp - interval '200 days', localtimestamp - interval '100 days', '1', 'ZAID', 'FARES', 'ZAID FARES', 'M', '1970-12-12', '0501110106', 'KARAMA', 'EMIRATI', '1', 'G', 'O', 'NO', 'N', 'N', '1', NULL),
  ('OP900107', '1', localtimestamp - interval '5 days', localtimestamp - interval '5 days', '2', 'RANA', 'KHALIL', 'RANA KHALIL', 'F', '1988-08-08', '0501110107', 'NAHDA', 'EMIRATI', '1', 'G', 'O', 'NO', 'N', 'N', '1', NULL);
INSERT INTO linkedpatient VALUES ('OP900101', 'OP900102', 'SPOUSE');
-- Dr. Sara Thomas has no renewal fee of her own (the hospital's applies) but needs a renewal period like every doctor.
UPDATE doctor SET don_regrenperiod = 365, doc_regrenprdtype = 'D' WHERE do_code = '2';
-- A clerk without the patient editing right.
INSERT INTO users VALUES ('2', 'clerk', 'clerk', '1', 0, 0);
INSERT INTO userrights SELECT '2', '1', cmenu_uniqueid, 'Y', 'Y', 'Y' FROM menu WHERE cmenu_uniqueid <> 'ALLOW_PATIENT_EDITING';
-- Visits that cannot be cancelled: OP900104's has a lab bill not yet collected; OP900105's consultation has started and
-- its older one has a later visit; the day of OP900106's receipt is closed (its renewal with Dr. Ahmed Ali, 100 days ago);
-- the doctor of OP900107's visit has raised a lab request in it.
INSERT INTO receiptmast (rpc_slno, rpc_no, rpd_date, pt_no, mh_code, rpc_cacr, rpn_netamt, rpn_balance, vsc_slno, us_code, rpc_ent, cn_code, bl_code) VALUES
  (9001, 'R9001', localtimestamp - interval '1 day', 'OP900104', '1', 'C', 300, 0, 'S9001', '1', 'V', '1', '1'),
  (9002, 'LB9002', localtimestamp - interval '1 day', 'OP900104', '1', 'C', 200, 200, 'S9001', '1', 'V', '2', '2'),
  (9003, 'R9003', localtimestamp - interval '1 day', 'OP900105', '1', 'C', 300, 0, 'S9002', '1', 'V', '1', '1'),
  (9004, 'R9004', localtimestamp - interval '100 days', 'OP900106', '1', 'C', 375, 0, 'S9003', '1', 'V', '1', '1');
INSERT INTO receiptdetail (rpc_slno, rpn_no, rpc_code, do_code, pd_code, rpn_groamt, rpn_netamt) VALUES
  (9001, 1, 'CN', '1', 'CON', 300, 300), (9002, 1, 'LB', '1', 'LAB01', 200, 200), (9003, 1, 'CN', '1', 'CON', 300, 300);
INSERT INTO opvisit (vsc_slno, vsc_slnouniq, vs_no, mh_code, pt_no, do_code, cs_code, dp_code, vsd_date, vsn_token, rpc_slno, vsc_type, vsc_from, vsc_status,
  vsn_fee, vsn_renfee, us_code) VALUES
  ('S9001', 'S9001', 'V9001', '1', 'OP900104', '1', '1', '1', localtimestamp - interval '1 day', 1, 9001, 'N', 'V', 'P', 300, 0, '1'),
  ('S9002', 'S9002', 'V9002', '1', 'OP900105', '1', '1', '1', localtimestamp - interval '1 day', 2, 9003, 'N', 'V', 'S', 300, 0, '1'),
  ('S9003', 'S9003', 'V9003', '1', 'OP900106', '1', '1', '1', localtimestamp - interval '100 days', 1, 9004, 'N', 'V', 'C', 300, 75, '1'),
  ('S9004', 'S9004', 'V9004', '1', 'OP900105', '1', '1', '1', localtimestamp - interval '3 days', 2, NULL, 'N', 'V', 'P', 300, 0, '1'),
  ('S9005', 'S9005', 'V9005', '1', 'OP900107', '1', '1', '1', localtimestamp - interval '1 day', 3, NULL, 'N', 'V', 'P', 300, 0, '1');
INSERT INTO servicerequest (pt_no, srd_date, ou_code, do_code, dp_code, pd_code) VALUES ('OP900107', localtimestamp - interval '1 day' + interval '10 minutes', '2', '1', '1', 'LAB01');
INSERT INTO opdayclose VALUES ('1', '1', date_trunc('day', localtimestamp - interval '100 days'));
