Imports Cylaza.Mediware.CAS.Core

Namespace Cylaza.Mediware.CAS.Domain
    ''' <summary>
    ''' The read methods go through the shared db helper. SaveVisit writes through its own
    ''' ClassDbFunctions and passes it to CheckVisit, so its duplicate count reads through the same
    ''' helper as the inserts.
    ''' </summary>
    Public Class VisitBLL
        ''' <summary>
        ''' CheckVisit falls back to this helper when no tx is passed. GenerateToken always uses it,
        ''' even when SaveVisit calls it during its transaction.
        ''' </summary>
        Private ReadOnly db As New ClassDbFunctions

        ''' <summary>Next token of a doctor's session on a date (TokenNo): after the last token given, not below the session's first token.</summary>
        Public Function GenerateToken(ByVal visitDate As DateTime, ByVal doCode As String, ByVal csCode As String, ByVal mhCode As String) As DataTable
            ' When the day has no uncancelled visit, max(...) + 1 is null and greatest skips
            ' nulls, so the answer is dsn_tokenstart. For example, a start of 1 with last token 7
            ' gives 8, and a start of 10 with last token 3 gives 10. A session with no
            ' doctorsession row returns no rows. Parameters bind by position: @p0 date, @p1
            ' doctor, @p2 session, @p3 hospital.
            Return db.GetDataTable("select greatest(ds.dsn_tokenstart, (select max(v.vsn_token) + 1 from opvisit v where v.mh_code = ds.mh_code and v.do_code = ds.do_code" &
                " and v.cs_code = ds.cs_code and v.vsd_date::date = @p0::date and v.vsc_cancel = 'N')) as tokenno from doctorsession ds" &
                " where ds.mh_code = @p3 and ds.do_code = @p1 and ds.cs_code = @p2", visitDate, doCode, csCode, mhCode)
        End Function

        ''' <summary>TokenStatus 'Y' when the token is blocked, or kept by a booking, for anyone but the given patient.</summary>
        Public Function CheckTokenBlock(ByVal visitDate As DateTime, ByVal doCode As String, ByVal csCode As String, ByVal token As Integer, ByVal ptNo As String, ByVal mhCode As String) As DataTable
            ' Always returns exactly one row. A tokenblock with a null pt_no blocks everyone,
            ' while one naming this patient does not. A booking counts only when it is blocked,
            ' not cancelled, and held for someone else; a missing apbk_ptno compares as ''.
            Return db.GetDataTable("select case when exists (select 1 from tokenblock where mh_code = @p5 and do_code = @p1 and cs_code = @p2 and tbd_date::date = @p0::date" &
                " and tbn_token = @p3 and (pt_no is null or pt_no <> @p4)) or exists (select 1 from appointmentbooking where apbk_localhospitalcode = @p5" &
                " and apbk_doctorcode = @p1 and apbk_sessioncode = @p2 and apbk_appfrom::date = @p0::date and apbk_token = @p3 and apbk_block = 'Y'" &
                " and apbk_cancel = 'N' and coalesce(apbk_ptno, '') <> @p4) then 'Y' else 'N' end as tokenstatus", visitDate, doCode, csCode, token, ptNo, mhCode)
        End Function

        ''' <summary>Visit types; types without a consultation fee only with that right (Y) or when already chosen.</summary>
        Public Function GetVisitTypeForRegistration(ByVal current As String, ByVal nilFeeRight As String) As DataTable
            ' @p0 is the current type and @p1 the right. For example, right 'N' with current ""
            ' lists only vsc_nilfee 'N' types, sorted by vsn_order and then description.
            Return db.GetDataTable("select vsc_type, vsc_desc from visittype where vsc_nilfee = 'N' or @p1 = 'Y' or vsc_type = @p0 order by vsn_order, vsc_desc", current, nilFeeRight)
        End Function

        ''' <summary>Why the visit cannot be saved ("Duplicate visit entry. Cannot save." or "Doctor is on leave"), or "" when it can.</summary>
        Public Function CheckVisit(ByVal visit As VisitDto, ByVal doctors As DataTable, Optional ByVal tx As ClassDbFunctions = Nothing) As String
            ' Rows are checked in order and the first failure returns. A duplicate is therefore
            ' reported before leave on a later row, and an empty table passes.
            For Each row As DataRow In doctors.Rows
                ' Inside SaveVisit this counts through tx. A null cs_code matches a SessionCode of
                ' "", and cancelled visits never count.
                If Convert.ToInt32(If(tx, db).ExecuteScalar("select count(*) from opvisit where pt_no = @p0 and do_code = @p1 and coalesce(cs_code, '') = @p2" &
                    " and vsd_date::date = @p3::date and mh_code = @p4 and vsc_cancel = 'N'", visit.PatientNo, row("DoCode"), row("SessionCode"), visit.VisitDate, visit.mh_Code)) > 0 Then
                    Return "Duplicate visit entry. Cannot save."
                ElseIf New DoctorBLL().CheckDoctorLeave(visit.VisitDate, row("DoCode"), row("SessionCode"), visit.mh_Code).Rows(0)("LeaveStatus") = "Y" Then
                    ' Leave comes from the first row that a new DoctorBLL returns, not through tx.
                    Return "Doctor is on leave"
                End If
            Next
            Return ""
        End Function

        ''' <summary>
        ''' Saves a visit of the patient to each doctor row (DoCode, SessionCode, Dpcode, Token, ConsultFee, DisAmount, AdvFee,
        ''' SpecialFee, TaxAmt, AdvTaxAmt, SplTaxAmt) and one receipt with a line per fee (regFee with its tax regTax), in one transaction. Returns "" when
        ''' saved (the receipt's serial and number are set on the receipt), else the message that stopped it.
        ''' advances: the patient's advances taken (ar_slno, amount), settled against the receipt. An insured receipt (Ins_SlNo set, "" for a policy
        ''' not on file) leaves the patient Rpn_PtPayable and the insurer the rest on credit; receipt and visits carry the policy. A policy not on
        ''' file that the page entered (insurance) is first stored as the patient's.
        ''' </summary>
        Public Function SaveVisit(ByVal visit As VisitDto, ByVal receipt As ReceiptDTO, ByVal doctors As DataTable, ByVal regFee As Decimal, ByVal regTax As Decimal,
                                  Optional ByVal advances As DataTable = Nothing, Optional ByVal insurance As InsuranceDto = Nothing) As String
            ' Set inside the lambda. It stays "" unless CheckVisit blocks the save.
            Dim message As String = ""
            Dim tx As New ClassDbFunctions
            ' Return inside this Sub leaves only the lambda: every later step is skipped, and the
            ' message is still returned below.
            tx.InTransaction(Sub()
                message = CheckVisit(visit, doctors, tx)
                If message <> "" Then Return
                ' In VB, = treats Nothing as "", so an Ins_SlNo of Nothing also stores the policy
                ' when insurance is given.
                If insurance IsNot Nothing AndAlso receipt.Ins_SlNo = "" Then
                    receipt.Ins_SlNo = tx.ExecuteScalar("insert into patinsurance (pt_no, in_code, po_code, tp_code, tpa_id, or_code, sc_code, ins_policyno, inc_memberid, poc_type," &
                        " ind_pfdate, ind_pto, ind_maxlimit, ind_ipmaxlimit, op_concopaymentper, op_copaymentper, opn_deductper, opn_prodeductper, op_deductamt, opn_prodeductamt," &
                        " ipn_copayphper, ipn_copayprocper, ipc_coperbasedon, opc_coperbasedon, opc_copayforall, inc_reason) values (@p0, @p1, @p2, @p3, @p4, @p5, @p6, @p7, @p8," &
                        " @p9, @p10, @p11, @p12, @p13, @p14, @p15, @p16, @p17, @p18, @p19, @p20, @p21, @p22, @p23, @p24, @p25) returning ins_slno", visit.PatientNo,
                        insurance.InsuranceCode, insurance.PolicyCode, insurance.TPACode, insurance.TPAId, insurance.OrganisationCode, insurance.SchemeCode, insurance.PolicyNumber,
                        insurance.InsuranceMemberID, insurance.PolicyType, insurance.FromDate, insurance.ToDate, insurance.MaxLimit_OP, insurance.IpMaxLimit,
                        insurance.OPConsultCoPaymentPer, insurance.OPCoPaymentPer, insurance.OpDeductPer, insurance.OpDeductProcPer, insurance.OPDeductAmt,
                        insurance.OpDeductProcAmount, insurance.IPCoPayPHPer, insurance.IPCoPayProcPer, insurance.IPCoPerBasedOn, insurance.OPCoPerBasedOn,
                        insurance.OPCopayForAll, insurance.Reason).ToString()
                    visit.InsuranceNo = receipt.Ins_SlNo
                End If
                ' This upsert stores 1 on the first call and afterwards adds 1 and returns the new
                ' value, e.g. 41 becomes 42. Every doctor row of this save shares the number.
                visit.VisitSlNo = tx.ExecuteScalar("insert into numbersequence as q (nsc_prefix, nsn_last) values ('VISIT', 1) on conflict (nsc_prefix)" &
                    " do update set nsn_last = q.nsn_last + 1 returning nsn_last").ToString()
                ' A caller-supplied key is kept. Only a null or empty one draws from the
                ' 'VISITKEY' counter.
                If String.IsNullOrEmpty(visit.VisitSlNoUnique) Then
                    visit.VisitSlNoUnique = tx.ExecuteScalar("insert into numbersequence as q (nsc_prefix, nsn_last) values ('VISITKEY', 1) on conflict (nsc_prefix)" &
                        " do update set nsn_last = q.nsn_last + 1 returning nsn_last").ToString()
                End If
                ' Each entry is {receipt code, doctor, gross, discount, tax}. The sums and the
                ' receiptdetail insert read these positions, so keep this order.
                Dim fees As New List(Of Object())
                ' Rpc_Ent "V" codes the registration line RN instead of RG, and gives the visits
                ' vsc_from 'V' instead of 'R'.
                Dim revisit As Boolean = receipt.Rpc_Ent = "V"
                ' The registration line has no doctor and no discount. It is skipped when regFee
                ' is zero or less.
                If regFee > 0 Then fees.Add({If(revisit, "RN", "RG"), Nothing, regFee, 0D, regTax})
                For Each row As DataRow In doctors.Rows
                    ' Val turns non-numeric text into 0. The consultation line is added even at a
                    ' zero fee, while advance and special lines need a positive amount.
                    fees.Add({"CN", row("DoCode"), Val(row("ConsultFee")), Val(row("DisAmount")), Val(row("TaxAmt"))})
                    If Val(row("AdvFee")) > 0 Then fees.Add({"AD", row("DoCode"), Val(row("AdvFee")), 0D, Val(row("AdvTaxAmt"))})
                    If Val(row("SpecialFee")) > 0 Then fees.Add({"SP", row("DoCode"), Val(row("SpecialFee")), 0D, Val(row("SplTaxAmt"))})
                Next
                receipt.Rpn_GroAmt = fees.Sum(Function(f) CDec(f(2)))
                receipt.Rpn_DisAmt = fees.Sum(Function(f) CDec(f(3)))
                Dim tax As Decimal = fees.Sum(Function(f) CDec(f(4)))
                ' Worked example: regFee 100 with tax 5, consult 500 less 50, and advance 200 with
                ' tax 10 give gross 800, discount 50, tax 15 and net 765.
                receipt.Rpn_NetAmt = receipt.Rpn_GroAmt - receipt.Rpn_DisAmt + tax
                ' Rpc_Cacr 'R' credits the whole net. Otherwise an Ins_SlNo of Nothing credits 0,
                ' and any other value, "" included, credits net minus Rpn_PtPayable, e.g. 765 −
                ' 200 = 565.
                Dim credit As Decimal = If(receipt.Rpc_Cacr = "R", receipt.Rpn_NetAmt, If(receipt.Ins_SlNo Is Nothing, 0D, receipt.Rpn_NetAmt - receipt.Rpn_PtPayable))
                ' rpc_no starts as '' because it is built from the returned serial. Outstanding
                ' equals credit, while payable, cash and collected start at net − credit until the
                ' payment update. An Ins_SlNo of "" is stored as null.
                receipt.Rpc_SlNo = tx.ExecuteScalar("insert into receiptmast (rpc_no, rpd_date, pt_no, mh_code, cu_code, rpc_cacr, rpn_groamt, rpn_disamt, rpn_tottax, rpn_netamt," &
                    " rpn_credit, rpn_outstand, rpn_ptpayable, rpn_cash, rpn_collected, vsc_slno, us_code, cn_code, bl_code, rpc_type, rpc_ent, ins_slno, rpn_totcopayment)" &
                    " values ('', @p0, @p1, @p2, @p3, @p4, @p5, @p6, @p7, @p8, @p9, @p9, @p8 - @p9, @p8 - @p9, @p8 - @p9, @p10, @p11, @p12, @p13, 'OP', @p14, nullif(@p15, ''), @p16) returning rpc_slno",
                    visit.VisitDate, visit.PatientNo, visit.mh_Code, receipt.Cu_Code, receipt.Rpc_Cacr, receipt.Rpn_GroAmt, receipt.Rpn_DisAmt, tax, receipt.Rpn_NetAmt,
                    credit, visit.VisitSlNo, receipt.UserCode, visit.cn_Code, receipt.Bl_Code, receipt.Rpc_Ent, receipt.Ins_SlNo, receipt.Rpn_TotCoPayment).ToString()
                ' A renewal paid with the visit renews the registration from the visit date.
                If revisit AndAlso regFee > 0 Then tx.ExecuteNonQuery("update patient set ptd_renw = @p1 where pt_no = @p0", visit.PatientNo, visit.VisitDate)
                ' For example, serial 1234 gives OPR1234.
                receipt.Rpc_No = "OPR" & receipt.Rpc_SlNo
                tx.ExecuteNonQuery("update receiptmast set rpc_no = @p1 where rpc_slno = @p0::int", receipt.Rpc_SlNo, receipt.Rpc_No)
                ' Total advance applied, which the payment update takes from the patient's share.
                ' For example, a share of 200 with advance 50, card 100 and cheque 0 leaves cash
                ' 50 and collected 150; greatest keeps cash from going below 0.
                Dim advance As Decimal = 0
                ' A Nothing table is replaced by an empty one, so no settlement is written. Column
                ' 0 is ar_slno and column 1 is the amount.
                For Each taken As DataRow In If(advances, New DataTable).Rows
                    tx.ExecuteNonQuery("insert into advancesettle (ar_slno, rpc_slno, asn_amount) values (@p0::int, @p1::int, @p2::numeric)", taken(0), receipt.Rpc_SlNo, taken(1))
                    ' Each advance is both linked to this receipt and added to that advance's
                    ' settled total.
                    tx.ExecuteNonQuery("update advancereceipt set arn_settledamt = arn_settledamt + @p1::numeric where ar_slno = @p0::int", taken(0), taken(1))
                    advance += CDec(taken(1))
                Next
                ' The patient's share is paid first from the advances taken (ar_slno, amount), then by card and cheque; cash pays the rest.
                tx.ExecuteNonQuery("update receiptmast set rpn_card = @p1, rpn_cheque = @p2, rpn_cash = greatest(rpn_ptpayable - @p3 - @p1 - @p2, 0), rpn_collected = rpn_ptpayable - @p3," &
                    " bkc_code = nullif(@p4, '0'), sw_code = nullif(@p5, '0'), bp_code = nullif(@p6, '0'), rpc_cardno = @p7, rpc_cardname = @p8, rpc_ccauthcode = @p9 where rpc_slno = @p0::int",
                    receipt.Rpc_SlNo, receipt.Rpn_Card, receipt.Rpn_Cheque, advance, receipt.Bkc_Code, receipt.Sw_Code, receipt.Bp_Code, receipt.Rpc_CardNo, receipt.Rpc_CardName, receipt.Rpc_CcAuthCode)
                ' Lines are numbered from 1 in fee order: registration first, then each doctor's
                ' CN, AD and SP. Each line's net is computed in SQL as gross − discount + tax.
                For i As Integer = 0 To fees.Count - 1
                    tx.ExecuteNonQuery("insert into receiptdetail (rpc_slno, rpn_no, rpc_code, do_code, rpn_groamt, rpn_disamt, rpn_tottax, rpn_netamt)" &
                        " values (@p0::int, @p1, @p2, @p3, @p4, @p5, @p6, @p4 - @p5 + @p6)", receipt.Rpc_SlNo, i + 1, fees(i)(0), fees(i)(1), fees(i)(2), fees(i)(3), fees(i)(4))
                Next
                For Each row As DataRow In doctors.Rows
                    ' A Token of 0 or non-numeric text is generated instead. GenerateToken must
                    ' return a first row, and it reads through db, not tx.
                    Dim token As Integer = Val(row("Token"))
                    If token = 0 Then token = Val(GenerateToken(visit.VisitDate, row("DoCode"), row("SessionCode"), visit.mh_Code).Rows(0)("TokenNo").ToString())
                    ' vs_no repeats vsc_slno. Only the first doctor row carries regFee as
                    ' vsn_renfee, so the fee is not repeated for each doctor.
                    tx.ExecuteNonQuery("insert into opvisit (vsc_slno, vsc_slnouniq, vs_no, mh_code, pt_no, do_code, cs_code, dp_code, vsd_date, vsn_token, rpc_slno, bk_slno," &
                        " vsc_type, vsc_from, vsn_fee, vsc_mlc, vsc_ent, cn_code, us_code, vsn_renfee, ins_slno) values (@p0, @p1, @p0, @p2, @p3, @p4, @p5, @p6, @p7, @p8, @p9::int, @p10, @p11, @p12," &
                        " @p13, @p14, @p15, @p16, @p17, @p18, nullif(@p19, ''))", visit.VisitSlNo, visit.VisitSlNoUnique, visit.mh_Code, visit.PatientNo, row("DoCode"), row("SessionCode"), row("Dpcode"),
                        visit.VisitDate, token, receipt.Rpc_SlNo, visit.App_BkSlno, visit.vsc_Type, If(revisit, "V", "R"), Val(row("ConsultFee")), If(visit.MLC, "Y", "N"),
                        If(visit.EmergencyVisit, "Y", "N"), visit.cn_Code, receipt.UserCode, If(row Is doctors.Rows(0), regFee, 0D), visit.InsuranceNo)
                Next
            End Sub)
            ' On success, visit also holds VisitSlNo, VisitSlNoUnique and, for a newly stored
            ' policy, InsuranceNo.
            Return message
        End Function
    End Class
End Namespace
