UPDATE opparameter SET opn_regfee = 100, opn_renfee = 50, opn_advfee = 20, opn_splfee = 100, opn_backdays = 30, opc_backdayseditmode = 'D' WHERE mh_code = '1';
UPDATE doctor SET don_renfee = 75, doctor_regfee = 150, don_regrenperiod = 365, doc_regrenprdtype = 'D', doc_noncon = 'FRI' WHERE do_code = '1';
UPDATE opcounter SET cnc_credittype = 'Y', cnc_opcredittype = 'Y' WHERE ou_code = '1';
INSERT INTO appsettings VALUES ('HmsPath', 'http://127.0.0.1/');
INSERT INTO region VALUES ('1', 'DUBAI'), ('2', 'SHARJAH');
INSERT INTO taluk VALUES ('1', 'DEIRA');
INSERT INTO district VALUES ('1', 'BUR DUBAI'), ('2', 'AL NAHDA');
INSERT INTO state VALUES ('1', 'DUBAI'), ('2', 'SHARJAH');
INSERT INTO religion VALUES ('1', 'ISLAM'), ('2', 'CHRISTIAN'), ('3', 'HINDU');
INSERT INTO relation VALUES ('1', 'FATHER'), ('2', 'MOTHER'), ('3', 'SPOUSE'), ('4', 'SON'), ('5', 'DAUGHTER');
INSERT INTO occupation VALUES ('1', 'ENGINEER'), ('2', 'TEACHER'), ('3', 'HOMEMAKER');
INSERT INTO maritalstatus VALUES ('1', 'SINGLE'), ('2', 'MARRIED');
INSERT INTO bloodgroup VALUES ('1', 'A+'), ('2', 'B+'), ('3', 'O+');
INSERT INTO sourceinfo VALUES ('1', 'NEWSPAPER'), ('2', 'WEBSITE');
INSERT INTO agent VALUES ('1', 'HEALTH LINK AGENCY');
INSERT INTO employee VALUES ('1', 'RAVI KUMAR', 'RAVI');
INSERT INTO organisation VALUES ('1', 'GULF TRADING LLC', '1', '1');
UPDATE patient SET regioncode = '1', ptc_dtcode = '1', st_code = '1', religioncode = '2', maritalcode = '2', occupationcode = '1', organisationcode = '1' WHERE pt_no = 'OP000001';
UPDATE patient SET ptc_stopmsg = 'Collect the pending lab report.' WHERE pt_no = 'OP000002';
INSERT INTO numbersequence VALUES ('OP', 2);
INSERT INTO idproofmaster VALUES ('1', 'PASSPORT'), ('2', 'EMIRATES ID'), ('3', 'AADHAAR'), ('4', 'DRIVING LICENCE');
INSERT INTO mandatoryfield VALUES ('OP NEW REGISTRATION', 'ptc_mobile', 'mobile number'), ('OP NEW REGISTRATION', 'Ptc_Nationality', 'nationality'),
  ('OP VISIT', 'ptc_mobile', 'mobile number');
INSERT INTO consultingroom VALUES ('1', 'ROOM 101'), ('2', 'ROOM 102');
INSERT INTO doctorroom VALUES ('1', '1', '1', NULL), ('1', '2', '2', NULL);
INSERT INTO doctorschedule SELECT '1', '1', d, '08:00', '13:00' FROM generate_series(0, 6) d;
INSERT INTO schemedoctor VALUES ('1', '1', '1', 60, '1', '1');
INSERT INTO insurancedepartment VALUES ('1', '1', 5, 'O'), ('1', '2', 3, NULL);
-- Past visits: OP000001 registered 10/01/2024 and came back 01/03/2024 (receipt 1); OP000002 came 05/03/2024 on insurance (receipt 2).
INSERT INTO opvisit (vsc_slno, vsc_slnouniq, vs_no, mh_code, pt_no, do_code, cs_code, dp_code, vsd_date, vsn_token, rpc_slno, vsc_type, vsc_from, vsc_status,
  vsc_fees, vsn_fee, vsn_renfee, ins_slno, us_code) VALUES
  ('1', '1', 'V0001', '1', 'OP000001', '1', '1', '1', '2024-01-10 09:30', 1, NULL, 'N', 'R', 'C', 'Y', 300, 100, NULL, '1'),
  ('2', '2', 'V0002', '1', 'OP000001', '1', '1', '1', '2024-03-01 10:00', 1, 1, 'R', 'V', 'C', 'Y', 300, 0, NULL, '1'),
  ('3', '3', 'V0003', '1', 'OP000002', '2', '1', '2', '2024-03-05 11:00', 1, 2, 'N', 'V', 'P', 'Y', 250, 50, '1', '1');
UPDATE receiptmast SET vsc_slno = '2', us_code = '1', rpc_ent = 'V' WHERE rpc_slno = 1;
UPDATE receiptmast SET vsc_slno = '3', us_code = '1', rpc_ent = 'V', ins_slno = '1' WHERE rpc_slno = 2;
INSERT INTO receiptdetail VALUES (1, 1, 'CN', '1', 'CON', 300, 0, 0, 300, 'N'), (1, 2, 'AD', '1', 'ADV', 500, 0, 0, 500, 'N'),
  (2, 1, 'RN', NULL, 'REN', 50, 0, 0, 50, 'N'), (2, 2, 'CN', '2', 'CON', 250, 0, 0, 250, 'N');
-- Today's bookings: OP000001 with Dr. Ahmed Ali, a new patient booked on the web who paid the consultation.
INSERT INTO receiptmast (rpc_no, rpd_date, pt_no, mh_code, rpc_cacr, rpn_netamt, us_code) VALUES ('W0001', localtimestamp, NULL, '1', 'C', 300, '1');
INSERT INTO receiptdetail SELECT rpc_slno, 1, 'CN', '1', 'CON', 300, 0, 0, 300, 'N' FROM receiptmast WHERE rpc_no = 'W0001';
INSERT INTO appointmentbooking (apbk_slno, apbk_localhospitalcode, apbk_ptno, apbk_ptname, apbk_ptaddress, apbk_ptmobile, apbk_ptsalutationcode,
  apbk_doctorcode, apbk_sessioncode, apbk_appfrom, apbk_token, apbk_apn_serialno, apbk_remarks, apbk_advfrom, apbk_rpcslno, apbk_consultfee, apbk_block) VALUES
  ('1', '1', 'OP000001', 'JOHN SMITH', 'AL WASL ROAD', '0501234567', '1', '1', '1', date_trunc('day', localtimestamp) + time '10:30', 2, '1', 'Review of reports', '', NULL, 'N', 'Y'),
  ('2', '1', NULL, 'FATIMA NOOR', 'AL QUSAIS', '0505550001', '2', '1', '1', date_trunc('day', localtimestamp) + time '11:00', 4, '2', NULL, 'WP',
   (SELECT rpc_slno FROM receiptmast WHERE rpc_no = 'W0001'), 'Y', 'N');
INSERT INTO kioskregistration (pr_no, mh_code, prc_ptname, sa_code, prc_sex, prd_dob, prn_yearage, prn_monthage, prn_dayage, prc_mobile, prc_email,
  prc_loadd1, prc_loadd2, rg_code, prc_dtcode, st_code, nc_code, rl_code, oc_code, ms_code, re_code, prc_relation, prc_aadhaarid, do_code) VALUES
  ('K0001', '1', 'ARJUN MENON', '1', 'M', '1988-07-15', 36, 0, 0, '0504443332', 'arjun@example.com', 'AL NAHDA', 'BUILDING 7', '2', '2', '2', '2', '3', '2', '2', '3',
   'LAKSHMI MENON', '1234-5678-9012', '1');
INSERT INTO linkedpatient VALUES ('OP000001', 'OP000002', 'FRIEND');
INSERT INTO ipadmission VALUES ('IP0001', 'OP000002', '1', '2023-12-01 08:00', '2023-12-05 12:00', '2', 'N');
INSERT INTO pharmacybill (pt_no, mh_code, phd_date, phn_netamt, phn_paid) VALUES ('OP000002', '1', '2024-03-05 12:00', 180, 100);
