-- OP page settings of hospital 1, insurance terms, staff patient, requisitions and receipt details (helper reg-b).
INSERT INTO scheme (sc_code, scc_desc, scn_validitydays) VALUES ('2', 'FOREIGNER SCHEME', 90);
UPDATE scheme SET scn_validitydays = 180, scc_validatedeptmaxlimit = 'Y' WHERE sc_code = '1';
UPDATE opparameter SET reg_pd_code = 'REG', con_pd_code = 'CON', ren_pd_code = 'REN', adv_pd_code = 'ADV', mlc_pd_code = 'MLC', spl_pd_code = 'SPL',
  opc_rentype = 'D', opn_renprd = 365, opn_lastvisit = 30, opc_nation = 'EMIRATI', opc_ptcode = 'G', opc_foreignsccode = '2', sencitizen_ptcode = 'S',
  pd_mindob = '01/01/1900', opc_nationalidformat = '999-9999-9999999-9', opc_mobilenoformat = '9999999999', opc_mrdyearlyserno_req = 'Y',
  opc_resetmrdyearlyserno = 'Y', opc_admisschk = 'Y', opn_crossconsultdays = 7, opc_regtype = 'OP', opc_showimage = 'Y', showkioskreg = 'Y'
  WHERE mh_code = '1';
UPDATE opcounter SET ptc_code = 'G' WHERE ou_code = '1';
UPDATE patienttype SET ptc_type = 'O';
UPDATE proceduremast SET txc_code = CASE WHEN pd_code IN ('REG', 'REN', 'CON', 'SPL') THEN '1' ELSE '0' END;
UPDATE policy SET tp_code = '1', sc_code = '1', poc_payerid = 'PAYER01', po_maxlimit = 5000, po_ipmaxlimit = 20000, pon_maxceiling = 500,
  po_concopaymentper = 10, po_opcopaymentper = 20, po_ipcopaymentper = 10, po_phcopaymentper = 10, po_phipcopaymentper = 0, po_opdeductper = 0,
  po_prodeductper = 0, po_opdeductamt = 50, po_prodeductamt = 0, poc_coperbasedon = 'N' WHERE po_code = '1';
UPDATE insurance SET policynomin = 5, policynomax = 20, inc_payerid = 'PAYER01', inc_receiverid = 'INS001', inc_username = 'his', inc_password = 'his',
  inc_apidesc = 'MEDNET' WHERE in_code = '1';
UPDATE tpa SET tpc_receiverid = 'TPA001' WHERE tp_code = '1';
UPDATE doctor SET doc_regno = 'DHA-P-000' || do_code, doc_contype = 'N';
UPDATE multihospital SET mhc_facilityid = 'MF1234' WHERE mh_code = '1';
INSERT INTO company VALUES ('1', 'CITY HOSPITAL LLC');
INSERT INTO designation VALUES ('1', 'STAFF NURSE'), ('2', 'ACCOUNTANT');
UPDATE employee SET emd_dob = '1985-06-01', emd_doj = '2015-04-01', co_code = '1', dp_code = '1', ds_code = '1' WHERE em_code = '1';
-- MARY DAS is the spouse of employee RAVI KUMAR.
UPDATE patient SET employeeid = '1', srm_ed_vc_relation = '3' WHERE pt_no = 'OP000002';
INSERT INTO mlctype VALUES ('1', 'ROAD TRAFFIC ACCIDENT'), ('2', 'ASSAULT');
INSERT INTO complimentarytype VALUES ('1', 'STAFF FAMILY'), ('2', 'VIP');
INSERT INTO visitrequisition (vrq_slno, pt_no, mh_code, vrq_fromdocode, do_code, dp_code) VALUES ('1', 'OP000001', '1', '1', '2', '2');
INSERT INTO numbersequence VALUES ('VISITKEY', 3);
UPDATE receiptmast SET cn_code = '1', bl_code = '1', rpc_type = 'OP', rpc_finyear = '2024', rpc_paymenttype = rpc_cacr, rpc_patient = 'Y', rpn_groamt = rpn_netamt,
  rpn_ptpayable = rpn_netamt - rpn_credit, rpn_collected = rpn_netamt - rpn_credit - rpn_balance, rpn_cash = rpn_netamt - rpn_credit - rpn_balance,
  rpn_colledcash = rpn_netamt - rpn_credit - rpn_balance WHERE rpc_no IN ('R0001', 'R0002');
UPDATE appointmentbooking SET adc_sex = 'F', add_dob = '1990-08-15', adc_loadd2 = 'BUILDING 3', adc_loadd3 = 'FLAT 204', adc_loadd4 = 'DUBAI', nc_code = '1',
  oc_code = '2', rl_code = '1', rg_code = '1', ms_code = '2', is_code = '2' WHERE apbk_slno = '2';
