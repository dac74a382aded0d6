Imports System.Web
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls
Imports Cylaza.Mediware.CAS.Domain
Imports Cylaza.Mediware.CAS.SqlDataLayer

Partial Class Registration
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Re-prices every visit row in RptRegistration and rebinds the repeater. For each item it
    ''' fetches the doctor's fee, sets the advance and special fees and computes the discount under
    ''' the active insurance mode. It then builds a row in dtData and totals it. After binding, it
    ''' recalculates tax per item. When the repeater has no items, it prices the footer entry row
    ''' instead. It finishes with GetAmount, LoadRights and the client scripts. Any exception is
    ''' logged and swallowed, so the page keeps whatever state had been reached.
    ''' </summary>
    Private Sub schemewiseregistrationfee()
        Dim dtData As New DataTable
        Dim j As Integer = 0
        Dim ItemSlno As Integer = 0
        Dim Gendfunc As New GenFunction
        Dim odr As DataRow
        Dim regDate As DateTime
        ' The columns are added with no type, so each one is a String column and every numeric
        ' value is stored as text. The names must match what the repeater's item template binds
        ' to.
        dtData.Columns.Add("Slno")
        dtData.Columns.Add("Department")
        dtData.Columns.Add("Dpcode")
        dtData.Columns.Add("Doctor")
        dtData.Columns.Add("DoCode")
        dtData.Columns.Add("Session")
        dtData.Columns.Add("SessionCode")
        dtData.Columns.Add("ConsultingRoom")
        dtData.Columns.Add("ConRoomCode")
        dtData.Columns.Add("TimeOrToken")
        dtData.Columns.Add("ConsultFee")
        dtData.Columns.Add("AdvFee")
        dtData.Columns.Add("SpecialFee")
        dtData.Columns.Add("Amount")
        dtData.Columns.Add("DisPerc")
        dtData.Columns.Add("DisAmount")
        dtData.Columns.Add("pd_code")
        dtData.Columns.Add("Removed")
        dtData.Columns.Add("Saved")
        dtData.Columns.Add("Edited")
        dtData.Columns.Add("ItemSlno")
        dtData.Columns.Add("Token")
        dtData.Columns.Add("dacode")
        dtData.Columns.Add("dccode")
        dtData.Columns.Add("deduct")
        dtData.Columns.Add("copayper")
        dtData.Columns.Add("copay")
        dtData.Columns.Add("AdvDisAmount")
        dtData.Columns.Add("AdvDisPerc")
        dtData.Columns.Add("SplDisAmount")
        dtData.Columns.Add("SplDisPerc")
        dtData.Columns.Add("ConDisAmount")
        dtData.Columns.Add("ConDisPerc")
        dtData.Columns.Add("rgdacode")
        dtData.Columns.Add("rgdccode")
        dtData.Columns.Add("advdacode")
        dtData.Columns.Add("advdccode")
        dtData.Columns.Add("spldacode")
        dtData.Columns.Add("spldccode")
        dtData.Columns.Add("condacode")
        dtData.Columns.Add("condccode")
        dtData.Columns.Add("VstFees")
        dtData.Columns.Add("Tax")
        dtData.Columns.Add("TaxCode")
        dtData.Columns.Add("TaxSalePer")
        dtData.Columns.Add("Sgstper")
        dtData.Columns.Add("TaxAmt")
        dtData.Columns.Add("ChTax")
        dtData.Columns.Add("CrTax")
        dtData.Columns.Add("AdvTaxAmt")
        dtData.Columns.Add("SplTaxAmt")
        dtData.Columns.Add("VSC_CONFEE_RENEWED")
        Dim docFee As New DoctorBLL
        Dim dtDoctors As New DataTable
        Dim settings As New AppSettings
        Dim objRegBll As New RegistrationBLL
        Dim dtAdvBookPatList As New DataTable
        Dim DisAmt As Decimal
        Dim DedConsFee1 As Decimal
        Dim DedConsFeePer1 As Decimal
        Dim CopayAftDed As Decimal
        Dim Discount As Decimal
        Dim Amt As Decimal
        Dim DInewC As Decimal
        Dim DisPer As Decimal
        Dim DedAmt1 As Decimal
        Dim NewcopayPer As Decimal
        Dim GrossCopay As Decimal
        Dim GrosscopayAftDed As Decimal
        Dim netcopayAftDed As Decimal
        Dim DiscountAftercopayPer As Decimal
        Dim netDiscount As Decimal
        Dim Denominator As Decimal
        Dim Newcopay As Decimal
        Dim rptview As Double
        Dim dtSchemeRate As DataTable
        Try
            ' An empty or non-date value here throws, so nothing is rebound and the method ends in
            ' the Catch block.
            Dim dtDoctor As DateTime = CDate(hfDocDate.Value)
            Dim dtOPfees As New DataTable
            ' The code expects at least one row, because an empty result throws at Rows(0). advFee
            ' is only replaced when opn_advfee is non-empty; otherwise it keeps its current value.
            ' advFee is read once here, before the loop, so a value zeroed for one row stays
            ' "0.00" for every later row.
            dtOPfees = objRegBll.GetOPFeeDetails(hfmhcode.Value)
            If dtOPfees.Rows(0).Item("opn_advfee").ToString() <> "" Then
                advFee = dtOPfees.Rows(0).Item("opn_advfee").ToString()
            End If
            pattype = "cmbPatientType"
            GetPatientTypeDetails(pattype)
            Dim fees() As String
            Dim DoCodeNew As String
            ' When the page is opened from patient search or visit entry search, each item is
            ' priced with its own doctor code and the visit serial. Otherwise every item is priced
            ' with hfDoCode and an empty visit serial.
            For d = 0 To RptRegistration.Items.Count - 1
                If Request("from") = "Patientsearch" Or Request("from") = "OPVisitEntrySearch" Then
                    dtDoctors = docFee.GetDoctorFee(txtPatientID.Value, CType(RptRegistration.Items(d).FindControl("hidDoCode"), HtmlInputHidden).Value, hdnvisitslno.Value, dtDoctor, hdnschemecode.Value, cmbPatientType.SelectedValue, hfmhcode.Value, cmbChartFor.SelectedValue, If(chkcrosscnsltn.Checked = True, "Y", "N"))
                    DoCodeNew = CType(RptRegistration.Items(d).FindControl("hidDoCode"), HtmlInputHidden).Value
                Else
                    dtDoctors = docFee.GetDoctorFee(txtPatientID.Value, hfDoCode.Value, "", dtDoctor, hdnschemecode.Value, cmbPatientType.SelectedValue, hfmhcode.Value, cmbChartFor.SelectedValue, If(chkcrosscnsltn.Checked = True, "Y", "N"))
                    DoCodeNew = hfDoCode.Value
                End If
                ' Items for which no fee row comes back are not added to dtData, so they disappear
                ' when the repeater is rebound.
                If dtDoctors.Rows.Count > 0 Then
                    ' ConsultFee comes back as a comma-separated list. Part 0 is the consultation
                    ' fee and part 1 the discount percent. Part 2 goes to hidactfeedslno, part 4
                    ' is the renewal flag, part 5 the pd_code and part 6 the code tested for visit
                    ' fees. A list with fewer than seven parts throws IndexOutOfRange and ends in
                    ' the Catch block.
                    fees = dtDoctors.Rows(0).Item("ConsultFee").Split(",")
                    odr = dtData.NewRow
                    ' j counts only the rows actually added, so Slno stays 1..n with no gaps even
                    ' when items are skipped.
                    j = j + 1
                    odr.Item("Slno") = j
                    odr.Item("Department") = CType(RptRegistration.Items(d).FindControl("hiddepartment"), HtmlInputHidden).Value
                    odr.Item("Dpcode") = CType(RptRegistration.Items(d).FindControl("hiddpcode"), HtmlInputHidden).Value
                    odr.Item("Doctor") = CType(RptRegistration.Items(d).FindControl("hidDoctor"), HtmlInputHidden).Value
                    odr.Item("DoCode") = CType(RptRegistration.Items(d).FindControl("hidDoCode"), HtmlInputHidden).Value
                    odr.Item("Session") = CType(RptRegistration.Items(d).FindControl("hidSession"), HtmlInputHidden).Value
                    odr.Item("SessionCode") = CType(RptRegistration.Items(d).FindControl("hidSessionCode"), HtmlInputHidden).Value
                    Dim DoCode As String = CType(RptRegistration.Items(d).FindControl("hidSessionCode"), HtmlInputHidden).Value
                    odr.Item("ConsultingRoom") = CType(RptRegistration.Items(d).FindControl("hidConsultingRoom"), HtmlInputHidden).Value
                    odr.Item("ConRoomCode") = CType(RptRegistration.Items(d).FindControl("hidConRoomCode"), HtmlInputHidden).Value
                    odr.Item("TimeOrToken") = CType(RptRegistration.Items(d).FindControl("hidTimeOrToken"), HtmlInputHidden).Value
                    odr.Item("Token") = CType(RptRegistration.Items(d).FindControl("hidToken"), HtmlInputHidden).Value
                    ' With an empty fee part, the ConsultFee column stays DBNull and hfConsultFee
                    ' keeps its previous value.
                    If fees(0) <> "" Then
                        ' FormatNumber rounds to decimalCount places. With GroupDigits set to
                        ' False it writes no thousands separators, so Convert.ToDecimal can read
                        ' the text back later, as the discount-after-copay step does.
                        odr.Item("ConsultFee") = FormatNumber(fees(0), Convert.ToInt32(decimalCount), , , TriState.False)
                        hfConsultFee.Value = fees(0)
                    End If
                    ' In the appointment flow, the special fee is worked out first into the splFee
                    ' member, and then the booking checks may zero both fees. In the other flow,
                    ' the advance fee is decided first and the special fee is written straight
                    ' into the row.
                    If Request("From") = "Appointment" Or hidFromApp.Value = "Y" Then
                        ' A positive consultation fee with hdnSplFeeBasedConsFee = "Y" takes the
                        ' scheme-specific special fee. Otherwise the item's time or token number
                        ' is compared with the doctor's priority token start. For example, with a
                        ' start of 20, token 5 gets the non-scheme special fee and token 25 gets
                        ' "0.00".
                        If Val(fees(0)) > 0 And hdnSplFeeBasedConsFee.Value = "Y" Then
                            Dim dbSplFee As New DoctorBLL
                            splFee = dbSplFee.GetSpecialFeeForDoctors(DoCodeNew, Session("HoCode"), hdnschemecode.Value)
                        Else
                            Dim strSessionCodeNew As String = ""
                            Dim intTimeOrToken As Integer = 0
                            Dim intPriorityTokenstartno As Integer = 0
                            strSessionCodeNew = CType(RptRegistration.Items(d).FindControl("hidSessionCode"), HtmlInputHidden).Value
                            intTimeOrToken = Val(CType(RptRegistration.Items(d).FindControl("hidTimeOrToken"), HtmlInputHidden).Value)
                            intPriorityTokenstartno = objRegBll.GetPriorityTokenStartNo(DoCodeNew, strSessionCodeNew, Session("hoCode"))
                            If intTimeOrToken < intPriorityTokenstartno Then
                                Dim dbSplFee As New DoctorBLL
                                splFee = dbSplFee.GetSpecialFeeForDoctors(DoCodeNew, Session("HoCode"), "")
                            Else
                                splFee = "0.00"
                            End If
                        End If
                        ' regDate is handed to ConvertToDate along with txtRegDate in dd/MM/yyyy
                        ' form. It is only used by the booking lookups that follow.
                        Gendfunc.ConvertToDate(txtRegDate.Value, regDate, "dd/MM/yyyy")
                        ' A booking serial switches on the advance-booking rules. Menu "V" looks
                        ' up the booked-patient list and "R" the new-patient list. For any other
                        ' menu value, dtAdvBookPatList keeps its earlier contents, which may be a
                        ' previous item's result because it is declared outside the loop.
                        If hdnbkslno.Value <> "" Then
                            If hfmenu.Value = "V" Then
                                dtAdvBookPatList = objRegBll.GetAdvanceBookedPatientList(regDate, Session("HoCode"), hdnbkslno.Value.Trim(), "", "")
                            ElseIf hfmenu.Value = "R" Then
                                dtAdvBookPatList = objRegBll.GetAdvanceBookedPatientListNewPatient(regDate, Session("HoCode"), hdnbkslno.Value.Trim())
                            End If
                            If Not dtAdvBookPatList Is Nothing AndAlso dtAdvBookPatList.Rows.Count > 0 Then
                                ' When ADV_FROM is empty or "WP", both fees are zeroed if the
                                ' booking has an RPC_SLNO or ADC_CONSULTFEE is "Y"; otherwise
                                ' advFee is kept. Any other ADV_FROM zeroes both fees. A booking
                                ' serial with no matching booking row zeroes only the advance fee.
                                If dtAdvBookPatList.Rows(0)("ADV_FROM").ToString() = "" Or dtAdvBookPatList.Rows(0)("ADV_FROM").ToString() = "WP" Then
                                    If Not IsDBNull(dtAdvBookPatList.Rows(0)("RPC_SLNO")) Then
                                        advFee = "0.00"
                                        splFee = "0.00"
                                    ElseIf IsDBNull(dtAdvBookPatList.Rows(0)("RPC_SLNO")) And dtAdvBookPatList.Rows(0)("ADC_CONSULTFEE") = "Y" Then
                                        advFee = "0.00"
                                        splFee = "0.00"
                                    Else
                                        odr.Item("AdvFee") = advFee
                                    End If
                                Else
                                    advFee = "0.00"
                                    splFee = "0.00"
                                End If
                            Else
                                advFee = "0.00"
                            End If
                        End If
                        ' Both fees are written after all the zeroing decisions, so the row
                        ' reflects the final values rather than the assignment made in the Else
                        ' branch above.
                        odr.Item("AdvFee") = advFee
                        odr.Item("SpecialFee") = splFee
                    Else

                        ' The same booking rules apply here, except that without a booking serial
                        ' the advance fee is zero. The special fee below is written directly into
                        ' the row, so the splFee zeroing in this block does not change it.
                        If hdnbkslno.Value <> "" Then
                            Gendfunc.ConvertToDate(txtRegDate.Value, regDate, "dd/MM/yyyy")
                            If hfmenu.Value = "V" Then
                                dtAdvBookPatList = objRegBll.GetAdvanceBookedPatientList(regDate, Session("HoCode"), hdnbkslno.Value.Trim(), "", "")
                            ElseIf hfmenu.Value = "R" Then
                                dtAdvBookPatList = objRegBll.GetAdvanceBookedPatientListNewPatient(regDate, Session("HoCode"), hdnbkslno.Value.Trim())
                            End If
                            If Not dtAdvBookPatList Is Nothing AndAlso dtAdvBookPatList.Rows.Count > 0 Then
                                If dtAdvBookPatList.Rows(0)("ADV_FROM").ToString() = "" Or dtAdvBookPatList.Rows(0)("ADV_FROM").ToString() = "WP" Then
                                    If Not IsDBNull(dtAdvBookPatList.Rows(0)("RPC_SLNO")) Then
                                        advFee = "0.00"
                                        splFee = "0.00"
                                    ElseIf IsDBNull(dtAdvBookPatList.Rows(0)("RPC_SLNO")) And dtAdvBookPatList.Rows(0)("ADC_CONSULTFEE") = "Y" Then
                                        advFee = "0.00"
                                        splFee = "0.00"
                                    Else
                                        odr.Item("AdvFee") = advFee
                                    End If
                                Else
                                    advFee = "0.00"
                                    splFee = "0.00"
                                End If
                            Else
                                advFee = "0.00"
                            End If
                        Else
                            advFee = "0.00"
                        End If
                        odr.Item("AdvFee") = advFee
                        ' The special-fee choice mirrors the appointment flow. The one difference
                        ' is that a token at or past the priority start keeps the special fee
                        ' already shown in the item's txtrptsplfee, instead of "0.00".
                        If Val(fees(0)) > 0 And hdnSplFeeBasedConsFee.Value = "Y" Then
                            Dim dbSplFee As New DoctorBLL
                            odr.Item("SpecialFee") = dbSplFee.GetSpecialFeeForDoctors(DoCodeNew, Session("HoCode"), hdnschemecode.Value)
                        Else
                            Dim strSessionCodeNew As String = ""
                            Dim intTimeOrToken As Integer = 0
                            Dim intPriorityTokenstartno As Integer = 0
                            strSessionCodeNew = CType(RptRegistration.Items(d).FindControl("hidSessionCode"), HtmlInputHidden).Value
                            intTimeOrToken = Val(CType(RptRegistration.Items(d).FindControl("hidTimeOrToken"), HtmlInputHidden).Value)
                            intPriorityTokenstartno = objRegBll.GetPriorityTokenStartNo(DoCodeNew, strSessionCodeNew, Session("hoCode"))
                            If intTimeOrToken < intPriorityTokenstartno Then
                                Dim dbSplFee As New DoctorBLL
                                odr.Item("SpecialFee") = dbSplFee.GetSpecialFeeForDoctors(DoCodeNew, Session("HoCode"), "")
                            Else
                                odr.Item("SpecialFee") = CType(RptRegistration.Items(d).FindControl("txtrptsplfee"), HtmlGenericControl).InnerText
                            End If
                        End If

                    End If
                    ' DisPerc and ConDisPerc always receive a string here ("0.00" or the formatted
                    ' percent). That is why later checks on them compare against "" rather than
                    ' DBNull.
                    If fees(1) = "" Then
                        odr.Item("DisPerc") = "0.00"
                        odr.Item("ConDisPerc") = "0.00"
                    Else
                        odr.Item("DisPerc") = FormatNumber(fees(1), Convert.ToInt32(decimalCount), , , TriState.False)
                        odr.Item("ConDisPerc") = FormatNumber(fees(1), Convert.ToInt32(decimalCount), , , TriState.False)
                    End If
                    ' hidactfeedslno is overwritten for every added row, so after the loop it
                    ' holds the fee serial of the last one.
                    hidactfeedslno.Value = fees(2)
                    ' The pd_code from the fee list takes priority; the item's hidden hidpd_code
                    ' is only a fallback when that part is empty.
                    odr.Item("pd_code") = If(fees(5) = "", CType(RptRegistration.Items(d).FindControl("hidpd_code"), HtmlInputHidden).Value, fees(5))
                    ' VstFees becomes "Y" only when the consultation fee is positive and part 6 is
                    ' empty, "V" or "N". For example, fee 300 with part 6 "V" gives "Y" and copies
                    ' part 4 as the renewal flag, while fee 0 gives "N" for both.
                    If Val(fees(0)) > 0 And (fees(6) = "" Or fees(6) = "V" Or fees(6) = "N") Then 'added new condition for consultation fee renewal
                        odr.Item("VstFees") = "Y"
                        odr.Item("VSC_CONFEE_RENEWED") = fees(4)
                    Else
                        odr.Item("VstFees") = "N"
                        odr.Item("VSC_CONFEE_RENEWED") = "N"
                    End If
                    ' On the registration menu, outside the "VU"/"RU" update paths, the discount
                    ' follows the page-level insurance check box and radio buttons. In every other
                    ' case it follows the rows selected in grdInsurance.
                    If hfmenu.Value = "R" And (hdupdfrom.Value <> "VU" And hdupdfrom.Value <> "RU") Then
                        If chkInsurance.Checked = True Then
                            NewcopayPer = GetCoperBasedOnCategory(odr.Item("pd_code"))
                            If rdoCoPayGross.Checked = True Then
                                ' The gross and net copay modes both apply the discount percent
                                ' straight to the fee. For example, 500 at 10% gives 50.
                                DisAmt = (Convert.ToDecimal(IIf(fees(0) = "", "0", fees(0))) * Convert.ToDecimal(IIf(IsDBNull(odr.Item("DisPerc")), "0", odr.Item("DisPerc")))) / 100
                                odr.Item("DisAmount") = FormatNumber(DisAmt, Convert.ToInt32(decimalCount), , , TriState.False)

                            ElseIf rdoCoPayNet.Checked = True Then

                                DisAmt = (Convert.ToDecimal(IIf(fees(0) = "", "0", fees(0))) * Convert.ToDecimal(IIf(IsDBNull(odr.Item("DisPerc")), "0", odr.Item("DisPerc")))) / 100
                                odr.Item("DisAmount") = FormatNumber(DisAmt, Convert.ToInt32(decimalCount), , , TriState.False)


                            ElseIf rdoDisAftCopay.Checked = True Then

                                ' The discount-after-copay mode discounts only what is left once
                                ' the deduction and copay are taken off. Take fee 1000 and
                                ' deduction amount 100: copay 20% of 900 is 180, leaving 1000 -
                                ' (180 + 100) = 720, and a 10% discount gives 72. This uses the
                                ' formatted ConsultFee column, so a DBNull fee counts as 0.
                                DInewC = Convert.ToDecimal(IIf(IsDBNull(odr.Item("ConsultFee")), "0", odr.Item("ConsultFee")))

                                ' The copay percent for the pd_code category wins. Only a zero
                                ' result falls back to the page's txtCoPayPer.
                                If NewcopayPer = 0 Then
                                    NewcopayPer = Val(txtCoPayPer.Value)
                                End If
                                DisPer = Val(txtDeductConsultPer.Value)

                                ' A deduction amount is used only when it is below the fee.
                                ' Otherwise, or when it is 0, the deduction percent applies
                                ' instead. For example, 5% of 1000 gives 50.
                                If Val(txtDedAmtConsult.Value) < DInewC Then
                                    DedAmt1 = Val(txtDedAmtConsult.Value)
                                Else
                                    DedAmt1 = 0.0
                                End If
                                If DedAmt1 = 0 And Not DisPer = 0 And DInewC > 0 Then
                                    DedAmt1 = DInewC * (DisPer / 100)

                                End If

                                GrosscopayAftDed = 0
                                If NewcopayPer > 0 And DInewC > 0 And DInewC - DedAmt1 > 0 Then
                                    GrosscopayAftDed = (DInewC - DedAmt1) * (NewcopayPer / 100)
                                End If
                                DiscountAftercopayPer = (DInewC - (GrosscopayAftDed + DedAmt1))
                                netDiscount = Convert.ToDecimal(IIf(odr.Item("DisPerc") = "", "0", odr.Item("DisPerc")))
                                DisAmt = 0
                                ' When the deduction plus copay uses up the whole fee, or the
                                ' percent is zero, DisAmt stays 0 and DisAmount is left DBNull.
                                If netDiscount > 0 And DiscountAftercopayPer > 0 Then
                                    Denominator = (DiscountAftercopayPer * (netDiscount / 100))
                                    DisAmt = Denominator
                                    odr.Item("DisAmount") = FormatNumber(DisAmt, Convert.ToInt32(decimalCount), , , TriState.False)
                                End If
                            End If
                        Else
                            ' Without insurance, the plain percentage discount applies, the same
                            ' as in the gross mode.
                            DisAmt = (Convert.ToDecimal(IIf(fees(0) = "", "0", fees(0))) * Convert.ToDecimal(IIf(IsDBNull(odr.Item("DisPerc")), "0", odr.Item("DisPerc")))) / 100
                            odr.Item("DisAmount") = FormatNumber(DisAmt, Convert.ToInt32(decimalCount), , , TriState.False)
                        End If
                    Else
                        ' Each checked grid row recomputes DisAmt and DisAmount. With several
                        ' checked rows, the last one's result is what remains. The N and G bases
                        ' use the plain percentage, and D uses the deduction-then-copay formula.
                        Dim GridCheck As Boolean = False
                        For i = 0 To grdInsurance.Rows.Count - 1
                            Dim Chk As Boolean
                            Chk = CType(grdInsurance.Rows(i).FindControl("chkSelect"), CheckBox).Checked

                            If Chk = True Then
                                GridCheck = True
                                NewcopayPer = GetCoperBasedOnCategory(odr.Item("pd_code"))
                                ' In the "D" case, the deduction percent and amount read here from
                                ' the grid row are replaced by the page text-box values further
                                ' down.
                                DedConsFeePer1 = Val(CType(grdInsurance.Rows(i).FindControl("hidDeductper"), HtmlInputHidden).Value)
                                DedAmt1 = Val(CType(grdInsurance.Rows(i).FindControl("hidDeductAmt"), HtmlInputHidden).Value)
                                If NewcopayPer = 0 Then
                                    ' Only a zero category copay falls back to the grid row's
                                    ' hidCopayper value.
                                    NewcopayPer = CType(grdInsurance.Rows(i).FindControl("hidCopayper"), HtmlInputHidden).Value
                                End If
                                Dim cBased As String = CType(grdInsurance.Rows(i).FindControl("hidBased"), HtmlInputHidden).Value

                                If cBased = "N" Then
                                    DisAmt = (Convert.ToDecimal(IIf(fees(0) = "", "0", fees(0))) * Convert.ToDecimal(IIf(IsDBNull(odr.Item("DisPerc")), "0", odr.Item("DisPerc")))) / 100
                                    odr.Item("DisAmount") = FormatNumber(DisAmt, Convert.ToInt32(decimalCount), , , TriState.False)

                                ElseIf cBased = "G" Then

                                    DisAmt = (Convert.ToDecimal(IIf(fees(0) = "", "0", fees(0))) * Convert.ToDecimal(IIf(IsDBNull(odr.Item("DisPerc")), "0", odr.Item("DisPerc")))) / 100
                                    odr.Item("DisAmount") = FormatNumber(DisAmt, Convert.ToInt32(decimalCount), , , TriState.False)


                                ElseIf cBased = "D" Then
                                    ' This is the same calculation as the discount-after-copay
                                    ' mode above, with the same worked numbers: 1000 fee, 100
                                    ' deduction and 20% copay leave 720, so a 10% discount gives
                                    ' 72.
                                    DedConsFee1 = Convert.ToDecimal(IIf(IsDBNull(odr.Item("ConsultFee")), "0", odr.Item("ConsultFee")))

                                    If NewcopayPer = 0 Then
                                        NewcopayPer = Val(txtCoPayPer.Value)
                                    End If
                                    DedConsFeePer1 = Val(txtDeductConsultPer.Value)

                                    If Val(txtDedAmtConsult.Value) < DedConsFee1 Then
                                        DedAmt1 = Val(txtDedAmtConsult.Value)
                                    Else
                                        DedAmt1 = 0.0
                                    End If
                                    If DedAmt1 = 0 And Not DedConsFeePer1 = 0 And DedConsFee1 > 0 Then
                                        DedAmt1 = DedConsFee1 * (DedConsFeePer1 / 100)

                                    End If

                                    CopayAftDed = 0
                                    If NewcopayPer > 0 And DedConsFee1 > 0 And DedConsFee1 - DedAmt1 > 0 Then
                                        CopayAftDed = (DedConsFee1 - DedAmt1) * (NewcopayPer / 100)
                                    End If
                                    Discount = (DedConsFee1 - (CopayAftDed + DedAmt1))
                                    DisPer = Convert.ToDecimal(IIf(odr.Item("DisPerc") = "", "0", odr.Item("DisPerc")))
                                    DisAmt = 0
                                    If DisPer > 0 And Discount > 0 Then
                                        DisAmt = (Discount * (DisPer / 100))
                                        odr.Item("DisAmount") = FormatNumber(DisAmt, Convert.ToInt32(decimalCount), , , TriState.False)
                                    End If
                                End If

                            End If
                        Next
                        ' When the grid has no rows or none are checked, the plain percentage
                        ' discount applies.
                        If grdInsurance.Rows.Count = 0 Or GridCheck = False Then

                            DisAmt = (Convert.ToDecimal(IIf(fees(0) = "", "0", fees(0))) * Convert.ToDecimal(IIf(IsDBNull(odr.Item("DisPerc")), "0", odr.Item("DisPerc")))) / 100
                            odr.Item("DisAmount") = FormatNumber(DisAmt, Convert.ToInt32(decimalCount), , , TriState.False)

                        End If
                    End If

                    ' ConDisAmount always takes DisAmt, even in the branches that leave DisAmount
                    ' unset. In those branches it gets the formatted 0.
                    odr.Item("ConDisAmount") = FormatNumber(DisAmt, Convert.ToInt32(decimalCount), , , TriState.False)

                    'condacode and condccode
                    If DisAmt > 0 And hidSchemeCode.Value <> "" Then
                        dtSchemeRate = New DataTable
                        dtSchemeRate = New OPBillBLL().GetSchemeRate(hidSchemeCode.Value, odr.Item("pd_code"), Session("HoCode"))
                        If dtSchemeRate.Rows.Count > 0 Then
                            ' ToString on a DBNull column gives "", so a missing code ends up as
                            ' an empty string either way.
                            odr.Item("condacode") = IIf(dtSchemeRate.Rows(0)("Scc_Dacode").ToString() <> "", dtSchemeRate.Rows(0)("Scc_Dacode").ToString(), "")
                            odr.Item("condccode") = IIf(dtSchemeRate.Rows(0)("Scc_Dccode").ToString() <> "", dtSchemeRate.Rows(0)("Scc_Dccode").ToString(), "")
                        Else
                            odr.Item("condacode") = ""
                            odr.Item("condccode") = ""
                        End If
                    Else
                        odr.Item("condacode") = ""
                        odr.Item("condccode") = ""
                    End If

                    ' The row total is the fee minus the discount, plus the advance and special
                    ' fees. For example, 500 - 50 + 100 + 0 = 550, stored unformatted in the
                    ' string column.
                    Amt = (Convert.ToDecimal(IIf(fees(0) = "", "0", fees(0))) - DisAmt)
                    odr.Item("Amount") = Amt + Convert.ToDecimal(IIf(IsDBNull(odr.Item("AdvFee")), "0", odr.Item("AdvFee"))) + _
                        Convert.ToDecimal(IIf(IsDBNull(odr.Item("SpecialFee")), "0", odr.Item("SpecialFee")))
                    ' rptview is overwritten for every added row, so the zero check after binding
                    ' sees only the last row's total.
                    rptview = Val(odr.Item("Amount"))
                    ' The tax fields and the Saved, Removed and Edited flags are copied unchanged
                    ' from the item's controls, so rebinding does not lose them.
                    odr.Item("Tax") = CType(RptRegistration.Items(d).FindControl("lblTax"), Label).Text
                    odr.Item("TaxCode") = CType(RptRegistration.Items(d).FindControl("hidTaxCode"), HtmlInputHidden).Value
                    odr.Item("TaxSalePer") = CType(RptRegistration.Items(d).FindControl("hidSalesperc"), HtmlInputHidden).Value
                    odr.Item("Sgstper") = CType(RptRegistration.Items(d).FindControl("hidSgstper"), HtmlInputHidden).Value
                    odr.Item("TaxAmt") = CType(RptRegistration.Items(d).FindControl("lblTaxAmt"), HtmlInputText).Value
                    odr.Item("ChTax") = CType(RptRegistration.Items(d).FindControl("hidChTax"), HtmlInputHidden).Value
                    odr.Item("CrTax") = CType(RptRegistration.Items(d).FindControl("hidCrTax"), HtmlInputHidden).Value
                    odr.Item("Saved") = CType(RptRegistration.Items(d).FindControl("hidSavd"), HtmlInputHidden).Value
                    odr.Item("Removed") = CType(RptRegistration.Items(d).FindControl("hidRemovd"), HtmlInputHidden).Value
                    odr.Item("Edited") = CType(RptRegistration.Items(d).FindControl("hidEditd"), HtmlInputHidden).Value
                    odr.Item("ItemSlno") = Val(CType(RptRegistration.Items(d).FindControl("hidItemSlno"), HtmlInputHidden).Value)
                    ItemSlno = odr.Item("ItemSlno")
                    dtData.Rows.Add(odr)
                End If
            Next

            ' AcceptChanges marks every row Unchanged before the table is used as the repeater's
            ' data source.
            dtData.AcceptChanges()
            ' If no row was added, DataBind is not called, and the repeater keeps the items it
            ' already had.
            If dtData.Rows.Count > 0 Then
                RptRegistration.DataSource = dtData
                RptRegistration.DataBind()
                ' A last-row total of 0 during a fee recheck, with no scheme change, clicks the
                ' scheme validation element on the client and hides divDictionary.
                If rptview = 0 And Request("FeeRecheck") = "Y" And hdnschemeChanged.Value <> "Y" Then
                    RunScript("$('#txtschemval').click();$('#divDictionary').hide();", True)
                End If
            End If
            ' This runs after DataBind, so it goes over the freshly bound items and recalculates
            ' tax for each one from its doctor code and hidconsultfeedis value, passing the item
            ' index.
            For l = 0 To RptRegistration.Items.Count - 1
                TaxAmountCalculation(CType(RptRegistration.Items(l).FindControl("hidDoCode"), HtmlInputHidden).Value, Val(CType(RptRegistration.Items(l).FindControl("hidconsultfeedis"), HtmlInputHidden).Value), "Y", l, Nothing, Nothing)
            Next
            ' With no items at all, the footer entry row is priced instead. The footer is taken as
            ' the repeater's last control, and its first child holds the named inputs.
            If RptRegistration.Items.Count = 0 Then
                With RptRegistration.Controls(RptRegistration.Controls.Count - 1).Controls(0)
                    If CType(.FindControl("hidFootDoCode"), HtmlInputHidden).Value <> "" Then
                        dtDoctors = docFee.GetDoctorFee(txtPatientID.Value, CType(.FindControl("hidFootDoCode"), HtmlInputHidden).Value, "", dtDoctor, hdnschemecode.Value, cmbPatientType.SelectedValue, hfmhcode.Value, cmbChartFor.SelectedValue, If(chkcrosscnsltn.Checked = True, "Y", "N"))
                        If dtDoctors.Rows.Count > 0 Then
                            fees = dtDoctors.Rows(0).Item("ConsultFee").Split(",")
                            Dim dblFootConfee As Double = 0.0
                            Dim dblFootAdvfee As Double = 0.0
                            Dim dblFootSplFee As Double = 0.0
                            Dim dblFootDiscountper As Double = 0.0
                            Dim dblFootDiscount As Double = 0.0
                            Dim dblFootAmt As Double = 0.0
                            dblFootConfee = Convert.ToDouble(fees(0))
                            hidactfeedslno.Value = fees(2)
                            CType(.FindControl("txtConsultFee"), HtmlInputText).Value = FormatNumber(dblFootConfee, Convert.ToInt32(decimalCount), , , TriState.False)
                            CType(.FindControl("hidFootConsultFee"), HtmlInputHidden).Value = FormatNumber(dblFootConfee, Convert.ToInt32(decimalCount), , , TriState.False)
                            dblFootAdvfee = CType(CType(.FindControl("txtAdvFee"), HtmlInputText).Value, Double)
                            dblFootSplFee = CType(CType(.FindControl("txtSpecialFee"), HtmlInputText).Value, Double)
                            dblFootAmt = CType(CType(.FindControl("txtAmount"), HtmlInputText).Value, Double)
                            dblFootDiscountper = Convert.ToDouble(fees(1))
                            ' The plain percentage discount is the default. The copay and
                            ' deduction modes replace it only when their result is positive. So
                            ' when the deduction plus copay uses up the fee, the footer keeps this
                            ' default, whereas the row path would give 0.
                            dblFootDiscount = (dblFootConfee * dblFootDiscountper) / 100
                            If hfmenu.Value = "R" And (hdupdfrom.Value <> "VU" And hdupdfrom.Value <> "RU") Then
                                If chkInsurance.Checked = True Then
                                    Dim copay As Decimal
                                    ' For the footer, the copay category comes from the pd_code in
                                    ' part 5 of the fee list, not from a hidden field.
                                    copay = GetCoperBasedOnCategory(fees(5))
                                    If rdoCoPayGross.Checked = True Then
                                        dblFootDiscount = (dblFootConfee * dblFootDiscountper) / 100
                                    ElseIf rdoCoPayNet.Checked = True Then
                                        dblFootDiscount = (dblFootConfee * dblFootDiscountper) / 100
                                    ElseIf rdoDisAftCopay.Checked = True Then
                                        ' This is the same deduction-then-copay formula as the row
                                        ' path. The fee, 1000, minus a deduction of 100 leaves
                                        ' 900, copay takes 20% of it (180), and a 10% discount on
                                        ' the remaining 720 gives 72.
                                        Dim discA As Decimal

                                        Dim DedAmt As Decimal
                                        Dim DedConfeePer As Decimal
                                        Dim CopayAftDedu As Decimal
                                        Dim Discountper As Decimal
                                        Dim DiscountAmt As Decimal

                                        discA = dblFootConfee
                                        If copay = 0 Then
                                            copay = Val(txtCoPayPer.Value)
                                        End If
                                        DedConfeePer = Val(txtDeductConsultPer.Value)

                                        If Val(txtDedAmtConsult.Value) < discA Then
                                            DedAmt = Val(txtDedAmtConsult.Value)
                                        Else
                                            DedAmt = 0.0
                                        End If
                                        If DedAmt = 0 And Not DedConfeePer = 0 And discA > 0 Then
                                            DedAmt = discA * (DedConfeePer / 100)

                                        End If

                                        If copay > 0 And discA > 0 And discA - DedAmt > 0 Then
                                            CopayAftDedu = (discA - DedAmt) * (copay / 100)
                                        End If
                                        Discount = (discA - (CopayAftDedu + DedAmt))
                                        Discountper = dblFootDiscountper
                                        If Discountper > 0 And Discount > 0 Then
                                            DiscountAmt = (Discount * (Discountper / 100))
                                            dblFootDiscount = DiscountAmt
                                        End If
                                    End If
                                Else
                                    dblFootDiscount = (dblFootConfee * dblFootDiscountper) / 100
                                End If
                            Else

                                ' As with the rows, the last checked grid row decides the footer
                                ' discount. When no row is checked, or the grid is empty, the
                                ' plain percentage applies.
                                Dim GridCheck As Boolean = False
                                For i = 0 To grdInsurance.Rows.Count - 1
                                    Dim Chk As Boolean
                                    Chk = CType(grdInsurance.Rows(i).FindControl("chkSelect"), CheckBox).Checked

                                    If Chk = True Then
                                        GridCheck = True
                                        Dim copay As Decimal
                                        Dim DedConsFee As Decimal
                                        Dim DedConsFeePer As Decimal
                                        Dim DedAmt As Decimal
                                        Dim CopayAftDedu As Decimal
                                        Dim DiscountAmt As Decimal
                                        copay = GetCoperBasedOnCategory(fees(5))
                                        DedConsFeePer = Val(CType(grdInsurance.Rows(i).FindControl("hidDeductper"), HtmlInputHidden).Value)
                                        DedAmt = Val(CType(grdInsurance.Rows(i).FindControl("hidDeductAmt"), HtmlInputHidden).Value)
                                        If copay = 0 Then
                                            copay = CType(grdInsurance.Rows(i).FindControl("hidCopayper"), HtmlInputHidden).Value
                                        End If
                                        Dim cBased As String = CType(grdInsurance.Rows(i).FindControl("hidBased"), HtmlInputHidden).Value

                                        If cBased = "N" Then

                                            dblFootDiscount = (dblFootConfee * dblFootDiscountper) / 100
                                        ElseIf cBased = "G" Then
                                            dblFootDiscount = (dblFootConfee * dblFootDiscountper) / 100

                                        ElseIf cBased = "D" Then
                                            DedConsFee = dblFootConfee

                                            If copay = 0 Then
                                                copay = Val(txtCoPayPer.Value)
                                            End If
                                            DedConsFeePer = Val(txtDeductConsultPer.Value)

                                            If Val(txtDedAmtConsult.Value) < DedConsFee Then
                                                DedAmt = Val(txtDedAmtConsult.Value)
                                            Else
                                                DedAmt = 0.0
                                            End If
                                            If DedAmt = 0 And Not DedConsFeePer = 0 And DedConsFee > 0 Then
                                                DedAmt = DedConsFee * (DedConsFeePer / 100)

                                            End If

                                            If copay > 0 And DedConsFee > 0 And DedConsFee - DedAmt > 0 Then
                                                CopayAftDedu = (DedConsFee - DedAmt) * (copay / 100)
                                            End If
                                            Discount = (DedConsFee - (CopayAftDedu + DedAmt))
                                            DisPer = dblFootDiscountper
                                            If DisPer > 0 And Discount > 0 Then
                                                DiscountAmt = (Discount * (DisPer / 100))
                                                dblFootDiscount = DiscountAmt

                                            End If
                                        End If

                                    End If
                                Next
                                If grdInsurance.Rows.Count = 0 Or GridCheck = False Then
                                    dblFootDiscount = (dblFootConfee * dblFootDiscountper) / 100
                                End If

                            End If
                            ' The hidden fields get the unformatted Double values, while the
                            ' visible amount below is formatted to decimalCount places.
                            CType(.FindControl("hidFootDisPerc"), HtmlInputHidden).Value = dblFootDiscountper
                            CType(.FindControl("hidFootDisAmt"), HtmlInputHidden).Value = dblFootDiscount
                            ' The total read from txtAmount is replaced by advance + special +
                            ' (fee - discount). For example, 100 + 0 + (500 - 50) = 550.
                            dblFootAmt = dblFootAdvfee + dblFootSplFee + (dblFootConfee - dblFootDiscount)
                            CType(.FindControl("txtAmount"), HtmlInputText).Value = FormatNumber(dblFootAmt, Convert.ToInt32(decimalCount), , , TriState.False)
                            CType(.FindControl("hidfootpd_code"), HtmlInputHidden).Value = fees(5)
                            ' The footer's tax is recalculated with its discount amount and index
                            ' 0, passing "" where the item loop passes "Y".
                            Call TaxAmountCalculation(CType(.FindControl("hidFootDoCode"), HtmlInputHidden).Value, dblFootDiscount, "", 0, Nothing, Nothing)
                        End If
                    End If
                End With
            End If
            ' The totals and rights are refreshed only after every row and the footer have been
            ' repriced. calculate() is then queued on the client, before the date, tab, token and
            ' mandatory-field setup.
            GetAmount()
            LoadRights()
            Gendfunc.RunScript(Me, "calculate();", False)
            ' hfmenu is encoded with JavaScriptStringEncode, so quotes in its value cannot break
            ' out of the script's string literal.
            Gendfunc.RunScript(Me, "SetDateFormat();Tabsetting();SetToken();" + "ShowMandatory('" + HttpUtility.JavaScriptStringEncode(hfmenu.Value) + "')" + ";", False)
        Catch ex As Exception
            ' The log entry records the method name, the message and the raw URL. The exception is
            ' not rethrown, so the closing client scripts are not queued and the page renders its
            ' current state.
            Gendfunc.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub

End Class
