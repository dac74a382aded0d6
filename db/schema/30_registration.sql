-- OP registration: visits, receipt lines, bookings, kiosk, admissions, ID proofs, page settings (helper reg-a).
-- One row per doctor of a visit. vsc_slno: the visit (shared by its doctors); vsc_slnouniq: the visit as billed on one
-- receipt; vsc_from 'R' registration, 'V' visit; vsc_status P pending, A pre-consultation, S started, C completed;
-- vsc_crossslno: the visit a cross consultation was raised from; vsc_fees 'Y' when a fee was charged.
CREATE TABLE opvisit (vsc_slno varchar(20) NOT NULL, vsc_slnouniq varchar(20) NOT NULL, vs_no varchar(20), vsc_visitkey varchar(30),
  mh_code varchar(10) NOT NULL, pt_no varchar(20) NOT NULL, do_code varchar(10) NOT NULL, cs_code varchar(10), dp_code varchar(10),
  vsd_date timestamp NOT NULL, vsd_apptime timestamp, vsn_token integer, vsn_order integer NOT NULL DEFAULT 0, rpc_slno integer,
  bk_slno varchar(20), vsc_type varchar(10), vsc_from char(1) NOT NULL DEFAULT 'V', vsc_status char(1) NOT NULL DEFAULT 'P',
  vsc_cancel char(1) NOT NULL DEFAULT 'N', vsc_crossslno varchar(20), vsc_roomcode varchar(10), vsc_fees char(1) NOT NULL DEFAULT 'Y',
  vsn_fee numeric(12,2) NOT NULL DEFAULT 0, vsn_renfee numeric(12,2) NOT NULL DEFAULT 0, vsc_mlc char(1), vsc_mlcode varchar(10),
  vsc_ent char(1), vsc_first char(1), vsc_ind char(1), vsc_patient char(1), vsc_confee_renewed char(1), vsc_advbkfee char(1),
  vsc_taxreq char(1), vsc_eccode varchar(10), vsc_eccode_start varchar(10), vsc_userremarks varchar(200), vsc_refdocode varchar(10),
  vsc_refreqdocode varchar(10), vsc_refreqhocode varchar(10), sc_code varchar(20), ins_slno varchar(20), cn_code varchar(10),
  us_code varchar(10), PRIMARY KEY (vsc_slno, do_code));
-- Lines of an OP receipt; rpc_code RG registration, RN renewal, ML MLC, CN consultation, AD advance, SP special fee.
CREATE TABLE receiptdetail (rpc_slno integer NOT NULL, rpn_no integer NOT NULL, rpc_code varchar(5) NOT NULL, do_code varchar(10),
  pd_code varchar(20), rpn_groamt numeric(12,2) NOT NULL DEFAULT 0, rpn_disper numeric(6,2) NOT NULL DEFAULT 0,
  rpn_disamt numeric(12,2) NOT NULL DEFAULT 0, rpn_netamt numeric(12,2) NOT NULL DEFAULT 0, rpc_cancel char(1) NOT NULL DEFAULT 'N',
  PRIMARY KEY (rpc_slno, rpn_no));
ALTER TABLE receiptmast ADD COLUMN vsc_slno varchar(20), ADD COLUMN ins_slno varchar(20), ADD COLUMN us_code varchar(10),
  ADD COLUMN rpc_ent char(1), ADD COLUMN rpc_canremarks varchar(200), ADD COLUMN rpc_canuscode varchar(10), ADD COLUMN rpd_candate timestamp,
  ADD COLUMN rpc_arslno varchar(20), ADD COLUMN rpc_empcode varchar(10), ADD COLUMN rpc_staffcredit char(1) NOT NULL DEFAULT 'N';
-- Appointments booked ahead (by phone, counter or web: apbk_advfrom '' or 'WP'); apbk_ptno empty for a new patient;
-- apbk_rpcslno: the receipt of fees paid with the booking (apbk_consultfee 'Y' when the consultation was paid);
-- apbk_block 'Y' keeps the token for the patient; apbk_type 'V' visit.
CREATE TABLE appointmentbooking (apbk_slno varchar(20) PRIMARY KEY, apbk_localhospitalcode varchar(10) NOT NULL, apbk_ptno varchar(20),
  apbk_ptname varchar(300) NOT NULL, apbk_ptaddress varchar(300), apbk_ptmobile varchar(30), apbk_ptemail varchar(100),
  apbk_ptsalutationcode varchar(10), apbk_doctorcode varchar(10) NOT NULL, apbk_sessioncode varchar(10), apbk_appfrom timestamp NOT NULL,
  apbk_token integer, apbk_apn_serialno varchar(20), apbk_appstandby char(1) NOT NULL DEFAULT 'N', apbk_pun_slno varchar(20),
  apbk_remarks varchar(500), apbk_advfrom varchar(5) NOT NULL DEFAULT '', apbk_rpcslno integer, apbk_consultfee char(1) NOT NULL DEFAULT 'N',
  apbk_block char(1) NOT NULL DEFAULT 'N', apbk_type char(1) NOT NULL DEFAULT 'V', apbk_cancel char(1) NOT NULL DEFAULT 'N');
-- Patients who registered themselves at the kiosk, waiting for a patient number.
CREATE TABLE kioskregistration (pr_no varchar(20) PRIMARY KEY, mh_code varchar(10) NOT NULL, prd_date timestamp NOT NULL DEFAULT localtimestamp,
  prc_ptname varchar(300) NOT NULL, sa_code varchar(10), prc_sex varchar(10), prd_dob timestamp, prn_yearage integer, prn_monthage integer,
  prn_dayage integer, prc_mobile varchar(30), prc_lophone varchar(30), prc_email varchar(100), prc_loadd1 varchar(200), prc_loadd2 varchar(200),
  prc_loadd3 varchar(200), prc_loadd4 varchar(200), prc_pradd1 varchar(200), prc_pradd2 varchar(200), prc_pradd3 varchar(200),
  prc_pradd4 varchar(200), prc_pradd5 varchar(200), prc_lopin varchar(20), rg_code varchar(10), prc_dtcode varchar(10), st_code varchar(10), prc_prrgcode varchar(10), prc_prdtcode varchar(10),
  prc_prstcode varchar(10), prc_prpin varchar(20), nc_code varchar(10), rl_code varchar(10), oc_code varchar(10), ms_code varchar(10),
  re_code varchar(10), prc_relation varchar(100), prc_aadhaarid varchar(30), prc_signfilename varchar(200), do_code varchar(10),
  prc_refreqdocode varchar(10), prc_refreqhocode varchar(10), prc_status char(1) NOT NULL DEFAULT 'P');
-- Patients linked to a patient (family members registered under their own numbers).
CREATE TABLE linkedpatient (pt_no varchar(20) NOT NULL, ptc_subptno varchar(20) NOT NULL, relations varchar(50), PRIMARY KEY (pt_no, ptc_subptno));
-- In-patient admissions; ipd_disc null while the patient is in.
CREATE TABLE ipadmission (ip_no varchar(20) PRIMARY KEY, pt_no varchar(20) NOT NULL, mh_code varchar(10) NOT NULL, ipd_date timestamp NOT NULL,
  ipd_disc timestamp, do_code varchar(10), ipc_cancel char(1) NOT NULL DEFAULT 'N');
CREATE TABLE idproofmaster (id_code varchar(10) PRIMARY KEY, idc_desc varchar(100) NOT NULL);
-- Fields a form requires (mdc_field: the data-manname of the input).
CREATE TABLE mandatoryfield (mdc_form varchar(50) NOT NULL, mdc_field varchar(50) NOT NULL, fielddesc varchar(100) NOT NULL,
  PRIMARY KEY (mdc_form, mdc_field));
-- Last number given per prefix (patient numbers, yearly MRD serials).
CREATE TABLE numbersequence (nsc_prefix varchar(30) PRIMARY KEY, nsn_last integer NOT NULL DEFAULT 0);
-- Pharmacy bills; the unpaid part of a bill is its due.
CREATE TABLE pharmacybill (ph_slno serial PRIMARY KEY, pt_no varchar(20) NOT NULL, mh_code varchar(10) NOT NULL, phd_date timestamp NOT NULL,
  phn_netamt numeric(12,2) NOT NULL DEFAULT 0, phn_paid numeric(12,2) NOT NULL DEFAULT 0, phc_cancel char(1) NOT NULL DEFAULT 'N');
-- A user's OP day close for a date: receipts of that day can no longer be cancelled.
CREATE TABLE opdayclose (us_code varchar(10) NOT NULL, mh_code varchar(10) NOT NULL, dcd_date timestamp NOT NULL, PRIMARY KEY (us_code, mh_code, dcd_date));
CREATE TABLE consultingroom (crc_code varchar(10) PRIMARY KEY, crc_desc varchar(50) NOT NULL);
-- The room a doctor consults in; dr_weekday (0 Sunday .. 6) null for every day.
CREATE TABLE doctorroom (mh_code varchar(10) NOT NULL, do_code varchar(10) NOT NULL, crc_code varchar(10) NOT NULL, dr_weekday integer);
-- Time-based appointments: a doctor's consulting hours on a weekday (0 Sunday .. 6).
CREATE TABLE doctorschedule (mh_code varchar(10) NOT NULL, do_code varchar(10) NOT NULL, dsn_weekday integer NOT NULL, dst_from time NOT NULL,
  dst_to time NOT NULL, PRIMARY KEY (mh_code, do_code, dsn_weekday, dst_from));
-- Scheme-wise doctor settings: renewal fee and the discount authority and category of the consultation.
CREATE TABLE schemedoctor (mh_code varchar(10) NOT NULL, sc_code varchar(20) NOT NULL, do_code varchar(10) NOT NULL, don_renfee numeric(12,2),
  doc_dacode varchar(10), doc_dccode varchar(10), PRIMARY KEY (mh_code, sc_code, do_code));
CREATE TABLE organisation (og_code varchar(10) PRIMARY KEY, ogc_name varchar(100) NOT NULL, mh_code varchar(10) NOT NULL DEFAULT '1', cu_code varchar(10));
-- Log of cancellations and other audited actions.
CREATE TABLE applog (ap_slno serial PRIMARY KEY, apc_docno varchar(30), apd_docdate timestamp, apc_action char(1), apc_before varchar(500),
  apc_after varchar(500), pt_no varchar(20), us_code varchar(10), apc_reason varchar(500), created_us_code varchar(10), apc_mhcode varchar(10),
  apc_machine varchar(100), apc_osuser varchar(100), apc_modulefrom varchar(30), apd_entdate timestamp NOT NULL DEFAULT localtimestamp);
-- Address and personal masters the patient and kiosk records refer to; employees (staff credit).
CREATE TABLE region (rg_code varchar(10) PRIMARY KEY, rgc_desc varchar(100) NOT NULL);
CREATE TABLE taluk (tk_code varchar(10) PRIMARY KEY, tkc_desc varchar(100) NOT NULL);
CREATE TABLE district (dt_code varchar(10) PRIMARY KEY, dt_desc varchar(100) NOT NULL);
CREATE TABLE state (st_code varchar(10) PRIMARY KEY, st_desc varchar(100) NOT NULL);
CREATE TABLE religion (rl_code varchar(10) PRIMARY KEY, rlc_desc varchar(100) NOT NULL);
CREATE TABLE relation (re_code varchar(10) PRIMARY KEY, rec_desc varchar(100) NOT NULL);
CREATE TABLE occupation (oc_code varchar(10) PRIMARY KEY, occ_desc varchar(100) NOT NULL);
CREATE TABLE maritalstatus (ms_code varchar(10) PRIMARY KEY, msc_desc varchar(50) NOT NULL);
CREATE TABLE bloodgroup (bg_code varchar(10) PRIMARY KEY, bgc_desc varchar(20) NOT NULL);
CREATE TABLE sourceinfo (si_code varchar(10) PRIMARY KEY, sic_desc varchar(100) NOT NULL);
CREATE TABLE agent (ag_code varchar(10) PRIMARY KEY, agc_name varchar(100) NOT NULL);
CREATE TABLE employee (em_code varchar(10) PRIMARY KEY, emc_name varchar(100) NOT NULL, emc_alias varchar(20));
-- Departments an insurance company covers: visits allowed per policy and the payment type used there.
CREATE TABLE insurancedepartment (in_code varchar(10) NOT NULL, dp_code varchar(10) NOT NULL, idn_maxvisit integer NOT NULL DEFAULT 0,
  idc_paytype char(1), PRIMARY KEY (in_code, dp_code));
-- ins_topupslno: the policy this one tops up.
ALTER TABLE patinsurance ADD COLUMN ins_topupslno varchar(20), ADD COLUMN ins_cardfilename varchar(200);
-- Patient block and death, doctor renewal rules, page settings.
ALTER TABLE patient ADD COLUMN ptc_stop char(1), ADD COLUMN ptc_stopmsg varchar(500), ADD COLUMN ptc_stopuser varchar(10), ADD COLUMN ptd_death timestamp,
  ADD COLUMN ptc_cancel char(1) NOT NULL DEFAULT 'N';
ALTER TABLE doctor ADD COLUMN don_renfee numeric(12,2) NOT NULL DEFAULT 0, ADD COLUMN doctor_regfee numeric(12,2) NOT NULL DEFAULT 0,
  ADD COLUMN don_regrenperiod integer, ADD COLUMN doc_regrenprdtype char(1), ADD COLUMN doc_noncon varchar(50);
ALTER TABLE multihospital ADD COLUMN mhc_docwiseregren char(1) NOT NULL DEFAULT 'N';
-- opn_backdays: how far back a visit may be edited (opc_backdayseditmode D days).
ALTER TABLE opparameter ADD COLUMN opn_regfee numeric(12,2) NOT NULL DEFAULT 0, ADD COLUMN opn_renfee numeric(12,2) NOT NULL DEFAULT 0,
  ADD COLUMN opn_advfee numeric(12,2) NOT NULL DEFAULT 0, ADD COLUMN opn_splfee numeric(12,2) NOT NULL DEFAULT 0, ADD COLUMN opn_backdays integer,
  ADD COLUMN opc_backdayseditmode char(1), ADD COLUMN opc_sep_cashcollection char(1) NOT NULL DEFAULT 'N';
ALTER TABLE opcounter ADD COLUMN cnc_cashtype char(1) NOT NULL DEFAULT 'Y', ADD COLUMN cnc_credittype char(1) NOT NULL DEFAULT 'N',
  ADD COLUMN cnc_complitype char(1) NOT NULL DEFAULT 'N', ADD COLUMN cnc_opcredittype char(1) NOT NULL DEFAULT 'N';
