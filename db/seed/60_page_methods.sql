-- Patients with service numbers (OMAR and LINA HASSAN), OMAR's past visits and admissions, fee edit settings (helper j2324).
INSERT INTO patient (pt_no, mh_code, ptd_date, ptd_renw, salutationcode, firstname, ptc_ptname, ptc_sex, ptd_dob, ptc_mobile, ptc_loadd1,
  ptc_lophone, ptc_lopin, ptc_servno, pt_code, ptc_type, ptc_patient, ptc_ent) VALUES
  ('OP900001', '1', '2024-04-01 09:00', '2024-04-01 09:00', '1', 'OMAR', 'OMAR HASSAN', 'M', '1975-02-14', '0502220001', 'AL BARSHA', '042223333', '1234', 'SV-7001', 'G', 'O', 'Y', '1'),
  ('OP900002', '1', '2024-04-02 09:00', '2024-04-02 09:00', '3', 'LINA', 'LINA HASSAN', 'F', '2001-09-30', '0502220002', 'AL BARSHA', '042223333', '1234', 'SV-7002', 'G', 'O', 'Y', '1');
-- Dr. Ahmed Ali's morning session: token 1 on 01/04/2024 (closed), token 2 on 10/04/2024 (pending), token 3 on 12/04/2024 (cancelled).
INSERT INTO opvisit (vsc_slno, vsc_slnouniq, vs_no, mh_code, pt_no, do_code, cs_code, dp_code, vsd_date, vsn_token, vsc_status, vsc_cancel, vsn_fee, us_code) VALUES
  ('P9001', 'P9001', 'PV9001', '1', 'OP900001', '1', '1', '1', '2024-04-01 09:00', 1, 'C', 'N', 300, '1'),
  ('P9002', 'P9002', 'PV9002', '1', 'OP900001', '1', '1', '1', '2024-04-10 09:30', 2, 'P', 'N', 275, '1'),
  ('P9003', 'P9003', 'PV9003', '1', 'OP900001', '1', '1', '1', '2024-04-12 10:00', 3, 'P', 'Y', 300, '1');
INSERT INTO ipadmission VALUES ('IP9001', 'OP900001', '1', '2024-01-01 08:00', '2024-01-05 11:00', '1', 'N'),
  ('IP9002', 'OP900001', '1', '2024-02-01 08:00', '2024-02-03 16:30', '2', 'N'), ('IP9003', 'OP900001', '1', '2024-03-01 08:00', '2024-03-04 10:00', '1', 'Y');
UPDATE opparameter SET opc_modifyconsult = 'Y', opc_modifysplfee = 'Y', opc_tokenentry = 'Y' WHERE mh_code = '1';
