Imports System.Web
Imports Cylaza.Mediware.CAS.Core

Namespace Cylaza.Mediware.CAS.Domain
    ''' <summary>Rules and lookups of OP registration (members BookedTokenDetailsForPriority .. GetPatientById).</summary>
    Partial Public Class RegistrationBLL
        Private ReadOnly dataAccess As New ClassDbFunctions

        ' A booking still waiting for the patient: not cancelled and no live visit made from it.
        Private Const OpenBooking As String = " and b.apbk_cancel = 'N' and not exists (select 1 from opvisit v where v.bk_slno = b.apbk_slno and v.vsc_cancel = 'N')"

        ' Bookings of a day with the names the booking lists and the appointment grid read.
        Private Const BookingList As String = "select b.apbk_slno as bk_slno, coalesce(b.apbk_ptno, '') as pt_no, coalesce(p.ptc_ptname, b.apbk_ptname) as ptc_name, " &
            "coalesce(p.ptc_ptname, b.apbk_ptname) as patname, coalesce(b.apbk_ptaddress, p.ptc_loadd1) as ptc_add1, coalesce(b.apbk_ptmobile, p.ptc_mobile) as ptc_contact, " &
            "b.apbk_remarks as ptc_remarks, b.apbk_appfrom as ptd_datetime, b.apbk_doctorcode as do_code, d.doc_name, d.dp_code, dp.dpc_desc, b.apbk_sessioncode as cs_code, " &
            "s.csc_desc, b.apbk_token as don_token, b.apbk_apn_serialno as apn_serialno, b.apbk_advfrom as adv_from, b.apbk_rpcslno as rpc_slno, b.apbk_consultfee as adc_consultfee, " &
            "case when a.bk_slno is null then 'Booked' else 'Arrived' end as statuss, case when a.bk_slno is null then 'N' else 'Y' end as ptc_mark " &
            "from appointmentbooking b left join patient p on p.pt_no = b.apbk_ptno left join doctor d on d.do_code = b.apbk_doctorcode " &
            "left join department dp on dp.dp_code = d.dp_code left join consultsession s on s.cs_code = b.apbk_sessioncode " &
            "left join (select distinct bk_slno from opvisit where vsc_cancel = 'N') a on a.bk_slno = b.apbk_slno " &
            "where b.apbk_appfrom::date = @p0::date and b.apbk_localhospitalcode = @p1 and b.apbk_cancel = 'N' and (@p2 = '' or b.apbk_slno = @p2) "

        ''' <summary>Tokens already given for a doctor's session on a date.</summary>
        Public Function BookedTokenDetailsForPriority(ByVal doCode As String, ByVal csCode As String, ByVal hoCode As String, ByVal visitDate As Date) As DataTable
            Return dataAccess.GetDataTable("select vsn_token from opvisit where do_code = @p0 and cs_code = @p1 and mh_code = @p2 and vsd_date::date = @p3::date and vsc_cancel = 'N' order by vsn_token", doCode, csCode, hoCode, visitDate)
        End Function

        ''' <summary>"Y" when the patient has a booking waiting on that date.</summary>
        Public Function CheckAdvanceBook(ByVal regDate As Date, ByVal ptNo As String, ByVal hoCode As String) As String
            Return dataAccess.ExecuteScalar("select case when exists (select 1 from appointmentbooking b where b.apbk_ptno = @p1 and b.apbk_localhospitalcode = @p2 and b.apbk_appfrom::date = @p0::date" & OpenBooking & ") then 'Y' else 'N' end", regDate, ptNo, hoCode).ToString()
        End Function

        ''' <summary>"Y" when the patient has a waiting booking of that type that keeps a token (for the doctor, or any doctor when blank).</summary>
        Public Function CheckAdvanceBookBlock(ByVal regDate As Date, ByVal ptNo As String, ByVal bookingType As String, ByVal doCode As String, ByVal hoCode As String) As String
            Return dataAccess.ExecuteScalar("select case when exists (select 1 from appointmentbooking b where b.apbk_ptno = @p1 and b.apbk_localhospitalcode = @p4 and b.apbk_appfrom::date = @p0::date and b.apbk_block = 'Y' and b.apbk_type = @p2 and (@p3 = '' or b.apbk_doctorcode = @p3)" & OpenBooking & ") then 'Y' else 'N' end", regDate, ptNo, bookingType, doCode, hoCode).ToString()
        End Function

        ''' <summary>"Y" when the patient comes on a booking of that day, "N" otherwise.</summary>
        Public Function CheckAdvanceBookingOfPatient(ByVal bookingTime As Date, ByVal ptNo As String, ByVal hoCode As String) As String
            Return CheckAdvanceBook(bookingTime, ptNo, hoCode)
        End Function

        ''' <summary>The patient's block (PTC_STOP 'Y'), with its message and the user who set it; no row when not blocked.</summary>
        Public Function CheckBlockPatient(ByVal ptNo As String) As DataTable
            Return dataAccess.GetDataTable("select p.ptc_stopmsg as ptmsg, p.ptc_stop, u.us_name as ""User"" from patient p left join users u on u.us_code = p.ptc_stopuser where p.pt_no = @p0 and p.ptc_stop = 'Y'", ptNo)
        End Function

        ''' <summary>"0" when no death is recorded for the patient (of the admission, when ipNo is given).</summary>
        Public Function CheckDeathOfPatient(ByVal ptNo As String, ByVal ipNo As Integer) As String
            Return dataAccess.ExecuteScalar("select count(*) from patient p where p.pt_no = @p0 and p.ptd_death is not null and (@p1 = 0 or exists (select 1 from ipadmission a where a.ip_no = @p1::text and a.pt_no = p.pt_no and p.ptd_death >= a.ipd_date))", ptNo, ipNo).ToString()
        End Function

        ''' <summary>Visits left (cnt) per department the patient's policy covers.</summary>
        Public Function CheckDeptwiseInsMaxLimitVisit(ByVal ptNo As String, ByVal insSlno As String, ByVal dpCode As String) As DataTable
            Return dataAccess.GetDataTable("select d.dp_code, greatest(d.idn_maxvisit - (select count(*) from opvisit v where v.pt_no = i.pt_no and v.ins_slno = i.ins_slno and v.dp_code = d.dp_code and v.vsc_cancel = 'N'), 0) as cnt " &
                "from patinsurance i join insurancedepartment d on d.in_code = i.in_code where i.pt_no = @p0 and i.ins_slno = @p1 and (@p2 = '' or d.dp_code = @p2)", ptNo, insSlno, dpCode)
        End Function

        ''' <summary>The amount of a fee (RG, CN, AD ...) already paid with an online booking.</summary>
        Public Function CheckFeeFromOnineAppointment(ByVal hoCode As String, ByVal bkSlno As String, ByVal feeCode As String) As Decimal
            Return CDec(dataAccess.ExecuteScalar("select coalesce(sum(d.rpn_netamt), 0) from appointmentbooking b join receiptdetail d on d.rpc_slno = b.apbk_rpcslno and d.rpc_cancel = 'N' " &
                "where b.apbk_slno = @p1 and b.apbk_localhospitalcode = @p0 and d.rpc_code = @p2", hoCode, bkSlno, feeCode))
        End Function

        ''' <summary>"success" when the visit (or the visit of the receipt, or the receipt of a registration without a visit) may be cancelled (mode "D"); otherwise the reason.</summary>
        Public Function CheckForVisit(ByVal visitSlno As String, ByVal rpcSlno As String, ByVal mode As String) As String
            Dim dt = dataAccess.GetDataTable("select v.vsc_cancel, (select count(*) from opvisit o where o.pt_no = v.pt_no and o.vsc_slno <> v.vsc_slno and o.vsd_date > v.vsd_date and o.vsc_cancel = 'N') as later " &
                "from opvisit v where v.vsc_slno = @p0 or v.rpc_slno = nullif(@p1, '')::integer union all " &
                "select r.rpc_cancel, (select count(*) from opvisit o where o.pt_no = r.pt_no and o.vsd_date > r.rpd_date and o.vsc_cancel = 'N') from receiptmast r " &
                "where r.rpc_slno = nullif(@p1, '')::integer and not exists (select 1 from opvisit w where w.rpc_slno = r.rpc_slno) order by vsc_cancel limit 1", visitSlno, rpcSlno)
            If dt.Rows.Count = 0 Then Return "No visit found."
            If dt.Rows(0)("vsc_cancel").ToString() = "Y" Then Return "Already cancelled."
            If mode = "D" AndAlso CInt(dt.Rows(0)("later")) > 0 Then Return "The patient has later visits. Cannot cancel."
            Return "success"
        End Function

        ''' <summary>"Y" while the patient is admitted, "N" otherwise.</summary>
        Public Function CheckPatientAdmittedStatus(ByVal ptNo As String) As String
            Return dataAccess.ExecuteScalar("select case when exists (select 1 from ipadmission where pt_no = @p0 and ipd_disc is null and ipc_cancel = 'N') then 'Y' else 'N' end", ptNo).ToString()
        End Function

        ''' <summary>Fee rules, discount limit and scheme of a patient type.</summary>
        Public Function CheckPatientFee(ByVal ptCode As String) As DataTable
            Return dataAccess.GetDataTable("select t.ptc_feetype, t.ptc_addregfee, t.disc_limit, t.sc_code, s.scc_desc from patienttype t left join scheme s on s.sc_code = t.sc_code where t.pt_code = @p0", ptCode)
        End Function

        ''' <summary>The message kept on the patient (descr) and whether it blocks (ptc_stop 'Y'); no row when there is none.</summary>
        Public Function CheckPatientMessage(ByVal ptNo As String) As DataTable
            Return dataAccess.GetDataTable("select coalesce(ptc_stopmsg, '') as descr, coalesce(ptc_stop, 'N') as ptc_stop from patient where pt_no = @p0 and (ptc_stop = 'Y' or coalesce(ptc_stopmsg, '') <> '')", ptNo)
        End Function

        ''' <summary>Payment types allowed at an OPD counter.</summary>
        Public Function CheckPaymentType(ByVal opdcCode As String) As DataTable
            ' The caller reads these names with their trailing blanks.
            Return dataAccess.GetDataTable("select cnc_cashtype as ""CNC_CASHTYPE "", cnc_credittype as ""CNC_CREDITTYPE  "", cnc_complitype as ""CNC_COMPLITYPE  "", cnc_opcredittype as ""CNC_OPCREDITTYPE  "" from opcounter where opdc_code = @p0 limit 1", opdcCode)
        End Function

        ''' <summary>The patient's unpaid pharmacy amount, "0" when none.</summary>
        Public Function CheckPharmacyDuePatient(ByVal ptNo As String, ByVal hoCode As String) As String
            Dim due = CDec(dataAccess.ExecuteScalar("select coalesce(sum(phn_netamt - phn_paid), 0) from pharmacybill where pt_no = @p0 and mh_code = @p1 and phc_cancel = 'N'", ptNo, hoCode))
            Return If(due > 0, due.ToString("0.00"), "0")
        End Function

        ''' <summary>"1" when the registration renewed on renewalDate has lapsed by today (period in days, M months or Y years), else "0".</summary>
        Public Function CheckRenewalOfPatient(ByVal renewalDate As Date, ByVal today As Date, ByVal period As Integer, ByVal periodType As String) As String
            Dim validTo = If(periodType = "Y", renewalDate.AddYears(period), If(periodType = "M", renewalDate.AddMonths(period), renewalDate.AddDays(period)))
            Return If(validTo.Date < today.Date, "1", "0")
        End Function

        ''' <summary>TokenStatus 'Y' when the token of the doctor's session on that date is taken by another patient's visit or booking.</summary>
        Public Function CheckTokenDuplicate(ByVal docDate As Date, ByVal doCode As String, ByVal csCode As String, ByVal token As Integer, ByVal ptNo As String, ByVal hoCode As String) As DataTable
            Return dataAccess.GetDataTable("select case when exists (select 1 from opvisit where do_code = @p1 and cs_code = @p2 and mh_code = @p5 and vsd_date::date = @p0::date and vsn_token = @p3 and vsc_cancel = 'N' and pt_no <> @p4) " &
                "or exists (select 1 from appointmentbooking b where b.apbk_doctorcode = @p1 and b.apbk_sessioncode = @p2 and b.apbk_localhospitalcode = @p5 and b.apbk_appfrom::date = @p0::date and b.apbk_token = @p3 and coalesce(b.apbk_ptno, '') <> @p4" & OpenBooking & ") " &
                "then 'Y' else 'N' end as tokenstatus", docDate, doCode, csCode, token, ptNo, hoCode)
        End Function

        ''' <summary>"T" when the hospital (the signed-in one when blank) books by appointment time, "Y" when by token.</summary>
        Public Function CheckTokenorTime(ByVal hoCode As String) As String
            Return If(dataAccess.ExecuteScalar("select case when hsc_appointmentmode = 'Time' then 'T' else 'Y' end from hospitalsettings where mh_code = @p0", If(hoCode = "", HttpContext.Current.Session("HoCode"), hoCode)), "Y").ToString()
        End Function

        ''' <summary>"1" when the patient number exists (and is not cancelled), "0" otherwise.</summary>
        Public Function CheckValidOpNumber(ByVal ptNo As String) As String
            Return dataAccess.ExecuteScalar("select count(*) from patient where pt_no = @p0 and ptc_cancel = 'N'", ptNo).ToString()
        End Function

        ''' <summary>The patient's visits to a doctor's session on a date.</summary>
        Public Function CheckVisit(ByVal ptNo As String, ByVal doCode As String, ByVal csCode As String, ByVal visitDate As Date, ByVal hoCode As String) As Integer
            Return CInt(dataAccess.ExecuteScalar("select count(*) from opvisit where pt_no = @p0 and do_code = @p1 and cs_code = @p2 and vsd_date::date = @p3::date and mh_code = @p4 and vsc_cancel = 'N'", ptNo, doCode, csCode, visitDate, hoCode))
        End Function

        ''' <summary>The consultation status of the doctor in the visit; "P" (pending, free to change) when there is none.</summary>
        Public Function CheckVisitDoctorChange(ByVal visitSlno As String, ByVal doCode As String) As String
            Return If(dataAccess.ExecuteScalar("select vsc_status from opvisit where vsc_slno = @p0 and do_code = @p1 and vsc_cancel = 'N'", visitSlno, doCode), "P").ToString()
        End Function

        ''' <summary>The patient's visits on a date.</summary>
        Public Function CheckVisitcountForPatient(ByVal regDate As Date, ByVal ptNo As String) As Integer
            Return CInt(dataAccess.ExecuteScalar("select count(*) from opvisit where pt_no = @p1 and vsd_date::date = @p0::date and vsc_cancel = 'N'", regDate, ptNo))
        End Function

        ''' <summary>"Y" when the patient has visited the doctor before, "N" otherwise.</summary>
        Public Function Checkvisitstatus(ByVal doCode As String, ByVal ptNo As String, ByVal hoCode As String) As String
            Return dataAccess.ExecuteScalar("select case when exists (select 1 from opvisit where do_code = @p0 and pt_no = @p1 and mh_code = @p2 and vsc_cancel = 'N') then 'Y' else 'N' end", doCode, ptNo, hoCode).ToString()
        End Function

        ''' <summary>Cancels a registration (Rpc_Ent "N") or visit: its receipt and fee lines (giving back the advances it took), the visit, the registration, and logs it.</summary>
        Public Function DeletePatientDetails(ByVal fees As List(Of ReceiptDTO), ByVal receipt As ReceiptDTO, ByVal log As ApplogDto) As Boolean
            Dim cancelled As Integer = 0
            dataAccess.InTransaction(
                Sub()
                    cancelled = dataAccess.ExecuteNonQuery("update receiptmast set rpc_cancel = 'Y', rpc_canremarks = @p1, rpc_canuscode = @p2, rpd_candate = @p3 where rpc_slno = nullif(@p0, '')::integer and rpc_cancel = 'N'",
                        receipt.Rpc_SlNo, receipt.Rpc_CanRemark, receipt.Rpc_userRemark, receipt.Rpd_Date)
                    ' What the cancelled receipt took from the patient's advances is given back to them.
                    If cancelled > 0 Then dataAccess.ExecuteNonQuery("update advancereceipt a set arn_settledamt = a.arn_settledamt - s.asn_amount from advancesettle s where s.ar_slno = a.ar_slno and s.rpc_slno = nullif(@p0, '')::integer", receipt.Rpc_SlNo)
                    For Each fee In fees
                        dataAccess.ExecuteNonQuery("update receiptdetail set rpc_cancel = 'Y' where rpc_slno = nullif(@p0, '')::integer and rpc_code = @p1 and (@p2 = '' or do_code = @p2)", receipt.Rpc_SlNo, fee.Rpc_Code, If(fee.Do_Code, ""))
                    Next
                    cancelled += dataAccess.ExecuteNonQuery("update opvisit set vsc_cancel = 'Y' where (vsc_slno = @p0 or rpc_slno = nullif(@p1, '')::integer) and vsc_cancel = 'N'", If(receipt.Vsc_SlNo, ""), receipt.Rpc_SlNo)
                    If receipt.Rpc_Ent = "N" Then dataAccess.ExecuteNonQuery("update patient set ptc_cancel = 'Y' where pt_no = @p0", receipt.Pt_No)
                    ' A cancelled renewal visit takes the registration back to the last live renewal (or the registration date).
                    dataAccess.ExecuteNonQuery("update patient p set ptd_renw = coalesce((select max(v.vsd_date) from opvisit v where v.pt_no = p.pt_no and v.vsc_from = 'V' and v.vsn_renfee > 0 and v.vsc_cancel = 'N'), p.ptd_date) " &
                        "where p.pt_no = @p0 and exists (select 1 from opvisit c where (c.vsc_slno = @p1 or c.rpc_slno = nullif(@p2, '')::integer) and c.vsc_from = 'V' and c.vsn_renfee > 0)", receipt.Pt_No, If(receipt.Vsc_SlNo, ""), receipt.Rpc_SlNo)
                    dataAccess.ExecuteNonQuery("insert into applog (apc_docno, apd_docdate, apc_action, apc_before, apc_after, pt_no, us_code, apc_reason, created_us_code, apc_mhcode, apc_machine, apc_osuser, apc_modulefrom) " &
                        "values (@p0, @p1, @p2, @p3, @p4, @p5, @p6, @p7, @p8, @p9, @p10, @p11, @p12)", log.APC_DOCNO, log.APD_DOCDATE, log.APC_ACTION, log.APC_BEFORE, log.APC_AFTER, log.PT_NO,
                        log.US_CODE, log.APC_REASON, log.CREATED_US_CODE, log.apc_mhcode, log.APC_MACHINE, log.APC_OSUSER, log.APC_MODULEFROM)
                End Sub)
            Return cancelled > 0
        End Function

        ''' <summary>The next patient number of the signed-in hospital: the department short code (or the hospital prefix)
        ''' and the next number of that prefix, zero-padded. Without db it is only shown, not used up; pass db to take it
        ''' inside the caller's transaction.</summary>
        Public Function GeneratePatientNo(ByVal db As ClassDbFunctions, ByVal dpShortCode As String) As String
            Return If(db, dataAccess).ExecuteScalar("with h as (select coalesce(nullif(@p1, ''), hsc_ptnoprefix) as prefix, hsn_ptnodigits as digits from hospitalsettings where mh_code = @p0), " &
                If(db Is Nothing, "n as (select coalesce(max(q.nsn_last), 0) + 1 as nsn_last from h left join numbersequence q on q.nsc_prefix = h.prefix) ",
                "n as (insert into numbersequence as q (nsc_prefix, nsn_last) select prefix, 1 from h on conflict (nsc_prefix) do update set nsn_last = q.nsn_last + 1 returning nsn_last) ") &
                "select h.prefix || lpad(n.nsn_last::text, greatest(h.digits, length(n.nsn_last::text)), '0') from h, n", HttpContext.Current.Session("HoCode"), If(dpShortCode, "")).ToString()
        End Function

        ''' <summary>Bookings of registered patients on a date (one booking, a doctor's, or a patient's when given).</summary>
        Public Function GetAdvanceBookedPatientList(ByVal regDate As Date, ByVal hoCode As String, ByVal bkSlno As String, ByVal doCode As String, ByVal ptNo As String) As DataTable
            Return dataAccess.GetDataTable(BookingList & "and coalesce(b.apbk_ptno, '') <> '' and (@p3 = '' or b.apbk_doctorcode = @p3) and (@p4 = '' or b.apbk_ptno = @p4) order by b.apbk_appfrom, b.apbk_token", regDate, hoCode, bkSlno, doCode, ptNo)
        End Function

        ''' <summary>Bookings on a date of people not yet registered (or one such booking).</summary>
        Public Function GetAdvanceBookedPatientListNewPatient(ByVal regDate As Date, ByVal hoCode As String, ByVal bkSlno As String) As DataTable
            Return dataAccess.GetDataTable(BookingList & "and coalesce(b.apbk_ptno, '') = '' order by b.apbk_appfrom, b.apbk_token", regDate, hoCode, bkSlno)
        End Function

        ''' <summary>How far back (OPN_BACKDAYS, mode OPC_BACKDAYSEDITMODE) the signed-in hospital lets a registration be edited.</summary>
        Public Function GetBackdayEditing() As DataTable
            Return dataAccess.GetDataTable("select opn_backdays, opc_backdayseditmode from opparameter where mh_code = @p0", HttpContext.Current.Session("HoCode"))
        End Function

        ''' <summary>The mother's details for registering a newborn of her admission.</summary>
        Public Function GetBirthEntryReg(ByVal ptNo As String, ByVal hoCode As String, ByVal name As String, ByVal rpcSlno As String) As DataTable
            Return GetPatientById(ptNo, hoCode, name, rpcSlno)
        End Function

        ''' <summary>The patient number of an admission.</summary>
        Public Function GetBirthEntryRegPtno(ByVal ipNo As String) As String
            Return If(dataAccess.ExecuteScalar("select pt_no from ipadmission where ip_no = @p0", ipNo), "").ToString()
        End Function

        ''' <summary>A customer's credit limit, blacklisting and the credit given so far (unsettled credit of its receipts).</summary>
        Public Function GetCreditLimit(ByVal cuCode As String, ByVal hoCode As String) As DataTable
            Return dataAccess.GetDataTable("select c.cu_code, c.cuc_blacklisted, trim_scale(c.cun_limit) as cun_limit, (select coalesce(sum(r.rpn_outstand), 0) from receiptmast r where r.cu_code = c.cu_code and r.mh_code = @p1 and r.rpc_cancel = 'N') as cun_amtgiven " &
                "from customer c where c.cu_code = @p0", cuCode, hoCode)
        End Function

        ''' <summary>"Y" when a live cross consultation was raised from the visit, "N" otherwise.</summary>
        Public Function GetCrossConsultation(ByVal visitSlno As String) As String
            Return dataAccess.ExecuteScalar("select case when exists (select 1 from opvisit where vsc_crossslno = @p0 and vsc_cancel = 'N') then 'Y' else 'N' end", If(visitSlno, "")).ToString()
        End Function

        ''' <summary>The patient's last discharge.</summary>
        Public Function GetDischargeDetails(ByVal ptNo As String) As DataTable
            Return dataAccess.GetDataTable("select a.ip_no, a.ipd_date, a.ipd_disc, d.doc_name from ipadmission a left join doctor d on d.do_code = a.do_code where a.pt_no = @p0 and a.ipd_disc is not null and a.ipc_cancel = 'N' order by a.ipd_disc desc limit 1", ptNo)
        End Function

        ''' <summary>A doctor and his department.</summary>
        Public Function GetDoctorDetails(ByVal doCode As String) As DataTable
            Return dataAccess.GetDataTable("select d.do_code, d.doc_name, d.dp_code, p.dpc_desc from doctor d left join department p on p.dp_code = d.dp_code where d.do_code = @p0", doCode)
        End Function

        ''' <summary>A doctor's registration and renewal fees, renewal period and non-consulting days, with today's day name.</summary>
        Public Function GetDoctorFeeForRenewal(ByVal doCode As String, ByVal hoCode As String) As DataTable
            Return dataAccess.GetDataTable("select trim_scale(don_renfee) as don_renfee, trim_scale(doctor_regfee) as doctor_regfee, don_regrenperiod, doc_regrenprdtype, doc_noncon, trim(to_char(localtimestamp, 'Day')) as currentday " &
                "from doctor where do_code = @p0 and mh_code = @p1", doCode, hoCode)
        End Function

        ''' <summary>A doctor's renewal fee under a scheme.</summary>
        Public Function GetDoctorFeeForRenewalFromScheme(ByVal scCode As String, ByVal doCode As String, ByVal hoCode As String) As DataTable
            Return dataAccess.GetDataTable("select trim_scale(don_renfee) as don_renfee from schemedoctor where sc_code = @p0 and do_code = @p1 and mh_code = @p2", scCode, doCode, hoCode)
        End Function

        ''' <summary>The doctor's consulting hours on the weekday of the date (0: no schedule).</summary>
        Public Function GetDoctorScheduleTimeBased(ByVal docDate As Date, ByVal hoCode As String, ByVal opdcCode As String, ByVal doCode As String) As Integer
            Return CInt(dataAccess.ExecuteScalar("select count(*) from doctorschedule where mh_code = @p0 and do_code = @p1 and dsn_weekday = extract(dow from @p2::date)", hoCode, doCode, docDate))
        End Function

        ''' <summary>DocSessionValue "N" while the session on that date is still open for registration, "Y" once it is over.</summary>
        Public Function GetDoctorSessionDetails(ByVal doCode As String, ByVal csCode As String, ByVal opdDate As Date, ByVal hoCode As String, ByVal opDocVisit As String) As DataTable
            Return dataAccess.GetDataTable("select s.cs_code, s.csc_desc, case when @p2::date > localtimestamp::date or (@p2::date = localtimestamp::date and localtime <= coalesce(s.csc_totime, '23:59:59')) then 'N' else 'Y' end as docsessionvalue " &
                "from doctorsession d join consultsession s on s.cs_code = d.cs_code where d.do_code = @p0 and d.cs_code = @p1 and d.mh_code = @p3", doCode, csCode, opdDate, hoCode)
        End Function

        ''' <summary>The room the doctor consults in on the weekday of the date.</summary>
        Public Function GetDoctorsConsultingRoom(ByVal regDate As Date, ByVal hoCode As String, ByVal opdcCode As String, ByVal csCode As String, ByVal doCode As String) As DataTable
            Return dataAccess.GetDataTable("select r.crc_code, r.crc_desc as consultdesc from doctorroom d join consultingroom r on r.crc_code = d.crc_code " &
                "where d.mh_code = @p0 and d.do_code = @p1 and (d.dr_weekday is null or d.dr_weekday = extract(dow from @p2::date)) order by d.dr_weekday nulls last limit 1", hoCode, doCode, regDate)
        End Function

        ''' <summary>The sessions of a doctor (or one of them when csCode is given), earliest first.</summary>
        Public Function GetDoctorsession(ByVal csCode As String, ByVal hoCode As String, ByVal doCode As String) As DataTable
            Return dataAccess.GetDataTable("select s.cs_code, s.csc_desc from doctorsession d join consultsession s on s.cs_code = d.cs_code where d.mh_code = @p1 and d.do_code = @p2 and (@p0 = '' or d.cs_code = @p0) order by s.csc_fromtime", csCode, hoCode, doCode)
        End Function

        ''' <summary>Registration fee settings of a hospital (OPC_SEP_CASHCOLLECTION: registration fee collected apart).</summary>
        Public Function GetFeeForRegistration(ByVal hoCode As String) As DataTable
            Return dataAccess.GetDataTable("select opn_regfee, opc_sep_cashcollection from opparameter where mh_code = @p0", hoCode)
        End Function

        ''' <summary>The address of the main application (setting HmsPath).</summary>
        Public Function GetHmsPath() As String
            Return If(dataAccess.ExecuteScalar("select ap_value from appsettings where ap_key = 'HmsPath'"), "").ToString()
        End Function

        ''' <summary>ID card kinds (code, name) other than the quoted, comma-separated codes given; only the named kind when name is given.</summary>
        Public Function GetIDproofmaster(ByVal excludedCodes As String, ByVal name As String) As DataTable
            Dim codes = excludedCodes.Split(","c).Select(Function(c) c.Trim().Trim("'"c).Replace("''", "'")).ToArray()
            Return dataAccess.GetDataTable("select id_code, idc_desc from idproofmaster where id_code <> all(@p0) and (@p1 = '' or upper(idc_desc) = upper(@p1)) order by idc_desc", codes, name)
        End Function

        ''' <summary>The ID cards attached to a patient.</summary>
        Public Function GetIDproofpat(ByVal ptNo As String) As DataTable
            Return dataAccess.GetDataTable("select p.id_code, m.idc_desc as cardtype, p.ptc_idnumber, p.ptc_filename from patientidproof p left join idproofmaster m on m.id_code = p.id_code where p.pt_no = @p0", ptNo)
        End Function

        ''' <summary>The policy (INS_SLNO) a receipt of the patient was billed to.</summary>
        Public Function GetInsuranceFromReceipt(ByVal ptNo As String, ByVal hoCode As String, ByVal rpcSlno As String) As DataTable
            Return dataAccess.GetDataTable("select ins_slno from receiptmast where rpc_slno = nullif(@p2, '')::integer and pt_no = @p0 and mh_code = @p1 and ins_slno is not null", ptNo, hoCode, rpcSlno)
        End Function

        ''' <summary>The payment type set for the departments of the policy's insurance company.</summary>
        Public Function GetInsurancePaymentType(ByVal ptNo As String, ByVal insSlno As String) As DataTable
            Return dataAccess.GetDataTable("select coalesce(d.idc_paytype, '') as paytype from patinsurance i join insurancedepartment d on d.in_code = i.in_code where i.pt_no = @p0 and i.ins_slno = @p1 order by d.idc_paytype nulls last limit 1", ptNo, insSlno)
        End Function

        ''' <summary>The policy (INS_SLNO) of the visit, or of the patient's visit on that date when no visit is given.</summary>
        Public Function GetInsuranceSelection(ByVal ptNo As String, ByVal visitDate As Date, ByVal hoCode As String, ByVal visitSlno As String) As DataTable
            Return dataAccess.GetDataTable("select ins_slno from opvisit where pt_no = @p0 and mh_code = @p2 and ins_slno is not null and vsc_cancel = 'N' and (vsc_slno = @p3 or (@p3 = '' and vsd_date::date = @p1::date)) order by vsd_date desc limit 1", ptNo, visitDate, hoCode, visitSlno)
        End Function

        ''' <summary>The patient's policies (only those valid today when validOnly) as the insurance grid shows them.</summary>
        Public Function GetInsurances(ByVal ptNo As String, ByVal validOnly As Boolean) As DataTable
            Return dataAccess.GetDataTable("select i.ins_slno as insuranceserialno, i.in_code, i.insurancename, i.tpaname, i.policyname, i.ins_policyno as policynumber, i.ind_pfdate as fromdate, i.ind_pto as todate, " &
                "i.sc_code as schemecode, i.schemename as schemediscription, i.op_concopaymentper as opconsultcopaymentper, i.opn_deductper as deductper, i.op_deductamt as opdeductamt, " &
                "i.opc_coperbasedon as opcoperbasedon, o.cu_code, c.cuc_name, coalesce(x.ins_topupslno, 'N') as ptc_copayded_insslno, x.ins_cardfilename " &
                "from patinsurancedetails i join patinsurance x on x.ins_slno = i.ins_slno left join organisation o on o.og_code = i.or_code left join customer c on c.cu_code = o.cu_code " &
                "where i.pt_no = @p0 and (not @p1 or i.ind_pto >= localtimestamp::date) order by i.ins_slno", ptNo, validOnly)
        End Function

        ''' <summary>Kiosk registrations waiting for a patient number: one by number, or those of a date.</summary>
        Public Function GetKIOSKRegPatients(ByVal prNo As String, ByVal regDate As Date, ByVal doCode As String) As DataTable
            Return dataAccess.GetDataTable("select k.*, k.prc_loadd1 || coalesce(', ' || k.prc_loadd2, '') as ptlocaladdress, " &
                "coalesce(k.prn_yearage::text || 'Y ', '') || coalesce(k.prn_monthage::text || 'M ', '') || coalesce(k.prn_dayage::text || 'D', '') || ' / ' || coalesce(k.prc_sex, '') as age, " &
                "case when coalesce(k.prc_signfilename, '') = '' then 'N' else 'Y' end as signed, d.doc_name, trim_scale(d.doctor_regfee) as docregfee, d.dp_code, dp.dpc_desc, dp.dpc_ptnostartchar, " &
                "n.ncc_desc as ncc_nation, ms.msc_desc, oc.occ_desc, rl.rlc_desc, re.rec_desc, rg.rgc_desc, dt.dt_desc, st.st_desc as prst_desc, prg.rgc_desc as prrgc_desc, " &
                "pdt.dt_desc as prdt_desc, pst.st_desc as permst_desc, rd.doc_name as refdocname, rh.mhc_name as refhospital " &
                "from kioskregistration k left join doctor d on d.do_code = k.do_code left join department dp on dp.dp_code = d.dp_code " &
                "left join nationality n on n.nc_code = k.nc_code left join maritalstatus ms on ms.ms_code = k.ms_code left join occupation oc on oc.oc_code = k.oc_code " &
                "left join religion rl on rl.rl_code = k.rl_code left join relation re on re.re_code = k.re_code left join region rg on rg.rg_code = k.rg_code " &
                "left join district dt on dt.dt_code = k.prc_dtcode left join state st on st.st_code = k.st_code left join region prg on prg.rg_code = k.prc_prrgcode " &
                "left join district pdt on pdt.dt_code = k.prc_prdtcode left join state pst on pst.st_code = k.prc_prstcode " &
                "left join doctor rd on rd.do_code = k.prc_refreqdocode left join multihospital rh on rh.mh_code = k.prc_refreqhocode " &
                "where k.prc_status = 'P' and (@p0 <> '' and k.pr_no = @p0 or @p0 = '' and k.prd_date::date = @p1::date) and (@p2 = '' or k.do_code = @p2) order by k.prd_date", prNo, regDate, doCode)
        End Function

        ''' <summary>The start of the period whose fees are shown: days before the visit date.</summary>
        Public Function GetLastFeedate(ByVal visitDate As Date, ByVal days As Integer) As Date
            Return visitDate.AddDays(-days)
        End Function

        ''' <summary>The patient's last visit as "dd/MM/yyyy HH:mm:ss" ("" when none).</summary>
        Public Function GetLastVisitDetl(ByVal ptNo As String) As String
            Return If(dataAccess.ExecuteScalar("select to_char(max(vsd_date), 'DD/MM/YYYY HH24:MI:SS') from opvisit where pt_no = @p0 and vsc_cancel = 'N'", ptNo), "").ToString()
        End Function

        ''' <summary>The patient's visits between two dates with their fees; REFUND 'Y' for a cancelled (refunded) visit.</summary>
        Public Function GetLatFeeDetails(ByVal toDate As Date, ByVal fromDate As Date, ByVal ptNo As String, ByVal hoCode As String) As DataTable
            Return dataAccess.GetDataTable("select to_char(v.vsd_date, 'DD/MM/YYYY') as vsd_date, coalesce(t.vsc_desc, case v.vsc_from when 'R' then 'Registration' else 'Visit' end) as visittype, " &
                "d.doc_name, p.dpc_desc, v.vsc_fees, v.vsn_fee as fee, v.vsn_renfee as renewelfee, v.vsc_cancel as refund " &
                "from opvisit v left join visittype t on t.vsc_type = v.vsc_type left join doctor d on d.do_code = v.do_code left join department p on p.dp_code = v.dp_code " &
                "where v.pt_no = @p2 and v.mh_code = @p3 and v.vsd_date::date between @p1::date and @p0::date order by v.vsd_date desc", toDate, fromDate, ptNo, hoCode)
        End Function

        ''' <summary>The patients linked to a patient.</summary>
        Public Function GetLinkedPatient(ByVal ptNo As String) As DataTable
            Return dataAccess.GetDataTable("select l.ptc_subptno, p.ptc_ptname, case p.ptc_sex when 'F' then 'Female' when 'M' then 'Male' else coalesce(p.ptc_sex, '') end as gender, " &
                "coalesce(p.ptc_loadd1, '') as ptc_loadd1, coalesce(', ' || p.ptc_loadd2, '') as ptc_loadd2, coalesce(', ' || p.ptc_loadd4, '') as ptc_loadd4, p.ptc_mobile, l.relations " &
                "from linkedpatient l join patient p on p.pt_no = l.ptc_subptno where l.pt_no = @p0 order by l.ptc_subptno", ptNo)
        End Function

        ''' <summary>Takes the next MRD serial of the year for the signed-in hospital ("serial/year").</summary>
        Public Function GetMRDSerialno() As String
            Return dataAccess.ExecuteScalar("insert into numbersequence as q (nsc_prefix, nsn_last) values ('MRD' || @p0 || '/' || extract(year from localtimestamp), 1) " &
                "on conflict (nsc_prefix) do update set nsn_last = q.nsn_last + 1 returning nsn_last || '/' || extract(year from localtimestamp)", HttpContext.Current.Session("HoCode")).ToString()
        End Function

        ''' <summary>The fields a form requires (MDC_FIELD) with their names.</summary>
        Public Function GetMandatoryFieldList(ByVal form As String) As DataTable
            Return dataAccess.GetDataTable("select mdc_field, fielddesc from mandatoryfield where mdc_form = @p0", form)
        End Function

        ''' <summary>The nationality read from an Emirates ID (its code or name).</summary>
        Public Function GetNationalityDetailsForEIDA(ByVal nationality As String) As DataTable
            Return dataAccess.GetDataTable("select nc_code, ncc_desc as ncc_nation from nationality where upper(nc_code) = upper(trim(@p0)) or upper(ncc_desc) = upper(trim(@p0))", nationality)
        End Function

        ''' <summary>Day closes of the user for the day of the receipt (or billDate when there is no receipt).</summary>
        Public Function GetOPDayCloseStatus(ByVal rpcSlno As String, ByVal userCode As String, ByVal billDate As Date) As Integer
            Return CInt(dataAccess.ExecuteScalar("select count(*) from opdayclose where us_code = @p1 and dcd_date::date = coalesce((select rpd_date from receiptmast where rpc_slno = nullif(@p0, '')::integer), @p2)::date", rpcSlno, userCode, billDate))
        End Function

        ''' <summary>The hospital's OP fees and whether registration renewal goes by doctor.</summary>
        Public Function GetOPFeeDetails(ByVal hoCode As String) As DataTable
            Return dataAccess.GetDataTable("select o.opn_regfee, o.opn_renfee, o.opn_advfee, o.opn_splfee, m.mhc_docwiseregren from opparameter o join multihospital m on m.mh_code = o.mh_code where o.mh_code = @p0", hoCode)
        End Function

        ''' <summary>The discount authority and category of a doctor's consultation under a scheme.</summary>
        Public Function GetOpDocCategory(ByVal hoCode As String, ByVal scCode As String, ByVal doCode As String) As DataTable
            Return dataAccess.GetDataTable("select doc_dacode, doc_dccode from schemedoctor where mh_code = @p0 and sc_code = @p1 and do_code = @p2", hoCode, scCode, doCode)
        End Function

        ''' <summary>The customer billed for an organisation.</summary>
        Public Function GetOrganisationCustomer(ByVal ogCode As String, ByVal hoCode As String) As DataTable
            Return dataAccess.GetDataTable("select c.cu_code, c.cuc_name from organisation o join customer c on c.cu_code = o.cu_code where o.og_code = @p0 and o.mh_code = @p1", ogCode, hoCode)
        End Function

        ''' <summary>Payment types allowed at an OP counter.</summary>
        Public Function GetParamDataSub(ByVal hoCode As String, ByVal ouCode As String) As DataTable
            Return dataAccess.GetDataTable("select cnc_cashtype, cnc_credittype, cnc_complitype, cnc_opcredittype from opcounter where mh_code = @p0 and ou_code = @p1", hoCode, ouCode)
        End Function

        ''' <summary>The patient's live visits billed to insurance ("0" when none).</summary>
        Public Function GetPatInsuranceStatus(ByVal ptNo As String, ByVal hoCode As String) As String
            Return dataAccess.ExecuteScalar("select count(*) from opvisit where pt_no = @p0 and mh_code = @p1 and ins_slno is not null and vsc_cancel = 'N'", ptNo, hoCode).ToString()
        End Function

        ''' <summary>A patient with the names of his masters; with rpcSlno, also the customer and payment of that receipt.</summary>
        Public Function GetPatientById(ByVal ptNo As String, Optional ByVal hoCode As String = "", Optional ByVal name As String = "", Optional ByVal rpcSlno As String = "") As DataTable
            Return dataAccess.GetDataTable("select p.*, f.nationality, f.passno, f.issueplace, f.issueddate, f.passportexpiry, f.docno, f.docissue, f.docdate, f.docexpiry, f.remarks, " &
                "rg.rgc_desc as region, tk.tkc_desc, dt.dt_desc, st.st_desc, prg.rgc_desc as prrgc_desc, ptk.tkc_desc as prtkc_desc, pdt.dt_desc as prdt_desc, pst.st_desc as prst_desc, " &
                "rl.rlc_desc as religion, re.rec_desc as kinrelation, oc.occ_desc as occupation, ms.msc_desc as marritalstatus, si.sic_desc as sourceofinformation, " &
                "og.ogc_name as organisation, ag.agc_name as agentname, s.scc_desc, c.cuc_name, " &
                "r.rpc_no as rp_no, r.rpn_credit as creditamt, r.rpn_netamt - r.rpn_credit as ptpay, r.rpc_arslno, r.rpc_empcode, r.rpc_staffcredit, " &
                "sbg.bgc_desc as spouseblood, soc.occ_desc as spouseoccupation, gre.rec_desc as guardrelation, ere.rec_desc as emprelation, e.emc_name as emcname " &
                "from patient p left join foreigner f on f.pt_no = p.pt_no left join region rg on rg.rg_code = p.regioncode left join taluk tk on tk.tk_code = p.tk_code " &
                "left join district dt on dt.dt_code = p.ptc_dtcode left join state st on st.st_code = p.st_code left join region prg on prg.rg_code = p.ptc_prrgcode " &
                "left join taluk ptk on ptk.tk_code = p.ptc_prtkcode left join district pdt on pdt.dt_code = p.ptc_prdtcode left join state pst on pst.st_code = p.ptc_prstcode " &
                "left join religion rl on rl.rl_code = p.religioncode left join relation re on re.re_code = p.relationcode left join occupation oc on oc.oc_code = p.occupationcode " &
                "left join maritalstatus ms on ms.ms_code = p.maritalcode left join sourceinfo si on si.si_code = p.sourceinfocode left join organisation og on og.og_code = p.organisationcode " &
                "left join agent ag on ag.ag_code = p.ag_code left join scheme s on s.sc_code = p.sc_code left join receiptmast r on r.rpc_slno = nullif(@p3, '')::integer and r.pt_no = p.pt_no " &
                "left join customer c on c.cu_code = coalesce(r.cu_code, p.cu_code) left join bloodgroup sbg on sbg.bg_code = p.ptc_spousebgcode left join occupation soc on soc.oc_code = p.ptc_spouseoccode " &
                "left join relation gre on gre.re_code = p.ptc_guard_recode left join relation ere on ere.re_code = p.srm_ed_vc_relation left join employee e on e.em_code = r.rpc_empcode " &
                "where p.pt_no = @p0 and p.ptc_cancel = 'N' and (@p1 = '' or p.mh_code = @p1) and (@p2 = '' or p.ptc_ptname ilike @p2 || '%')", If(ptNo, ""), hoCode, name, rpcSlno)
        End Function
    End Class
End Namespace
