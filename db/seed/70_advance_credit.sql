-- Credit limits (helper j1419): customer DESERT LOGISTICS (limit 2000) of organisation 2, and two of its staff under patient limits
-- valid this year: ALI RAZA owes 400 of 1000, NADIA KARIM owes 600 of 500 (past her limit).
INSERT INTO customer (cu_code, cuc_name, mh_code, cun_limit, cuc_blacklisted, cuc_limitaction) VALUES ('3', 'DESERT LOGISTICS LLC', '1', 2000, 'N', 'B');
INSERT INTO organisation VALUES ('2', 'DESERT LOGISTICS LLC', '1', '3');
INSERT INTO patient (pt_no, mh_code, ptd_date, ptd_renw, salutationcode, firstname, ptc_ptname, ptc_sex, ptd_dob, ptc_mobile, ptc_loadd1,
  organisationcode, pt_code, ptc_type, ptc_patient, ptc_ent) VALUES
  ('OP800001', '1', date_trunc('year', localtimestamp), date_trunc('year', localtimestamp), '1', 'ALI', 'ALI RAZA', 'M', '1985-03-10', '0503330001', 'AL QUOZ', '2', 'G', 'O', 'Y', '1'),
  ('OP800002', '1', date_trunc('year', localtimestamp), date_trunc('year', localtimestamp), '2', 'NADIA', 'NADIA KARIM', 'F', '1990-07-22', '0503330002', 'AL QUOZ', '2', 'G', 'O', 'Y', '1');
INSERT INTO patientcreditlimit VALUES ('OP800001', '3', '1', 1000, date_trunc('year', localtimestamp), date_trunc('year', localtimestamp) + interval '1 year - 1 day'),
  ('OP800002', '3', '1', 500, date_trunc('year', localtimestamp), date_trunc('year', localtimestamp) + interval '1 year - 1 day');
INSERT INTO receiptmast (rpc_no, rpd_date, pt_no, mh_code, cu_code, rpc_cacr, rpn_netamt, rpn_credit, rpn_balance, rpn_outstand, rpc_ent) VALUES
  ('R8001', date_trunc('year', localtimestamp), 'OP800001', '1', '3', 'R', 400, 400, 0, 400, 'V'),
  ('R8002', date_trunc('year', localtimestamp), 'OP800002', '1', '3', 'R', 600, 600, 0, 600, 'V');
