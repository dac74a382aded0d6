Imports Cylaza.Mediware.CAS.Domain
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web

Partial Public Class Registration
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Handles the click that pulls a selected advance booking into the registration grid. It finds
    ''' the chosen row in grdproced and fetches that booking. It then loads the patient or the
    ''' appointment, prices the consultation, advance and special fees, and works out the discount
    ''' and tax. Finally it binds one row to RptRegistration and refreshes the totals and
    ''' client-side state through scripts. Any exception is written to the log file and not
    ''' rethrown.
    ''' </summary>
    Protected Sub btBindRegAdv_ServerClick(sender As Object, e As EventArgs) Handles btBindRegAdv.ServerClick
        Try
            ' Declared outside the loops because the discount worked out for the row is later
            ' subtracted from the consultation fee when tax is charged on the net amount.
            Dim regDisAmount As Decimal
            regDisAmount = 0
            Dim mydt As New DataTable
            Dim dtAdv As New DataTable

            Dim dvConFee As New DataTable
            Dim i As Integer = 0
            Dim docbll As New DoctorBLL
            Dim dtopfee As New DataTable
            Dim _regBLL As New RegistrationBLL
            ' Running sum of each built row's Amount (consultation plus advance plus special fee,
            ' before discount and tax). It becomes the payable total near the end.
            Dim disamount As Decimal = 0
            Dim AdvOK As Boolean = False
            hidFromApp.Value = "Y"
            Dim feedetils(), bkslno As String
            ' Columns.Add with only a name creates String columns. Every value in this table is
            ' therefore text and is parsed back with Val or Convert.ToDecimal wherever arithmetic
            ' is needed.
            mydt.Columns.Add("Slno")
            mydt.Columns.Add("Department")
            mydt.Columns.Add("Dpcode")
            mydt.Columns.Add("Doctor")
            mydt.Columns.Add("DoCode")
            mydt.Columns.Add("Session")
            mydt.Columns.Add("SessionCode")
            mydt.Columns.Add("ConsultingRoom")
            mydt.Columns.Add("ConRoomCode")
            mydt.Columns.Add("TimeOrToken")
            mydt.Columns.Add("ConsultFee")
            mydt.Columns.Add("AdvFee")
            mydt.Columns.Add("SpecialFee")
            mydt.Columns.Add("Amount")
            mydt.Columns.Add("DisPerc")
            mydt.Columns.Add("DisAmount")
            mydt.Columns.Add("Removed")
            mydt.Columns.Add("Saved")
            mydt.Columns.Add("Edited")
            mydt.Columns.Add("ItemSlno")
            mydt.Columns.Add("Token")
            mydt.Columns.Add("Pd_Code")
            mydt.Columns.Add("dacode")
            mydt.Columns.Add("dccode")
            mydt.Columns.Add("deductper")
            mydt.Columns.Add("deduct")
            mydt.Columns.Add("copayper")
            mydt.Columns.Add("copay")
            mydt.Columns.Add("AdvDisAmount")
            mydt.Columns.Add("AdvDisPerc")
            mydt.Columns.Add("SplDisAmount")
            mydt.Columns.Add("SplDisPerc")
            mydt.Columns.Add("ConDisAmount")
            mydt.Columns.Add("ConDisPerc")
            mydt.Columns.Add("rgdacode")
            mydt.Columns.Add("rgdccode")
            mydt.Columns.Add("advdacode")
            mydt.Columns.Add("advdccode")
            mydt.Columns.Add("spldacode")
            mydt.Columns.Add("spldccode")
            mydt.Columns.Add("condacode")
            mydt.Columns.Add("condccode")
            mydt.Columns.Add("VstFees")
            mydt.Columns.Add("Tax")
            mydt.Columns.Add("TaxCode")
            mydt.Columns.Add("TaxSalePer")
            mydt.Columns.Add("Sgstper")
            mydt.Columns.Add("TaxAmt")
            mydt.Columns.Add("ChTax")
            mydt.Columns.Add("CrTax")
            mydt.Columns.Add("AdvTaxAmt")
            mydt.Columns.Add("SplTaxAmt")
            mydt.Columns.Add("VSC_CONFEE_RENEWED")
            ' Clears earlier patient fields before the booking is loaded, so nothing from a
            ' previous patient stays on the form.
            ClearPatientDetails()
            ' Walks the pending-booking grid, skipping rows whose hdptcmark is "Y". The booking
            ' serial of each remaining row is copied to hdnbkslno, and the loop exits after the
            ' selected row, so the hidden field ends with that row's serial.
            For i = 0 To grdproced.Items.Count - 1
                If CType(grdproced.Items(i).FindControl("hdptcmark"), HtmlControls.HtmlInputHidden).Value <> "Y" Then
                    bkslno = CType(grdproced.Items(i).FindControl("hdbkslno"), HtmlControls.HtmlInputHidden).Attributes("data-bkslno")
                    hdnbkslno.Value = bkslno
                    ' hidAppIndex is one-based while i is zero-based, so a value of "3" matches i
                    ' = 2. An empty index gives Val 0, so -1 matches no row and the grid is bound
                    ' empty.
                    If Val(hidAppIndex.Value) - 1 = i Then
                        AdvOK = True

                        Dim strDate As DateTime
                        ' The registration date text is read as dd/MM/yyyy and used as the booking
                        ' date for the lookup.
                        _genfun.ConvertToDate(txtRegDate.Value, strDate, "dd/MM/yyyy")
                        ' Only "V" and "R" fetch a booking. With any other menu value dtAdv stays
                        ' an empty table and no row is built.
                        If hfmenu.Value = "V" Then
                            dtAdv = _registrationBLL.GetAdvanceBookedPatientList(strDate, CStr(Session("HoCode")), bkslno, "", "")
                        ElseIf hfmenu.Value = "R" Then
                            dtAdv = _registrationBLL.GetAdvanceBookedPatientListNewPatient(strDate, CStr(Session("HoCode")), bkslno)
                        End If

                        If dtAdv.Rows.Count > 0 Then
                            If hfmenu.Value = "V" Then
                                ' The "V" path needs a patient number on the booking. Without one
                                ' the method returns before binding, leaving the grid and totals
                                ' untouched.
                                If dtAdv.Rows(0)("PT_NO").ToString() <> "" Then
                                    hfPatientID.Value = dtAdv.Rows(0)("PT_NO").ToString()

                                    ' Loads the patient, runs the credit-limit check, then asks
                                    ' CheckPatientMessage. A "Y" answer clears the patient details
                                    ' and stops, so no row is built for that patient.
                                    LoadPatient("")
                                    btncreditlmit_ServerClick(sender, e)
                                    Dim creditMessage As String = CheckPatientMessage()
                                    If creditMessage = "Y" Then
                                        ClearPatientDetails()
                                        Return
                                    End If
                                Else

                                    Return
                                End If

                            Else
                                ' The "R" path loads the appointment by its BK_SLNO instead of an
                                ' existing patient.
                                LoadAppointment(dtAdv.Rows(0)("BK_SLNO").ToString())
                            End If

                            ' hfPatientID is overwritten for each booking row, so it ends with the
                            ' last row's PT_NO. The guard below lets only the first row build a
                            ' grid row, so Slno is always 1.
                            For z As Integer = 0 To dtAdv.Rows.Count - 1
                                hfPatientID.Value = dtAdv.Rows(z)("PT_NO").ToString()
                                If mydt.Rows.Count = 0 Then
                                    Dim dr As DataRow
                                    dr = mydt.NewRow
                                    dr("Slno") = z + 1
                                    dr("Department") = dtAdv.Rows(z)("DPC_DESC").ToString()
                                    dr("Dpcode") = dtAdv.Rows(z)("DP_CODE").ToString()
                                    dr("Doctor") = dtAdv.Rows(z)("doc_name").ToString()
                                    dr("DoCode") = dtAdv.Rows(z)("DO_CODE").ToString()
                                    hfDoCode.Value = dr("DoCode")
                                    dr("Session") = dtAdv.Rows(z)("CSC_DESC").ToString()
                                    dr("SessionCode") = dtAdv.Rows(z)("CS_CODE").ToString()
                                    dr("ConsultingRoom") = ""
                                    dr("ConRoomCode") = ""
                                    Dim tokenorTime As String
                                    Dim TZ As New RegistrationBLL
                                    ' A result of "T" shows the booked time from PTD_DATETIME; any
                                    ' other result shows the token number from DON_TOKEN.
                                    tokenorTime = TZ.CheckTokenorTime("")
                                    If tokenorTime <> "T" Then
                                        dr("TimeOrToken") = dtAdv.Rows(z)("DON_TOKEN").ToString()
                                    Else
                                        dr("TimeOrToken") = dtAdv.Rows(z)("PTD_DATETIME").ToString()
                                    End If
                                    Dim chksplconsultfree As String = ""
                                    ' The special fee is charged only when this session check
                                    ' returns something other than "N" or an empty string;
                                    ' otherwise splFee is set to zero below.
                                    chksplconsultfree = GetDocSessionDetil(dtAdv.Rows(z)("DO_CODE").ToString, dtAdv.Rows(z)("CS_CODE").ToString, Date.Now, hfmhcode.Value)
                                    ' billDate is a page-level field and is the date passed to
                                    ' GetDoctorFee on both menu paths.
                                    _genfun.ConvertToDate(txtRegDate.Value, billDate, "dd/MM/yyyy")
                                    If hfmenu.Value = "R" Then
                                        ' The "R" path passes an empty string where the "V" path
                                        ' passes vsc_sl_no. The cross-consultation checkbox is
                                        ' sent as "Y" or "N".
                                        dvConFee = docbll.GetDoctorFee(txtPatientID.Value, dr("DoCode"), "", billDate, hdnschemecode.Value, cmbPatientType.SelectedValue, hfmhcode.Value, cmbChartFor.SelectedValue, If(chkcrosscnsltn.Checked, "Y", "N"))
                                        dtopfee = _regBLL.GetOPFeeDetails(hfmhcode.Value)
                                        ' regFee, splFee and advFee are page-level fields. When a
                                        ' fee column here is empty, the field is not assigned and
                                        ' keeps whatever value it already held.
                                        If dtopfee.Rows.Count > 0 Then
                                            If dtopfee.Rows(0)("opn_regfee").ToString() <> "" Then
                                                regFee = dtopfee.Rows(0)("opn_regfee").ToString()


                                                '----------- TO CHECK WHETHER CASH COLLECTED FOR PATIENT TO BOOK APPOINTMENT ONLINE THIS APPOINTMENT IS GOING TO POSTPAID------------------
                                                ' check the reg fee was collected in online booking
                                                If _registrationBLL.CheckFeeFromOnineAppointment(Session("HoCode"), bkslno, "RG") > 0 Then
                                                    regFee = 0
                                                End If


                                            End If
                                            If dtopfee.Rows(0)("opn_splfee").ToString() <> "" Then
                                                If chksplconsultfree <> "N" And chksplconsultfree <> "" Then
                                                    splFee = dtopfee.Rows(0)("opn_splfee").ToString()
                                                Else
                                                    splFee = Convert.ToDecimal("0.00")
                                                End If
                                            End If
                                            If dtopfee.Rows(0)("opn_advfee").ToString() <> "" Then
                                                advFee = dtopfee.Rows(0)("opn_advfee").ToString()

                                                '----------- TO CHECK WHETHER CASH COLLECTED FOR PATIENT TO BOOK APPOINTMENT ONLINE THIS APPOINTMENT IS GOING TO POSTPAID------------------
                                                ' check the adv fee was collected in online booking
                                                If _registrationBLL.CheckFeeFromOnineAppointment(Session("HoCode"), bkslno, "AD") > 0 Then
                                                    advFee = 0
                                                End If


                                            End If
                                        End If

                                    ElseIf hfmenu.Value = "V" Then
                                        ' Unlike the "R" path, this branch does not set regFee and
                                        ' does not check whether the advance fee was already paid
                                        ' online.
                                        dvConFee = docbll.GetDoctorFee(txtPatientID.Value, dr("DoCode"), vsc_sl_no, billDate, hdnschemecode.Value, cmbPatientType.SelectedValue, hfmhcode.Value, cmbChartFor.SelectedValue, If(chkcrosscnsltn.Checked, "Y", "N"))
                                        dtopfee = _regBLL.GetOPFeeDetails(hfmhcode.Value)
                                        If dtopfee.Rows.Count > 0 Then
                                            If dtopfee.Rows(0)("opn_splfee").ToString() <> "" Then
                                                If chksplconsultfree <> "N" And chksplconsultfree <> "" Then
                                                    splFee = dtopfee.Rows(0)("opn_splfee").ToString()
                                                Else
                                                    splFee = Convert.ToDecimal("0.00")
                                                End If

                                            End If
                                            If dtopfee.Rows(0)("opn_advfee").ToString() <> "" Then
                                                advFee = dtopfee.Rows(0)("opn_advfee").ToString()
                                            End If


                                        End If

                                    End If


                                    ' The doctor fee comes back as one comma-separated string read
                                    ' by position: 0 consultation fee, 1 discount percent, 2 fee
                                    ' serial, 4 renewal flag, 5 category code, 6 visit flag. A
                                    ' grid row is built only when this lookup returns data.
                                    If (dvConFee.Rows.Count > 0) Then
                                        feedetils = dvConFee.Rows(0)("ConsultFee").Split(",")
                                        If feedetils(0) <> "" Then
                                            ' Formatted to decimalCount places with digit grouping
                                            ' turned off, so a later Val reads the whole number
                                            ' back. Val stops at the first group separator, so
                                            ' "1,500.00" would read as 1.
                                            dr("ConsultFee") = FormatNumber(feedetils(0), CType(decimalCount, Integer), TriState.UseDefault, TriState.UseDefault, TriState.False)
                                            hfConsultFee.Value = feedetils(0)

                                            '----------- TO CHECK WHETHER CASH COLLECTED FOR PATIENT TO BOOK APPOINTMENT ONLINE THIS APPOINTMENT IS GOING TO POSTPAID------------------
                                            ' check the consultation fee was collected in online booking
                                            If _registrationBLL.CheckFeeFromOnineAppointment(Session("HoCode"), bkslno, "CN") > 0 Then
                                                dr("ConsultFee") = 0
                                                hfConsultFee.Value = 0
                                            End If

                                        End If

                                        '------------------ADV and SPL fee CHECK FROM PREVIOUS VISIT----------------------------------
                                        If Not dtAdv Is Nothing AndAlso dtAdv.Rows.Count > 0 Then
                                            If (dtAdv.Rows(0)("ADV_FROM").ToString() = "" Or dtAdv.Rows(0)("ADV_FROM").ToString() = "WP") Then
                                                If Not IsDBNull(dtAdv.Rows(0)("RPC_SLNO")) Then
                                                    advFee = "0.00"
                                                    splFee = "0.00"

                                                ElseIf (IsDBNull(dtAdv.Rows(0)("RPC_SLNO")) And dtAdv.Rows(0)("ADC_CONSULTFEE") = "Y") Then
                                                    advFee = "0.00"
                                                    splFee = "0.00"

                                                Else
                                                    dr("AdvFee") = advFee


                                                End If
                                            Else
                                                advFee = "0.00"
                                                splFee = "0.00"
                                            End If

                                        Else

                                            advFee = "0.00"

                                        End If
                                        dr("AdvFee") = advFee
                                        dr("SpecialFee") = splFee
                                        ' When the discount part is empty, both the overall and
                                        ' the consultation discount percents default to 0.00.
                                        If feedetils(1) = "" Then
                                            dr("DisPerc") = "0.00"
                                            dr("ConDisPerc") = "0.00"
                                        Else
                                            dr("DisPerc") = FormatNumber(feedetils(1), CType(decimalCount, Integer), TriState.UseDefault, TriState.UseDefault, TriState.False)
                                            dr("ConDisPerc") = FormatNumber(feedetils(1), CType(decimalCount, Integer), TriState.UseDefault, TriState.UseDefault, TriState.False)
                                        End If
                                        hidactfeedslno.Value = feedetils(2)

                                        ' With no category code in the fee string, the category
                                        ' falls back to CON_PD_CODE from the registration
                                        ' settings. If those return no rows, Pd_Code stays unset.
                                        If feedetils(5) = "" Then
                                            Dim patdtls As DataTable
                                            patdtls = _registrationBLL.GetPatientRegistrationDetails()
                                            If patdtls.Rows.Count > 0 Then
                                                dr("Pd_Code") = patdtls.Rows(0)("CON_PD_CODE").ToString()
                                            End If
                                        Else
                                            dr("Pd_Code") = feedetils(5)
                                        End If

                                        ' VstFees becomes "Y" only when a consultation fee is
                                        ' charged and the visit flag is blank, "V" or "N"; the
                                        ' renewal flag is then copied from part 4. Otherwise both
                                        ' are "N". Example: fee 500 with flag "V" gives "Y".
                                        If Val(dr("ConsultFee")) > 0 And (feedetils(6) = "" Or feedetils(6) = "V" Or feedetils(6) = "N") Then
                                            dr("VstFees") = "Y"
                                            dr("VSC_CONFEE_RENEWED") = feedetils(4)


                                        Else
                                            dr("VstFees") = "N"
                                            dr("VSC_CONFEE_RENEWED") = "N"
                                        End If

                                        ' Example: consultation 500, advance 100 and special 0
                                        ' give an Amount of 600. AdvFee and SpecialFee must hold
                                        ' numeric text here for Convert.ToDecimal.
                                        dr("Amount") = Val(dr("ConsultFee")) + Convert.ToDecimal(dr("AdvFee")) + Convert.ToDecimal(dr("SpecialFee"))

                                        ' The discount is worked out here only on the "R" path
                                        ' when hdupdfrom is neither "VU" nor "RU". In every other
                                        ' case the insurance grid below decides how it is
                                        ' calculated.
                                        If hfmenu.Value = "R" And hdupdfrom.Value <> "VU" And hdupdfrom.Value <> "RU" Then
                                            If chkInsurance.Checked = True Then ' If gross is based on final ,its already deducted hence the percentages not needed
                                                Dim copayper_mem_inc As Decimal
                                                ' The copay percent comes from the patient category
                                                ' first. A zero from the category means the typed
                                                ' copay percent is used instead in the after-copay
                                                ' case.
                                                copayper_mem_inc = GetCoperBasedOnCategory(dr("Pd_Code"))
                                                If rdoCoPayGross.Checked = True Then
                                                    ' Both the gross and the net copay options take the
                                                    ' plain percentage of Amount: 600 at 5 percent gives
                                                    ' 30.00.
                                                    regDisAmount = FormatNumber(Convert.ToDecimal(dr("Amount")) * Convert.ToDecimal(dr("DisPerc")) / 100, 2, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)

                                                ElseIf rdoCoPayNet.Checked = True Then
                                                    regDisAmount = FormatNumber(Convert.ToDecimal(dr("Amount")) * Convert.ToDecimal(dr("DisPerc")) / 100, 2, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)


                                                ElseIf rdoDisAftCopay.Checked = True Then
                                                    Dim revcop_reg As Decimal
                                                    Dim dedamount_reg, dedper_reg As Decimal
                                                    Dim net_reg, oldnet_reg As Decimal

                                                    ' Discount after copay: deductible first, then copay
                                                    ' on what remains, then the consultation discount on
                                                    ' the net. Example: Amount 500 with no fixed
                                                    ' deductible and a 10 percent deductible gives 50. A
                                                    ' 20 percent copay on 450 gives 90, so the net is
                                                    ' 360, and a 5 percent discount gives 18.
                                                    oldnet_reg = Convert.ToDecimal(dr("Amount"))
                                                    If copayper_mem_inc = 0 Then
                                                        copayper_mem_inc = Val(txtCoPayPer.Value)

                                                    End If

                                                    ' The deductible percent always comes from the form
                                                    ' field, not from the category.
                                                    dedper_reg = Val(txtDeductConsultPer.Value)


                                                    ' A fixed deductible is used only when it is below
                                                    ' the amount. Otherwise it drops to zero and the
                                                    ' percentage, if any, applies instead.
                                                    If Val(txtDedAmtConsult.Value) < oldnet_reg Then
                                                        dedamount_reg = Val(txtDedAmtConsult.Value)

                                                    Else
                                                        dedamount_reg = 0
                                                    End If


                                                    If dedamount_reg = 0 And dedper_reg <> 0 And oldnet_reg > 0 Then
                                                        dedamount_reg = oldnet_reg * (dedper_reg / 100)

                                                    End If

                                                    If copayper_mem_inc > 0 And oldnet_reg > 0 And (oldnet_reg - dedamount_reg) > 0 Then
                                                        revcop_reg = (oldnet_reg - dedamount_reg) * (copayper_mem_inc / 100)

                                                    End If
                                                    ' revcop_reg starts at zero when the copay condition
                                                    ' fails, so the net is then just the amount less the
                                                    ' deductible.
                                                    net_reg = oldnet_reg - (revcop_reg + dedamount_reg)

                                                    Dim conDisPerc_reg As Decimal = Convert.ToDecimal(dr("ConDisPerc"))
                                                    ' When the discount percent or the net is zero,
                                                    ' regDisAmount keeps its earlier value, which starts
                                                    ' at zero.
                                                    If conDisPerc_reg > 0 And net_reg > 0 Then
                                                        Dim conDisAmt_reg As Decimal
                                                        conDisAmt_reg = net_reg * (conDisPerc_reg / 100)

                                                        regDisAmount = conDisAmt_reg

                                                    End If

                                                End If
                                            Else
                                                ' Without insurance the discount is Amount times
                                                ' DisPerc over 100, rounded to two places.
                                                regDisAmount = FormatNumber(Convert.ToDecimal(dr("Amount")) * Convert.ToDecimal(dr("DisPerc")) / 100, 2, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)

                                            End If

                                        Else
                                            Dim IsInsSelected As Boolean = False
                                            Dim copayper As Decimal
                                            Dim deductper As Decimal
                                            Dim deductAmt As Decimal
                                            Dim copayAmt As Decimal
                                            Dim net As Decimal
                                            Dim conDisAmt As Decimal
                                            Dim based As String
                                            ' Every checked insurance row recomputes regDisAmount,
                                            ' so with several rows checked the last one decides.
                                            ' The row's hidBased value chooses the method: "N" and
                                            ' "G" take the plain percentage, while "D" works on
                                            ' the net after deductible and copay.
                                            For ins As Integer = 0 To grdInsurance.Rows.Count - 1
                                                Dim ichk As Boolean = CType(grdInsurance.Rows(ins).FindControl("chkSelect"), CheckBox).Checked
                                                If ichk = True Then
                                                    IsInsSelected = True
                                                    copayper = GetCoperBasedOnCategory(dr("Pd_Code"))
                                                    deductper = Val(CType(grdInsurance.Rows(ins).FindControl("hidDeductper"), HtmlControls.HtmlInputHidden).Value)
                                                    deductAmt = Val(CType(grdInsurance.Rows(ins).FindControl("hidDeductAmt"), HtmlControls.HtmlInputHidden).Value)

                                                    If copayper = 0 Then
                                                        ' The category copay takes priority; the row's
                                                        ' hidden copay percent is used only when the
                                                        ' category gives zero.
                                                        copayper = CType(grdInsurance.Rows(ins).FindControl("hidCopayper"), HtmlControls.HtmlInputHidden).Value
                                                    End If
                                                    based = CType(grdInsurance.Rows(ins).FindControl("hidBased"), HtmlControls.HtmlInputHidden).Value
                                                    If based = "N" Then
                                                        regDisAmount = FormatNumber(Convert.ToDecimal(dr("Amount")) * Convert.ToDecimal(dr("DisPerc")) / 100, 2, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)

                                                    ElseIf based = "G" Then
                                                        regDisAmount = FormatNumber(Convert.ToDecimal(dr("Amount")) * Convert.ToDecimal(dr("DisPerc")) / 100, 2, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)

                                                    ElseIf based = "D" Then
                                                        ' Same sequence as the after-copay branch above, but
                                                        ' the row's deductible amount and percent are
                                                        ' replaced by txtDedAmtConsult and
                                                        ' txtDeductConsultPer before use.
                                                        Dim items_amount As Decimal
                                                        items_amount = Convert.ToDecimal(dr("Amount"))
                                                        If copayper = 0 Then
                                                            copayper = Val(txtCoPayPer.Value)

                                                        End If
                                                        deductper = Val(txtDeductConsultPer.Value)

                                                        If Val(txtDedAmtConsult.Value) < items_amount Then
                                                            deductAmt = Val(txtDedAmtConsult.Value)
                                                        Else
                                                            deductAmt = 0
                                                        End If

                                                        If deductAmt = 0 And deductper <> 0 And items_amount > 0 Then
                                                            deductAmt = items_amount * (deductper / 100)
                                                        End If

                                                        ' copayAmt is declared outside the insurance loop.
                                                        ' When this condition fails, it keeps the value from
                                                        ' an earlier checked row, or zero.
                                                        If copayper > 0 And items_amount > 0 And (items_amount - deductAmt) > 0 Then
                                                            copayAmt = (items_amount - deductAmt) * (copayper / 100)
                                                        End If

                                                        net = items_amount - (copayAmt + deductAmt)
                                                        Dim conDisPerc As Decimal = Convert.ToDecimal(dr("ConDisPerc"))
                                                        If conDisPerc > 0 And net > 0 Then
                                                            conDisAmt = net * (conDisPerc / 100)
                                                            regDisAmount = conDisAmt
                                                        End If

                                                    End If
                                                End If
                                            Next
                                            ' With no insurance rows, or none checked, the
                                            ' discount falls back to the plain percentage of
                                            ' Amount.
                                            If grdInsurance.Rows.Count = 0 Or IsInsSelected = False Then
                                                regDisAmount = FormatNumber(Convert.ToDecimal(dr("Amount")) * Convert.ToDecimal(dr("DisPerc")) / 100, 2, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)

                                            End If
                                        End If
                                        ' The same amount fills both DisAmount and ConDisAmount,
                                        ' formatted to decimalCount places without grouping.
                                        dr("DisAmount") = FormatNumber(regDisAmount, CType(decimalCount, Integer), TriState.UseDefault, TriState.UseDefault, TriState.False)
                                        dr("ConDisAmount") = FormatNumber(regDisAmount, CType(decimalCount, Integer), TriState.UseDefault, TriState.UseDefault, TriState.False)
                                    End If

                                    'Tax Calculation
                                    Dim taxSalesPer As Decimal

                                    ' Tax settings are read only when hdnMHCGST is not "N" and tax
                                    ' is required. Otherwise taxSalesPer stays zero, so the
                                    ' consultation tax works out to 0 and the tax columns stay
                                    ' unset.
                                    If Not hdnMHCGST.Value = "N" Then
                                        If chkTaxReqd.Checked = True Then

                                            Dim dttax As New DataTable
                                            ' Tax settings are looked up per doctor of the booking
                                            ' row and per HoCode in the session.
                                            dttax = docbll.GetTaxSettingsForDoctor(dtAdv.Rows(z)("DO_CODE").ToString(), Session("HoCode").ToString())

                                            If dttax.Rows.Count > 0 Then
                                                TaxheadCons.Value = IIf(dttax.Rows(0)("TXC_DESC").ToString() <> "", dttax.Rows(0)("TXC_DESC").ToString(), "")

                                                dr("Tax") = IIf(dttax.Rows(0)("TXC_DESC").ToString() <> "", dttax.Rows(0)("TXC_DESC").ToString(), "")
                                                dr("TaxCode") = IIf(dttax.Rows(0)("DOC_TAXCODE").ToString() <> "", dttax.Rows(0)("DOC_TAXCODE").ToString(), "")

                                                dr("TaxSalePer") = IIf(dttax.Rows(0)("TXN_SALPER").ToString <> "", dttax.Rows(0)("TXN_SALPER").ToString, "")
                                                ' A split percent of "0" is stored as an empty
                                                ' string.
                                                dr("Sgstper") = IIf(dttax.Rows(0)("DON_TAXSPLITPER").ToString() <> "0", dttax.Rows(0)("DON_TAXSPLITPER").ToString, "")
                                                taxSalesPer = Val(dttax.Rows(0)("TXN_SALPER").ToString())
                                            End If
                                        End If
                                    End If


                                    Dim regtax As Decimal
                                    Dim advTax As Decimal
                                    Dim sptax As Decimal
                                    Dim regamt As Decimal
                                    Dim advamt As Decimal
                                    Dim spamt As Decimal
                                    Dim noramt As Decimal
                                    Dim regrnwltax As Decimal
                                    Dim regrnwl, mlc As Decimal
                                    ' regamt is the consultation fee after any online-payment
                                    ' waiver. The special and advance amounts come from the page
                                    ' fields as finally set above.
                                    regamt = Val(dr("ConsultFee").ToString())
                                    spamt = splFee
                                    advamt = advFee
                                    regrnwl = Val(txtRegRenewalAmt.Value)
                                    mlc = Val(txtMLCAmount.Value)
                                    Dim regtaxper, advtaxper, sptaxper, mlctaxper As Decimal

                                    ' Percentages for renewal, advance, special and MLC come from
                                    ' hidden fields, with Val giving 0 when a field is empty.
                                    regtaxper = Val(hidRegtaxper.Value)
                                    advtaxper = Val(hidAdvtaxper.Value)
                                    sptaxper = Val(hidSpltaxper.Value)
                                    mlctaxper = Val(hidMlctaxper.Value)
                                    regtaxper = Val(hidRegtaxper.Value)


                                    ' noramt is the consultation fee less the discount worked out
                                    ' above.
                                    noramt = regamt - regDisAmount

                                    ' With tax on net, consultation tax is taken on the discounted
                                    ' fee; otherwise it is taken on the full fee. Example at 18
                                    ' percent: fee 500 with discount 25 gives 85.50 on net and
                                    ' 90.00 on gross.
                                    If hdnTaxOnNet.Value = "Y" Then
                                        regtax = noramt * taxSalesPer / 100
                                        ' On net, the renewal tax takes the typed renewal discount
                                        ' off first: renewal 200 with discount 20 at 18 percent
                                        ' gives 32.40.
                                        regrnwltax = (regrnwl - Val(txtregdisc.Value)) * regtaxper / 100
                                    Else
                                        regtax = regamt * taxSalesPer / 100
                                        regrnwltax = regrnwl * regtaxper / 100
                                    End If


                                    ' Special and advance tax are always on the full amounts, with
                                    ' no discount taken off.
                                    sptax = spamt * sptaxper / 100
                                    advTax = advamt * advtaxper / 100
                                    Dim mlc_tax As Decimal

                                    mlc_tax = mlc * mlctaxper / 100
                                    ' Rounded to decimalCount places with midpoints away from
                                    ' zero. At two places 85.125 becomes 85.13, where banker's
                                    ' rounding would give 85.12.
                                    regtax = Math.Round(regtax, CType(decimalCount, Integer), MidpointRounding.AwayFromZero)
                                    sptax = Math.Round(sptax, CType(decimalCount, Integer), MidpointRounding.AwayFromZero)
                                    advTax = Math.Round(advTax, CType(decimalCount, Integer), MidpointRounding.AwayFromZero)


                                    dr("TaxAmt") = FormatNumber(regtax, CType(decimalCount, Integer), TriState.UseDefault, TriState.UseDefault, TriState.False)
                                    dr("AdvTaxAmt") = FormatNumber(advTax, CType(decimalCount, Integer), TriState.UseDefault, TriState.UseDefault, TriState.False)
                                    dr("SplTaxAmt") = FormatNumber(sptax, CType(decimalCount, Integer), TriState.UseDefault, TriState.UseDefault, TriState.False)
                                    ' New rows start with Removed, Saved and Edited all "0".
                                    dr("Removed") = "0"
                                    dr("Saved") = "0"
                                    dr("Edited") = "0"
                                    ' ItemSlno carries the booking's APN_SERIALNO and Token its
                                    ' DON_TOKEN, whether or not TimeOrToken shows a time.
                                    dr("ItemSlno") = dtAdv.Rows(z)("APN_SERIALNO").ToString()
                                    dr("Token") = dtAdv.Rows(z)("DON_TOKEN").ToString()

                                    ' AcceptChanges marks the added row as unchanged in the table.
                                    mydt.Rows.Add(dr)
                                    mydt.AcceptChanges()
                                    ' Adds the gross Amount; the discount and tax are not
                                    ' subtracted or added here.
                                    disamount = disamount + If(IsDBNull(dr("Amount")), 0D, Convert.ToDecimal(dr("Amount")))
                                End If
                            Next
                        End If
                    End If
                    ' Stops the grid walk once the selected row has been handled.
                    If AdvOK = True Then
                        Exit For
                    End If
                End If
            Next
            ' Binds the built table. It holds one row, or none when no booking row matched or no
            ' fee was found.
            RptRegistration.DataSource = mydt
            RptRegistration.DataBind()

            If RptRegistration.Items.Count > 0 Then
                Dim dtLeave As New DataTable
                Dim leaveDt As Date
                _genfun.ConvertToDate(txtRegDate.Value, leaveDt, "dd/MM/yyyy")
                ' The leave check uses the doctor and session codes read back from the hidden
                ' fields of the first bound item.
                dtLeave = docbll.CheckDoctorLeave(leaveDt, CType(RptRegistration.Items(0).FindControl("hidDoCode"), HtmlControls.HtmlInputHidden).Value, CType(RptRegistration.Items(0).FindControl("hidSessionCode"), HtmlControls.HtmlInputHidden).Value, hfmhcode.Value)
                If dtLeave.Rows.Count > 0 Then
                    ' When leave blocks visits, the warning is shown and the grid is rebound to an
                    ' empty table. Otherwise only the warning is shown and the row stays.
                    If dtLeave.Rows(0)("LeaveStatus").ToString() = "Y" And hdnBlockVisitLeave.Value = "Y" Then
                        _genfun.RunScript(Me, "ShowError('Warning','Doctor is on leave');", False)
                        Dim dt3 As New DataTable
                        RptRegistration.DataSource = dt3
                        RptRegistration.DataBind()
                    ElseIf dtLeave.Rows(0)("LeaveStatus").ToString() = "Y" Then

                        _genfun.RunScript(Me, "ShowError('Warning','Doctor is on leave');", False)
                    End If
                End If
            End If


            ' Both payable fields take disamount rounded to two places. lbltotAmount adds whatever
            ' tax total lbltotaltax already holds.
            lblTotPayable.Value = Math.Round(disamount, 2)
            hidTotPayable.Value = Math.Round(disamount, 2)
            lbltotAmount.Value = Convert.ToDecimal(lblTotPayable.Value) + Convert.ToDecimal(lbltotaltax.Value)
            LoadRights()

            GetRegistrationorRenewalchrg()

            ' Registers client scripts that call calculate(), hide the pending-advance panel and
            ' run ShowMandatory with the menu value. JavaScriptStringEncode keeps a quote in that
            ' value from breaking the script string.
            _genfun.RunScript(Me, "calculate();", False)
            _genfun.RunScript(Me, "$('#divPendingAdvance').css('display', 'none');", True)
            _genfun.RunScript(Me, "ShowMandatory('" & HttpUtility.JavaScriptStringEncode(hfmenu.Value) & "');", False)

            ' The referral doctor list is enabled only when cross consultation is both checked and
            ' visible. Otherwise its value is cleared and it is disabled.
            If chkcrosscnsltn.Checked = True And chkcrosscnsltn.Visible = True Then
                RunScript("$('#cmbrefdoctor').removeAttr('disabled');", True)
            Else
                cmbrefdoctor.Value = ""
                RunScript("$('#cmbrefdoctor').attr('disabled','disabled');", True)
            End If
            ' On the "R" path the referral list is disabled again whatever the checkbox says, and
            ' the search, edit and search-message controls are hidden. Other menus show them.
            If hfmenu.Value = "R" Then
                _genfun.RunScript(Me, " $('#cmbrefdoctor').attr('disabled', 'disabled');", True)
                _genfun.RunScript(Me, " $('#srchregbtn').css('visibility','hidden'); $('#pateditbtn').css('visibility','hidden'); $('#lblmsgsearch').css('visibility','hidden'); ", True)
            Else
                _genfun.RunScript(Me, " $('#srchregbtn').css('visibility','visible'); $('#pateditbtn').css('visibility','visible'); $('#lblmsgsearch').css('visibility','visible');", True)
            End If
            GetAmount()
            DisableOnEditing("")
        Catch ex As Exception
            ' Logs the method name, message and raw URL. The exception is not rethrown, so partial
            ' changes such as cleared patient details or a bound grid stay on the page.
            _genfun.AddToLogFile("Method : " & System.Reflection.MethodInfo.GetCurrentMethod.Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub

End Class
