-- Patients, hospitals and settings, users and rights, registration masters (helper bll-b).
CREATE TABLE multihospital (mh_code varchar(10) PRIMARY KEY, mhc_name varchar(100) NOT NULL, mhn_decimal integer NOT NULL DEFAULT 2,
  mhc_taxonnet char(1) NOT NULL DEFAULT 'N', mhc_gst char(1) NOT NULL DEFAULT 'N', mhc_usercashshift char(1) NOT NULL DEFAULT 'N',
  mhc_refdrfreetext char(1) NOT NULL DEFAULT 'N', mhc_digitalbill char(1) NOT NULL DEFAULT 'N');
-- hsc_appointmentmode: Session or Time; patient numbers are a prefix and hsn_ptnodigits zero-padded digits.
CREATE TABLE hospitalsettings (mh_code varchar(10) PRIMARY KEY, hsc_appointmentmode varchar(10) NOT NULL DEFAULT 'Session',
  hsc_defaultpatienttype varchar(10), hsc_ftpimagepath varchar(200), hsc_ftpusername varchar(50), hsc_ftppassword varchar(50),
  hsc_webimagepath varchar(200), hsc_ptnoprefix varchar(10) NOT NULL DEFAULT '', hsn_ptnodigits integer NOT NULL DEFAULT 6,
  ipc_newborn_sacode varchar(10));
CREATE TABLE appsettings (ap_key varchar(50) PRIMARY KEY, ap_value varchar(500));
CREATE TABLE users (us_code varchar(10) PRIMARY KEY, us_name varchar(50) NOT NULL UNIQUE, us_password varchar(100) NOT NULL,
  mh_code varchar(10) NOT NULL DEFAULT '1', maxdisper numeric(6,2) NOT NULL DEFAULT 0, insuredmaxdisc numeric(6,2) NOT NULL DEFAULT 0);
-- cmenu_type: M a screen (rights add/edit/delete), S a special right.
CREATE TABLE menu (cmenu_uniqueid varchar(50) PRIMARY KEY, cmenu_desc varchar(100) NOT NULL, cmenu_module varchar(10) NOT NULL,
  cmenu_type char(1) NOT NULL, cmenu_parent varchar(50));
CREATE TABLE userrights (us_code varchar(10) NOT NULL, mh_code varchar(10) NOT NULL, cmenu_uniqueid varchar(50) NOT NULL,
  urc_add char(1) NOT NULL DEFAULT 'N', urc_edit char(1) NOT NULL DEFAULT 'N', urc_delete char(1) NOT NULL DEFAULT 'N',
  PRIMARY KEY (us_code, mh_code, cmenu_uniqueid));
CREATE TABLE nationality (nc_code varchar(10) PRIMARY KEY, ncc_desc varchar(100) NOT NULL);
CREATE TABLE patienttype (pt_code varchar(10) PRIMARY KEY, ptc_desc varchar(100) NOT NULL, ptn_validdays integer NOT NULL DEFAULT 365,
  ptn_regfee numeric(12,2) NOT NULL DEFAULT 0, ptc_feetype char(1) NOT NULL DEFAULT 'Y', ptc_addregfee char(1) NOT NULL DEFAULT 'Y',
  disc_limit numeric(6,2) NOT NULL DEFAULT 0, sc_code varchar(10));
CREATE TABLE salutation (sa_code varchar(10) PRIMARY KEY, sac_desc varchar(50) NOT NULL, sac_alias varchar(20) NOT NULL, sac_sex char(1));
-- dpc_ptnostartchar: the department's short code, the start of the patient numbers it gives.
CREATE TABLE department (dp_code varchar(10) PRIMARY KEY, dpc_desc varchar(100) NOT NULL, mh_code varchar(10) NOT NULL DEFAULT '1',
  dpc_ptnostartchar varchar(10) NOT NULL DEFAULT '');
-- A request by one doctor to refer the patient to another; rfc_status P while pending.
CREATE TABLE reference (rf_slno serial PRIMARY KEY, pt_no varchar(20) NOT NULL, rf_fromdocode varchar(10) NOT NULL,
  rf_todocode varchar(10) NOT NULL, rfd_date timestamp NOT NULL DEFAULT localtimestamp, rfc_status char(1) NOT NULL DEFAULT 'P');
-- The patient master; codes of masters kept under the names the page reads back.
CREATE TABLE patient (pt_no varchar(20) PRIMARY KEY, mh_code varchar(10), ptd_date timestamp, ptd_renw timestamp, salutationcode varchar(10),
  firstname varchar(100), ptmiddlename varchar(100), ptlastname varchar(100), ptc_ptname varchar(300), ptc_sex varchar(10),
  ptd_dob timestamp, ptn_yearage integer, ptn_monthage integer, ptn_dayage integer, ptc_mobile varchar(30), ptc_email varchar(100),
  ptc_lophone varchar(30), fax varchar(30), ptc_loadd1 varchar(200), ptc_loadd2 varchar(200), ptc_loadd3 varchar(200),
  ptc_loadd4 varchar(200), ptc_lopin varchar(20), regioncode varchar(10), tk_code varchar(10), ptc_dtcode varchar(10),
  st_code varchar(10), ptc_pradd1 varchar(200), ptc_pradd2 varchar(200), ptc_pradd3 varchar(200), ptc_pradd4 varchar(200),
  ptc_pradd5 varchar(200), ptc_prrgcode varchar(10), ptc_prtkcode varchar(10), ptc_prdtcode varchar(10), ptc_prstcode varchar(10),
  prpin varchar(20), prphone varchar(30), ptc_civilcardno varchar(30), ptc_nationality varchar(100), nationalcode varchar(10),
  ptc_language varchar(100), sourceinfocode varchar(10), religioncode varchar(10), nextofkin varchar(100), relationcode varchar(10),
  ptc_kincontactno varchar(30), occupationcode varchar(10), maritalcode varchar(10), blgroup varchar(20), bloodgroupcode varchar(10),
  pt_code varchar(10), ptc_type varchar(10), ptc_pttype varchar(10), sc_code varchar(10), cu_code varchar(10),
  organisationcode varchar(10), ag_code varchar(10), ptc_servno varchar(30), ptc_insurance char(1), ptc_insurancecompany varchar(10),
  foreigner char(1), ptc_patient char(1), ptc_mlc char(1), ptn_regfee numeric(12,2), ptn_total numeric(12,2),
  ptc_compulsoryvisit varchar(10), do_code varchar(10), ptc_docname varchar(200), reffrom varchar(200),
  ptc_patientimagepath varchar(200), patientphoto varchar(200), ptc_fathername varchar(100), ptc_mothername varchar(100),
  ptn_relage integer, ptc_relsex varchar(10), ptn_annincome numeric(14,2), ptc_guardian varchar(100), ptc_guard_recode varchar(10),
  ptc_spouse varchar(100), ptc_retired char(1), employeeid varchar(30), srm_ed_vc_relation varchar(10), ptdesignation varchar(100),
  ptc_offphone varchar(30), ptc_spouseoccode varchar(10), ptc_spousebgcode varchar(10), ptc_rhstatus varchar(10),
  ptc_spouserhstatus varchar(10), ptn_marriageage integer, ptn_spousemarriageage integer, ptc_qualification varchar(100),
  ptc_spousequalifiation varchar(100), ptc_custapprovalno varchar(30), ptd_custapprovaldt timestamp, ptc_offempid varchar(30),
  ptc_cncode varchar(10), vt_code varchar(10), ptc_ent varchar(10), ptc_mrdserno varchar(30));
-- Passport and visa document of a foreign patient.
CREATE TABLE foreigner (pt_no varchar(20) PRIMARY KEY, nationality varchar(100), nc_code varchar(10), passno varchar(30),
  issueplace varchar(100), issueddate timestamp, passportexpiry timestamp, docno varchar(30), docissue varchar(200),
  docdate timestamp, docexpiry timestamp, remarks varchar(500));
-- Identity documents attached to a patient (id_code: the kind of card).
CREATE TABLE patientidproof (pt_no varchar(20) NOT NULL, id_code varchar(10) NOT NULL, ptc_idnumber varchar(50), ptc_filename varchar(200));
-- Insurance masters: company, third-party administrator, policy, scheme (organisations: table organisation of 30_registration).
CREATE TABLE insurance (in_code varchar(10) PRIMARY KEY, inc_name varchar(100) NOT NULL);
CREATE TABLE tpa (tp_code varchar(10) PRIMARY KEY, tpc_name varchar(100) NOT NULL);
CREATE TABLE policy (po_code varchar(10) PRIMARY KEY, poc_name varchar(100) NOT NULL, in_code varchar(10), poc_type varchar(20));
CREATE TABLE scheme (sc_code varchar(10) PRIMARY KEY, scc_desc varchar(100) NOT NULL);
-- A patient's insurance policies.
CREATE SEQUENCE patinsurance_slno;
CREATE TABLE patinsurance (ins_slno varchar(20) PRIMARY KEY DEFAULT nextval('patinsurance_slno')::text, pt_no varchar(20) NOT NULL,
  in_code varchar(10) NOT NULL, po_code varchar(10), tp_code varchar(10), tpa_id varchar(50), or_code varchar(10), sc_code varchar(10),
  ins_policyno varchar(50), inc_memberid varchar(50), poc_type varchar(20), ind_pfdate timestamp, ind_pto timestamp,
  ind_maxlimit numeric(14,2), ind_ipmaxlimit numeric(14,2), op_maxceiling numeric(14,2), op_concopaymentper numeric(6,2),
  op_copaymentper numeric(6,2), opn_deductper numeric(6,2), opn_prodeductper numeric(6,2), op_deductamt numeric(14,2),
  opn_prodeductamt numeric(14,2), ipn_copayphper numeric(6,2), ipn_copayprocper numeric(6,2), ipc_coperbasedon varchar(10),
  opc_coperbasedon varchar(10), opc_copayforall char(1), inc_reason varchar(200), ind_date timestamp NOT NULL DEFAULT localtimestamp);
-- A patient's policies with the names of their masters.
CREATE VIEW patinsurancedetails AS
  SELECT i.*, n.inc_name AS insurancename, t.tpc_name AS tpaname, p.poc_name AS policyname, s.scc_desc AS schemename
  FROM patinsurance i LEFT JOIN insurance n ON n.in_code = i.in_code LEFT JOIN tpa t ON t.tp_code = i.tp_code
    LEFT JOIN policy p ON p.po_code = i.po_code LEFT JOIN scheme s ON s.sc_code = i.sc_code;
-- Members of a package booked through the patient portal (pun_slno: the booking).
CREATE TABLE portalpackagebooking (pun_slno varchar(20) NOT NULL, ppn_memberslno varchar(20) NOT NULL, pk_code varchar(10),
  ptc_name varchar(300) NOT NULL, sa_code varchar(10), ptc_sex varchar(10), ptd_dob timestamp, ptc_mobile varchar(30), ptc_email varchar(100),
  ptc_add1 varchar(200), ptc_loadd2 varchar(200), ptc_loadd3 varchar(200), ptc_lopin varchar(20), PRIMARY KEY (pun_slno, ppn_memberslno));
