INSERT INTO multihospital VALUES ('1', 'CITY HOSPITAL', 2, 'N', 'Y', 'N', 'N', 'N');
INSERT INTO hospitalsettings VALUES ('1', 'Session', 'G', 'ftp://127.0.0.1:2121', 'his', 'his', '/PatientImages/', 'OP', 6, '4');
INSERT INTO appsettings VALUES ('DOCUMENTFILETYPES', '.pdf,.jpg,.png');
INSERT INTO users VALUES ('1', 'admin', 'admin', '1', 100, 100);
INSERT INTO menu VALUES
  ('REGISTRATION', 'Registration', 'OP', 'M', NULL), ('VISIT', 'Visit', 'OP', 'M', NULL),
  ('ALLOW_INSURANCE_MAXLIMIT_EDIT', 'Edit insurance max limit', 'OP', 'S', NULL),
  ('ALLOW_CONSULTATION_EDITVI', 'Edit consultation fee', 'OP', 'S', NULL),
  ('ALLOW_DISCOUNTENTRY', 'Discount entry', 'OP', 'S', NULL),
  ('ALLOW_NIL_CONSULTINGFEES', 'Nil consulting fees', 'OP', 'S', NULL),
  ('ALLOW_PATIENT_EDITING', 'Patient editing', 'OP', 'S', NULL),
  ('TAXCHANGE', 'Change tax', 'OP', 'S', NULL),
  ('ALLOW_REGISTRATION_EDIT', 'Edit registration', 'OP', 'S', NULL),
  ('ALLOW_REGISTRATION_CANCEL', 'Cancel registration', 'OP', 'S', NULL),
  ('ALLOW_OPVISIT_EDIT', 'Edit visit', 'OP', 'S', NULL),
  ('ALLOW_OPVISIT_CANCEL', 'Cancel visit', 'OP', 'S', NULL);
INSERT INTO userrights SELECT '1', '1', cmenu_uniqueid, 'Y', 'Y', 'Y' FROM menu;
INSERT INTO nationality VALUES ('1', 'EMIRATI'), ('2', 'INDIAN'), ('3', 'BRITISH');
INSERT INTO patienttype VALUES ('G', 'GENERAL', 365, 100, 'Y', 'Y', 10, NULL), ('R', 'STAFF', 365, 0, 'N', 'N', 50, NULL),
  ('S', 'SENIOR CITIZEN', 730, 50, 'Y', 'Y', 20, NULL);
INSERT INTO salutation VALUES ('1', 'Mister', 'Mr.', 'M'), ('2', 'Missis', 'Mrs.', 'F'), ('3', 'Miss', 'Ms.', 'F'), ('4', 'Baby', 'Baby', NULL);
INSERT INTO department VALUES ('1', 'GENERAL MEDICINE', '1', 'OP'), ('2', 'PAEDIATRICS', '1', 'OP');
INSERT INTO insurance VALUES ('1', 'GULF HEALTH INSURANCE');
INSERT INTO tpa VALUES ('1', 'CARE TPA');
INSERT INTO policy VALUES ('1', 'GOLD PLAN', '1', 'G');
INSERT INTO scheme VALUES ('1', 'GENERAL SCHEME');
INSERT INTO patient (pt_no, mh_code, ptd_date, ptd_renw, salutationcode, firstname, ptlastname, ptc_ptname, ptc_sex, ptd_dob,
  ptn_yearage, ptn_monthage, ptn_dayage, ptc_mobile, ptc_email, ptc_loadd1, ptc_nationality, nationalcode, pt_code, ptc_type,
  ptc_pttype, foreigner, ptc_patient, ptc_ent)
VALUES ('OP000001', '1', '2024-01-10 09:30', '2024-01-10 09:30', '1', 'JOHN', 'SMITH', 'JOHN SMITH', 'M', '1980-05-20', 43, 7, 21,
  '0501234567', 'john@example.com', 'AL WASL ROAD', 'BRITISH', '3', 'G', 'O', 'NO', 'Y', 'N', '1'),
  ('OP000002', '1', '2024-02-01 10:00', '2024-02-01 10:00', '2', 'MARY', 'DAS', 'MARY DAS', 'F', '1992-11-02', 31, 2, 30,
  '0507654321', NULL, 'KARAMA', 'INDIAN', '2', 'G', 'O', 'NO', 'N', 'N', '1');
INSERT INTO foreigner VALUES ('OP000001', 'BRITISH', '3', 'P1234567', 'LONDON', '2020-03-01', '2030-02-28', 'V998877', 'RESIDENCE VISA',
  '2023-01-01', '2026-01-01', NULL);
INSERT INTO patinsurance (pt_no, in_code, po_code, tp_code, tpa_id, or_code, sc_code, ins_policyno, inc_memberid, poc_type, ind_pfdate,
  ind_pto, ind_maxlimit, op_concopaymentper, op_copaymentper) VALUES
  ('OP000002', '1', '1', '1', 'T-100', '1', '1', 'POL-2024-01', 'MEM-555', 'OP', '2024-01-01', '2030-12-31', 5000, 10, 20);
INSERT INTO portalpackagebooking VALUES ('1', '1', '1', 'AISHA KHAN', '3', 'F', '1995-04-12', '0509998887', 'aisha@example.com',
  'JUMEIRAH', 'VILLA 12', 'STREET 5', '00000');
