-- OP registration lookups (helper reg-b): page settings, visit keys and requisitions, receipts as the page reads them back.
-- OP page settings of a hospital: fee procedures (*_pd_code), renewal (opc_rentype D/M/Y, opn_renprd), form options.
ALTER TABLE opparameter ADD COLUMN IF NOT EXISTS reg_pd_code varchar(20), ADD COLUMN IF NOT EXISTS con_pd_code varchar(20),
  ADD COLUMN IF NOT EXISTS ren_pd_code varchar(20), ADD COLUMN IF NOT EXISTS adv_pd_code varchar(20), ADD COLUMN IF NOT EXISTS mlc_pd_code varchar(20),
  ADD COLUMN IF NOT EXISTS spl_pd_code varchar(20), ADD COLUMN IF NOT EXISTS opc_rentype char(1) NOT NULL DEFAULT 'D',
  ADD COLUMN IF NOT EXISTS opn_renprd integer NOT NULL DEFAULT 365, ADD COLUMN IF NOT EXISTS opn_lastvisit integer NOT NULL DEFAULT 0,
  ADD COLUMN IF NOT EXISTS opc_modifyadmfees char(1) NOT NULL DEFAULT 'N', ADD COLUMN IF NOT EXISTS opc_modifyadvbook char(1) NOT NULL DEFAULT 'N',
  ADD COLUMN IF NOT EXISTS opc_modifyconsult char(1) NOT NULL DEFAULT 'N', ADD COLUMN IF NOT EXISTS opc_modifysplfee char(1) NOT NULL DEFAULT 'N',
  ADD COLUMN IF NOT EXISTS opc_tokenentry char(1) NOT NULL DEFAULT 'N', ADD COLUMN IF NOT EXISTS opc_mrdyearlyserno_req char(1) NOT NULL DEFAULT 'N',
  ADD COLUMN IF NOT EXISTS opc_resetmrdyearlyserno char(1) NOT NULL DEFAULT 'N', ADD COLUMN IF NOT EXISTS opc_nation varchar(100),
  ADD COLUMN IF NOT EXISTS opc_barcode_regscreen char(1) NOT NULL DEFAULT 'N', ADD COLUMN IF NOT EXISTS opc_card_regscreen char(1) NOT NULL DEFAULT 'N',
  ADD COLUMN IF NOT EXISTS opc_foreignsccode varchar(20), ADD COLUMN IF NOT EXISTS opc_mobilenoformat varchar(50),
  ADD COLUMN IF NOT EXISTS opc_nationalidformat varchar(50), ADD COLUMN IF NOT EXISTS opc_patinfofromcardreader char(1) NOT NULL DEFAULT 'N',
  ADD COLUMN IF NOT EXISTS opn_sencitizen_agelimit integer NOT NULL DEFAULT 60, ADD COLUMN IF NOT EXISTS sencitizen_ptcode varchar(10),
  ADD COLUMN IF NOT EXISTS op_docvisit char(1) NOT NULL DEFAULT 'N', ADD COLUMN IF NOT EXISTS op_inspaymode varchar(5) NOT NULL DEFAULT '',
  ADD COLUMN IF NOT EXISTS pd_mindob varchar(10), ADD COLUMN IF NOT EXISTS showkioskreg char(1) NOT NULL DEFAULT 'N',
  ADD COLUMN IF NOT EXISTS visitalertyear integer NOT NULL DEFAULT 0, ADD COLUMN IF NOT EXISTS blockvisitleave char(1) NOT NULL DEFAULT 'N',
  ADD COLUMN IF NOT EXISTS opc_splfeebasedonconsultfee char(1) NOT NULL DEFAULT 'N', ADD COLUMN IF NOT EXISTS opc_ptcode varchar(10),
  ADD COLUMN IF NOT EXISTS dob_autocal char(1) NOT NULL DEFAULT 'Y', ADD COLUMN IF NOT EXISTS opc_regvisit char(1) NOT NULL DEFAULT 'N',
  ADD COLUMN IF NOT EXISTS opc_showimage char(1) NOT NULL DEFAULT 'N', ADD COLUMN IF NOT EXISTS opc_admisschk char(1) NOT NULL DEFAULT 'N',
  ADD COLUMN IF NOT EXISTS opc_acceptauthority char(1) NOT NULL DEFAULT 'N', ADD COLUMN IF NOT EXISTS opc_acceptdiscountcategory char(1) NOT NULL DEFAULT 'N',
  ADD COLUMN IF NOT EXISTS opc_newregtype char(1) NOT NULL DEFAULT 'N', ADD COLUMN IF NOT EXISTS opn_crossconsultdays integer NOT NULL DEFAULT 0,
  ADD COLUMN IF NOT EXISTS opc_regtype varchar(10);
-- The patient type an OPD registers its patients under, and the receipt type of a patient type.
ALTER TABLE opcounter ADD COLUMN IF NOT EXISTS ptc_code varchar(10);
ALTER TABLE patienttype ADD COLUMN IF NOT EXISTS ptc_type varchar(10);
ALTER TABLE proceduremast ADD COLUMN IF NOT EXISTS txc_code varchar(10), ADD COLUMN IF NOT EXISTS pdn_taxsplitper numeric(6,2) NOT NULL DEFAULT 0;
-- Policy terms; policy numbers of an insurance have policynomin..policynomax characters (0: no limit); eligibility service ids.
ALTER TABLE policy ADD COLUMN IF NOT EXISTS tp_code varchar(10), ADD COLUMN IF NOT EXISTS sc_code varchar(20), ADD COLUMN IF NOT EXISTS poc_payerid varchar(50),
  ADD COLUMN IF NOT EXISTS po_maxlimit numeric(14,2), ADD COLUMN IF NOT EXISTS po_ipmaxlimit numeric(14,2), ADD COLUMN IF NOT EXISTS pon_maxceiling numeric(14,2),
  ADD COLUMN IF NOT EXISTS po_concopaymentper numeric(6,2), ADD COLUMN IF NOT EXISTS po_opcopaymentper numeric(6,2),
  ADD COLUMN IF NOT EXISTS po_ipcopaymentper numeric(6,2), ADD COLUMN IF NOT EXISTS po_phcopaymentper numeric(6,2),
  ADD COLUMN IF NOT EXISTS po_phipcopaymentper numeric(6,2), ADD COLUMN IF NOT EXISTS po_opdeductper numeric(6,2),
  ADD COLUMN IF NOT EXISTS po_prodeductper numeric(6,2), ADD COLUMN IF NOT EXISTS po_opdeductamt numeric(14,2),
  ADD COLUMN IF NOT EXISTS po_prodeductamt numeric(14,2), ADD COLUMN IF NOT EXISTS poc_coperbasedon char(1);
ALTER TABLE insurance ADD COLUMN IF NOT EXISTS policynomin integer NOT NULL DEFAULT 0, ADD COLUMN IF NOT EXISTS policynomax integer NOT NULL DEFAULT 0,
  ADD COLUMN IF NOT EXISTS inc_payerid varchar(50), ADD COLUMN IF NOT EXISTS inc_receiverid varchar(50), ADD COLUMN IF NOT EXISTS inc_username varchar(50),
  ADD COLUMN IF NOT EXISTS inc_password varchar(100), ADD COLUMN IF NOT EXISTS inc_apidesc varchar(50);
ALTER TABLE tpa ADD COLUMN IF NOT EXISTS tpc_receiverid varchar(50);
-- scn_validitydays: days a registration stays valid under the scheme.
ALTER TABLE scheme ADD COLUMN IF NOT EXISTS scc_validatedeptmaxlimit char(1) NOT NULL DEFAULT 'N', ADD COLUMN IF NOT EXISTS scn_validitydays integer;
ALTER TABLE doctor ADD COLUMN IF NOT EXISTS doc_regno varchar(30), ADD COLUMN IF NOT EXISTS doc_contype char(1);
ALTER TABLE multihospital ADD COLUMN IF NOT EXISTS mhc_facilityid varchar(30);
-- Staff patients: the employee's company, department and designation.
CREATE TABLE company (co_code varchar(10) PRIMARY KEY, coc_name varchar(100) NOT NULL);
CREATE TABLE designation (ds_code varchar(10) PRIMARY KEY, dsc_desc varchar(100) NOT NULL);
ALTER TABLE employee ADD COLUMN IF NOT EXISTS emd_dob timestamp, ADD COLUMN IF NOT EXISTS emd_doj timestamp, ADD COLUMN IF NOT EXISTS co_code varchar(10),
  ADD COLUMN IF NOT EXISTS dp_code varchar(10), ADD COLUMN IF NOT EXISTS ds_code varchar(10);
CREATE TABLE mlctype (ml_code varchar(10) PRIMARY KEY, mlc_desc varchar(100) NOT NULL);
-- Complimentary (payment type M) categories.
CREATE TABLE complimentarytype (cmt_code varchar(10) PRIMARY KEY, cmt_desc varchar(100) NOT NULL);
-- A doctor's request that the patient visit another doctor; vrqc_status P until the visit is made.
CREATE TABLE visitrequisition (vrq_slno varchar(20) PRIMARY KEY, pt_no varchar(20) NOT NULL, mh_code varchar(10) NOT NULL, vrqd_date timestamp NOT NULL DEFAULT localtimestamp,
  vrq_fromdocode varchar(10), do_code varchar(10) NOT NULL, dp_code varchar(10), vrqc_status char(1) NOT NULL DEFAULT 'P');
-- Visit keys handed out before a visit is saved: the visit (vsc_slnouniq) the patient's doctor and session will be billed as.
CREATE TABLE visitkey (vsc_slnouniq varchar(20) PRIMARY KEY, mh_code varchar(10) NOT NULL, pt_no varchar(20) NOT NULL, do_code varchar(10) NOT NULL,
  cs_code varchar(10), vkd_date timestamp NOT NULL DEFAULT localtimestamp, vkc_ipaddress varchar(50));
ALTER TABLE opvisit ADD COLUMN IF NOT EXISTS vsc_emergency char(1) NOT NULL DEFAULT 'N';
-- Receipt master as the page saves and reads it: totals, payment split, counter (cn_code), cash collection counter and user.
ALTER TABLE receiptmast ADD COLUMN IF NOT EXISTS rpc_type varchar(10), ADD COLUMN IF NOT EXISTS rpc_finyear varchar(10), ADD COLUMN IF NOT EXISTS cn_code varchar(10),
  ADD COLUMN IF NOT EXISTS bl_code varchar(10), ADD COLUMN IF NOT EXISTS sa_code varchar(10), ADD COLUMN IF NOT EXISTS sc_code varchar(20),
  ADD COLUMN IF NOT EXISTS cmt_code varchar(10), ADD COLUMN IF NOT EXISTS rpc_paymenttype char(1), ADD COLUMN IF NOT EXISTS rpc_patient char(1),
  ADD COLUMN IF NOT EXISTS rpc_collprint char(1), ADD COLUMN IF NOT EXISTS rpc_cashtype char(1), ADD COLUMN IF NOT EXISTS rpc_inhouse char(1),
  ADD COLUMN IF NOT EXISTS rpc_taxonnet char(1) NOT NULL DEFAULT 'N', ADD COLUMN IF NOT EXISTS rpc_opdcode varchar(10), ADD COLUMN IF NOT EXISTS rpc_machine varchar(100),
  ADD COLUMN IF NOT EXISTS rpc_osuser varchar(100), ADD COLUMN IF NOT EXISTS rpc_userremarks varchar(200), ADD COLUMN IF NOT EXISTS rpc_collcncode varchar(10),
  ADD COLUMN IF NOT EXISTS rpc_colluscode varchar(10), ADD COLUMN IF NOT EXISTS rpc_name varchar(100), ADD COLUMN IF NOT EXISTS rpc_accno varchar(30),
  ADD COLUMN IF NOT EXISTS rpd_chqdate timestamp, ADD COLUMN IF NOT EXISTS bkc_code varchar(10), ADD COLUMN IF NOT EXISTS bp_code varchar(10),
  ADD COLUMN IF NOT EXISTS sw_code varchar(10), ADD COLUMN IF NOT EXISTS rpc_banktranstype varchar(20), ADD COLUMN IF NOT EXISTS rpc_cardno varchar(30),
  ADD COLUMN IF NOT EXISTS rpc_cardname varchar(100), ADD COLUMN IF NOT EXISTS rpd_expdate timestamp, ADD COLUMN IF NOT EXISTS rpc_cardappcode varchar(30),
  ADD COLUMN IF NOT EXISTS rpc_ccauthcode varchar(30), ADD COLUMN IF NOT EXISTS rpn_groamt numeric(12,2) NOT NULL DEFAULT 0,
  ADD COLUMN IF NOT EXISTS rpn_disamt numeric(12,2) NOT NULL DEFAULT 0, ADD COLUMN IF NOT EXISTS rpn_tottax numeric(12,2) NOT NULL DEFAULT 0,
  ADD COLUMN IF NOT EXISTS rpn_refund numeric(12,2) NOT NULL DEFAULT 0, ADD COLUMN IF NOT EXISTS rpn_collected numeric(12,2) NOT NULL DEFAULT 0,
  ADD COLUMN IF NOT EXISTS rpn_adjpaid numeric(12,2) NOT NULL DEFAULT 0, ADD COLUMN IF NOT EXISTS rpn_adjreceived numeric(12,2) NOT NULL DEFAULT 0,
  ADD COLUMN IF NOT EXISTS rpn_totdeduct numeric(12,2) NOT NULL DEFAULT 0, ADD COLUMN IF NOT EXISTS rpn_totcopayment numeric(12,2) NOT NULL DEFAULT 0,
  ADD COLUMN IF NOT EXISTS rpn_ptpayable numeric(12,2) NOT NULL DEFAULT 0, ADD COLUMN IF NOT EXISTS rpn_cash numeric(12,2) NOT NULL DEFAULT 0,
  ADD COLUMN IF NOT EXISTS rpn_cheque numeric(12,2) NOT NULL DEFAULT 0, ADD COLUMN IF NOT EXISTS rpn_card numeric(12,2) NOT NULL DEFAULT 0,
  ADD COLUMN IF NOT EXISTS rpn_colledcash numeric(12,2) NOT NULL DEFAULT 0, ADD COLUMN IF NOT EXISTS rpn_balancecashreturn numeric(12,2) NOT NULL DEFAULT 0;
-- Receipt lines: insurance deduction and co-payment, discount authority and category, tax.
ALTER TABLE receiptdetail ADD COLUMN IF NOT EXISTS rpn_deduct numeric(12,2) NOT NULL DEFAULT 0, ADD COLUMN IF NOT EXISTS rpn_copayment numeric(12,2) NOT NULL DEFAULT 0,
  ADD COLUMN IF NOT EXISTS rpn_copaymentper numeric(6,2) NOT NULL DEFAULT 0, ADD COLUMN IF NOT EXISTS rpn_credit numeric(12,2) NOT NULL DEFAULT 0,
  ADD COLUMN IF NOT EXISTS da_code varchar(10), ADD COLUMN IF NOT EXISTS dc_code varchar(10), ADD COLUMN IF NOT EXISTS txc_code varchar(10),
  ADD COLUMN IF NOT EXISTS rpn_taxper numeric(6,2) NOT NULL DEFAULT 0, ADD COLUMN IF NOT EXISTS rpn_taxsplitper numeric(6,2) NOT NULL DEFAULT 0,
  ADD COLUMN IF NOT EXISTS rpn_tottax numeric(12,2) NOT NULL DEFAULT 0;
-- The booked person's details as an appointment (or a portal package member) brings them.
ALTER TABLE appointmentbooking ADD COLUMN IF NOT EXISTS adc_sex varchar(10), ADD COLUMN IF NOT EXISTS add_dob timestamp, ADD COLUMN IF NOT EXISTS adc_lophone varchar(30),
  ADD COLUMN IF NOT EXISTS adc_loadd2 varchar(200), ADD COLUMN IF NOT EXISTS adc_loadd3 varchar(200), ADD COLUMN IF NOT EXISTS adc_loadd4 varchar(200),
  ADD COLUMN IF NOT EXISTS adc_pradd1 varchar(200), ADD COLUMN IF NOT EXISTS adc_pradd2 varchar(200), ADD COLUMN IF NOT EXISTS adc_pradd3 varchar(200),
  ADD COLUMN IF NOT EXISTS adc_pradd4 varchar(200), ADD COLUMN IF NOT EXISTS adc_prpin varchar(20), ADD COLUMN IF NOT EXISTS nc_code varchar(10),
  ADD COLUMN IF NOT EXISTS oc_code varchar(10), ADD COLUMN IF NOT EXISTS rl_code varchar(10), ADD COLUMN IF NOT EXISTS rg_code varchar(10),
  ADD COLUMN IF NOT EXISTS ms_code varchar(10), ADD COLUMN IF NOT EXISTS is_code varchar(10), ADD COLUMN IF NOT EXISTS ppn_memberslno varchar(20);
