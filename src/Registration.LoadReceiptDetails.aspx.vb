' Reloads one saved outpatient receipt into the registration page so it can be viewed or edited.
' It rebuilds the column layout of the shared _DtProList table and fills the referral fields. It
' reads the back-day edit limit, then the receipt detail rows, copying header values from the
' first row into page controls. Each line's fees, discounts and tax go into a single reused row
' that is bound to RptRegistration. After that, AdvanceView and GetAmount run against the filled
' controls, and any exception is logged and swallowed, so a failure part-way leaves the controls
' partly filled.
Imports System.Data
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports Cylaza.Mediware.CAS.Domain
Imports Cylaza.Mediware.CAS.Core

Partial Class Registration
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Takes its keys from hdnrpcslno, txtPatientID and hdnvisitslno, which must already hold the
    ''' receipt, patient and visit being loaded. Returns nothing; every result lands in page
    ''' controls, hidden fields and the class-level fields _DtProList, _Dtprow and the tot* fee
    ''' totals.
    ''' </summary>
    Private Sub LoadReceiptDetails()
        Try

            Dim receiptdetailsdt As New DataTable
            Dim receiptdt As New DataTable
            Dim Retval As Integer = 0
            Dim regno As Integer = 0
            Dim genfun As New GenFunction
            Dim rgBLL As New RegistrationBLL
            Dim nonco As Boolean = False
            ' backd and backdmode are set only when the back-day query returns a row. Otherwise
            ' backd stays 0 and backdmode stays Nothing, so every backd > 0 test below fails and
            ' no edit limit is applied.
            Dim backd As Integer
            Dim backdmode As String
            Dim genfn As New GenFunction

            ' Reset drops both rows and columns, so adding the same column names again does not
            ' throw when the page loads a receipt more than once. The columns are added without a
            ' type, so they are String columns, and the decimals stored into them below are kept
            ' as text.
            _DtProList.Reset()
            _DtProList.Columns.Add("Slno")
            _DtProList.Columns.Add("Department")
            _DtProList.Columns.Add("Dpcode")
            _DtProList.Columns.Add("Doctor")
            _DtProList.Columns.Add("DoCode")
            _DtProList.Columns.Add("Session")
            _DtProList.Columns.Add("SessionCode")
            _DtProList.Columns.Add("ConsultingRoom")
            _DtProList.Columns.Add("ConRoomCode")
            _DtProList.Columns.Add("TimeOrToken")
            _DtProList.Columns.Add("ConsultFee")
            _DtProList.Columns.Add("AdvFee")
            _DtProList.Columns.Add("SpecialFee")
            _DtProList.Columns.Add("Amount")
            _DtProList.Columns.Add("DisPerc")
            _DtProList.Columns.Add("DisAmount")
            _DtProList.Columns.Add("Pd_Code")
            _DtProList.Columns.Add("Removed")
            _DtProList.Columns.Add("Saved")
            _DtProList.Columns.Add("Edited")
            _DtProList.Columns.Add("ItemSlno")
            _DtProList.Columns.Add("Token")
            _DtProList.Columns.Add("dacode")
            _DtProList.Columns.Add("dccode")
            _DtProList.Columns.Add("deduct")
            _DtProList.Columns.Add("copayper")
            _DtProList.Columns.Add("copay")
            _DtProList.Columns.Add("AdvDisAmount")
            _DtProList.Columns.Add("AdvDisPerc")
            _DtProList.Columns.Add("SplDisAmount")
            _DtProList.Columns.Add("SplDisPerc")
            _DtProList.Columns.Add("ConDisAmount")
            _DtProList.Columns.Add("ConDisPerc")
            _DtProList.Columns.Add("rgdacode")
            _DtProList.Columns.Add("rgdccode")
            _DtProList.Columns.Add("advdacode")
            _DtProList.Columns.Add("advdccode")
            _DtProList.Columns.Add("spldacode")
            _DtProList.Columns.Add("spldccode")
            _DtProList.Columns.Add("condacode")
            _DtProList.Columns.Add("condccode")
            _DtProList.Columns.Add("VstFees")
            _DtProList.Columns.Add("Tax")
            _DtProList.Columns.Add("TaxCode")
            _DtProList.Columns.Add("TaxSalePer")
            _DtProList.Columns.Add("Sgstper")
            _DtProList.Columns.Add("TaxAmt")
            _DtProList.Columns.Add("ChTax")
            _DtProList.Columns.Add("CrTax")
            _DtProList.Columns.Add("AdvTaxAmt")
            _DtProList.Columns.Add("SplTaxAmt")
            _DtProList.Columns.Add("VSC_CONFEE_RENEWED")

            Dim backrcptdt As DataTable
            Dim doctrackDt As New DataTable
            Dim doctracker As String = ""
            Dim refhosdoctor As DataTable
            Dim refdoccode As String = ""
            Dim refhoscode As String = ""

            ' Only the first referral row is used; with no row, all referral text and hidden
            ' fields are blanked so values from an earlier load do not linger.
            refhosdoctor = New RegistrationBLL().GetRefhospitaldoctor(hdnvisitslno.Value, "")
            If refhosdoctor.Rows.Count > 0 Then
                txtrefdoctor.Value = refhosdoctor.Rows(0).Item("DOC_NAME").ToString
                hdnRefDocName.Value = refhosdoctor.Rows(0).Item("DOC_NAME").ToString
                hdnrefhoname.Value = refhosdoctor.Rows(0).Item("RHC_DESC").ToString
                txtRefhospital.Value = refhosdoctor.Rows(0).Item("RHC_DESC").ToString
                hdnrefhocode.Value = refhosdoctor.Rows(0).Item("VSC_REFREQHOCODE").ToString
                hdnrefdocode.Value = refhosdoctor.Rows(0).Item("VSC_REFREQDOCODE").ToString
            Else
                txtrefdoctor.Value = ""
                hdnRefDocName.Value = ""
                txtRefhospital.Value = ""
                hdnrefhocode.Value = ""
                hdnrefdocode.Value = ""
                hdnrefhoname.Value = ""
            End If

            backrcptdt = New DataTable
            ' The empty table made on the line above is replaced at once by the query result.
            backrcptdt = rgBLL.GetBackdayEditing()
            If backrcptdt.Rows.Count > 0 Then
                ' A null backday count falls back to 365 and a null mode to "D". Any mode other
                ' than "D" is treated as hours in the checks below. IIf evaluates both branches,
                ' which is harmless here because neither has side effects.
                backd = IIf(IsDBNull(backrcptdt.Rows(0).Item("OPN_BACKDAYS")), 365, backrcptdt.Rows(0).Item("OPN_BACKDAYS"))
                backdmode = IIf(IsDBNull(backrcptdt.Rows(0).Item("OPC_BACKDAYSEDITMODE")), "D", backrcptdt.Rows(0).Item("OPC_BACKDAYSEDITMODE"))
            End If

            ' The receipt query returns one row per charge line. Header values such as payment
            ' type, totals and cancel flag are read from the first row only, while per-line values
            ' are read inside the loop further down.
            receiptdetailsdt = New RegistrationBLL().OPReceiptDetail(hdnrpcslno.Value, txtPatientID.Value, hdnvisitslno.Value)
            If receiptdetailsdt.Rows.Count > 0 Then

                ' The If operator short-circuits, so the DBNull value is never converted; a null
                ' booking number becomes an empty string.
                hdnbkslno.Value = If(IsDBNull(receiptdetailsdt.Rows(0).Item("BK_SLNO")), "", receiptdetailsdt.Rows(0).Item("BK_SLNO"))

                cmbPaymentType.SelectedValue = If(IsDBNull(receiptdetailsdt.Rows(0).Item("PAYMENTTYPE")), "", receiptdetailsdt.Rows(0).Item("PAYMENTTYPE"))
                cmbChartFor.SelectedValue = receiptdetailsdt.Rows(0).Item("VSC_TYPE").ToString
                hdnTaxOnNet.Value = receiptdetailsdt.Rows(0).Item("RPC_TAXONNET").ToString
                hidadvance.Value = receiptdetailsdt.Rows(0).Item("Advance").ToString
                ' Val turns blank or non-numeric text into 0, so hidOrgAdvance always holds a
                ' number.
                hidOrgAdvance.Value = Val(hidadvance.Value)
                ' The final TriState.False turns digit grouping off. With decimalCount 2, an
                ' advance of 1234.5 is shown as "1234.50" rather than "1,234.50", so the text can
                ' be parsed back later.
                lblAdvance.InnerText = FormatNumber(receiptdetailsdt.Rows(0).Item("Advance").ToString, CInt(decimalCount), TriState.UseDefault, TriState.UseDefault, TriState.False)
                If receiptdetailsdt.Rows(0).Item("VSD_DATE").ToString <> "" Then
                    txtRegDate.Value = genfun.GetDateString(receiptdetailsdt.Rows(0).Item("VSD_DATE"), "dd/MM/yyyy")
                    ' The edit limit is checked only when the page was opened in "VU" mode; in any
                    ' other mode the date is just displayed.
                    If hdupdfrom.Value = "VU" Then
                        If backdmode = "D" Then
                            If backd > 0 Then
                                ' A visit is locked when it is at or before the cutoff. With backd
                                ' 2 in day mode, a visit saved three days ago lies before Now
                                ' minus two days, so the warning is shown and hidEditDelete
                                ' becomes "N".
                                If System.DateTime.Now.AddDays(-backd) >= receiptdetailsdt.Rows(0).Item("Vsd_Date") Then
                                    If backd = 1 Then
                                        ' Only the unit word changes between singular and plural;
                                        ' both branches set the same flag.
                                        genfun.RunScript(Me, "ShowError('Warning','Cannot edit/delete visit saved before " & backd & " day');", True)
                                    Else
                                        genfun.RunScript(Me, "ShowError('Warning','Cannot edit/delete visit saved before " & backd & " days');", True)
                                    End If
                                    ' hidEditDelete is only ever set to "N" here, never back to
                                    ' another value, so an earlier value survives when the visit
                                    ' is inside the limit.
                                    hidEditDelete.Value = "N"
                                End If
                            End If
                        Else
                            If backd > 0 Then
                                ' Same comparison as the day mode, but backd counts hours. For
                                ' example, with backd 6 a visit saved seven hours ago is locked.
                                If System.DateTime.Now.AddHours(-backd) >= receiptdetailsdt.Rows(0).Item("Vsd_Date") Then
                                    If backd = 1 Then
                                        genfun.RunScript(Me, "ShowError('Warning','Cannot edit/delete visit saved before " & backd & " hour');", True)
                                    Else
                                        genfun.RunScript(Me, "ShowError('Warning','Cannot edit/delete visit saved before " & backd & " hours');", True)
                                    End If
                                    hidEditDelete.Value = "N"
                                End If
                            End If

                        End If
                    End If
                Else
                    ' The visit date is blank here, so the receipt date is shown instead. The
                    ' limit check that follows uses the receipt date as well.
                    txtRegDate.Value = genfun.GetDateString(receiptdetailsdt.Rows(0).Item("RPD_DATE"), "dd/MM/yyyy")

                    If hdupdfrom.Value = "VU" Then
                        If backdmode = "D" Then
                            If backd > 0 Then
                                If System.DateTime.Now.AddDays(-backd) >= receiptdetailsdt.Rows(0).Item("RPD_DATE") Then
                                    If backd = 1 Then
                                        genfun.RunScript(Me, "ShowError('Warning','Cannot edit/delete visit saved before " & backd & " day');", True)
                                    Else
                                        genfun.RunScript(Me, "ShowError('Warning','Cannot edit/delete visit saved before " & backd & " days');", True)
                                    End If
                                    hidEditDelete.Value = "N"
                                End If
                            End If
                        Else
                            If backd > 0 Then
                                If System.DateTime.Now.AddHours(-backd) >= receiptdetailsdt.Rows(0).Item("RPD_DATE") Then
                                    If backd = 1 Then
                                        genfun.RunScript(Me, "ShowError('Warning','Cannot edit/delete visit saved before " & backd & " hour');", True)
                                    Else
                                        genfun.RunScript(Me, "ShowError('Warning','Cannot edit/delete visit saved before " & backd & " hours');", True)
                                    End If
                                    hidEditDelete.Value = "N"
                                End If
                            End If

                        End If
                    End If
                End If
                ' Cash collection counts as recorded only when both the collection centre code and
                ' the collecting user code are present. If one is blank, the flag is "N" and the
                ' page value is left unchanged.
                If receiptdetailsdt.Rows(0).Item("RPC_COLLCNCODE").ToString <> "" And receiptdetailsdt.Rows(0).Item("RPC_COLLUSCODE").ToString <> "" Then
                    hdnopccashcollect.Value = "Y"
                    If receiptdetailsdt.Rows(0).Item("RPC_ENT").ToString <> "" Then
                        ' RPC_ENT takes precedence over VSC_ENT. Any value other than "V",
                        ' including an unknown one, maps to "R".
                        hdncashcollpage.Value = IIf(receiptdetailsdt.Rows(0).Item("RPC_ENT").ToString = "V", "V", "R")
                    Else
                        hdncashcollpage.Value = IIf(receiptdetailsdt.Rows(0).Item("VSC_ENT").ToString = "V", "V", "R")
                    End If

                Else
                    hdnopccashcollect.Value = "N"
                End If

                If receiptdetailsdt.Rows(0).Item("EMERGENCY_VISIT").ToString = "Y" Then
                    chkEmergency.Checked = True
                Else
                    chkEmergency.Checked = False
                End If

                txtschemval.Value = receiptdetailsdt.Rows(0).Item("SCC_DESC").ToString
                hdnschemecode.Value = receiptdetailsdt.Rows(0).Item("SC_CODE").ToString
                ' A cancelled receipt shows the label. When hfmenu is "V", a client script also
                ' disables the allocation inputs and the amount, add and image buttons once the
                ' DOM is ready.
                If receiptdetailsdt.Rows(0).Item("RPC_CANCEL").ToString = "C" Then
                    lblcancel.Visible = True
                    lblcancel.InnerHtml = "Cancelled"
                    If hfmenu.Value = "V" Then
                        genfun.RunScript(Me, "$(document).ready(function() {$('[class^=""input_allocate""]').attr('disabled','disabled');$('#RptRegistration_txtAmount').attr('disabled','disabled');$('#RptRegistration_imgAdd').attr('disabled','disabled');$('#RptRegistration_ImageButton4').attr('disabled','disabled');});", True)
                    End If
                Else
                    lblcancel.Visible = False
                    lblcancel.InnerHtml = ""
                End If

                ' The label and its hidden copy both get the same net total, formatted without
                ' grouping.
                lblTotPayable.Value = FormatNumber(receiptdetailsdt.Rows(0).Item("totnetamount").ToString, CInt(decimalCount), TriState.UseDefault, TriState.UseDefault, TriState.False)
                hidTotPayable.Value = FormatNumber(receiptdetailsdt.Rows(0).Item("totnetamount").ToString, CInt(decimalCount), TriState.UseDefault, TriState.UseDefault, TriState.False)
                ' Grouping was turned off in lblTotPayable so Convert.ToDecimal can parse it.
                ' Blank or non-numeric text throws here and ends the load through the Catch. The
                ' tax is read from MASTTOTTAX directly, because it is copied into lbltotaltax
                ' only further down. TOGROSSAMT replaces this sum when it is not
                ' "0".
                lbltotAmount.Value = Convert.ToDecimal(lblTotPayable.Value) + Convert.ToDecimal(Val(receiptdetailsdt.Rows(0).Item("MASTTOTTAX").ToString))
                ' These tests compare text with "0". A stored value such as "0.00" does not match
                ' and is still formatted. When the value does equal "0", the control keeps
                ' whatever it held before.
                If receiptdetailsdt.Rows(0).Item("TOTDISCAMT").ToString <> "0" Then
                    lbldisAmt.Value = FormatNumber(receiptdetailsdt.Rows(0).Item("TOTDISCAMT").ToString, CInt(decimalCount), TriState.UseDefault, TriState.UseDefault, TriState.False)
                End If
                If receiptdetailsdt.Rows(0).Item("TOGROSSAMT").ToString <> "0" Then
                    lbltotAmount.Value = FormatNumber(receiptdetailsdt.Rows(0).Item("TOGROSSAMT").ToString, CInt(decimalCount), TriState.UseDefault, TriState.UseDefault, TriState.False)
                End If
                If receiptdetailsdt.Rows(0).Item("TOTNETAMOUNT").ToString <> "0" Then
                    lblnetAmt.Value = FormatNumber(receiptdetailsdt.Rows(0).Item("TOTNETAMOUNT").ToString, CInt(decimalCount), TriState.UseDefault, TriState.UseDefault, TriState.False)
                End If
                If receiptdetailsdt.Rows(0).Item("MASTTOTTAX").ToString <> "0" Then
                    lbltotaltax.Value = FormatNumber(receiptdetailsdt.Rows(0).Item("MASTTOTTAX").ToString, CInt(decimalCount), TriState.UseDefault, TriState.UseDefault, TriState.False)

                End If
                ' Customer code and name are filled only for settlement type "M"; for other types
                ' those fields are left as they were.
                If receiptdetailsdt.Rows(0).Item("RPC_CACR").ToString = "M" Then
                    hidCMTCode.Value = receiptdetailsdt.Rows(0).Item("CMT_CODE").ToString
                    txtCustomer.Value = receiptdetailsdt.Rows(0).Item("CMT_DESC").ToString
                End If
                ' The three discount percentages live outside the loop, so a line without a given
                ' charge code keeps the percentage set by an earlier line.
                Dim advfreediscount As Decimal = 0
                Dim spldiscloc As Decimal = 0
                Dim condiscount As Decimal = 0
                ' One row is created for the whole receipt and reused on every pass. Later charge
                ' lines overwrite the same columns, and the row is added to _DtProList only on the
                ' final pass.
                _Dtprow = _DtProList.NewRow

                ' Each pass copies the current line's department, doctor, session, room and
                ' discount into the shared row, so the last line's values are what remain.
                For i = 0 To receiptdetailsdt.Rows.Count - 1
                    _Dtprow("Department") = receiptdetailsdt.Rows(i).Item("DPC_DESC").ToString
                    _Dtprow("Dpcode") = receiptdetailsdt.Rows(i).Item("DP_CODE").ToString
                    _Dtprow("deduct") = receiptdetailsdt.Rows(i).Item("RPN_DEDUCT").ToString
                    _Dtprow("copayper") = receiptdetailsdt.Rows(i).Item("RPN_COPAYMENTPER").ToString
                    _Dtprow("copay") = receiptdetailsdt.Rows(i).Item("RPN_COPAYMENT").ToString

                    _Dtprow("Doctor") = receiptdetailsdt.Rows(i).Item("DOC_NAME").ToString
                    _Dtprow("DoCode") = receiptdetailsdt.Rows(i).Item("DO_CODE").ToString
                    _Dtprow("Session") = receiptdetailsdt.Rows(i).Item("CSC_DESC").ToString
                    _Dtprow("SessionCode") = receiptdetailsdt.Rows(i).Item("CS_CODE").ToString
                    _Dtprow("ConsultingRoom") = receiptdetailsdt.Rows(i).Item("CRC_DESC").ToString
                    _Dtprow("ConRoomCode") = receiptdetailsdt.Rows(i).Item("VSC_ROOMCODE").ToString
                    ' The token-or-time setting is looked up on every pass. A result of "T" shows
                    ' the appointment time of day, such as "10:30:00", with "00:00:00" when there
                    ' is no time; any other result shows the token number.
                    Dim tokentime As String = rgBLL.CheckTokenorTime("")
                    If tokentime = "T" Then
                        If receiptdetailsdt.Rows(i).Item("VSD_APPTIME").ToString <> "" Then
                            _Dtprow("TimeOrToken") = (Convert.ToDateTime(receiptdetailsdt.Rows(i).Item("VSD_APPTIME").ToString).TimeOfDay)
                        Else
                            _Dtprow("TimeOrToken") = "00:00:00"
                        End If

                    Else
                        _Dtprow("TimeOrToken") = receiptdetailsdt.Rows(i).Item("VSN_TOKEN").ToString
                    End If
                    _Dtprow("Token") = receiptdetailsdt.Rows(i).Item("VSN_TOKEN").ToString

                    ' Convert.ToDecimal throws on blank text, so a line with an empty discount
                    ' ends the load through the Catch.
                    _Dtprow("DisPerc") = Convert.ToDecimal(receiptdetailsdt.Rows(i).Item("RPN_DISPER").ToString)
                    _Dtprow("DisAmount") = Convert.ToDecimal(receiptdetailsdt.Rows(i).Item("RPN_DISAMT").ToString)
                    _Dtprow("Pd_Code") = receiptdetailsdt.Rows(i).Item("PD_CODE").ToString
                    ' Each charge code stores its product code in its own hidden field. If the
                    ' same code appears twice, the later line wins.
                    If receiptdetailsdt.Rows(i).Item("RPC_CODE").ToString = "RG" Then
                        hfregpdcode.Value = receiptdetailsdt.Rows(i).Item("PD_CODE").ToString
                    End If
                    If receiptdetailsdt.Rows(i).Item("RPC_CODE").ToString = "ML" Then
                        hfmlcpdcode.Value = receiptdetailsdt.Rows(i).Item("PD_CODE").ToString
                    End If
                    If receiptdetailsdt.Rows(i).Item("RPC_CODE").ToString = "CN" Then
                        hfconpdcode.Value = receiptdetailsdt.Rows(i).Item("PD_CODE").ToString
                    End If
                    If receiptdetailsdt.Rows(i).Item("RPC_CODE").ToString = "SP" Then
                        hfsplpdcode.Value = receiptdetailsdt.Rows(i).Item("PD_CODE").ToString
                    End If
                    ' Fees and discounts for "RG" and "RN" lines go to the registration fields and
                    ' their account codes to rgdacode and rgdccode. The other codes follow the
                    ' same pattern into their own totals and columns.
                    If receiptdetailsdt.Rows(i).Item("RPC_CODE").ToString = "RG" Or receiptdetailsdt.Rows(i).Item("RPC_CODE").ToString = "RN" Then

                        txtRegRenewalAmt.Value = receiptdetailsdt.Rows(i).Item("RPN_GROAMT").ToString
                        txtregdisc.Value = receiptdetailsdt.Rows(i).Item("RPN_DISAMT").ToString
                        ' The running totals are fields of the class, assigned here from the
                        ' column text.
                        totregfee = receiptdetailsdt.Rows(i).Item("RPN_GROAMT").ToString
                        totregfeedis = receiptdetailsdt.Rows(i).Item("RPN_DISAMT").ToString
                        _Dtprow("rgdacode") = receiptdetailsdt.Rows(i).Item("DA_CODE").ToString
                        _Dtprow("rgdccode") = receiptdetailsdt.Rows(i).Item("DC_CODE").ToString
                    ElseIf receiptdetailsdt.Rows(i).Item("RPC_CODE").ToString = "ML" Then
                        txtMLCAmount.Value = receiptdetailsdt.Rows(i).Item("RPN_GROAMT").ToString

                    ElseIf receiptdetailsdt.Rows(i).Item("RPC_CODE").ToString = "CN" Then

                        totconfee = receiptdetailsdt.Rows(i).Item("RPN_GROAMT").ToString
                        totconfeedis = receiptdetailsdt.Rows(i).Item("RPN_DISAMT").ToString

                        ' CDec throws on a blank percentage, which ends the load through the Catch
                        ' just like the conversions above.
                        condiscount = CDec(receiptdetailsdt.Rows(i).Item("RPN_DISPER").ToString)

                        _Dtprow("condacode") = receiptdetailsdt.Rows(i).Item("DA_CODE").ToString
                        _Dtprow("condccode") = receiptdetailsdt.Rows(i).Item("DC_CODE").ToString
                    ElseIf receiptdetailsdt.Rows(i).Item("RPC_CODE").ToString = "AD" Then

                        totadvfee = receiptdetailsdt.Rows(i).Item("RPN_GROAMT").ToString
                        totadvfeedis = receiptdetailsdt.Rows(i).Item("RPN_DISAMT").ToString

                        advfreediscount = CDec(receiptdetailsdt.Rows(i).Item("RPN_DISPER").ToString)
                        _Dtprow("advdacode") = receiptdetailsdt.Rows(i).Item("DA_CODE").ToString
                        _Dtprow("advdccode") = receiptdetailsdt.Rows(i).Item("DC_CODE").ToString
                    ElseIf receiptdetailsdt.Rows(i).Item("RPC_CODE").ToString = "SP" Then
                        totSPfee = receiptdetailsdt.Rows(i).Item("RPN_GROAMT").ToString
                        totSPfeedis = receiptdetailsdt.Rows(i).Item("RPN_DISAMT").ToString

                        spldiscloc = CDec(receiptdetailsdt.Rows(i).Item("RPN_DISPER").ToString)
                        _Dtprow("spldacode") = receiptdetailsdt.Rows(i).Item("DA_CODE").ToString
                        _Dtprow("spldccode") = receiptdetailsdt.Rows(i).Item("DC_CODE").ToString
                    End If


                    ' dacode and dccode keep the codes of the current line only, whatever its
                    ' charge code.
                    _Dtprow("dacode") = receiptdetailsdt.Rows(i).Item("DA_CODE").ToString
                    _Dtprow("dccode") = receiptdetailsdt.Rows(i).Item("DC_CODE").ToString
                    ' The tot* fields are not reset by this method. A charge code missing from
                    ' this receipt therefore keeps whatever value the field already held, and that
                    ' value flows into the total.
                    totfee = totconfee + totadvfee + totSPfee

                    _Dtprow("ConsultFee") = totconfee
                    _Dtprow("ConDisPerc") = condiscount
                    _Dtprow("ConDisAmount") = totconfeedis
                    _Dtprow("AdvFee") = totadvfee

                    _Dtprow("AdvDisPerc") = advfreediscount
                    _Dtprow("AdvDisAmount") = totadvfeedis
                    _Dtprow("SpecialFee") = totSPfee
                    _Dtprow("SplDisPerc") = spldiscloc
                    _Dtprow("SplDisAmount") = totSPfeedis
                    ' Net amount is gross minus the three discounts. For example, consultation
                    ' 500, advance 200 and special 0 with discounts 50 and 20 give 700 - 70 = 630.
                    _Dtprow("Amount") = totfee - (totadvfeedis + totconfeedis + totSPfeedis)
                    _Dtprow("VstFees") = receiptdetailsdt.Rows(i).Item("vsc_fees").ToString

                    _Dtprow("VSC_CONFEE_RENEWED") = receiptdetailsdt.Rows(i).Item("VSC_CONFEE_RENEWED").ToString

                    ' Tax columns come from the receipt unless hdnMHCGST is "N", in which case
                    ' they are zeroed below. chkTaxReqd is set on every pass, so the last line
                    ' decides it.
                    If Not hdnMHCGST.Value = "N" Then
                        If receiptdetailsdt.Rows(i).Item("VSC_TAXREQ").ToString = "Y" Then
                            chkTaxReqd.Checked = True
                        Else
                            chkTaxReqd.Checked = False
                        End If
                        If receiptdetailsdt.Rows(i).Item("RPC_CODE").ToString = "CN" Then

                            _Dtprow("Tax") = receiptdetailsdt.Rows(i).Item("DETLTXC_DESC").ToString
                            TaxheadCons.Value = receiptdetailsdt.Rows(i).Item("DETLTXC_DESC").ToString
                            ' A DBNull tax code is stored as an empty string so the text column
                            ' and hidden field never get a null.
                            If Not IsDBNull(receiptdetailsdt.Rows(i).Item("DETLTAXCODE")) Then
                                _Dtprow("TaxCode") = receiptdetailsdt.Rows(i).Item("DETLTAXCODE").ToString
                                hidConheadtxcode.Value = receiptdetailsdt.Rows(i).Item("DETLTAXCODE").ToString
                            Else
                                _Dtprow("TaxCode") = ""
                                hidConheadtxcode.Value = ""
                            End If

                            _Dtprow("TaxSalePer") = receiptdetailsdt.Rows(i).Item("DETLTAXPER").ToString
                            hidConheadtxper.Value = receiptdetailsdt.Rows(i).Item("DETLTAXPER").ToString
                            _Dtprow("TaxAmt") = receiptdetailsdt.Rows(i).Item("DETLTOTTAX").ToString
                            ' Sgstper expresses the split rate as a share of the full rate. For
                            ' example, DETLTAXPER 18 with DETLTAXSPLITPER 9 gives (9 / 18) * 100 =
                            ' 50. A full rate of 0 skips the division and stores 0.
                            Dim fulltaxpercon As Decimal = CDec(receiptdetailsdt.Rows(i).Item("DETLTAXPER").ToString)
                            Dim taxsplit As Decimal = CDec(receiptdetailsdt.Rows(i).Item("DETLTAXSPLITPER").ToString)
                            If fulltaxpercon > 0 Then
                                _Dtprow("Sgstper") = (taxsplit / fulltaxpercon) * 100
                            Else
                                _Dtprow("Sgstper") = 0
                            End If
                        End If
                        ' Registration, ML, advance and special lines keep their tax code, rate
                        ' and amount in separate hidden fields or columns. Advance and special tax
                        ' amounts also go into the row.
                        If receiptdetailsdt.Rows(i).Item("RPC_CODE").ToString = "RG" Or receiptdetailsdt.Rows(i).Item("RPC_CODE").ToString = "RN" Then
                            If Not IsDBNull(receiptdetailsdt.Rows(i).Item("DETLTAXCODE")) Then
                                hidRegtxcode.Value = receiptdetailsdt.Rows(i).Item("DETLTAXCODE")
                            Else
                                hidRegtxcode.Value = ""
                            End If
                            hidRegtaxper.Value = receiptdetailsdt.Rows(i).Item("DETLTAXPER").ToString
                            hidRegTaxAmount.Value = receiptdetailsdt.Rows(i).Item("DETLTOTTAX").ToString
                        ElseIf receiptdetailsdt.Rows(i).Item("RPC_CODE").ToString = "ML" Then
                            If Not IsDBNull(receiptdetailsdt.Rows(i).Item("DETLTAXCODE")) Then
                                hidMlctxcode.Value = receiptdetailsdt.Rows(i).Item("DETLTAXCODE")
                            Else
                                hidMlctxcode.Value = ""
                            End If
                            hidMlctaxper.Value = receiptdetailsdt.Rows(i).Item("DETLTAXPER").ToString
                            hidMlcTaxAmount.Value = receiptdetailsdt.Rows(i).Item("DETLTOTTAX").ToString

                        ElseIf receiptdetailsdt.Rows(i).Item("RPC_CODE").ToString = "AD" Then
                            If Not IsDBNull(receiptdetailsdt.Rows(i).Item("DETLTAXCODE")) Then
                                hidAdvtxcode.Value = receiptdetailsdt.Rows(i).Item("DETLTAXCODE")
                            Else
                                hidAdvtxcode.Value = ""
                            End If

                            hidAdvtaxper.Value = receiptdetailsdt.Rows(i).Item("DETLTAXPER").ToString
                            _Dtprow("AdvTaxAmt") = receiptdetailsdt.Rows(i).Item("DETLTOTTAX").ToString
                        ElseIf receiptdetailsdt.Rows(i).Item("RPC_CODE").ToString = "SP" Then
                            If Not IsDBNull(receiptdetailsdt.Rows(i).Item("DETLTAXCODE")) Then
                                hidSpltxcode.Value = receiptdetailsdt.Rows(i).Item("DETLTAXCODE")
                            Else
                                hidSpltxcode.Value = ""
                            End If

                            hidSpltaxper.Value = receiptdetailsdt.Rows(i).Item("DETLTAXPER").ToString
                            _Dtprow("SplTaxAmt") = receiptdetailsdt.Rows(i).Item("DETLTOTTAX").ToString
                        End If
                    Else
                        ' With tax turned off, the tax columns are set to empty text or "0" so the
                        ' grid binds without missing values.
                        _Dtprow("Tax") = ""
                        _Dtprow("TaxCode") = ""
                        _Dtprow("TaxSalePer") = "0"
                        _Dtprow("TaxAmt") = "0"
                        _Dtprow("AdvTaxAmt") = "0"
                        _Dtprow("SplTaxAmt") = "0"
                    End If

                    ' Encounter type, MLC and remarks are header values read from the first row,
                    ' while the credit is read from the current line. After the loop, the credit
                    ' therefore reflects the last line.
                    cmbncntrtype.Value = receiptdetailsdt.Rows(0).Item("VSC_ECCODE").ToString
                    cmbncntrstrttype.Value = receiptdetailsdt.Rows(0).Item("VSC_ECCODE_START").ToString
                    hidOrgCredit.Value = receiptdetailsdt.Rows(i).Item("RPN_CREDIT").ToString
                    hidCredit.Value = receiptdetailsdt.Rows(i).Item("RPN_CREDIT").ToString
                    txtMlcType.Value = receiptdetailsdt.Rows(0).Item("MLC_DESC").ToString().Trim
                    hidMlcType.Value = receiptdetailsdt.Rows(0).Item("VSC_MLCODE").ToString().Trim
                    txtRemarks.Value = receiptdetailsdt.Rows(0).Item("VSC_USERREMARKS").ToString().Trim
                    rpttxtrmrks.Value = receiptdetailsdt.Rows(0).Item("RPC_USERREMARKS").ToString().Trim
                    If receiptdetailsdt.Rows(0).Item("VSC_MLC").ToString = "Y" Then
                        chkMLCForPatient.Checked = True
                    Else
                        chkMLCForPatient.Checked = False
                    End If
                    ' The shared row is added only once, after the last line has been copied in,
                    ' so the grid gets at most one row per receipt.
                    If i = receiptdetailsdt.Rows.Count - 1 Then
                        ' When the receipt has any "CN", "AD" or "SP" line, the row is added
                        ' without further checks. Otherwise it is added only if the last line has
                        ' a doctor code.
                        If receiptdetailsdt.Select("[RPC_CODE]='CN'").Count > 0 Or receiptdetailsdt.Select("[RPC_CODE]='AD'").Count > 0 Or receiptdetailsdt.Select("[RPC_CODE]='SP'").Count > 0 Then

                            ' In "RU" and "VU" modes the consulting-day check is skipped and the
                            ' row is always added. nonco is forced to False so the bind below
                            ' proceeds.
                            If hdupdfrom.Value = "RU" Or hdupdfrom.Value = "VU" Then 'HIDDEN FIELD CONTAINS DOCTORUNAVAILABLE SCREEN
                                nonco = False
                                If nonco = False Then
                                    ' Because Reset left the table empty, Slno becomes 1 and
                                    ' ItemSlno becomes 2 for the single added row.
                                    _Dtprow("Slno") = _DtProList.Rows.Count + 1
                                    _Dtprow("ItemSlno") = _DtProList.Rows.Count + 2
                                    _DtProList.Rows.Add(_Dtprow)
                                End If
                            Else
                                ' Any other mode asks whether the last line's doctor has no
                                ' consulting days at hfmhcode. A True result keeps the row out and
                                ' later shows the warning.
                                nonco = GetNonConsultingDays(receiptdetailsdt.Rows(i).Item("DO_CODE").ToString, hfmhcode.Value)
                                If nonco = False Then
                                    _Dtprow("Slno") = _DtProList.Rows.Count + 1
                                    _Dtprow("ItemSlno") = _DtProList.Rows.Count + 2
                                    _DtProList.Rows.Add(_Dtprow)
                                End If
                            End If
                        Else
                            If receiptdetailsdt.Rows(i).Item("DO_CODE").ToString <> "" Then
                                If hdupdfrom.Value = "RU" Or hdupdfrom.Value = "VU" Then 'HIDDEN FIELD CONTAINS DOCTORUNAVAILABLE SCREEN
                                    nonco = False
                                    If nonco = False Then
                                        _Dtprow("Slno") = _DtProList.Rows.Count + 1
                                        _Dtprow("ItemSlno") = _DtProList.Rows.Count + 2
                                        _DtProList.Rows.Add(_Dtprow)
                                    End If
                                Else
                                    nonco = GetNonConsultingDays(receiptdetailsdt.Rows(i).Item("DO_CODE").ToString, hfmhcode.Value)
                                    If nonco = False Then
                                        _Dtprow("Slno") = _DtProList.Rows.Count + 1
                                        _Dtprow("ItemSlno") = _DtProList.Rows.Count + 2
                                        _DtProList.Rows.Add(_Dtprow)
                                    End If
                                End If
                            End If
                        End If
                    End If


                Next

                ' AcceptChanges marks the added row as Unchanged, so it is not treated as pending.
                _DtProList.AcceptChanges()
                ' nonco holds the outcome of the last check. When no row was added because the
                ' doctor code was blank, nonco stays False and the table is still bound.
                If nonco = False Then
                    RptRegistration.DataSource = _DtProList
                    RptRegistration.DataBind()
                    ' Focus goes to txtDoctor in the last child control of the repeater after
                    ' binding.
                    RptRegistration.Controls(RptRegistration.Controls.Count - 1).Controls(0).FindControl("txtDoctor").Focus()
                    ' When hidDiscright is "Y", the client function norightfordiscnt is called
                    ' after the grid is bound.
                    If hidDiscright.Value = "Y" Then
                        genfun.RunScript(Me, "norightfordiscnt();", True)
                    End If
                Else
                    ' An empty table is bound to clear the grid before the no-consulting-days
                    ' warning is shown.
                    Dim emptdt As New DataTable
                    RptRegistration.DataSource = emptdt
                    RptRegistration.DataBind()
                    genfun.RunScript(Me, "ShowError('Warning','Doctor has no Consulting days');", True)
                End If
            End If

            ' This runs whether or not any receipt rows were found. A missing "HoCode" session
            ' value throws on ToString and is caught below. hdnedit is set to "E" before GetAmount
            ' recalculates from the filled controls.
            Call AdvanceView(0.0, txtPatientID.Value, Session("HoCode").ToString())
            hdnedit.Value = "E"
            GetAmount()
            Dim dtOPAdvance As New DataTable
            Dim dtOPBBTax As New DataTable
            Dim OPBBDetlCode As String = ""
            Dim ins As New InsuranceBLL
        Catch ex As Exception
            ' The log entry records the method name, message and raw request URL. The exception is
            ' not rethrown, so the page still renders with whatever was loaded before the failure.
            _genfun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & _
              " Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try

    End Sub


End Class
