' Builds the consultation row of the OP registration page for a revisit and picks the token number
' shown in the repeater footer. LoadOPVisitDetails pulls the earlier visit, referral, scheme and
' fee data. It calls GenerateToken to choose the next free token, prices the row, and binds the
' one-row _DtProList to RptRegistration before calling GetAmount. GenerateToken writes into the
' footer row of the repeater, and LoadOPVisitDetails then reads that footer text back to decide
' the special fee, so the token must be generated first. Page-level fields such as token,
' vsc_sl_no, billDate, totSPfee, totadvfee and totfee carry values between these methods and the
' rest of the class, while LoadAuthority separately fills the discount-authority list.
Imports System.Web
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Collections.Generic
Imports Microsoft.VisualBasic
Imports System.Drawing
Imports System.IO
Imports System.Data
Imports System.Math
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls
Imports Cylaza.Mediware.CAS.Core
Imports Cylaza.Mediware.CAS.Domain
Imports Cylaza.Mediware.CAS.SqlDataLayer

''' <summary>
''' Class to manage the OP Registration Module
''' </summary>
Partial Class Registration
    Inherits System.Web.UI.Page

#Region "Methods"

    ''' <summary>
    ''' Method to generate Token Number
    ''' </summary>
    Private Function GenerateToken(ByVal docdate As DateTime, ByVal docode As String, ByVal sessioncode As String, ByVal mhcode As String) As Integer
        ' Returns the first token for the doctor, session and date that is neither blocked nor
        ' reported as a duplicate by CheckTokenDuplicate, and writes the token or time into the
        ' footer row of RptRegistration. The result is stored in the page-level token field as
        ' well as returned. Any exception is logged and 0 is returned.
        Dim _visitBL As New VisitBLL
        Dim _doctorBL As New DoctorBLL
        Dim dt As New DataTable
        Dim dtBlock As New DataTable
        Dim dtPooling As New DataTable
        Dim _appsetting As New AppSettings
        Dim _regBL As New RegistrationBLL
        Try
            ' Resetting token first means an empty base lookup leaves 0, not a value left over
            ' from an earlier call, and 0 is then written to the footer.
            token = 0

            ' The footer is the last control of the repeater, and its first child holds
            ' txtTimeOrToken and hidFoottoken. A repeater with no controls makes Count - 1
            ' negative, the lookup throws, and the method returns 0.
            Dim RptFooterRow As Control = RptRegistration.Controls(RptRegistration.Controls.Count - 1).Controls(0)

            dt = _visitBL.GenerateToken(docdate, docode, sessioncode, mhcode)
            If dt.Rows.Count > 0 Then
                token = Convert.ToInt32(dt.Rows(0)("TokenNo").ToString())
                dtBlock = _visitBL.CheckTokenBlock(docdate, docode, sessioncode, token, "", mhcode)
                ' Each check must return at least one row. An empty table throws on Rows(0), which
                ' ends in the catch and a return of 0. The loops run until a check answers
                ' something other than "Y", with no upper limit on token.
                Do While dtBlock.Rows(0)("TokenStatus").ToString = "Y"
                    token = token + 1
                    dtBlock = _visitBL.CheckTokenBlock(docdate, docode, sessioncode, token, "", mhcode)
                Loop
                ' This runs after the block loop, and a number reached by stepping past a duplicate
                ' is checked against the block list again.
                dt = _regBL.CheckTokenDuplicate(docdate, docode, sessioncode, token, txtPatientID.Value, mhcode)
                ' Worked case: the base lookup gives 5, and 5 is blocked, so the block loop moves
                ' to 6. If 6 is a duplicate, the outer loop moves to 7 and checks the block list
                ' for 7. It stops only when 7 passes both checks, so 7 is returned.
                Do While dt.Rows(0)("TokenStatus").ToString = "Y"
                    token = token + 1
                    dtBlock = _visitBL.CheckTokenBlock(docdate, docode, sessioncode, token, "", mhcode)
                    Do While dtBlock.Rows(0)("TokenStatus").ToString = "Y"
                        token = token + 1
                        dtBlock = _visitBL.CheckTokenBlock(docdate, docode, sessioncode, token, "", mhcode)
                    Loop
                    dt = _regBL.CheckTokenDuplicate(docdate, docode, sessioncode, token, txtPatientID.Value, mhcode)
                Loop
            End If

            Dim _regBLL As New RegistrationBLL

            ' The integer is turned into text here so it can be compared with the footer's current
            ' text further down.
            Dim strToken As String = token
            Dim dtMyPatientRegDetails As New DataTable
            dtMyPatientRegDetails = _regBLL.GetPatientRegistrationDetails()

            ' The six PD codes go into hidden fields for later use by the page. When no settings
            ' row comes back, those fields keep their previous values.
            If dtMyPatientRegDetails.Rows.Count > 0 Then

                hfregpdcode.Value = dtMyPatientRegDetails.Rows(0)("REG_PD_CODE").ToString
                hfconpdcode.Value = dtMyPatientRegDetails.Rows(0)("CON_PD_CODE").ToString
                hfrenpdcode.Value = dtMyPatientRegDetails.Rows(0)("REN_PD_CODE").ToString
                hfadvpdcode.Value = dtMyPatientRegDetails.Rows(0)("ADV_PD_CODE").ToString
                hfmlcpdcode.Value = dtMyPatientRegDetails.Rows(0)("MLC_PD_CODE").ToString
                hfsplpdcode.Value = dtMyPatientRegDetails.Rows(0)("SPL_PD_CODE").ToString

            End If

            ' "T" selects time mode, in which the footer text box shows a time and the token
            ' travels only in hidFoottoken. Any other value shows the token itself in the text
            ' box.
            Dim _CheckTokenorTime As String = _regBLL.CheckTokenorTime("")

            ' Bookings and appointments are detected by a booking serial in the request or hidden
            ' field, or by From set to Appointment or Appm. For these, the footer takes the token
            ' and time already held in hdntoken and hdntime, while the method still returns the
            ' freshly generated number.
            If (Request("bkslno") <> "" Or Request("From") = "Appointment" Or Request("From") = "Appm") Or hdnbkslno.Value.Trim <> "" Then
                If _CheckTokenorTime = "T" Then
                    CType(RptFooterRow.FindControl("txtTimeOrToken"), HtmlInputText).Value = hdntime.Value
                    CType(RptFooterRow.FindControl("hidFoottoken"), HtmlInputHidden).Value = hdntoken.Value
                Else
                    CType(RptFooterRow.FindControl("txtTimeOrToken"), HtmlInputText).Value = hdntoken.Value
                    CType(RptFooterRow.FindControl("hidFoottoken"), HtmlInputHidden).Value = hdntoken.Value
                End If

            Else
                If _CheckTokenorTime = "T" Then
                    ' In time mode for a walk-in, the shown time stays at zero and the generated
                    ' token goes only into the hidden field.
                    CType(RptFooterRow.FindControl("txtTimeOrToken"), HtmlInputText).Value = "00:00:00"
                    CType(RptFooterRow.FindControl("hidFoottoken"), HtmlInputHidden).Value = token
                Else
                    If strToken <> CType(RptFooterRow.FindControl("txtTimeOrToken"), HtmlInputText).Value Then
                        CType(RptFooterRow.FindControl("txtTimeOrToken"), HtmlInputText).Value = token
                        CType(RptFooterRow.FindControl("hidFoottoken"), HtmlInputHidden).Value = CType(RptFooterRow.FindControl("txtTimeOrToken"), HtmlInputText).Value
                    Else
                        CType(RptFooterRow.FindControl("txtTimeOrToken"), HtmlInputText).Value = token
                        CType(RptFooterRow.FindControl("hidFoottoken"), HtmlInputHidden).Value = token
                    End If
                End If

            End If

            RptFooterRow = Nothing
            Return token
        Catch ex As Exception
            _genfun.AddToLogFile("Method : " + System.Reflection.MethodBase.GetCurrentMethod().Name + " , Exception: " + ex.Message + " Exception Path : " + HttpContext.Current.Request.RawUrl, ex, "", "")
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Fills DdlAuthority with the discount authorities for usercode, showing DAC_DESC and posting
    ''' DA_CODE. The "--Select--" item with value "0" is inserted after DataBind so it sits at index
    ''' 0 and the bind does not remove it. On failure the error is only logged.
    ''' </summary>
    Private Sub LoadAuthority(ByVal usercode As String)
        Try
            Dim _OpAdvanceBLL As New OPAdvanceBLL()
            Dim dtAuthority As New DataTable
            dtAuthority = _OpAdvanceBLL.GetDiscountAuthority(usercode)
            DdlAuthority.DataSource = dtAuthority
            DdlAuthority.DataTextField = "DAC_DESC"
            DdlAuthority.DataValueField = "DA_CODE"
            DdlAuthority.DataBind()
            DdlAuthority.Items.Insert(0, New ListItem("--Select--", "0"))
        Catch ex As Exception
            _genfun.AddToLogFile("Method : " + System.Reflection.MethodBase.GetCurrentMethod().Name + " , Exception: " + ex.Message + " Exception Path : " + HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub

    ''' <summary>
    ''' Get the OP Details of Visit/Refer and BILLING details of TAX for renewal
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub LoadOPVisitDetails()
        ' Rebuilds the single consultation row for a renewal from the patient's last receipt and
        ' visit. It finds the visit, restores the referral, scheme, MLC and customer fields, and
        ' generates a token. It then works out consultation, discount, special and total fees,
        ' runs the tax calculation and binds the row to RptRegistration. An exception is logged
        ' and the rest of the method, GetAmount included, is skipped.
        Try

            Dim dtRegistration As New DataTable()
            Dim _regBll As New RegistrationBLL()
            Dim _decCopayAmt As Int32 = 0
            Dim dtDiscount As New DataTable
            Dim Slno As Integer = 0
            Dim genFun As New GenFunction()
            Dim _billDAL As New RegistrationBLL()
            Dim _receipts As New ReceiptDTO()
            Dim _visit As New VisitDto()
            Dim dtbillseq As New DataTable
            Dim dtchecknew As New DataTable
            Dim dtbilldetails As New DataTable
            Dim _visitBL As New VisitBLL
            Dim dtnewdetails As New DataTable
            Dim dtrefdet As New DataTable()
            Dim _doctorBL As New DoctorBLL

            ' Reset clears both rows and columns of the page-level table, so the column list below
            ' is rebuilt on every call. Columns added without a type hold strings, so numeric
            ' values stored later are kept as text.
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

            hdnInsDeptpaymode.Value = ""

            Dim DtPatientId As New DataTable()

            Dim currency As String = ""
            Dim billno As String = ""

            Dim prevconsultfeesplit() As String
            Dim dtbilltax As New DataTable()
            Dim tokenno As String = ""
            Dim strdocode As String

            'Get Visit No Based on Revisit Details
            dtbilltax = _billDAL.GetReceiptNoFromMastForRenewal(txtPatientID.Value, hfmhcode.Value, hfoucode.Value)
            ' When no renewal receipt is found, the page-level vsc_sl_no and hdnvisitslno keep
            ' whatever they held, and the referral and visit lookups below use those values.
            If dtbilltax.Rows.Count > 0 Then
                vsc_sl_no = dtbilltax.Rows(0)("VSC_SLNO").ToString
                hdnvisitslno.Value = vsc_sl_no
                hdnrpcslno.Value = dtbilltax.Rows(0)("RPC_SLNO").ToString
            End If

            ' The referral hospital and doctor are looked up by hdnvisitslno, which was just set
            ' from the same receipt row when one exists.
            Dim dthospdoc As DataTable = New RegistrationBLL().GetRefhospitaldoctor(hdnvisitslno.Value, "")

            If dthospdoc.Rows.Count > 0 Then
                txtrefdoctor.Value = dthospdoc.Rows(0)("DOC_NAME").ToString
                hdnRefDocName.Value = dthospdoc.Rows(0)("DOC_NAME").ToString
                txtRefhospital.Value = dthospdoc.Rows(0)("RHC_DESC").ToString
                hdnrefhocode.Value = dthospdoc.Rows(0)("VSC_REFREQHOCODE").ToString
                hdnrefdocode.Value = dthospdoc.Rows(0)("VSC_REFREQDOCODE").ToString
                hdnrefhoname.Value = dthospdoc.Rows(0)("RHC_DESC").ToString
            End If

            '*** To get the visit details

            dtRegistration = _billDAL.GetVisitDetailsForRevisit(vsc_sl_no)


            ' Everything from here to the repeater bind depends on a visit row. With none, only
            ' GetAmount runs after this block.
            If dtRegistration.Rows.Count > 0 Then

                cmbChartFor.SelectedValue = dtRegistration.Rows(0)("vsc_Type").ToString().Trim
                txtRemarks.Value = dtRegistration.Rows(0)("VSC_USERREMARKS").ToString

                Dim scheme_code As String = dtRegistration.Rows(0)("SC_CODE").ToString().Trim
                ' The literal text "Nothing" is treated like a blank scheme code, so in either
                ' case hidSchemeCode keeps its earlier value.
                If scheme_code <> "" AndAlso scheme_code <> "Nothing" Then
                    hidSchemeCode.Value = dtRegistration.Rows(0)("SC_CODE").ToString().Trim
                End If


                ' Only "N" or an empty value clears the MLC box. Every other stored value checks
                ' it.
                If dtRegistration.Rows(0)("VSC_MLC").ToString = "N" Or dtRegistration.Rows(0)("VSC_MLC").ToString = "" Then
                    ChkMLCForPatient.Checked = False

                Else
                    ChkMLCForPatient.Checked = True

                End If
                ' When RPC_CACR is anything else, hidCMTCode and txtCustomer are left untouched
                ' and keep values from an earlier load.
                If dtRegistration.Rows(0)("RPC_CACR").ToString = "M" Then
                    hidCMTCode.Value = dtRegistration.Rows(0)("CMT_CODE").ToString
                    txtCustomer.Value = dtRegistration.Rows(0)("CMT_DESC").ToString

                End If
                Dim act_nodays As Integer = 0

                act_nodays = 0

                'Showing Patient Coverage details from previous visit
                If Request("from") = "Patientsearch" Or Request("from") = "OPVisitEntrySearch" Then
                    txtschemval.Value = dtRegistration.Rows(0)("SCHEMENAME").ToString
                    hdnschemecode.Value = dtRegistration.Rows(0)("SC_CODE").ToString

                End If
                ' billDate is a page-level field parsed from txtRegDate as day/month/year, and it
                ' is the date used for both the token and the doctor fee.
                genFun.ConvertToDate(txtRegDate.Value, billDate, "dd/MM/yyyy")
                Dim docode As String = ""
                ' A pending-visit doctor, when set, overrides the doctor of the earlier visit for
                ' the token, the fee and the row.
                If hfpendingvisitdocode.Value = "" Then
                    docode = dtRegistration.Rows(0)("DO_CODE").ToString()
                    hfDoCode.Value = dtRegistration.Rows(0)("DO_CODE").ToString()
                Else
                    docode = hfpendingvisitdocode.Value
                    hfDoCode.Value = docode
                End If

                hidInsSlNo.Value = dtRegistration.Rows(0)("INS_SLNO").ToString

                'Generate token no
                tokenno = GenerateToken(billDate, docode, dtRegistration.Rows(0)("CS_CODE").ToString(), hfmhcode.Value)

                cmbncntrtype.Value = dtRegistration.Rows(0)("VSC_ECCODE").ToString()
                cmbncntrstrttype.Value = dtRegistration.Rows(0)("VSC_ECCODE_START").ToString()
                _Dtprow = _DtProList.NewRow()
                ' _DtProList was reset above, so the first branch is always taken here, giving
                ' Slno 1 and ItemSlno 2.
                If _DtProList.Rows.Count = 0 Then
                    _Dtprow("Slno") = 1
                    _Dtprow("ItemSlno") = 2
                Else
                    _Dtprow("Slno") = _DtProList.Rows.Count + 1
                    _Dtprow("ItemSlno") = _DtProList.Rows.Count + 2
                End If

                Dim dtnew As New DataTable
                Dim dtprevcon As New DataTable
                Dim appsell As New AppSettings
                ' The page-level vsc_sl_no is overwritten with the text "NULL" before the fee
                ' lookup. After this method it no longer holds the renewal visit number set above.
                vsc_sl_no = "NULL"
                dtnew = _doctorBL.GetDoctorFee(txtPatientID.Value, docode, vsc_sl_no, billDate, hdnschemecode.Value, cmbPatientType.SelectedValue, hfmhcode.Value, cmbChartFor.SelectedValue, If(Me.chkcrosscnsltn.Checked, "Y", "N"))
                ' ConsultFee holds comma-separated parts. Part 0 is the fee, 1 the discount
                ' percent, 2 goes to hidactfeedslno, 4 the renewed flag, 5 the PD code and 6 the
                ' fee kind. With no row every part is blank, so the fee and discount become 0.
                ' Fewer than seven parts throw, the catch runs and the visit row is never added.
                prevconsultfeesplit = If(dtnew.Rows.Count > 0, dtnew.Rows(0)("ConsultFee").ToString(), ",,,,,,").Split(",")
                If prevconsultfeesplit(0) = "" Then
                    prevconsultfeesplit(0) = "0"
                End If
                ' With a positive fee and hdnSplFeeBasedConsFee set to "Y", the special fee is
                ' taken for the doctor with the scheme code. Otherwise it is taken without a
                ' scheme only when the footer token is below the doctor's priority start. For
                ' example, token 3 with start 10 sets it, while token 12 does not. When neither
                ' branch sets totSPfee, it keeps its earlier value.
                If Val(prevconsultfeesplit(0)) > 0 And Me.hdnSplFeeBasedConsFee.Value = "Y" Then
                    Dim _docBL As New DoctorBLL()
                    totSPfee = _docBL.GetSpecialFeeForDoctors(docode, Session("HoCode"), Me.hdnschemecode.Value)
                Else
                    Dim _session As String = ""
                    Dim _SpecialFee As Int32 = 0
                    Dim _rowIndex As Integer = 0
                    Dim _controlFirstRowToken As Control
                    _controlFirstRowToken = RptRegistration.Controls(RptRegistration.Controls.Count - 1).Controls(0)
                    _session = dtRegistration.Rows(0)("CS_CODE").ToString()
                    ' Val reads only the leading digits, so in time mode the "00:00:00" written by
                    ' GenerateToken gives 0, which is below any positive start number.
                    _rowIndex = Val(CType(_controlFirstRowToken.FindControl("txtTimeOrToken"), HtmlInputText).Value)
                    _controlFirstRowToken = Nothing
                    _SpecialFee = _billDAL.GetPriorityTokenStartNo(docode, _session, Session("hoCode"))
                    If _rowIndex < _SpecialFee Then
                        Dim _docBL As New DoctorBLL()
                        totSPfee = _docBL.GetSpecialFeeForDoctors(docode, Session("HoCode"), "")
                    End If
                End If
                If prevconsultfeesplit(1) = "" Then
                    prevconsultfeesplit(1) = "0"
                End If

                If dtnew.Rows.Count > 0 Then

                    ' The fee string is split again straight from the row, replacing the earlier
                    ' array, and its blank fee and discount parts are set back to "0".
                    prevconsultfeesplit = dtnew.Rows(0)("ConsultFee").Split(",")
                    If prevconsultfeesplit(0) = "" Then prevconsultfeesplit(0) = "0"
                    If prevconsultfeesplit(1) = "" Then prevconsultfeesplit(1) = "0"

                End If

                If hfpendingvisitdocode.Value = "" Then
                    _Dtprow("Doctor") = dtRegistration.Rows(0)("DOC_NAME").ToString()
                    _Dtprow("DoCode") = dtRegistration.Rows(0)("DO_CODE").ToString()
                    _visit.DoctorCode = dtRegistration.Rows(0)("DO_CODE").ToString()
                    _receipts.Do_Code = dtRegistration.Rows(0)("DO_CODE").ToString()
                    _visit.DoctorCode = dtRegistration.Rows(0)("DO_CODE").ToString()
                    strdocode = dtRegistration.Rows(0)("DO_CODE").ToString()
                Else
                    _Dtprow("Doctor") = hfpendingvisitdoname.Value
                    _Dtprow("DoCode") = hfpendingvisitdocode.Value
                    _visit.DoctorCode = hfpendingvisitdocode.Value
                    _receipts.Do_Code = hfpendingvisitdocode.Value
                    _visit.DoctorCode = hfpendingvisitdocode.Value
                    strdocode = hfpendingvisitdocode.Value
                End If


                ' Having no consulting days only adds a warning by script. The row is still built
                ' and added.
                If GetNonConsultingDays(_Dtprow("DoCode"), Session("HoCode")) = True Then
                    genFun.RunScript(Me, "Tabsetting();SetToken();ShowMandatory('" & HttpUtility.JavaScriptStringEncode(hfmenu.Value) & "');", False)
                    genFun.RunScript(Me, "ShowError('Warning','Doctor has no consulting days');", False)
                End If

                _Dtprow("Department") = dtRegistration.Rows(0)("DPC_DESC").ToString()
                _Dtprow("Dpcode") = dtRegistration.Rows(0)("DP_CODE").ToString()
                _Dtprow("Session") = dtRegistration.Rows(0)("CSC_DESC").ToString()
                _Dtprow("SessionCode") = dtRegistration.Rows(0)("CS_CODE").ToString()
                _Dtprow("ConsultingRoom") = dtRegistration.Rows(0)("CRC_DESC").ToString()
                _Dtprow("ConRoomCode") = dtRegistration.Rows(0)("VSC_ROOMCODE").ToString()

                Dim _CheckTokenorTime As String = _billDAL.CheckTokenorTime("")
                ' The row mirrors the footer: time mode shows "00:00:00" and keeps the number in
                ' Token, while token mode puts it in both columns.
                If _CheckTokenorTime = "T" Then
                    _Dtprow("TimeOrToken") = "00:00:00"
                    _Dtprow("Token") = tokenno
                Else
                    _Dtprow("TimeOrToken") = tokenno
                    _Dtprow("Token") = tokenno
                End If

                _Dtprow("DisPerc") = FormatNumber(prevconsultfeesplit(1), Convert.ToInt32(decimalCount), , , False)
                ' The discount is the fee times the percent over 100, rounded to two places. For
                ' example, a fee of 500 at 10 percent gives 50.00. The same amount fills both
                ' DisAmount and ConDisAmount.
                Dim DisAmount As Decimal = FormatNumber(Decimal.Divide(Decimal.Multiply(Convert.ToDecimal(prevconsultfeesplit(0)), Convert.ToDecimal(_Dtprow("DisPerc"))), 100), 2, , , )
                _Dtprow("DisAmount") = FormatNumber(DisAmount, Convert.ToInt32(decimalCount), , , False)

                _Dtprow("ConDisPerc") = FormatNumber(prevconsultfeesplit(1), Convert.ToInt32(decimalCount), , , False)
                _Dtprow("ConDisAmount") = FormatNumber(DisAmount, Convert.ToInt32(decimalCount), , , False)

                hfConsultFee.Value = prevconsultfeesplit(0)
                ' When the fee string carries no PD code, the consultation PD code from the
                ' registration settings is used. If that settings lookup is empty, Pd_Code stays
                ' blank.
                If prevconsultfeesplit(5) = "" Then
                    Dim dtMyPatientRegDetails As New DataTable
                    dtMyPatientRegDetails = _billDAL.GetPatientRegistrationDetails()

                    If dtMyPatientRegDetails.Rows.Count > 0 Then

                        _Dtprow("Pd_Code") = dtMyPatientRegDetails.Rows(0)("CON_PD_CODE").ToString
                    End If

                Else
                    _Dtprow("Pd_Code") = prevconsultfeesplit(5)
                End If

                ' The fee counts as a visit fee only when it is positive and the fee kind is
                ' blank, "V" or "N". Only then does the renewed flag come from part 4; otherwise
                ' it is "N".
                If prevconsultfeesplit(0) > 0 And (prevconsultfeesplit(6) = "" Or prevconsultfeesplit(6) = "V" Or prevconsultfeesplit(6) = "N") Then
                    _Dtprow("VstFees") = "Y"
                    _Dtprow("VSC_CONFEE_RENEWED") = prevconsultfeesplit(4)
                Else
                    _Dtprow("VstFees") = "N"
                    _Dtprow("VSC_CONFEE_RENEWED") = "N"
                End If
                hidactfeedslno.Value = prevconsultfeesplit(2)
                totconfee = FormatNumber(prevconsultfeesplit(0), Convert.ToInt32(decimalCount), , , False)
                ' totadvfee is not set in this method, so the total uses whatever that page-level
                ' field holds. For example, a fee of 500, discount 50, advance 0 and special fee
                ' 100 give 550.
                totfee = totconfee - DisAmount + totadvfee + totSPfee
                ' The consult, advance and special fees are rounded to whole numbers for display,
                ' while Amount keeps decimalCount places.
                _Dtprow("ConsultFee") = FormatNumber(totconfee, 0, , ,)
                _Dtprow("AdvFee") = FormatNumber(totadvfee, 0, , ,)
                _Dtprow("SpecialFee") = FormatNumber(totSPfee, 0, , ,)
                _Dtprow("Amount") = FormatNumber(totfee, Convert.ToInt32(decimalCount), , , False)

                If hdnschemecode.Value <> "" Then

                    ' When a scheme applies, the doctor's category discount codes for that scheme
                    ' fill condacode and condccode. With no match, those columns stay empty.
                    Dim dtDoccat As DataTable = _regBll.GetOpDocCategory(hfmhcode.Value, hdnschemecode.Value, _Dtprow("DoCode"))
                    If dtDoccat.Rows.Count > 0 Then

                        _Dtprow("condacode") = dtDoccat.Rows(0)("DOC_DACODE").ToString()
                        _Dtprow("condccode") = dtDoccat.Rows(0)("DOC_DCCODE").ToString()

                    End If
                End If


                flagDocScheme = False
                _Dtprow("Tax") = dtRegistration.Rows(0)("TXC_DESC").ToString()

                _Dtprow("TaxCode") = dtRegistration.Rows(0)("DOC_TAXCODE").ToString()

                _Dtprow("TaxSalePer") = dtRegistration.Rows(0)("TXN_SALPER").ToString()
                ' TaxAmountCalculation receives the row before it is added, so whatever it sets on
                ' _Dtprow is in place when the row is stored and bound. flagDocScheme is cleared
                ' just before this call.
                TaxAmountCalculation(_Dtprow("DoCode"), DisAmount, "D", 0, _Dtprow, Nothing)

                ' AcceptChanges marks the new row as unchanged before the table becomes the
                ' repeater's data source, and the focus lookup runs on the footer created by this
                ' bind.
                _DtProList.Rows.Add(_Dtprow)
                _DtProList.AcceptChanges()
                RptRegistration.DataSource = _DtProList
                RptRegistration.DataBind()
                RptRegistration.Controls(RptRegistration.Controls.Count - 1).Controls(0).FindControl("txtDoctor").Focus()

                '***** For Cross doctor fetch ref doctor list and check and select the already selected doctors
                'check and show the cross consulting doctor name based on the previous days configured in web config
                Dim dtConsltList As DataTable
                ' For a visit entered as "C", the referring-doctor list is loaded from the
                ' patient's cross doctors between hidconsldays days ago and now; a blank setting
                ' gives a zero-day window. A blank item is appended, the earlier referring doctor
                ' is selected, and the list is enabled by script. For other visits the list value
                ' is cleared and the list is disabled.
                If dtRegistration.Rows(0)("VSC_ENT").ToString() = "C" Then
                    dtConsltList = _billDAL.Getcrossdoctorlist(txtPatientID.Value, Now.AddDays(0 - Convert.ToInt32(IIf(hidconsldays.Value <> "", hidconsldays.Value, 0))), Now)
                    cmbrefdoctor.DataSource = dtConsltList
                    cmbrefdoctor.DataTextField = dtConsltList.Columns("DOC_NAME").ToString()
                    cmbrefdoctor.DataValueField = dtConsltList.Columns("val").ToString()
                    cmbrefdoctor.DataBind()
                    cmbrefdoctor.Items.Add("")

                    cmbrefdoctor.Value = dtRegistration.Rows(0)("VSC_REFDOCODE").ToString
                    RunScript("$('#cmbrefdoctor').removeAttr('disabled');", True)
                Else
                    cmbrefdoctor.Value = ""
                    RunScript("$('#cmbrefdoctor').attr('disabled','disabled');", True)
                End If

                txtMlcType.Value = dtRegistration.Rows(0)("MLC_DESC").ToString()
                hidMlcType.Value = dtRegistration.Rows(0)("VSC_MLCODE").ToString()

                ' A zero total on a request with FeeRecheck "Y" triggers a click on txtschemval
                ' and hides divDictionary by script.
                If totfee = 0 And Request("FeeRecheck") = "Y" Then
                    RunScript("$('#txtschemval').click();$('#divDictionary').hide();", True)
                End If

            End If
            ' GetAmount runs even when no visit row was found, but not when an exception was
            ' thrown above.
            GetAmount()

        Catch ex As Exception
            _genfun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try

    End Sub


#End Region


End Class
