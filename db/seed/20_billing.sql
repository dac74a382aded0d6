INSERT INTO taxmaster VALUES ('1', 'VAT 5%', 5), ('0', 'NO TAX', 0);
INSERT INTO doctor (do_code, doc_name, dp_code, mh_code, doc_taxcode, don_taxsplitper) VALUES
  ('1', 'DR. AHMED ALI', '1', '1', '1', 0), ('2', 'DR. SARA THOMAS', '2', '1', '0', 0);
INSERT INTO consultsession VALUES ('1', 'MORNING', '08:00', '13:00'), ('2', 'EVENING', '16:00', '21:00');
INSERT INTO doctorsession VALUES ('1', '1', '1', 1, 5), ('1', '1', '2', 1, 5), ('1', '2', '1', 1, 0);
INSERT INTO doctorleave (mh_code, do_code, cs_code, dld_fromdate, dld_todate) VALUES ('1', '2', NULL, '2030-01-01', '2030-01-10');
INSERT INTO tokenblock VALUES ('1', '1', '1', '2030-01-01', 3, NULL);
INSERT INTO visittype VALUES ('N', 'NEW CONSULTATION', 'N', 1), ('R', 'REVIEW', 'N', 2), ('F', 'FREE FOLLOW-UP', 'Y', 3);
INSERT INTO proceduremast VALUES ('REG', 'REGISTRATION FEE', 'RG', NULL), ('REN', 'RENEWAL FEE', 'RG', NULL), ('CON', 'CONSULTATION FEE', 'CN', NULL),
  ('ADV', 'ADVANCE BOOKING FEE', 'CN', NULL), ('SPL', 'SPECIAL FEE', 'CN', NULL), ('MLC', 'MLC FEE', 'RG', NULL), ('LAB01', 'COMPLETE BLOOD COUNT', 'LB', '1');
INSERT INTO doctorfee (mh_code, do_code, pt_code, dfn_fee, dfn_crossfee, dfn_disper, pd_code, dfn_validdays) VALUES
  ('1', '1', NULL, 300, 150, 0, 'CON', 7), ('1', '1', 'R', 0, 0, 0, 'CON', 7), ('1', '2', NULL, 250, NULL, 0, 'CON', 7);
INSERT INTO doctorspecialfee VALUES ('1', '1', '', 100), ('1', '1', '1', 50);
INSERT INTO schemerate VALUES ('1', '1', 'CON', NULL, 10, '1', '1');
INSERT INTO insurancecategory VALUES ('1', 'CN', 20, 10, 'N'), ('1', 'LB', 10, 10, 'Y');
INSERT INTO opcounter (ou_code, ouc_desc, mh_code, opdc_code, bl_code, oud_billdate) VALUES ('1', 'OP COUNTER 1', '1', '1', '1', NULL),
  ('2', 'LAB COUNTER', '1', '1', '2', NULL);
INSERT INTO opparameter (mh_code, opc_billcounter, opc_payroll, opc_staffcrcocode, opn_netdecround, opc_duealert, opc_creditcollection)
  VALUES ('1', '2', 'Y', '2', 0, 'Y', 'Y');
INSERT INTO currency VALUES ('1', 'UAE DIRHAM', 'AED', 'Y');
INSERT INTO discountauthority VALUES ('1', 'MEDICAL DIRECTOR', NULL), ('2', 'COUNTER SUPERVISOR', '1');
INSERT INTO discountcategory VALUES ('1', 'STAFF DISCOUNT'), ('2', 'CHARITY');
INSERT INTO visastatus VALUES ('1', 'RESIDENT'), ('2', 'VISIT VISA'), ('3', 'CITIZEN');
INSERT INTO encountertype VALUES ('1', 'Y', 'ELECTIVE', 'N'), ('2', 'Y', 'EMERGENCY', 'Y'), ('3', 'Y', 'TRANSFER', 'N'),
  ('1', 'N', 'NO BED + NO EMERGENCY ROOM', 'N'), ('2', 'N', 'NO BED + EMERGENCY ROOM', 'Y'), ('3', 'N', 'DAY CASE BED', 'N');
INSERT INTO bank VALUES ('1', 'EMIRATES BANK'), ('2', 'NATIONAL BANK');
INSERT INTO bankpayment VALUES ('1', 'CREDIT CARD'), ('2', 'DEBIT CARD'), ('3', 'BANK TRANSFER');
INSERT INTO swipemachine VALUES ('1', 'COUNTER 1 MACHINE', '1'), ('2', 'LAB MACHINE', '2');
INSERT INTO usershift (us_code, mh_code, ushd_open) VALUES ('1', '1', date_trunc('day', localtimestamp));
INSERT INTO customer (cu_code, cuc_name, mh_code, cun_limit, cuc_blacklisted, cuc_limitaction) VALUES
  ('1', 'GULF TRADING LLC', '1', 10000, 'N', 'B'), ('2', 'HOSPITAL STAFF', '1', 0, 'N', 'W');
INSERT INTO patientcreditlimit VALUES ('OP000001', '1', '1', 1000, '2024-01-01', '2030-12-31');
INSERT INTO receiptmast (rpc_no, rpd_date, pt_no, mh_code, cu_code, rpc_cacr, rpn_netamt, rpn_credit, rpn_balance, rpn_outstand)
  VALUES ('R0001', '2024-03-01 10:00', 'OP000001', '1', '1', 'R', 800, 800, 0, 800), ('R0002', '2024-03-05 11:00', 'OP000002', '1', NULL, 'C', 300, 0, 100, 0);
INSERT INTO advancereceipt (ar_no, ard_date, pt_no, mh_code, arc_description, arn_amount, arn_settledamt) VALUES
  ('A0001', '2024-03-01 09:00', 'OP000002', '1', 'OP ADVANCE', 500, 0);
INSERT INTO servicerequest (pt_no, srd_date, ou_code, do_code, dp_code, pd_code) VALUES ('OP000001', '2024-03-01 10:30', '2', '1', '1', 'LAB01');
