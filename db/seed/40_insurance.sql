-- Insurance jobs (helper j1013): the seeded policy holder's terms as the page saves them, an insurer with no eligibility service,
-- and LAYLA MANSOOR (OP101301) on the GOLD PLAN (policy P1301, valid to 2030), who saw Dr. Ahmed Ali on 02/05/2024 (receipt 10131).
UPDATE patinsurance SET opn_deductper = 0, op_deductamt = 50, opc_coperbasedon = 'N' WHERE ins_slno = '1';
INSERT INTO insurance (in_code, inc_name) VALUES ('2', 'DESERT CARE INSURANCE');
INSERT INTO patient (pt_no, mh_code, ptd_date, ptd_renw, salutationcode, firstname, ptlastname, ptc_ptname, ptc_sex, ptd_dob, ptc_mobile, ptc_email,
  ptc_loadd1, ptc_nationality, nationalcode, pt_code, ptc_type, ptc_pttype, foreigner, ptc_patient, ptc_ent) VALUES ('OP101301', '1', '2024-05-02 09:00',
  '2024-05-02 09:00', '2', 'LAYLA', 'MANSOOR', 'LAYLA MANSOOR', 'F', '1987-04-18', '0501013010', 'layla@example.com', 'AL SAFA', 'EMIRATI', '1', 'G', 'O', 'NO', 'N', 'N', '1');
INSERT INTO patinsurance (ins_slno, pt_no, in_code, po_code, tp_code, tpa_id, sc_code, ins_policyno, inc_memberid, poc_type, ind_pfdate, ind_pto, ind_maxlimit,
  op_concopaymentper, op_copaymentper, opn_deductper, op_deductamt, opc_coperbasedon) VALUES
  ('P1301', 'OP101301', '1', '1', '1', 'T-1301', '1', 'POL-1301', 'MEM-1301', 'G', '2024-01-01', '2030-12-31', 5000, 10, 20, 0, 50, 'N');
INSERT INTO receiptmast (rpc_slno, rpc_no, rpd_date, pt_no, mh_code, rpc_cacr, rpn_netamt, vsc_slno, us_code, rpc_ent, cn_code, bl_code, ins_slno) VALUES
  (10131, 'R10131', '2024-05-02 09:30', 'OP101301', '1', 'O', 300, 'J1301', '1', 'V', '1', '1', 'P1301');
INSERT INTO opvisit (vsc_slno, vsc_slnouniq, vs_no, mh_code, pt_no, do_code, cs_code, dp_code, vsd_date, vsn_token, rpc_slno, vsc_type, vsc_from, vsc_status,
  vsn_fee, ins_slno, us_code) VALUES ('J1301', 'J1301', 'V1301', '1', 'OP101301', '1', '1', '1', '2024-05-02 09:30', 1, 10131, 'N', 'V', 'C', 300, 'P1301', '1');
