Imports System.Web
Imports Cylaza.Mediware.CAS.Core

Namespace Cylaza.Mediware.CAS.Domain
    ''' <summary>Rules and lookups of OP registration (members GetPatientCode .. userdislimit).</summary>
    Partial Public Class RegistrationBLL

        ' Patients as the search lists show them.
        Private Const PatientList As String = "select p.pt_no, p.ptc_servno, p.ptd_date, coalesce(s.sac_alias, '') as sac_alias, p.ptc_ptname, coalesce(p.ptc_sex, '') as ptc_sex, " &
            "p.ptc_loadd1, p.ptc_loadd2, p.ptc_loadd3, p.ptc_loadd4, p.ptc_lophone, p.ptc_lopin from patient p left join salutation s on s.sa_code = p.salutationcode where p.ptc_cancel = 'N' and "

        ' A visit row (v) with its doctor, department, session, room, MLC type, tax and priority, and the scheme and complimentary type of its receipt (r).
        Private Const VisitColumns As String = "v.vsc_slno as visitmastslno, v.vsc_slnouniq, v.vs_no, v.vsd_date, v.vsd_apptime, v.vsn_token, v.vsn_order, v.do_code, d.doc_name, d.doc_contype, " &
            "d.doc_taxcode, t.txc_desc, t.txn_salper, v.dp_code, dp.dpc_desc, v.cs_code, s.csc_desc, v.vsc_roomcode, cr.crc_desc, v.vsc_type, v.vsc_ent, v.vsc_ent as vsc_entry, v.vsc_first, " &
            "v.vsc_ind, v.vsc_patient, v.vsc_confee_renewed, v.vsc_advbkfee, v.vsc_taxreq, v.vsc_fees, v.vsc_mlc, v.vsc_mlcode, ml.mlc_desc, v.vsc_eccode, v.vsc_eccode_start, " &
            "v.vsc_userremarks, v.vsc_refdocode, v.bk_slno, v.vsc_emergency as emergency_visit, case when v.vsn_token < ds.dsn_prioritystart then 'Y' else 'N' end as priority, " &
            "coalesce(r.sc_code, v.sc_code) as sc_code, sc.scc_desc, sc.scc_desc as schemename, r.rpc_cacr, r.cmt_code, cm.cmt_desc, coalesce(r.ins_slno, v.ins_slno) as ins_slno"
        Private Const VisitJoins As String = " left join doctor d on d.do_code = v.do_code left join taxmaster t on t.txc_code = d.doc_taxcode left join department dp on dp.dp_code = v.dp_code " &
            "left join consultsession s on s.cs_code = v.cs_code left join doctorsession ds on ds.mh_code = v.mh_code and ds.do_code = v.do_code and ds.cs_code = v.cs_code " &
            "left join consultingroom cr on cr.crc_code = v.vsc_roomcode left join mlctype ml on ml.ml_code = v.vsc_mlcode left join scheme sc on sc.sc_code = coalesce(r.sc_code, v.sc_code) " &
            "left join complimentarytype cm on cm.cmt_code = r.cmt_code"

        ' The receipt of a patient's visit.
        Private Const VisitReceipt As String = "select r.rpc_slno, v.vsc_slno, v.vsc_slnouniq from opvisit v join receiptmast r on r.rpc_slno = v.rpc_slno " &
            "where v.pt_no = @p0 and v.mh_code = @p1 and v.vsc_cancel = 'N' and r.rpc_cancel = 'N' "

        ''' <summary>The patient type (PTC_CODE) an OPD registers its patients under.</summary>
        Public Function GetPatientCode(ByVal opdcCode As String) As DataTable
            Return dataAccess.GetDataTable("select ptc_code from opcounter where opdc_code = @p0 and ptc_code is not null limit 1", opdcCode)
        End Function

        ''' <summary>The patient's credit limit under the customer, valid today, and the credit given in its period.</summary>
        Public Function GetPatientCreditLimit(ByVal ptNo As String, ByVal cuCode As String, ByVal hoCode As String) As DataTable
            Return OPCreditLimitDetails(ptNo, cuCode, hoCode)
        End Function

        ''' <summary>Registered patients that may be the one being registered: same first name and same address, mobile or date of birth (dd/MM/yyyy).</summary>
        Public Function GetPatientDuplication(ByVal firstName As String, ByVal address As String, ByVal mobile As String, ByVal dob As String) As DataTable
            Return dataAccess.GetDataTable(PatientList & "upper(p.firstname) = @p0 and (upper(p.ptc_loadd1) = @p1 or p.ptc_mobile = nullif(@p2, '') " &
                "or p.ptd_dob::date = to_date(nullif(@p3, ''), 'DD/MM/YYYY')) order by p.ptd_date desc", firstName, address, mobile, dob)
        End Function

        ''' <summary>The employee a staff patient is, or is a dependent (Deppenduniq, relation Rec_Desc) of.</summary>
        Public Function GetPatientEmployeeDetails(ByVal ptNo As String) As DataTable
            Return dataAccess.GetDataTable("select e.emc_name, coalesce(e.emc_alias, '') as emc_alias, coalesce(date_part('year', age(e.emd_dob))::integer, 0) as emn_ageyrs, e.emd_doj, " &
                "coalesce(c.coc_name, '') as coc_name, coalesce(d.dpc_desc, '') as dpc_desc, coalesce(g.dsc_desc, '') as dsc_desc, p.srm_ed_vc_relation as deppenduniq, coalesce(r.rec_desc, '') as rec_desc " &
                "from patient p join employee e on e.em_code = p.employeeid left join company c on c.co_code = e.co_code left join department d on d.dp_code = e.dp_code " &
                "left join designation g on g.ds_code = e.ds_code left join relation r on r.re_code = p.srm_ed_vc_relation where p.pt_no = @p0", ptNo)
        End Function

        ''' <summary>The OP page settings of the signed-in hospital.</summary>
        Public Function GetPatientRegistrationDetails() As DataTable
            Return dataAccess.GetDataTable("select * from opparameter where mh_code = @p0", HttpContext.Current.Session("HoCode"))
        End Function

        ''' <summary>The receipt type (PTC_TYPE) of a patient type.</summary>
        Public Function GetPatientTypeCode(ByVal ptCode As String) As DataTable
            Return dataAccess.GetDataTable("select pt_code as ptc_code, ptc_type from patienttype where pt_code = @p0", ptCode)
        End Function

        ''' <summary>The patient's earlier visits not yet closed.</summary>
        Public Function GetPendingVisitDetails(ByVal ptNo As String) As DataTable
            Return dataAccess.GetDataTable("select v.vsd_date, v.vs_no, d.doc_name as doctor, v.vsn_fee as fees from opvisit v left join doctor d on d.do_code = v.do_code " &
                "where v.pt_no = @p0 and v.vsc_cancel = 'N' and v.vsc_status <> 'C' and v.vsd_date < localtimestamp::date order by v.vsd_date desc", ptNo)
        End Function

        ''' <summary>The doctor and department of a pending visit requisition.</summary>
        Public Function GetPendingvistRequisition(ByVal vrqSlno As String) As DataTable
            Return dataAccess.GetDataTable("select d.doc_name, r.do_code, coalesce(r.dp_code, d.dp_code) as dp_code, p.dpc_desc from visitrequisition r join doctor d on d.do_code = r.do_code " &
                "left join department p on p.dp_code = coalesce(r.dp_code, d.dp_code) where r.vrq_slno = @p0 and r.vrqc_status = 'P'", vrqSlno)
        End Function

        ''' <summary>A policy of the insurance (administered by the TPA when isTpa is "Y"; of the scheme when given) with its terms, scheme and policy number limits.</summary>
        Public Function GetPolicy(ByVal inCode As String, ByVal tpCode As String, ByVal scCode As String, ByVal poCode As String, ByVal isTpa As String) As DataTable
            Return dataAccess.GetDataTable("select p.*, i.policynomin, i.policynomax, s.scc_desc, s.scc_validatedeptmaxlimit, s.scn_validitydays from policy p join insurance i on i.in_code = p.in_code " &
                "left join scheme s on s.sc_code = p.sc_code where p.po_code = @p3 and p.in_code = @p0 and (@p4 <> 'Y' or p.tp_code = @p1) and (@p2 = '' or p.sc_code = @p2)", inCode, tpCode, scCode, poCode, isTpa)
        End Function

        ''' <summary>The first ordinary token of a doctor's session: tokens below it are priority tokens (0: none).</summary>
        Public Function GetPriorityTokenStartNo(ByVal doCode As String, ByVal csCode As String, ByVal hoCode As String) As Integer
            Return CInt(If(dataAccess.ExecuteScalar("select dsn_prioritystart from doctorsession where do_code = @p0 and cs_code = @p1 and mh_code = @p2", doCode, csCode, hoCode), 0))
        End Function

        ''' <summary>The patient's last receipt at the counter and its visit.</summary>
        Public Function GetReceiptNoFromMastForRenewal(ByVal ptNo As String, ByVal hoCode As String, ByVal ouCode As String) As DataTable
            Return GetReceiptSerialNo(ptNo, hoCode, ouCode, "")
        End Function

        ''' <summary>The receipt of the visit, or the patient's last receipt at the counter when no visit is given.</summary>
        Public Function GetReceiptSerialNo(ByVal ptNo As String, ByVal hoCode As String, ByVal ouCode As String, ByVal visitSlno As String) As DataTable
            Return dataAccess.GetDataTable(VisitReceipt & "and (v.vsc_slno = @p3 or @p3 = '' and r.cn_code = @p2) order by r.rpc_slno desc limit 1", ptNo, hoCode, ouCode, visitSlno)
        End Function

        ''' <summary>The receipt of the visit being edited, the one made at the counter first.</summary>
        Public Function GetReceiptSerialNoForRenewalUpdate(ByVal ptNo As String, ByVal hoCode As String, ByVal ouCode As String, ByVal visitSlno As String) As DataTable
            Return dataAccess.GetDataTable(VisitReceipt & "and v.vsc_slno = @p3 order by coalesce(r.cn_code = @p2, false) desc, r.rpc_slno desc limit 1", ptNo, hoCode, ouCode, visitSlno)
        End Function

        ''' <summary>The patient's last receipt with the counter (RPC_COLLCNCODE) and user its cash was collected at.</summary>
        Public Function GetRecieptmastdetls(ByVal ptNo As String) As DataTable
            Return dataAccess.GetDataTable("select rpc_slno, rpc_no, rpd_date, rpc_collcncode, rpc_colluscode from receiptmast where pt_no = @p0 and rpc_cancel = 'N' order by rpc_slno desc limit 1", ptNo)
        End Function

        ''' <summary>The doctor and hospital the visit (of the doctor, when given) was referred from.</summary>
        Public Function GetRefhospitaldoctor(ByVal visitSlno As String, ByVal doCode As String) As DataTable
            Return dataAccess.GetDataTable("select d.doc_name, h.mhc_name as rhc_desc, v.vsc_refreqdocode, v.vsc_refreqhocode from opvisit v left join doctor d on d.do_code = v.vsc_refreqdocode " &
                "left join multihospital h on h.mh_code = v.vsc_refreqhocode where v.vsc_slno = @p0 and (@p1 = '' or v.do_code = @p1) and coalesce(v.vsc_refreqdocode, v.vsc_refreqhocode) is not null limit 1", visitSlno, doCode)
        End Function

        ''' <summary>The scheme's rate and discount for a fee procedure (registration or renewal).</summary>
        Public Function GetRegOrRenewalFromScheme(ByVal scCode As String, ByVal pdCode As String, ByVal hoCode As String) As DataTable
            Return dataAccess.GetDataTable("select scn_rate as oprate, scn_disper as discountper, scc_dacode, scc_dccode from schemerate where sc_code = @p0 and pd_code = @p1 and mh_code = @p2", scCode, pdCode, hoCode)
        End Function

        ''' <summary>The receipt type of registrations in the signed-in hospital.</summary>
        Public Function GetRegType() As DataTable
            Return dataAccess.GetDataTable("select opc_regtype as regtype from opparameter where mh_code = @p0 and opc_regtype is not null", HttpContext.Current.Session("HoCode"))
        End Function

        ''' <summary>Salutations (SaCode, SaAlias) with their sex; one when its code is given.</summary>
        Public Function GetSalutationForRegistration(ByVal saCode As String) As DataTable
            Return dataAccess.GetDataTable("select sa_code as sacode, sac_alias as saalias, sac_desc, sac_sex from salutation where @p0 = '' or sa_code = @p0 order by sa_code", saCode)
        End Function

        ''' <summary>The next appointment serial of the doctor on the date.</summary>
        Public Function GetSerialNo(ByVal docDate As Date, ByVal hoCode As String, ByVal opdcCode As String, ByVal doCode As String) As String
            Return dataAccess.ExecuteScalar("select (count(*) + 1)::text from appointmentbooking where apbk_localhospitalcode = @p0 and apbk_doctorcode = @p1 and apbk_appfrom::date = @p2::date and apbk_cancel = 'N'", hoCode, doCode, docDate).ToString()
        End Function

        ''' <summary>Patients of the hospital by service number (and by name when byName is "Y").</summary>
        Public Function GetServiceWisePatient(ByVal search As String, ByVal hoCode As String, ByVal byName As String) As DataTable
            Return dataAccess.GetDataTable(PatientList & "p.mh_code = @p1 and (p.ptc_servno ilike @p0 || '%' or upper(@p2) in ('Y', 'TRUE') and p.ptc_ptname ilike '%' || @p0 || '%') order by p.ptc_servno, p.ptc_ptname", search, hoCode, byName)
        End Function

        ''' <summary>The session of an appointment: the one given (token mode) or the one whose hours hold the appointment time.</summary>
        Public Function GetSessionForAppointment(ByVal timeOrToken As String, ByVal csCode As String) As DataTable
            Return dataAccess.GetDataTable("select cs_code, csc_desc from consultsession where " & If(csCode <> "", "cs_code = @p0", "@p0::time between csc_fromtime and csc_totime order by csc_fromtime limit 1"), If(csCode <> "", csCode, timeOrToken))
        End Function

        ''' <summary>"Y" when a doctor of the visit has raised service requests for the patient since the visit (it can no longer be cancelled), "N" otherwise.</summary>
        Public Function GetTransDoctorDetails(ByVal visitSlno As String) As String
            Return dataAccess.ExecuteScalar("select case when exists (select 1 from opvisit v join servicerequest s on s.pt_no = v.pt_no and s.do_code = v.do_code and s.srd_date >= v.vsd_date " &
                "where v.vsc_slno = @p0 and v.vsc_cancel = 'N') then 'Y' else 'N' end", If(visitSlno, "")).ToString()
        End Function

        ''' <summary>A visit (first doctor first) with the details a revisit copies.</summary>
        Public Function GetVisitDetailsForRevisit(ByVal visitSlno As String) As DataTable
            Return dataAccess.GetDataTable("select " & VisitColumns & " from opvisit v left join receiptmast r on r.rpc_slno = v.rpc_slno" & VisitJoins &
                " where v.vsc_slno = @p0 and v.vsc_cancel = 'N' order by v.vsn_order, v.do_code", visitSlno)
        End Function

        ''' <summary>The doctors of a visit as billed (vsc_slnouniq).</summary>
        Public Function GetVisitDoctors(ByVal visitSlnoUniq As String, ByVal hoCode As String) As DataTable
            Return dataAccess.GetDataTable("select v.do_code, d.doc_name, v.cs_code, v.vsn_token from opvisit v join doctor d on d.do_code = v.do_code where v.vsc_slnouniq = @p0 and v.mh_code = @p1 and v.vsc_cancel = 'N' order by v.vsn_order", visitSlnoUniq, hoCode)
        End Function

        ''' <summary>The visit number the next visit of the hospital gets.</summary>
        Public Function GetVisitNoForRenewal(ByVal hoCode As String) As String
            Return dataAccess.ExecuteScalar("select 'V' || lpad((coalesce(max(substr(vs_no, 2)::integer), 0) + 1)::text, 4, '0') from opvisit where mh_code = @p0 and vs_no ~ '^V[0-9]+$'", hoCode).ToString()
        End Function

        ''' <summary>The patient's last visit (VSC_SLNO) by visit key.</summary>
        Public Function GetVisitSerialNoFromVisitKey(ByVal ptNo As String, ByVal hoCode As String) As DataTable
            Return dataAccess.GetDataTable("select vsc_slno, vsc_slnouniq from opvisit where pt_no = @p0 and mh_code = @p1 and vsc_cancel = 'N' order by vsd_date desc, vsc_slnouniq desc limit 1", ptNo, hoCode)
        End Function

        ''' <summary>Registration fees the patient paid with the doctor that are still within the doctor's renewal period on the date.</summary>
        Public Function Getactfeedetailscount(ByVal ptNo As String, ByVal doCode As String, ByVal hoCode As String, ByVal onDate As Date) As Integer
            Return CInt(dataAccess.ExecuteScalar("select count(*) from opvisit v join doctor d on d.do_code = v.do_code where v.pt_no = @p0 and v.do_code = @p1 and v.mh_code = @p2 and v.vsc_cancel = 'N' and v.vsn_renfee > 0 " &
                "and @p3::date < v.vsd_date::date + (coalesce(d.don_regrenperiod, 0) || case d.doc_regrenprdtype when 'Y' then ' years' when 'M' then ' months' else ' days' end)::interval", ptNo, doCode, hoCode, onDate))
        End Function

        ''' <summary>Cross consultation days and whether discount authority and category are required, for the signed-in hospital.</summary>
        Public Function Getauthright() As DataTable
            Return dataAccess.GetDataTable("select opn_crossconsultdays, opc_acceptauthority, opc_acceptdiscountcategory, opc_newregtype from opparameter where mh_code = @p0", HttpContext.Current.Session("HoCode"))
        End Function

        ''' <summary>Doctors (DOC_NAME, code as val) the patient consulted between two times.</summary>
        Public Function Getcrossdoctorlist(ByVal ptNo As String, ByVal fromTime As Date, ByVal toTime As Date) As DataTable
            Return dataAccess.GetDataTable("select distinct d.doc_name, v.do_code as val from opvisit v join doctor d on d.do_code = v.do_code where v.pt_no = @p0 and v.vsd_date between @p1 and @p2 and v.vsc_cancel = 'N' order by d.doc_name", ptNo, fromTime, toTime)
        End Function

        ''' <summary>The name of the scheme when it is the hospital's scheme for foreigners, "" otherwise.</summary>
        Public Function GetforeignerScheme(ByVal scCode As String) As String
            Return If(dataAccess.ExecuteScalar("select s.scc_desc from scheme s join opparameter o on o.opc_foreignsccode = s.sc_code where s.sc_code = @p0 and o.mh_code = @p1", scCode, HttpContext.Current.Session("HoCode")), "").ToString()
        End Function

        ''' <summary>Tax code, name, percent and split percent of each OP fee (registration, renewal, advance, special, MLC) of the signed-in hospital.</summary>
        Public Function GetprocedureTaxDetails() As DataTable
            Return dataAccess.GetDataTable("with pt as (select p.pd_code, p.txc_code, p.pdn_taxsplitper, t.txc_desc, t.txn_salper from proceduremast p left join taxmaster t on t.txc_code = p.txc_code) " &
                "select reg.txc_code as reg_taxcode, reg.txc_desc as reg_taxname, reg.txn_salper as reg_taxper, reg.pdn_taxsplitper as reg_taxsplitper, " &
                "regren.txc_code as regren_taxcode, regren.txc_desc as regren_taxname, regren.txn_salper as regren_taxper, regren.pdn_taxsplitper as regren_taxsplitper, " &
                "adv.txc_code as adv_taxcode, adv.txc_desc as adv_taxname, adv.txn_salper as adv_taxper, adv.pdn_taxsplitper as adv_taxsplitper, " &
                "spl.txc_code as spl_taxcode, spl.txc_desc as spl_taxname, spl.txn_salper as spl_taxper, spl.pdn_taxsplitper as spl_taxsplitper, " &
                "mlc.txc_code as mlc_taxcode, mlc.txc_desc as reg_mlcname, mlc.txn_salper as mlc_taxper, mlc.pdn_taxsplitper as mlc_taxsplitper " &
                "from opparameter o left join pt reg on reg.pd_code = o.reg_pd_code left join pt regren on regren.pd_code = o.ren_pd_code " &
                "left join pt adv on adv.pd_code = o.adv_pd_code left join pt spl on spl.pd_code = o.spl_pd_code left join pt mlc on mlc.pd_code = o.mlc_pd_code " &
                "where o.mh_code = @p0", HttpContext.Current.Session("HoCode"))
        End Function

        ''' <summary>A referring doctor by name start, hospital and code (each when given).</summary>
        Public Function GetrefDoctor(ByVal name As String, ByVal hoCode As String, ByVal doCode As String) As DataTable
            Return dataAccess.GetDataTable("select do_code, doc_name from doctor where (@p0 = '' or doc_name ilike @p0 || '%') and (@p1 = '' or mh_code = @p1) and (@p2 = '' or do_code = @p2) order by doc_name", name, hoCode, doCode)
        End Function

        ''' <summary>True when a registration of registrationDate has lapsed by today (period in days, M months or Y years): renewal is due.</summary>
        Public Function GettingRenewalDate(ByVal registrationDate As Date, ByVal today As Date, ByVal period As Decimal, ByVal periodType As String) As Boolean
            Return CheckRenewalOfPatient(registrationDate, today, CInt(period), periodType) = "1"
        End Function

        ''' <summary>The patient's visits as billed, with where each came from (VSC_FROM R registration, V visit).</summary>
        Public Function Getvisitkeydetails(ByVal ptNo As String, ByVal hoCode As String) As DataTable
            Return dataAccess.GetDataTable("select distinct vsc_slnouniq, vsc_from, vsd_date::date as vsd_date from opvisit where pt_no = @p0 and mh_code = @p1 and vsc_cancel = 'N' order by vsd_date", ptNo, hoCode)
        End Function

        ''' <summary>The patient's credit limit (Credit_Limit) under the customer valid today, its period and the credit given in it.</summary>
        Public Function OPCreditLimitDetails(ByVal ptNo As String, ByVal cuCode As String, ByVal hoCode As String) As DataTable
            Return dataAccess.GetDataTable("select trim_scale(l.pcn_limit) as credit_limit, (select coalesce(sum(r.rpn_outstand), 0) from receiptmast r where r.pt_no = l.pt_no and r.cu_code = l.cu_code and r.mh_code = l.mh_code " &
                "and r.rpc_cancel = 'N' and r.rpd_date >= l.pcd_fromdate::date and r.rpd_date < l.pcd_todate::date + 1) as credit_given, l.pcd_fromdate as from_date, l.pcd_todate as to_date " &
                "from patientcreditlimit l where l.pt_no = @p0 and l.cu_code = @p1 and l.mh_code = @p2 and localtimestamp::date between l.pcd_fromdate::date and l.pcd_todate::date", ptNo, cuCode, hoCode)
        End Function

        ''' <summary>The lines (RG, RN, ML, CN, AD, SP) of the patient's receipt (or of the visit's receipt), each with its doctor's visit row, the receipt totals and payment.</summary>
        Public Function OPReceiptDetail(ByVal rpcSlno As String, ByVal ptNo As String, ByVal visitSlno As String) As DataTable
            Return dataAccess.GetDataTable("select " & VisitColumns & ", r.rpc_slno, r.rpc_no, r.rpd_date, r.rpc_cancel, r.rpc_ent, r.rpc_taxonnet, r.rpc_paymenttype as paymenttype, r.rpc_collcncode, r.rpc_colluscode, " &
                "r.rpc_userremarks, trim_scale(r.rpn_groamt) as togrossamt, trim_scale(r.rpn_disamt) as totdiscamt, trim_scale(r.rpn_netamt) as totnetamount, trim_scale(r.rpn_tottax) as masttottax, " &
                "(select coalesce(sum(a.asn_amount), 0) from advancesettle a where a.rpc_slno = r.rpc_slno) as advance, r.rpn_cash, r.rpn_cheque, r.rpn_card, r.rpc_name, r.rpc_accno, r.rpd_chqdate, " &
                "r.bkc_code, r.bp_code, r.sw_code, r.rpc_banktranstype, r.rpc_cardno, r.rpc_cardname, r.rpd_expdate, r.rpc_ccauthcode, l.rpc_code, l.pd_code, l.rpn_groamt, l.rpn_disper, l.rpn_disamt, " &
                "l.rpn_deduct, l.rpn_copayment, l.rpn_copaymentper, l.rpn_credit, l.da_code, l.dc_code, l.txc_code as detltaxcode, lt.txc_desc as detltxc_desc, l.rpn_taxper as detltaxper, " &
                "l.rpn_taxsplitper as detltaxsplitper, l.rpn_tottax as detltottax from receiptmast r join receiptdetail l on l.rpc_slno = r.rpc_slno and l.rpc_cancel = r.rpc_cancel " &
                "left join taxmaster lt on lt.txc_code = l.txc_code left join lateral (select * from opvisit o where o.rpc_slno = r.rpc_slno or o.vsc_slno = r.vsc_slno " &
                "order by o.do_code = l.do_code desc nulls last, o.vsn_order limit 1) v on true" & VisitJoins &
                " where r.pt_no = @p1 and (r.rpc_slno = nullif(@p0, '')::integer or @p0 = '' and r.vsc_slno = @p2) order by l.rpn_no", rpcSlno, ptNo, visitSlno)
        End Function

        ''' <summary>A receipt with its totals, payment and patient, and its visit (the one given, else its first).</summary>
        Public Function OPReceiptMastDetail(ByVal rpcSlno As String, Optional ByVal visitSlno As String = "") As DataTable
            Return dataAccess.GetDataTable("select " & VisitColumns & ", r.rpc_slno, r.rpc_no, r.rpc_no as rp_no, r.rpd_date, r.pt_no as patientno, p.ptc_ptname as ptc_name, r.mh_code, r.cu_code, r.cn_code, " &
                "r.bl_code, r.sa_code, r.us_code as uscode, r.rpc_type, r.rpc_finyear, r.rpc_patient, r.rpc_collprint, r.rpc_cashtype, r.rpc_name, r.rpc_accno, r.rpd_chqdate, r.rpc_cardno, r.rpc_cardname, " &
                "r.rpd_expdate, r.rpc_cardappcode, r.rpc_ccauthcode, r.rpc_empcode, r.rpc_ent, r.rpc_inhouse, r.rpc_opdcode, r.rpc_machine, r.rpc_osuser, r.rpc_canremarks, trim_scale(r.rpn_groamt) as togrossamt, " &
                "trim_scale(r.rpn_disamt) as totdiscamt, trim_scale(r.rpn_netamt) as totnetamount, trim_scale(r.rpn_refund) as totrefund, r.rpn_collected as totcollected, r.rpn_adjpaid as totadjpaid, " &
                "r.rpn_adjreceived as totadjreceived, r.rpn_balance as balance, r.rpn_outstand as totoutstanding, r.rpn_totdeduct as totdeduct, r.rpn_totcopayment, r.rpn_ptpayable, r.rpn_credit, r.rpn_cash, " &
                "r.rpn_cheque, r.rpn_card, r.rpn_colledcash, r.rpn_balancecashreturn from receiptmast r left join patient p on p.pt_no = r.pt_no " &
                "left join lateral (select * from opvisit o where (o.rpc_slno = r.rpc_slno or o.vsc_slno = r.vsc_slno) and (@p1 = '' or o.vsc_slno = @p1) order by o.vsn_order limit 1) v on true" & VisitJoins &
                " where r.rpc_slno = nullif(@p0, '')::integer", rpcSlno, visitSlno)
        End Function

        ''' <summary>The registration renewal fee with the doctor (his fee under the scheme, else his own) unless a registration fee paid with him is still valid
        ''' on the date for the validity days of the scheme, else of the patient type; 0 then.</summary>
        Public Function RegistrationRenewalFee(ByVal ptNo As String, ByVal doCode As String, ByVal onDate As Date, ByVal scCode As String, ByVal ptCode As String, ByVal hoCode As String) As Double
            Return CDbl(dataAccess.ExecuteScalar("select case when exists (select 1 from opvisit v where v.pt_no = @p0 and v.do_code = @p1 and v.mh_code = @p5 and v.vsc_cancel = 'N' and v.vsn_renfee > 0 " &
                "and v.vsd_date::date + coalesce((select scn_validitydays from scheme where sc_code = @p3), (select ptn_validdays from patienttype where pt_code = @p4), 0) >= @p2::date) then 0 " &
                "else coalesce((select don_renfee from schemedoctor where mh_code = @p5 and sc_code = @p3 and do_code = @p1), (select don_renfee from doctor where do_code = @p1 and mh_code = @p5), 0) end",
                ptNo, doCode, onDate, scCode, ptCode, hoCode))
        End Function

        ''' <summary>The hospital's appointment bookings matching the criteria (fields: columns of appointmentbooking), with the booked person's details.</summary>
        Public Function Retrieve(ByVal criteria As Criteria, ByVal hoCode As String) As List(Of TempRegistrationDto)
            Dim values As New List(Of Object)
            Dim where As String = criteria.ToWhere(values)
            values.Add(hoCode)
            Dim dt = dataAccess.GetDataTable("select b.apbk_ptno, b.apbk_ptname, b.apbk_ptaddress, b.apbk_ptmobile, b.apbk_ptemail, b.apbk_ptsalutationcode, b.apbk_doctorcode, b.apbk_sessioncode, " &
                "b.apbk_appfrom, b.apbk_apn_serialno, b.apbk_appstandby, b.apbk_pun_slno, b.adc_lophone, b.adc_sex as apbk_adc_sex, to_char(b.add_dob, 'YYYY-MM-DD') as apbk_add_dob, " &
                "b.adc_loadd2 as apbk_adc_loadd2, b.adc_loadd3 as apbk_adc_loadd3, b.adc_loadd4 as apbk_adc_loadd4, b.adc_pradd1 as apbk_adc_pradd1, b.adc_pradd2 as apbk_adc_pradd2, " &
                "b.adc_pradd3 as apbk_adc_pradd3, b.adc_pradd4 as apbk_adc_pradd4, b.adc_prpin as apbk_adc_prpin, n.ncc_desc as apbk_nationality, b.nc_code as apbk_nc_code, " &
                "o.occ_desc as apbk_occup, b.oc_code as apbk_oc_code, rl.rlc_desc as apbk_religion, b.rl_code as apbk_rl_code, rg.rgc_desc as apbk_region, b.rg_code as apbk_rg_code, " &
                "ms.msc_desc as apbk_maritalstatus, b.ms_code as apbk_ms_code, si.sic_desc as isc_desc, b.is_code, b.ppn_memberslno, dp.dpc_desc as department, d.doc_name as docname, " &
                "d.dp_code as dpcode, s.csc_desc as sessiondesc from appointmentbooking b left join doctor d on d.do_code = b.apbk_doctorcode left join department dp on dp.dp_code = d.dp_code " &
                "left join consultsession s on s.cs_code = b.apbk_sessioncode left join nationality n on n.nc_code = b.nc_code left join occupation o on o.oc_code = b.oc_code " &
                "left join religion rl on rl.rl_code = b.rl_code left join region rg on rg.rg_code = b.rg_code left join maritalstatus ms on ms.ms_code = b.ms_code " &
                "left join sourceinfo si on si.si_code = b.is_code" & If(where = "", " where", where & " and") & " b.apbk_localhospitalcode = @p" & (values.Count - 1), values.ToArray())
            ' Columns are named as the DTO's properties: text comes as "" when null.
            Return dt.Rows.Cast(Of DataRow)().Select(Function(row)
                                                         Dim dto As New TempRegistrationDto
                                                         For Each p In GetType(TempRegistrationDto).GetProperties().Where(Function(x) dt.Columns.Contains(x.Name))
                                                             p.SetValue(dto, If(p.PropertyType Is GetType(Date), If(IsDBNull(row(p.Name)), Nothing, row(p.Name)), row(p.Name).ToString()))
                                                         Next
                                                         Return dto
                                                     End Function).ToList()
        End Function

        ''' <summary>The doctor's licence number (Doc_Regno) for the eligibility check.</summary>
        Public Function Validation_Doctordetails(ByVal doCode As String) As DataTable
            Return dataAccess.GetDataTable("select doc_regno from doctor where do_code = @p0", doCode)
        End Function

        ''' <summary>The signed-in hospital's facility id, the sender of eligibility checks ("" when not set).</summary>
        Public Function Validation_Hospitaldetails() As String
            Return If(dataAccess.ExecuteScalar("select mhc_facilityid from multihospital where mh_code = @p0", HttpContext.Current.Session("HoCode")), "").ToString()
        End Function

        ''' <summary>The insurance company's payer and receiver ids, service login and service name for the eligibility check.</summary>
        Public Function Validation_Insurancedetails(ByVal inCode As String) As DataTable
            Return dataAccess.GetDataTable("select inc_payerid, inc_receiverid, inc_username as username, inc_password as password, inc_apidesc from insurance where in_code = @p0", inCode)
        End Function

        ''' <summary>The policy (and its scheme) of the insurance that an eligibility answer's payer id stands for.</summary>
        Public Function Validation_Policydetails(ByVal payerId As String, ByVal inCode As String) As DataTable
            Return dataAccess.GetDataTable("select p.po_code, p.poc_name, p.sc_code, s.scc_desc from policy p left join scheme s on s.sc_code = p.sc_code where p.in_code = @p1 and p.poc_payerid = @p0 order by p.po_code limit 1", payerId, inCode)
        End Function

        ''' <summary>The TPA's receiver id for the eligibility check.</summary>
        Public Function Validation_Tpadetails(ByVal tpCode As String) As DataTable
            Return dataAccess.GetDataTable("select tpc_receiverid from tpa where tp_code = @p0", tpCode)
        End Function

        ''' <summary>Gives the patient's visit with the doctor's session a key (vscSlnoUniq): today's unused key of the same patient, doctor and session,
        ''' else a new one. "True" when a key was given.</summary>
        Public Function VisitkeyGeneration(ByVal doCode As String, ByVal ptNo As String, ByVal csCode As String, ByRef vscSlnoUniq As String, ByVal ipAddress As String) As String
            vscSlnoUniq = dataAccess.ExecuteScalar("with o as (select k.vsc_slnouniq from visitkey k where k.pt_no = @p0 and k.do_code = @p1 and k.cs_code = @p2 and k.mh_code = @p3 " &
                "and k.vkd_date::date = localtimestamp::date and not exists (select 1 from opvisit v where v.vsc_slnouniq = k.vsc_slnouniq) limit 1), " &
                "n as (insert into numbersequence as q (nsc_prefix, nsn_last) select 'VISITKEY', 1 where not exists (select 1 from o) on conflict (nsc_prefix) do update set nsn_last = q.nsn_last + 1 returning nsn_last), " &
                "k as (insert into visitkey (vsc_slnouniq, mh_code, pt_no, do_code, cs_code, vkc_ipaddress) select nsn_last::text, @p3, @p0, @p1, @p2, @p4 from n returning vsc_slnouniq) " &
                "select vsc_slnouniq from o union all select vsc_slnouniq from k", ptNo, doCode, csCode, HttpContext.Current.Session("HoCode"), ipAddress).ToString()
            Return (vscSlnoUniq <> "").ToString()
        End Function

        ''' <summary>The user's discount limits: non-insured (MAXDISPER) and insured (INSUREDMAXDISC) percent.</summary>
        Public Function userdislimit(ByVal userCode As String, ByVal hoCode As String) As DataTable
            Return dataAccess.GetDataTable("select maxdisper, insuredmaxdisc from users where us_code = @p0 and mh_code = @p1", userCode, hoCode)
        End Function

    End Class
End Namespace
