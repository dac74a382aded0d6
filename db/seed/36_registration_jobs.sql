-- Registration jobs: a patient to look up, a doctor with an all-day session (5% tax, no special fee), one on
-- leave, and one whose every token of the session draws her special fee; visit numbers go on after the seeded visits 1-3.
INSERT INTO patient (pt_no, mh_code, ptd_date, ptd_renw, salutationcode, firstname, ptlastname, ptc_ptname, ptc_sex, ptd_dob, ptc_mobile, ptc_loadd1,
  ptc_nationality, nationalcode, pt_code, ptc_type, ptc_pttype, foreigner, ptc_patient, ptc_ent)
VALUES ('OP360001', '1', '2024-05-02 09:00', '2024-05-02 09:00', '2', 'SALMA', 'RASHID', 'SALMA RASHID', 'F', '1988-12-01', '0503600001', 'JUMEIRAH',
  'EMIRATI', '1', 'G', 'C', 'NO', 'N', 'N', '1');
INSERT INTO consultsession VALUES ('36', 'ALL DAY', '00:00', '23:59:59');
INSERT INTO doctor (do_code, doc_name, dp_code, mh_code, doc_taxcode, don_taxsplitper) VALUES ('36', 'DR. HUDA KAREEM', '1', '1', '1', 0),
  ('37', 'DR. YUSUF NAIR', '2', '1', '0', 0), ('38', 'DR. RANA SAID', '1', '1', '1', 0);
UPDATE doctor SET don_regrenperiod = 365, doc_regrenprdtype = 'D', doc_regno = 'DHA-P-000' || do_code, doc_contype = 'N' WHERE do_code IN ('36', '37', '38');
INSERT INTO doctorsession VALUES ('1', '36', '36', 1, 0), ('1', '37', '36', 1, 0), ('1', '38', '36', 1, 100000);
INSERT INTO doctorspecialfee VALUES ('1', '38', '', 100);
INSERT INTO doctorfee (mh_code, do_code, pt_code, dfn_fee, dfn_crossfee, dfn_disper, pd_code, dfn_validdays) VALUES
  ('1', '36', NULL, 200, NULL, 0, 'CON', 7), ('1', '37', NULL, 150, NULL, 0, 'CON', 7), ('1', '38', NULL, 200, NULL, 0, 'CON', 7);
INSERT INTO doctorleave (mh_code, do_code, cs_code, dld_fromdate, dld_todate) VALUES ('1', '37', NULL, '2000-01-01', '2099-12-31');
INSERT INTO numbersequence VALUES ('VISIT', 3);
