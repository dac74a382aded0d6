-- Billing, doctors, counters and credit (helper bll-a). Codes are varchar, amounts numeric, dates timestamp.
CREATE TABLE taxmaster (txc_code varchar(10) PRIMARY KEY, txc_desc varchar(100) NOT NULL, txn_salper numeric(6,2) NOT NULL DEFAULT 0);
CREATE TABLE doctor (do_code varchar(10) PRIMARY KEY, doc_name varchar(100) NOT NULL, dp_code varchar(10), mh_code varchar(10) NOT NULL DEFAULT '1',
  doc_taxcode varchar(10), don_taxsplitper numeric(6,2) NOT NULL DEFAULT 0);
CREATE TABLE consultsession (cs_code varchar(10) PRIMARY KEY, csc_desc varchar(50) NOT NULL, csc_fromtime time, csc_totime time);
CREATE TABLE doctorsession (mh_code varchar(10) NOT NULL, do_code varchar(10) NOT NULL, cs_code varchar(10) NOT NULL,
  dsn_tokenstart integer NOT NULL DEFAULT 1, dsn_prioritystart integer NOT NULL DEFAULT 0, PRIMARY KEY (mh_code, do_code, cs_code));
-- cs_code null: leave covers every session of the day.
CREATE TABLE doctorleave (dl_slno serial PRIMARY KEY, mh_code varchar(10) NOT NULL, do_code varchar(10) NOT NULL, cs_code varchar(10),
  dld_fromdate timestamp NOT NULL, dld_todate timestamp NOT NULL);
-- pt_no set: the token is kept for that patient only.
CREATE TABLE tokenblock (mh_code varchar(10) NOT NULL, do_code varchar(10) NOT NULL, cs_code varchar(10) NOT NULL, tbd_date timestamp NOT NULL,
  tbn_token integer NOT NULL, pt_no varchar(20));
-- vsc_nilfee 'Y': the visit type carries no consultation fee.
CREATE TABLE visittype (vsc_type varchar(10) PRIMARY KEY, vsc_desc varchar(50) NOT NULL, vsc_nilfee char(1) NOT NULL DEFAULT 'N', vsn_order integer NOT NULL DEFAULT 0);
CREATE TABLE doctorfee (df_slno serial PRIMARY KEY, mh_code varchar(10) NOT NULL, do_code varchar(10) NOT NULL, pt_code varchar(10),
  dfn_fee numeric(12,2) NOT NULL DEFAULT 0, dfn_crossfee numeric(12,2), dfn_disper numeric(6,2) NOT NULL DEFAULT 0, pd_code varchar(20),
  dfn_validdays integer NOT NULL DEFAULT 0);
CREATE TABLE doctorspecialfee (mh_code varchar(10) NOT NULL, do_code varchar(10) NOT NULL, sc_code varchar(20) NOT NULL DEFAULT '',
  dsn_fee numeric(12,2) NOT NULL DEFAULT 0, PRIMARY KEY (mh_code, do_code, sc_code));
CREATE TABLE proceduremast (pd_code varchar(20) PRIMARY KEY, pdc_desc varchar(100) NOT NULL, pc_code varchar(10), dp_code varchar(10));
CREATE TABLE schemerate (mh_code varchar(10) NOT NULL, sc_code varchar(20) NOT NULL, pd_code varchar(20) NOT NULL, scn_rate numeric(12,2),
  scn_disper numeric(6,2) NOT NULL DEFAULT 0, scc_dacode varchar(10), scc_dccode varchar(10), PRIMARY KEY (mh_code, sc_code, pd_code));
-- Per insurance (ins_slno) and procedure category: co-pay percentages and whether the category is outside the limit.
CREATE TABLE insurancecategory (ins_slno varchar(20) NOT NULL, pc_code varchar(10) NOT NULL, ins_opcopayper numeric(6,2) NOT NULL DEFAULT 0,
  ins_ipcopayper numeric(6,2) NOT NULL DEFAULT 0, inc_excludelimit char(1) NOT NULL DEFAULT 'N', PRIMARY KEY (ins_slno, pc_code));
CREATE TABLE opcounter (ou_code varchar(10) PRIMARY KEY, ouc_desc varchar(50) NOT NULL, mh_code varchar(10) NOT NULL DEFAULT '1',
  opdc_code varchar(10), bl_code varchar(10), oud_billdate timestamp);
-- OP parameters, one row per hospital.
CREATE TABLE opparameter (mh_code varchar(10) PRIMARY KEY, opc_billcounter varchar(10), opc_payroll char(1) NOT NULL DEFAULT 'N',
  opc_staffcrcocode varchar(10), opn_netdecround numeric(6,2) NOT NULL DEFAULT 0, opc_duealert char(1) NOT NULL DEFAULT 'N',
  opc_creditcollection char(1) NOT NULL DEFAULT 'N');
CREATE TABLE currency (cr_code varchar(10) PRIMARY KEY, crc_desc varchar(50) NOT NULL, crc_notation varchar(10) NOT NULL, crc_base char(1) NOT NULL DEFAULT 'N');
-- us_code null: the authority is open to every user.
CREATE TABLE discountauthority (da_code varchar(10) PRIMARY KEY, dac_desc varchar(100) NOT NULL, us_code varchar(10));
CREATE TABLE discountcategory (dc_code varchar(10) PRIMARY KEY, dcc_desc varchar(100) NOT NULL);
CREATE TABLE visastatus (vt_code varchar(10) PRIMARY KEY, vtc_desc varchar(50) NOT NULL);
-- ecc_start 'Y': an encounter start type, 'N': an encounter type.
CREATE TABLE encountertype (ec_code varchar(10) NOT NULL, ecc_start char(1) NOT NULL, ecc_desc varchar(100) NOT NULL, ecc_er char(1) NOT NULL DEFAULT 'N',
  PRIMARY KEY (ec_code, ecc_start));
CREATE TABLE bank (bkc_code varchar(10) PRIMARY KEY, bkc_desc varchar(100) NOT NULL);
CREATE TABLE bankpayment (bp_code varchar(10) PRIMARY KEY, bpc_paytypes varchar(50) NOT NULL);
CREATE TABLE swipemachine (sw_code varchar(10) PRIMARY KEY, swc_desc varchar(50) NOT NULL, bkc_code varchar(10) NOT NULL);
CREATE TABLE usershift (ush_slno serial PRIMARY KEY, us_code varchar(10) NOT NULL, mh_code varchar(10) NOT NULL, ushd_open timestamp NOT NULL, ushd_close timestamp);
-- cuc_limitaction: 'B' blocks a bill past the credit limit, 'W' only warns.
CREATE TABLE customer (cu_code varchar(10) PRIMARY KEY, cuc_name varchar(100) NOT NULL, mh_code varchar(10) NOT NULL DEFAULT '1',
  cun_limit numeric(12,2) NOT NULL DEFAULT 0, cuc_blacklisted char(1) NOT NULL DEFAULT 'N', cuc_limitaction char(1) NOT NULL DEFAULT 'B');
CREATE TABLE patientcreditlimit (pt_no varchar(20) NOT NULL, cu_code varchar(10) NOT NULL, mh_code varchar(10) NOT NULL DEFAULT '1',
  pcn_limit numeric(12,2) NOT NULL DEFAULT 0, pcd_fromdate timestamp NOT NULL, pcd_todate timestamp NOT NULL, PRIMARY KEY (pt_no, cu_code, mh_code));
-- OP receipts (bills). rpn_balance: patient payable not yet collected; rpn_outstand: credit not yet settled by the customer.
CREATE TABLE receiptmast (rpc_slno serial PRIMARY KEY, rpc_no varchar(20), rpd_date timestamp NOT NULL, pt_no varchar(20), mh_code varchar(10) NOT NULL,
  cu_code varchar(10), rpc_cacr char(1), rpn_netamt numeric(12,2) NOT NULL DEFAULT 0, rpn_credit numeric(12,2) NOT NULL DEFAULT 0,
  rpn_balance numeric(12,2) NOT NULL DEFAULT 0, rpn_outstand numeric(12,2) NOT NULL DEFAULT 0, rpc_cancel char(1) NOT NULL DEFAULT 'N');
-- Patient advances (arc_type 'OPR' for OP) and what each receipt settled from them.
CREATE TABLE advancereceipt (ar_slno serial PRIMARY KEY, ar_no varchar(20) NOT NULL, ard_date timestamp NOT NULL, pt_no varchar(20) NOT NULL,
  mh_code varchar(10) NOT NULL, arc_type varchar(5) NOT NULL DEFAULT 'OPR', arc_description varchar(100), arn_amount numeric(12,2) NOT NULL,
  arn_settledamt numeric(12,2) NOT NULL DEFAULT 0, arc_cancel char(1) NOT NULL DEFAULT 'N');
CREATE TABLE advancesettle (ar_slno integer NOT NULL, rpc_slno integer NOT NULL, asn_amount numeric(12,2) NOT NULL, PRIMARY KEY (ar_slno, rpc_slno));
-- Service requests from doctors waiting to be billed at a counter (src_status 'P' pending, 'B' billed).
CREATE TABLE servicerequest (sr_slno serial PRIMARY KEY, pt_no varchar(20) NOT NULL, srd_date timestamp NOT NULL, ou_code varchar(10) NOT NULL,
  do_code varchar(10), dp_code varchar(10), pd_code varchar(20) NOT NULL, src_type char(1) NOT NULL DEFAULT 'V', src_status char(1) NOT NULL DEFAULT 'P');
