' Fills the registration page's insurance section from one of the patient's insurance records, and
' in one path also copies that section into the shared `_insuranceDto`. Both functions fetch the
' patient's rows through `PatientBLL.LoadInsuranceDetails`, keyed by `txtPatientID` and
' `hidPolicy`, and then pick the row whose `INS_SLNO` matches. On a match they copy the first row
' into the page controls. With no match they clear the section and unlock its inputs through
' client script. `LoadInsuranceDetails` also sets the code hidden fields, locks the inputs and
' builds the DTO from the control values. Both functions log any exception and return False.
Imports System.Web
Imports System.Web.Services
Imports System.Web.Script.Services
Imports System.Web.UI.HtmlControls
Imports Cylaza.Mediware.CAS.Domain
Imports Cylaza.Mediware.CAS.Core

Partial Public Class Registration
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Displays the record only; it leaves `_insuranceDto` untouched and returns True whether or
    ''' not a row matched, so False means only that an exception was caught.
    ''' </summary>
    Private Function LoadInsurance(ByVal InsSlNo As String) As Boolean
        Dim insdt As New DataTable
        Dim _PatientBLL As New PatientBLL()
        Dim _InsuranceBLL As New InsuranceBLL()
        Dim insdr As DataRow()
        Try
            ' `hidPolicy` narrows the database query, so the matching row must belong to the
            ' policy already held on the page; the serial-number filter is applied afterwards in
            ' memory.
            insdt = _PatientBLL.LoadInsuranceDetails(txtPatientID.Value, hidPolicy.Value, "")
            ' Doubling single quotes keeps the filter expression valid, so a serial such as O'1
            ' becomes the literal 'O''1'; if several rows match, only the first is used.
            insdr = insdt.Select("INS_SLNO='" & Replace(InsSlNo, "'", "''") & "'")
            If insdr.Length > 0 Then
                ' Each column follows the same pattern: a DBNull value becomes an empty string, so
                ' every text box ends up with text rather than a null.
                txtTPAINs.Value = IIf(IsDBNull(insdr(0)("TPANAME")), "", insdr(0)("TPANAME"))
                hidTpCode.Value = IIf(IsDBNull(insdr(0)("TPCODE")), "", insdr(0)("TPCODE"))
                ' A non-empty TP code marks the scheme as TPA based and enables the TPA name box;
                ' an empty code means policy based and disables it.
                If hidTpCode.Value <> "" Then
                    chkTPA.Checked = True
                    lblSchemeType.InnerText = "TPA based"
                    txtTPAINs.Disabled = False
                Else
                    chkTPA.Checked = False
                    txtTPAINs.Disabled = True
                    lblSchemeType.InnerText = "Policy based"
                End If
                txtTPAID.Value = IIf(IsDBNull(insdr(0)("TPA_ID")), "", insdr(0)("TPA_ID"))
                ' The `POLICYNAME` column feeds both `txtInsurance` and `txtPolicy`.
                txtInsurance.Value = IIf(IsDBNull(insdr(0)("POLICYNAME")), "", insdr(0)("POLICYNAME"))
                txtPolicy.Value = IIf(IsDBNull(insdr(0)("POLICYNAME")), "", insdr(0)("POLICYNAME"))
                txtPolicyNo.Value = IIf(IsDBNull(insdr(0)("INS_POLICYNO")), "", insdr(0)("INS_POLICYNO"))
                txtInsOrganisation.Value = IIf(IsDBNull(insdr(0)("INSCOMPANY")), "", insdr(0)("INSCOMPANY"))
                txtMemberID.Value = IIf(IsDBNull(insdr(0)("INC_MEMBERID")), "", insdr(0)("INC_MEMBERID"))
                txtScheme.Value = IIf(IsDBNull(insdr(0)("SCHEMENAME")), "", insdr(0)("SCHEMENAME"))
                ' The scheme code is set only in this function; `LoadInsuranceDetails` later reads
                ' `hidSchemeCode` without refreshing it.
                hidSchemeCode.Value = IIf(IsDBNull(insdr(0)("SCHEMECODE")), "", insdr(0)("SCHEMECODE"))
                txtInsurType.Value = IIf(IsDBNull(insdr(0)("POC_TYPE")), "", insdr(0)("POC_TYPE"))
                txtInsuValidFrom.Value = IIf(IsDBNull(insdr(0)("IND_PFDATE")), "", insdr(0)("IND_PFDATE"))
                txtInsuValidTo.Value = IIf(IsDBNull(insdr(0)("IND_PTO")), "", insdr(0)("IND_PTO"))
                txtOPMaxLimit.Value = IIf(IsDBNull(insdr(0)("IND_MAXLIMIT")), "", insdr(0)("IND_MAXLIMIT"))
                txtCoPayPerCelling.Value = IIf(IsDBNull(insdr(0)("OP_MAXCEILING")), "", insdr(0)("OP_MAXCEILING"))

                txtCoPayPer.Value = IIf(IsDBNull(insdr(0)("OP_CONCOPAYMENTPER")), "", insdr(0)("OP_CONCOPAYMENTPER"))
                txtCoPayProcPer.Value = IIf(IsDBNull(insdr(0)("OP_COPAYMENTPER")), "", insdr(0)("OP_COPAYMENTPER"))

                txtDeductConsultPer.Value = IIf(IsDBNull(insdr(0)("OPN_DEDUCTPER")), "", insdr(0)("OPN_DEDUCTPER"))
                txtDeductProcPer.Value = IIf(IsDBNull(insdr(0)("OPN_PRODEDUCTPER")), "", insdr(0)("OPN_PRODEDUCTPER"))

                txtDedAmtConsult.Value = IIf(IsDBNull(insdr(0)("OP_DEDUCTAMT")), "", insdr(0)("OP_DEDUCTAMT"))
                txtDedAmtProc.Value = IIf(IsDBNull(insdr(0)("OPN_PRODEDUCTAMT")), "", insdr(0)("OPN_PRODEDUCTAMT"))

                ' Only the close button is re-enabled here; the other inputs keep whatever
                ' disabled state they already had.
                RunScript("$(document).ready(function() {    $('#btnCloseInsurances').removeAttr('disabled'); });", False)
            Else
                ' With no matching row, the TPA state comes from whatever `hidTpCode` held before
                ' this call, such as an earlier postback.
                If hidTpCode.Value <> "" Then
                    chkTPA.Checked = True
                    lblSchemeType.InnerText = "TPA based"
                    txtTPAINs.Disabled = False
                Else
                    chkTPA.Checked = False
                    txtTPAINs.Disabled = True
                    lblSchemeType.InnerText = "Policy based"
                End If

                ' The section is emptied and every input inside `#Insuretbl` is enabled so a new
                ' insurance entry can be typed.
                ClearInsuranceDetails()
                RunScript("$(document).ready(function() {    $('input, select,  textarea','#Insuretbl').removeAttr('disabled'); });", False)

            End If
            Return True
        Catch ex As Exception
            ' The log line carries the method name and the raw request URL to help locate the
            ' failing page call.
            _genfun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Loads the record like `LoadInsurance`, then fills `_insuranceDto` from the controls. It
    ''' returns False on an exception or when no insurance code is present.
    ''' </summary>
    Private Function LoadInsuranceDetails(ByVal InsSlNo As String) As Boolean
        Dim ValidFrom As Date
        ' The serial number is stored before the lookup, so it stays on the page even when no row
        ' matches or the load fails.
        hidInsSlNo.Value = InsSlNo
        Dim insdt As New DataTable
        Dim _PatientBLL As New PatientBLL()
        Dim _InsuranceBLL As New InsuranceBLL()
        Dim insdr As DataRow()
        Try
            ' This query uses the `hidPolicy` value from before the call; on a match, `hidPolicy`
            ' is then overwritten with the row's `PO_CODE`, which the next call will use as its
            ' filter.
            insdt = _PatientBLL.LoadInsuranceDetails(txtPatientID.Value, hidPolicy.Value, "")
            insdr = insdt.Select("INS_SLNO='" & Replace(InsSlNo, "'", "''") & "'")
            If insdr.Length > 0 Then
                txtTPAINs.Value = IIf(IsDBNull(insdr(0)("TPANAME")), "", insdr(0)("TPANAME"))
                hidTpCode.Value = IIf(IsDBNull(insdr(0)("TPCODE")), "", insdr(0)("TPCODE"))
                If hidTpCode.Value <> "" Then
                    chkTPA.Checked = True
                    lblSchemeType.InnerText = "TPA based"
                    txtTPAINs.Disabled = False
                Else
                    chkTPA.Checked = False
                    txtTPAINs.Disabled = True
                    lblSchemeType.InnerText = "Policy based"
                End If

                txtTPAID.Value = IIf(IsDBNull(insdr(0)("TPA_ID")), "", insdr(0)("TPA_ID"))
                txtInsurance.Value = IIf(IsDBNull(insdr(0)("POLICYNAME")), "", insdr(0)("POLICYNAME"))

                'InsuranceCode
                hidInsurance.Value = IIf(IsDBNull(insdr(0)("IN_CODE")), "", insdr(0)("IN_CODE"))
                hidPolicy.Value = IIf(IsDBNull(insdr(0)("PO_CODE")), "", insdr(0)("PO_CODE"))

                txtPolicy.Value = IIf(IsDBNull(insdr(0)("POLICYNAME")), "", insdr(0)("POLICYNAME"))

                txtPolicyNo.Value = IIf(IsDBNull(insdr(0)("INS_POLICYNO")), "", insdr(0)("INS_POLICYNO"))
                txtInsOrganisation.Value = IIf(IsDBNull(insdr(0)("INSCOMPANY")), "", insdr(0)("INSCOMPANY"))
                ' The organisation code is kept in a hidden field because the text box shows only
                ' the company name.
                hidOrganisation.Value = IIf(IsDBNull(insdr(0)("OR_CODE")), "", insdr(0)("OR_CODE"))
                txtMemberID.Value = IIf(IsDBNull(insdr(0)("INC_MEMBERID")), "", insdr(0)("INC_MEMBERID"))

                txtInsurType.Value = IIf(IsDBNull(insdr(0)("POC_TYPE")), "", insdr(0)("POC_TYPE"))
                txtInsuValidFrom.Value = IIf(IsDBNull(insdr(0)("IND_PFDATE")), "", insdr(0)("IND_PFDATE"))
                txtInsuValidTo.Value = IIf(IsDBNull(insdr(0)("IND_PTO")), "", insdr(0)("IND_PTO"))
                txtOPMaxLimit.Value = IIf(IsDBNull(insdr(0)("IND_MAXLIMIT")), "", insdr(0)("IND_MAXLIMIT"))
                txtCoPayPerCelling.Value = IIf(IsDBNull(insdr(0)("OP_MAXCEILING")), "", insdr(0)("OP_MAXCEILING"))

                txtCoPayPer.Value = IIf(IsDBNull(insdr(0)("OP_CONCOPAYMENTPER")), "", insdr(0)("OP_CONCOPAYMENTPER"))
                txtCoPayProcPer.Value = IIf(IsDBNull(insdr(0)("OP_COPAYMENTPER")), "", insdr(0)("OP_COPAYMENTPER"))

                txtDeductConsultPer.Value = IIf(IsDBNull(insdr(0)("OPN_DEDUCTPER")), "", insdr(0)("OPN_DEDUCTPER"))
                txtDeductProcPer.Value = IIf(IsDBNull(insdr(0)("OPN_PRODEDUCTPER")), "", insdr(0)("OPN_PRODEDUCTPER"))

                txtDedAmtConsult.Value = IIf(IsDBNull(insdr(0)("OP_DEDUCTAMT")), "", insdr(0)("OP_DEDUCTAMT"))
                txtDedAmtProc.Value = IIf(IsDBNull(insdr(0)("OPN_PRODEDUCTAMT")), "", insdr(0)("OPN_PRODEDUCTAMT"))
                ' A matched record is shown read only by disabling every input in `#Insuretbl`;
                ' the next script keeps the close button usable.
                RunScript("$(document).ready(function() { $('input, select,  textarea','#Insuretbl').attr('disabled','disabled'); });", False)
                RunScript("$(document).ready(function() {    $('#btnCloseInsurances').removeAttr('disabled'); });", False)
            Else
                If hidTpCode.Value <> "" Then
                    chkTPA.Checked = True
                    lblSchemeType.InnerText = "TPA based"
                    txtTPAINs.Disabled = False
                Else
                    chkTPA.Checked = False
                    txtTPAINs.Disabled = True
                    lblSchemeType.InnerText = "Policy based"
                End If

                ClearInsuranceDetails()
                ' With no match, the cleared section is unlocked so the user can enter insurance
                ' by hand.
                RunScript("$(document).ready(function() {    $('input, select,  textarea','#Insuretbl').removeAttr('disabled'); });", False)
            End If

            ' The DTO is filled from the controls, not from the row, so the same code covers both
            ' a loaded record and a cleared or hand-entered one.
            If hidTpCode.Value.Trim <> "" Then
                _insuranceDto.TPACode = hidTpCode.Value.Trim
            End If

            ' The insurance code is the one required value. Without it the user sees a warning and
            ' focus moves to the insurance name box, and any DTO fields already set, such as
            ' `TPACode`, stay as they are.
            If hidInsurance.Value.Trim <> "" Then
                _insuranceDto.InsuranceCode = hidInsurance.Value.Trim
            Else
                RunScript("ShowError('Warning','Enter insurance name');", False)
                txtInsurance.Value = ""
                txtInsurance.Focus()
                Return False
            End If

            If hidPolicy.Value.Trim <> "" Then
                _insuranceDto.PolicyCode = hidPolicy.Value.Trim
            End If

            If hidOrganisation.Value.Trim <> "" Then
                _insuranceDto.OrganisationCode = hidOrganisation.Value.Trim
            End If

            ' `hidSchemeCode` is not set by this function, so its value comes from `LoadInsurance`
            ' or an earlier request.
            If hidSchemeCode.Value.Trim <> "" Then
                _insuranceDto.SchemeCode = hidSchemeCode.Value.Trim
            End If

            If txtOPMaxLimit.Value.Trim <> "" Then
                ' `CDbl` throws on text such as "abc", which sends control to the Catch block and
                ' returns False; the other numeric fields use `Val` instead.
                _insuranceDto.MaxLimit_OP = CDbl(txtOPMaxLimit.Value.Trim)
            End If

            If txtTPAID.Value.Trim <> "" Then
                _insuranceDto.TPAId = txtTPAID.Value.Trim
            End If

            If txtPolicyNo.Value.Trim <> "" Then
                _insuranceDto.PolicyNumber = txtPolicyNo.Value.Trim
            End If

            If txtMemberID.Value.Trim <> "" Then
                _insuranceDto.InsuranceMemberID = txtMemberID.Value.Trim
            End If

            ' The date text is parsed with the "dd/MM/yyyy" pattern; `ValidFrom` is reused as
            ' scratch space for both dates, and each result is copied into the DTO before the
            ' variable is reused.
            _genfun.ConvertToDate(txtInsuValidFrom.Value, ValidFrom, "dd/MM/yyyy")
            _insuranceDto.FromDate = ValidFrom

            _genfun.ConvertToDate(txtInsuValidTo.Value, ValidFrom, "dd/MM/yyyy")
            _insuranceDto.ToDate = ValidFrom

            If txtInsurType.Value.Trim <> "" Then
                _insuranceDto.PolicyType = txtInsurType.Value.Trim
            End If

            If txtCoPayPer.Value.Trim <> "" Then
                ' `Val` reads only the leading number and never throws, so "12.5%" gives 12.5 and
                ' "abc" gives 0.
                _insuranceDto.OPConsultCoPaymentPer = Val(txtCoPayPer.Value)
            End If

            If txtCoPayProcPer.Value.Trim <> "" Then
                _insuranceDto.OPCoPaymentPer = Val(txtCoPayProcPer.Value)
            End If

            ' This test does not trim the text, so a value made only of spaces passes it and `Val`
            ' turns that value into 0.
            If txtDeductConsultPer.Value <> "" Then
                _insuranceDto.OpDeductPer = Val(txtDeductConsultPer.Value)
            End If

            If txtDeductProcPer.Value.Trim <> "" Then
                _insuranceDto.OpDeductProcPer = Val(txtDeductProcPer.Value)
            End If

            If txtDedAmtConsult.Value.Trim <> "" Then
                _insuranceDto.OPDeductAmt = Val(txtDedAmtConsult.Value)
            End If

            If txtDedAmtProc.Value.Trim <> "" Then
                _insuranceDto.OpDeductProcAmount = Val(txtDedAmtProc.Value)
            End If

            ' The patient number is always assigned, even when empty.
            _insuranceDto.PatientNo = txtPatientID.Value
            ' `OrganisationCode` is assigned here unconditionally, so an empty `hidOrganisation`
            ' replaces any earlier value with an empty string.
            _insuranceDto.OrganisationCode = hidOrganisation.Value
            ' Both insurance panels are re-enabled on the server side once the DTO has been built.
            divInsurance1.Disabled = False
            divInsurance2.Disabled = False

            Return True
        Catch ex As Exception
            _genfun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
            Return False
        End Try

    End Function

End Class
