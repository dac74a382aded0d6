' Handles the registration save button on the server. It runs a chain of checks in a fixed order:
' admission state, department visit limits, insurance department approval, duplicate visits per
' doctor, customer, patient fields and doctor selection. It then collects new insurance policy
' details into _insuranceDto and keeps them in ViewState. Next it looks for possible duplicate
' patients. Finally it either opens a client dialog (duplicate patient, cash collection, credit
' collection, emergency visit), clicks #btnadvsav on the client, or calls btnadvsav_ServerClick in
' the same request. State between postbacks travels in hidden fields such as hdnpatientdupli,
' hdnvisitcount and hdntabid, and in page fields such as billDate and the *_pd_code values.
Imports System.Collections.Generic
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls
Imports System.Linq
Imports System.Web.UI
Imports System.Web.Services
Imports System.IO
Imports System.Web
Imports System.Data
Imports Cylaza.Mediware.CAS.Domain


Partial Public Class Registration
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Every failing check queues a ShowError script, re-enables #btnRegistration, re-runs the tab
    ''' and date setup scripts and returns with Exit Sub, so nothing is saved in that request. Only
    ''' when every check passes does control reach the dispatch near the end. From there the save is
    ''' finished by a dialog callback, a client click on #btnadvsav, or a direct call to
    ''' btnadvsav_ServerClick.
    ''' </summary>
    Protected Sub btnreg_ServerClick(sender As Object, e As System.EventArgs) Handles btnreg.ServerClick
        ' This local GenFunction is used only for the two later insurance date conversions; every
        ' other helper call goes through _genfun.
        Dim _fun As GenFunction = New GenFunction
        ' Receives each insurance date parsed by ConvertToDate before it is copied into
        ' _insuranceDto.
        Dim insDate As Date = Nothing
        ' Starts at 0, so with no doctor rows the duplicate-visit check below passes.
        Dim userID As Integer = 0
        Dim dt As DataTable
        ' Reused twice: first for the department-wise insurance limits, later for the possible
        ' duplicate patients.
        Dim dupChk As DataTable
        Dim dpcode As DataTable
        Try

            ' A True result from ValidAdmitted stops the save. This branch only re-enables the
            ' button and queues no message of its own.
            If ValidAdmitted() = True Then
                _genfun.RunScript(Me, "$(document).ready(function() { $('#btnRegistration').removeAttr('disabled');});", False)
                Exit Sub
            End If

            ' Department-wise maximum visit rows are required only when hdnedit is "S",
            ' hdnValidatemaxlimit is "Y" and at least one of the OP, billing or pharmacy pay modes
            ' is not "N". For example, OP "N", billing "N" and pharmacy "Y" makes the rows
            ' required.
            If hdnedit.Value = "S" And hdnValidatemaxlimit.Value = "Y" And (ddlOpPayMode.SelectedValue <> "N" Or ddlOpBilPayMode.SelectedValue <> "N" Or ddlOpPharmPayMode.SelectedValue <> "N") Then
                If rptDeptCount.Items.Count = 0 Then
                    RunScript(" ShowError('Warning','Please add department wise maximum visit count');", True)
                    ' The repeater's last child control is taken as its footer, and the cursor is
                    ' put in its txtFooterDept box so the user can add the first row.
                    CType(rptDeptCount.Controls(rptDeptCount.Controls.Count - 1).Controls(0).FindControl("txtFooterDept"), HtmlInputText).Focus()
                    Exit Sub
                End If
            End If

            ' The insurance department limit is checked only for the first selected doctor row
            ' (Items(0)). It also needs edit mode "S", the insurance box ticked and an insurance
            ' number present.
            If hfInsuranceNo.Value <> "" And RptRegistration.Items.Count > 0 And chkInsurance.Checked And hdnedit.Value = "S" Then
                dupChk = New DataTable
                Dim registration As RegistrationBLL = New RegistrationBLL
                ' Rows are looked up by DP_CODE and read through their cnt column. A cnt of 0 is
                ' treated as the limit reached.
                dupChk = registration.CheckDeptwiseInsMaxLimitVisit(txtPatientID.Value, hfInsuranceNo.Value, "")
                ' With no rows at all the check is skipped. With rows present but none matching
                ' the first doctor's department, that department is rejected as not approved. For
                ' example, rows for departments A and B with a doctor in C give "Not in the
                ' approved department list".
                If dupChk.Rows.Count > 0 Then
                    If dupChk.Select("DP_CODE='" & CType(RptRegistration.Items(0).FindControl("hiddpcode"), HtmlInputHidden).Value & "'", "").Length > 0 Then
                        ' The matching rows are copied to a new table and only its first row is
                        ' read. Val returns 0 for an empty or non-numeric cnt, so such a value
                        ' also counts as the limit reached.
                        dupChk = dupChk.Select("DP_CODE='" & CType(RptRegistration.Items(0).FindControl("hiddpcode"), HtmlInputHidden).Value & "'", "").CopyToDataTable
                        If Val(dupChk.Rows(0)("cnt").ToString()) = 0 Then
                            ' The department name is JavaScript-encoded before it goes inside the
                            ' single-quoted ShowError argument, so a quote in the name cannot end
                            ' the script string.
                            _genfun.RunScript(Me, "ShowError('Warning', '" & HttpUtility.JavaScriptStringEncode(CType(RptRegistration.Items(0).FindControl("hiddepartment"), HtmlInputHidden).Value) & " Maximum Visit Limit Reached. Cannot Continue..');maxLimitInsSelection();", False)
                            _genfun.RunScript(Me, "Tabsetting();SetToken();SetDateFormat();ShowMandatory('" & HttpUtility.JavaScriptStringEncode(hfmenu.Value) & "');", False)
                            _genfun.RunScript(Me, "$(document).ready(function() { $('#btnRegistration').removeAttr('disabled');});", False)
                            ' BlockEditing('A') is applied again when the page was opened from an
                            ' appointment (From is "Appointment" or "Appm") or carries a booking
                            ' serial in hdnbkslno. The same tail follows every early exit below so
                            ' the client form returns to the state it had before the click.
                            If Request("From") = "Appointment" Or Request("From") = "Appm" Or (hdnbkslno.Value.Trim() <> "") Then
                                _genfun.RunScript(Me, "BlockEditing('A');", True)
                            End If
                            Exit Sub
                        End If
                    Else
                        _genfun.RunScript(Me, "ShowError('Warning', '" & HttpUtility.JavaScriptStringEncode(CType(RptRegistration.Items(0).FindControl("hiddepartment"), HtmlInputHidden).Value) & " Not in the approved department list');maxLimitInsSelection();", False)
                        _genfun.RunScript(Me, "Tabsetting();SetToken();SetDateFormat();ShowMandatory('" & HttpUtility.JavaScriptStringEncode(hfmenu.Value) & "');", False)
                        _genfun.RunScript(Me, "$(document).ready(function() { $('#btnRegistration').removeAttr('disabled');});", False)
                        If Request("From") = "Appointment" Or Request("From") = "Appm" Or (hdnbkslno.Value.Trim() <> "") Then
                            _genfun.RunScript(Me, "BlockEditing('A');", True)
                        End If
                        Exit Sub
                    End If
                End If
            End If
            ' billDate is a page field that must be filled here before the visit loop passes it to
            ' CheckVisit. Unlike the insurance dates below, the Boolean result of this conversion
            ' is not checked.
            _genfun.ConvertToDate(txtRegDate.Value, billDate, "dd/MM/yyyy")
            ' A patient number is generated only on the registration menu ("R") and only when not
            ' coming from an update (hdupdfrom empty). This happens before the visit checks read
            ' txtPatientID.
            If hfmenu.Value = "R" And hdupdfrom.Value = "" Then
                GeneratePatientNo()
            End If

            For rptrow As Integer = 0 To RptRegistration.Items.Count - 1
                ' userID is a running total of CheckVisit results over all selected doctors. Any
                ' total above 0 blocks the save below unless hidSearchValues is "update". The
                ' session code is read from each doctor's own row.
                userID = userID + _registrationBLL.CheckVisit(txtPatientID.Value, CType(RptRegistration.Items(rptrow).FindControl("hidDoCode"), HtmlInputHidden).Value, CType(RptRegistration.Items(rptrow).FindControl("hidSessionCode"), HtmlInputHidden).Value, billDate, CStr(Session("HoCode")))
                Dim strCheck As String = ""
                ' A new RegistrationBLL is created on each pass, while CheckVisit above uses the
                ' page's _registrationBLL.
                strCheck = New Cylaza.Mediware.CAS.Domain.RegistrationBLL().Checkvisitstatus(CType(RptRegistration.Items(rptrow).FindControl("hidDoCode"), HtmlInputHidden).Value, txtPatientID.Value, CStr(Session("HoCode")))
                ' hdnvisitcount becomes "1" when any doctor's status is "Y" or the payment type is
                ' not "O". It is never set back to another value here, so a "1" posted back from
                ' an earlier click stays.
                If strCheck = "Y" Or cmbPaymentType.SelectedValue <> "O" Then
                    hdnvisitcount.Value = "1"
                End If
            Next

            ' For example, two doctors whose CheckVisit results are 0 and 1 give a total of 1, so
            ' the save is blocked unless hidSearchValues is "update".
            If userID > 0 And hidSearchValues.Value <> "update" Then
                RunScript("ShowError('Warning','Duplicate visit entry. Cannot save.');", False)
                ' hdntabid names the tab to show after the error: "first" for patient and visit
                ' fields, "fourth" for insurance fields.
                hdntabid.Value = "first"
                _genfun.RunScript(Me, "Tabsetting();SetToken();SetDateFormat();ShowMandatory('" & HttpUtility.JavaScriptStringEncode(hfmenu.Value) & "');", False)
                _genfun.RunScript(Me, "$(document).ready(function() { $('#btnRegistration').removeAttr('disabled');});", False)
                If Request("From") = "Appointment" Or Request("From") = "Appm" Or (hdnbkslno.Value.Trim() <> "") Then
                    _genfun.RunScript(Me, "BlockEditing('A');", True)
                End If
                Exit Sub
            End If

            ' Payment type "R" needs both the hidden customer code and the visible customer text.
            ' Because of the trimming, a value of only spaces counts as empty.
            If cmbPaymentType.SelectedItem.Value = "R" And (hidCustCode.Value.Trim() = "" Or txtCustomer.Value.Trim() = "") Then
                RunScript("ShowError('Warning','Select customer');", False)
                txtCustomer.Focus()
                hdntabid.Value = "first"
                _genfun.RunScript(Me, "Tabsetting();SetToken();SetDateFormat();ShowMandatory('" & HttpUtility.JavaScriptStringEncode(hfmenu.Value) & "');", False)
                _genfun.RunScript(Me, "$(document).ready(function() { $('#btnRegistration').removeAttr('disabled');});", False)
                If Request("From") = "Appointment" Or Request("From") = "Appm" Or (hdnbkslno.Value.Trim() <> "") Then
                    _genfun.RunScript(Me, "BlockEditing('A');", True)
                End If
                Exit Sub
            End If

            ' These checks apply only to the registration menu ("R"), where a new patient record
            ' is written.
            If hfmenu.Value = "R" Then
                If txtFirstName.Value = "" Then
                    RunScript("ShowError('Warning','Please enter the first name.');", False)
                    hdntabid.Value = "first"
                    txtFirstName.Value = ""
                    ' The title attribute is set again after the box is cleared.
                    txtFirstName.Attributes.Add("title", "First Name")
                    txtFirstName.Focus()
                    _genfun.RunScript(Me, "Tabsetting();SetToken();SetDateFormat();ShowMandatory('" & HttpUtility.JavaScriptStringEncode(hfmenu.Value) & "');", False)
                    _genfun.RunScript(Me, "$(document).ready(function() { $('#btnRegistration').removeAttr('disabled');});", False)
                    If Request("From") = "Appointment" Or Request("From") = "Appm" Or (hdnbkslno.Value.Trim() <> "") Then
                        _genfun.RunScript(Me, "BlockEditing('A');", True)
                    End If
                    Exit Sub
                End If

                If cmbGender.SelectedValue = "Select" Then
                    RunScript("ShowError('Warning','Please select gender.');", False)
                    hdntabid.Value = "first"
                    cmbGender.Focus()
                    _genfun.RunScript(Me, "Tabsetting();SetToken();SetDateFormat();ShowMandatory('" & HttpUtility.JavaScriptStringEncode(hfmenu.Value) & "');", False)
                    _genfun.RunScript(Me, "$(document).ready(function() { $('#btnRegistration').removeAttr('disabled');});", False)
                    If Request("From") = "Appointment" Or Request("From") = "Appm" Or (hdnbkslno.Value.Trim() <> "") Then
                        _genfun.RunScript(Me, "BlockEditing('A');", True)
                    End If
                    Exit Sub
                End If

                ' When hdnautodob is not "N", a date of birth and at least one age part are both
                ' required. When it is "N", only the age is needed.
                If hdnautodob.Value <> "N" Then
                    If txtDOB.Value = "" Or (txtAgeYears.Value = "" And txtAgeMonths.Value = "" And txtAgeDays.Value = "") Then
                        RunScript("ShowError('Warning','Please enter the valid date of birth.');", False)
                        hdntabid.Value = "first"
                        txtDOB.Focus()
                        _genfun.RunScript(Me, "Tabsetting();SetToken();SetDateFormat();ShowMandatory('" & HttpUtility.JavaScriptStringEncode(hfmenu.Value) & "');", False)
                        _genfun.RunScript(Me, "$(document).ready(function() { $('#btnRegistration').removeAttr('disabled');});", False)
                        If Request("From") = "Appointment" Or Request("From") = "Appm" Or (hdnbkslno.Value.Trim() <> "") Then
                            _genfun.RunScript(Me, "BlockEditing('A');", True)
                        End If
                        Exit Sub
                    End If
                Else
                    If txtAgeYears.Value = "" And txtAgeMonths.Value = "" And txtAgeDays.Value = "" Then
                        RunScript("ShowError('Warning','Please enter Age.');", False)
                        hdntabid.Value = "first"
                        txtAgeYears.Focus()
                        _genfun.RunScript(Me, "Tabsetting();SetToken();SetDateFormat();ShowMandatory('" & HttpUtility.JavaScriptStringEncode(hfmenu.Value) & "');", False)
                        _genfun.RunScript(Me, "$(document).ready(function() { $('#btnRegistration').removeAttr('disabled');});", False)
                        If Request("From") = "Appointment" Or Request("From") = "Appm" Or (hdnbkslno.Value.Trim() <> "") Then
                            _genfun.RunScript(Me, "BlockEditing('A');", True)
                        End If
                        Exit Sub
                    ElseIf txtAgeYears.Value.Trim() <> "" And txtAgeMonths.Value.Trim() = "" Or txtAgeDays.Value.Trim() = "" Then
                        ' Empty month and day parts are filled with "00". For example, years "35"
                        ' with months and days blank becomes 35, "00" and "00".
                        If txtAgeMonths.Value.Trim() = "" Then
                            txtAgeMonths.Value = "00"
                        End If
                        If txtAgeDays.Value.Trim() = "" Then
                            txtAgeDays.Value = "00"
                        End If
                    End If
                End If

                Dim dupnewphn As String = "True"
                ' Check_Control is given UpdatePanel2 and a "True" string. Any other result stops
                ' the save, and this exit queues none of the re-enable or tab scripts itself.
                If Check_Control(UpdatePanel2, dupnewphn) <> "True" Then
                    Exit Sub
                End If
                ' Email and mobile are copied into _patientDto only after all the patient field
                ' checks above have passed.
                _patientDto.PtEmail = txtEmail.Value
                _patientDto.PtMobile = txtMobile.Value
            End If

            ' A doctor is required when hdncomplsryvisit is "Y" or on the visit menu ("V"). On the
            ' registration menu with a compulsory visit, Check_Control therefore runs a second
            ' time here.
            If hdncomplsryvisit.Value = "Y" Or hfmenu.Value = "V" Then
                If RptRegistration.Items.Count = 0 Then
                    RunScript("ShowError('Warning','Please select doctor.');", False)
                    hdntabid.Value = "first"
                    RptRegistration.Focus()
                    _genfun.RunScript(Me, "Tabsetting();SetToken();SetDateFormat();ShowMandatory('" & HttpUtility.JavaScriptStringEncode(hfmenu.Value) & "');", False)
                    _genfun.RunScript(Me, "$(document).ready(function() { $('#btnRegistration').removeAttr('disabled');});", False)
                    If Request("From") = "Appointment" Or Request("From") = "Appm" Or (hdnbkslno.Value.Trim() <> "") Then
                        _genfun.RunScript(Me, "BlockEditing('A');", True)
                    End If
                    Exit Sub
                End If
                Dim dupnewphn As String = "True"
                If Check_Control(UpdatePanel2, dupnewphn) <> "True" Then
                    Exit Sub
                End If
            Else
                ' Without a compulsory doctor the save goes on. These scripts are queued now and
                ' run together with whatever the dispatch below adds.
                _genfun.RunScript(Me, "Tabsetting();SetToken();SetDateFormat();ShowMandatory('" & HttpUtility.JavaScriptStringEncode(hfmenu.Value) & "'); ", False)
                _genfun.RunScript(Me, "$(document).ready(function() { $('#btnRegistration').removeAttr('disabled');});", False)
                If Request("From") = "Appointment" Or Request("From") = "Appm" Or (hdnbkslno.Value.Trim() <> "") Then
                    _genfun.RunScript(Me, "BlockEditing('A');", True)
                End If
            End If

            ' For a new insurance entry, the first row of the registration details supplies six
            ' *_PD_CODE values to page fields. With no rows, those fields keep their earlier
            ' values.
            If hidNewIns.Value = "Y" Then
                Dim registration As RegistrationBLL = New RegistrationBLL
                dpcode = _registrationBLL.GetPatientRegistrationDetails()
                Dim newNo As String = registration.GeneratePatientNo(Nothing, hfDPshortcode.Value)

                If dpcode.Rows.Count > 0 Then
                    reg_pd_code = dpcode.Rows(0)("REG_PD_CODE").ToString()
                    con_pd_code = dpcode.Rows(0)("CON_PD_CODE").ToString()
                    ren_pd_code = dpcode.Rows(0)("REN_PD_CODE").ToString()
                    adv_pd_code = dpcode.Rows(0)("ADV_PD_CODE").ToString()
                    mlc_pd_code = dpcode.Rows(0)("MLC_PD_CODE").ToString()
                    spl_pd_code = dpcode.Rows(0)("SPL_PD_CODE").ToString()
                End If
            End If

            If chkInsurance.Checked Then

                ' hfIsInsurance is set to "1" as soon as the box is ticked, even if a later check
                ' exits. Policy details are collected only for a new insurance (hidNewIns "Y") on
                ' the registration menu.
                hfIsInsurance.Value = "1"
                If hidNewIns.Value = "Y" Then

                    If hfmenu.Value = "V" Then

                        Dim exist As String
                        exist = "0"

                        If grdInsurance.Rows.Count > 0 Then
                            For Each gvr As GridViewRow In grdInsurance.Rows
                                If CType(gvr.FindControl("chkSelect"), CheckBox).Checked = False Then
                                    exist = "1"
                                End If
                            Next
                        End If

                    End If

                    If hfmenu.Value = "R" Then

                        ' When Validation returns False, only the button and tab scripts are
                        ' queued here.
                        If Not Validation() Then
                            _genfun.RunScript(Me, "Tabsetting();SetToken();SetDateFormat();ShowMandatory('" & HttpUtility.JavaScriptStringEncode(hfmenu.Value) & "');", False)
                            _genfun.RunScript(Me, "$(document).ready(function() { $('#btnRegistration').removeAttr('disabled');});", False)
                            If Request("From") = "Appointment" Or Request("From") = "Appm" Or (hdnbkslno.Value.Trim() <> "") Then
                                _genfun.RunScript(Me, "BlockEditing('A');", True)
                            End If
                            Exit Sub
                        End If

                        If chkTPA.Checked = False And hidSchemeCode.Value <> "" And chkInsurance.Checked = False Then
                            RunScript("ShowError('Warning','Please check the insurance.');", False)
                            hdntabid.Value = "fourth"
                            chkInsurance.Focus()
                            _genfun.RunScript(Me, "Tabsetting();SetToken();SetDateFormat();ShowMandatory('" & HttpUtility.JavaScriptStringEncode(hfmenu.Value) & "');", False)
                            _genfun.RunScript(Me, "$(document).ready(function() { $('#btnRegistration').removeAttr('disabled');});", False)
                            If Request("From") = "Appointment" Or Request("From") = "Appm" Or (hdnbkslno.Value.Trim() <> "") Then
                                _genfun.RunScript(Me, "BlockEditing('A');", True)
                            End If
                            Exit Sub
                        End If

                        ' Optional codes are copied only when non-blank, so a blank field leaves
                        ' that property of _insuranceDto as it was. The insurance code itself is
                        ' mandatory.
                        If hidTpCode.Value.Trim() <> "" Then
                            _insuranceDto.TPACode = hidTpCode.Value.Trim()
                        End If
                        If hidInsurance.Value.Trim() <> "" Then
                            _insuranceDto.InsuranceCode = hidInsurance.Value.Trim()
                        Else
                            RunScript("ShowError('Warning','Enter insurance name');", False)
                            hdntabid.Value = "fourth"
                            txtInsurance.Value = ""
                            txtInsurance.Focus()
                            _genfun.RunScript(Me, "Tabsetting();SetToken();SetDateFormat();ShowMandatory('" & HttpUtility.JavaScriptStringEncode(hfmenu.Value) & "');", False)
                            _genfun.RunScript(Me, "$(document).ready(function() { $('#btnRegistration').removeAttr('disabled');});", False)
                            If Request("From") = "Appointment" Or Request("From") = "Appm" Or (hdnbkslno.Value.Trim() <> "") Then
                                _genfun.RunScript(Me, "BlockEditing('A');", True)
                            End If
                            Exit Sub
                        End If
                        ' Dates must be day-first in dd/MM/yyyy form. On failure the box is
                        ' cleared and focused.
                        If _genfun.ConvertToDate(txtInsuValidFrom.Value, insDate, "dd/MM/yyyy") = True Then
                            _insuranceDto.FromDate = insDate
                        Else
                            RunScript("ShowError('Warning','Enter valid date in dd/mm/yyyy format');", False)
                            txtInsuValidFrom.Value = ""
                            txtInsuValidFrom.Focus()
                            _genfun.RunScript(Me, "Tabsetting();SetToken();SetDateFormat();ShowMandatory('" & HttpUtility.JavaScriptStringEncode(hfmenu.Value) & "');", False)
                            _genfun.RunScript(Me, "$(document).ready(function() { $('#btnRegistration').removeAttr('disabled');});", False)
                            If Request("From") = "Appointment" Or Request("From") = "Appm" Or (hdnbkslno.Value.Trim() <> "") Then
                                _genfun.RunScript(Me, "BlockEditing('A');", True)
                            End If
                            Exit Sub
                        End If
                        If hidPolicy.Value.Trim() <> "" Then
                            _insuranceDto.PolicyCode = hidPolicy.Value.Trim()
                        End If
                        If hidOrganisation.Value.Trim() <> "" Then
                            _insuranceDto.OrganisationCode = hidOrganisation.Value.Trim()
                        End If
                        If hidSchemeCode.Value.Trim() <> "" Then
                            _insuranceDto.SchemeCode = hidSchemeCode.Value.Trim()
                        End If
                        If txtOPMaxLimit.Value.Trim() <> "" Then
                            ' CDbl throws on a non-numeric limit, and the Catch block handles it.
                            ' The amounts below use Val, which reads only the leading number. For
                            ' example, Val("12abc") gives 12 while CDbl("12abc") throws.
                            _insuranceDto.MaxLimit_OP = CDbl(txtOPMaxLimit.Value.Trim())
                        End If
                        If txtTPAID.Value.Trim() <> "" Then
                            _insuranceDto.TPAId = txtTPAID.Value.Trim()
                        End If
                        If txtPolicyNo.Value.Trim() <> "" Then
                            _insuranceDto.PolicyNumber = txtPolicyNo.Value.Trim()
                        End If
                        If txtMemberID.Value.Trim() <> "" Then
                            _insuranceDto.InsuranceMemberID = txtMemberID.Value.Trim()
                        End If
                        If ddlReason.SelectedValue <> "0" Then
                            _insuranceDto.Reason = ddlReason.SelectedItem.Text
                        End If
                        If _fun.ConvertToDate(txtInsuValidFrom.Value, insDate, "dd/MM/yyyy") = True Then
                            _insuranceDto.FromDate = insDate
                        Else
                            RunScript("ShowError('Warning','Enter valid date in dd/mm/yyyy format');", False)
                            txtInsuValidFrom.Value = ""
                            hdntabid.Value = "fourth"
                            txtInsuValidFrom.Focus()
                            _genfun.RunScript(Me, "Tabsetting();SetToken();SetDateFormat();ShowMandatory('" & HttpUtility.JavaScriptStringEncode(hfmenu.Value) & "');", False)
                            _genfun.RunScript(Me, "$(document).ready(function() { $('#btnRegistration').removeAttr('disabled');});", False)
                            If Request("From") = "Appointment" Or Request("From") = "Appm" Or (hdnbkslno.Value.Trim() <> "") Then
                                _genfun.RunScript(Me, "BlockEditing('A');", True)
                            End If
                            Exit Sub
                        End If
                        If _fun.ConvertToDate(txtInsuValidTo.Value, insDate, "dd/MM/yyyy") = True Then
                            _insuranceDto.ToDate = insDate
                        Else
                            RunScript("ShowError('Warning','Enter valid date in dd/mm/yyyy format');", False)
                            txtInsuValidTo.Value = ""
                            hdntabid.Value = "fourth"
                            txtInsuValidTo.Focus()
                            _genfun.RunScript(Me, "Tabsetting();SetToken();SetDateFormat();ShowMandatory('" & HttpUtility.JavaScriptStringEncode(hfmenu.Value) & "');", False)
                            _genfun.RunScript(Me, "$(document).ready(function() { $('#btnRegistration').removeAttr('disabled');});", False)
                            If Request("From") = "Appointment" Or Request("From") = "Appm" Or (hdnbkslno.Value.Trim() <> "") Then
                                _genfun.RunScript(Me, "BlockEditing('A');", True)
                            End If
                            Exit Sub
                        End If

                        If txtIPMaxLimit.Value.Trim() <> "" Then
                            _insuranceDto.IpMaxLimit = Val(txtIPMaxLimit.Value)
                        End If
                        If txtIPCoPayPer.Value.Trim() <> "" Then
                            _insuranceDto.IPCoPayProcPer = Val(txtIPCoPayPer.Value)
                        End If
                        If txtIPCoPayProcPer.Value.Trim() <> "" Then
                            _insuranceDto.IPCoPayPHPer = Val(txtIPCoPayProcPer.Value)
                        End If
                        ' The IP co-pay basis is "N" for net or "G" for gross. If neither option
                        ' is checked, the property keeps its earlier value.
                        If rdoCoPayNetIP.Checked = True Then
                            _insuranceDto.IPCoPerBasedOn = "N"
                        ElseIf rdoCoPayGrossIP.Checked = True Then
                            _insuranceDto.IPCoPerBasedOn = "G"
                        End If

                        If txtCoPayPer.Value.Trim() <> "" Then
                            _insuranceDto.OPConsultCoPaymentPer = Val(txtCoPayPer.Value)
                        End If
                        If txtCoPayProcPer.Value.Trim() <> "" Then
                            _insuranceDto.OPCoPaymentPer = Val(txtCoPayProcPer.Value)
                        End If
                        If txtDeductConsultPer.Value <> "" Then
                            _insuranceDto.OpDeductPer = Val(txtDeductConsultPer.Value)
                        End If
                        If txtDeductProcPer.Value.Trim() <> "" Then
                            _insuranceDto.OpDeductProcPer = Val(txtDeductProcPer.Value)
                        End If
                        If txtDedAmtConsult.Value.Trim() <> "" Then
                            _insuranceDto.OPDeductAmt = Val(txtDedAmtConsult.Value)
                        End If
                        If txtDedAmtProc.Value.Trim() <> "" Then
                            _insuranceDto.OpDeductProcAmount = Val(txtDedAmtProc.Value)
                        End If
                        _insuranceDto.PatientNo = Request("PT_NO")
                        _insuranceDto.OrganisationCode = hidOrganisation.Value
                        _insuranceDto.PatientNo = txtPatientID.Value
                        ' "Individual" maps to policy type "I". Any other text, including empty,
                        ' maps to "G".
                        If txtInsurType.Value = "Individual" Then
                            _insuranceDto.PolicyType = "I"
                        Else
                            _insuranceDto.PolicyType = "G"
                        End If
                        ' The OP co-pay basis is tested in the order net "N", gross "G", then "D"
                        ' for rdoDisAftCopay. The first checked option wins, and with none checked
                        ' the value is left unchanged.
                        If rdoCoPayNet.Checked = True Then
                            _insuranceDto.OPCoPerBasedOn = "N"
                        ElseIf rdoCoPayGross.Checked = True Then
                            _insuranceDto.OPCoPerBasedOn = "G"
                        ElseIf rdoDisAftCopay.Checked = True Then
                            _insuranceDto.OPCoPerBasedOn = "D"
                        End If
                        If rdoCoPayNetIP.Checked = True Then
                            _insuranceDto.IPCoPerBasedOn = "N"
                        ElseIf rdoCoPayGrossIP.Checked = True Then
                            _insuranceDto.IPCoPerBasedOn = "G"
                        End If
                        ' OPCopayForAll is always written as "N" for a newly entered policy.
                        _insuranceDto.OPCopayForAll = "N"

                        ' A scheme is required unless the TPA box is ticked.
                        If chkTPA.Checked = False And hidSchemeCode.Value = "" And chkInsurance.Checked = True Then
                            RunScript("ShowError('Warning','Please select scheme.');", False)
                            hdntabid.Value = "fourth"
                            txtScheme.Focus()
                            _genfun.RunScript(Me, "Tabsetting();SetToken();SetDateFormat();ShowMandatory('" & HttpUtility.JavaScriptStringEncode(hfmenu.Value) & "');", False)
                            _genfun.RunScript(Me, "$(document).ready(function() { $('#btnRegistration').removeAttr('disabled');});", False)
                            If Request("From") = "Appointment" Or Request("From") = "Appm" Or (hdnbkslno.Value.Trim() <> "") Then
                                _genfun.RunScript(Me, "BlockEditing('A');", True)
                            End If
                            Exit Sub
                        End If

                    End If

                End If

            End If
            ' A new policy taken above is handed on to the save, which may come in a later request (btnadvsav).
            ViewState("InsuranceDto") = If(String.IsNullOrEmpty(_insuranceDto.InsuranceCode), Nothing, _insuranceDto)

            ' The fee setup for the session's HoCode supplies OPC_SEP_CASHCOLLECTION from its
            ' first row. A value of "Y" in hdnopccashcollect keeps the dispatch below out of its
            ' cash-collection branches. With no rows, the hidden field keeps its posted value.
            dt = New RegistrationBLL().GetFeeForRegistration(CStr(Session("HoCode")))
            If dt.Rows.Count > 0 Then
                hdnopccashcollect.Value = dt.Rows(0)("OPC_SEP_CASHCOLLECTION").ToString()
            End If
            ' Possible duplicates are searched by upper-cased, trimmed first name and first
            ' address line, plus mobile and date of birth.
            dupChk = New RegistrationBLL().GetPatientDuplication(txtFirstName.Value.ToUpper.Trim, txtAddress1.Value.ToUpper.Trim, txtMobile.Value.Trim, txtDOB.Value)

            ' The duplicate list is shown only for a new registration (menu "R", no update source)
            ' and only once per form. hdnpatientdupli becomes "Y" below, so the next click with
            ' the same data passes on to the dispatch.
            If dupChk.Rows.Count > 0 And hfmenu.Value = "R" And hdupdfrom.Value = "" And hdnpatientdupli.Value = "N" Then
                ' The local address, phone and pin of the first matching patient are copied into
                ' the txtaddrss and txtpt fields.
                txtaddrss1.Value = dupChk.Rows(0)("PTC_LOADD1").ToString()
                txtaddrss2.Value = dupChk.Rows(0)("PTC_LOADD2").ToString()
                txtaddrss3.Value = dupChk.Rows(0)("PTC_LOADD3").ToString()
                txtaddrss4.Value = dupChk.Rows(0)("PTC_LOADD4").ToString()
                txtptphone.Value = dupChk.Rows(0)("PTC_LOPHONE").ToString()
                txtptpin.Value = dupChk.Rows(0)("PTC_LOPIN").ToString()

                ' The searched name and address are kept in hidden fields so they are available
                ' after the postback.
                hdnFirstName.Value = txtFirstName.Value.ToUpper.Trim
                hdnAddress1.Value = txtAddress1.Value.ToUpper.Trim

                ' At most ten matching rows are bound to the duplicate list.
                rptPatientDetails.DataSource = dupChk.Select().Take(10)
                rptPatientDetails.DataBind()
                hdnpatientdupli.Value = "Y"

                ' In edit mode "S" the duplicate popup opens and the button is disabled. Otherwise
                ' the save goes on at once through a client click on #btnadvsav.
                If hdnedit.Value = "S" Then

                    _genfun.RunScript(Me, "ShowPatientDuplication();$('#btnRegistration').attr('disabled','disabled');", True)
                Else
                    _genfun.RunScript(Me, "$('#btnadvsav').click();", True)
                End If

            ElseIf (hdupdfrom.Value = "RU" Or hdupdfrom.Value = "VU") And hdnopccashcollect.Value <> "Y" Then
                ' This branch is reached for "RU" and "VU" updates only when hdnopccashcollect
                ' is not "Y". When hdnedit is "S" nothing is triggered here.
                If hdnedit.Value = "S" Then

                ElseIf cmbPaymentType.SelectedValue = "C" And Convert.ToDecimal(IIf(hidTotPayable.Value = "", "0", hidTotPayable.Value)) - Convert.ToDecimal(IIf(hidadvance.Value = "", "0", hidadvance.Value)) > 0 Then
                    ' A cash payment with payable minus advance above zero opens cash collection.
                    ' For example, 500 payable and 200 advance leaves 300, so the dialog opens;
                    ' with 500 advance the result is 0 and #btnadvsav is clicked instead. Empty
                    ' fields count as "0".
                    _genfun.RunScript(Me, " converttodecimalpayment();ShowCashCollection();", True)
                Else

                    _genfun.RunScript(Me, "$('#btnadvsav').click();", True)
                End If
            ElseIf (cmbPaymentType.SelectedValue = "C" Or cmbPaymentType.SelectedValue = "O") And hdupdfrom.Value = "" And (hdnopccashcollect.Value <> "Y") And Convert.ToDecimal(IIf(hidTotPayable.Value = "", "0", hidTotPayable.Value)) > 0 Then

                ' For OP credit ("O") with insurance, the patient payable is recalculated before
                ' txtcashPOP is read below.
                If cmbPaymentType.SelectedValue = "O" And chkInsurance.Checked Then
                    CalculatePatientPayable()
                End If

                _genfun.RunScript(Me, " converttodecimalpayment();", True)

                Dim objopbill As OPBillBLL = New OPBillBLL
                ' The credit-collection question is asked only when the OP credit collection flag
                ' is "Y", the payment type is "O" and txtcashPOP is above 0.
                Dim strOPCCreditCollectionFlag As String = objopbill.GetOpcreditCollectionFlag()
                If strOPCCreditCollectionFlag = "Y" And cmbPaymentType.SelectedValue = "O" And Val(txtcashPOP.Value) > 0 Then
                    _genfun.RunScript(Me, " $('#divconfirmation').text('Do you want to settle patient payable amount now?');ShowOpcreditCollection();", True)
                Else
                    ' For cash, the advance is subtracted from the payable here, while the
                    ' enclosing branch tested the payable alone. For example, 300 payable with 300
                    ' advance skips the dialog and saves directly.
                    If cmbPaymentType.SelectedValue = "C" And hdupdfrom.Value = "" And (hdnopccashcollect.Value <> "Y") And Convert.ToDecimal(IIf(hidTotPayable.Value = "", "0", hidTotPayable.Value)) - Convert.ToDecimal(IIf(hidadvance.Value = "", "0", hidadvance.Value)) > 0 Then
                        _genfun.RunScript(Me, " ShowCashCollection();", True)
                    Else
                        ' The save runs in this same request with the original sender and event
                        ' arguments.
                        btnadvsav_ServerClick(sender, e)
                    End If
                End If

            ElseIf hdncomplsryvisit.Value = "N" And chkInsurance.Checked = True And RptRegistration.Items.Count = 0 Then
                ' An emergency visit (compulsory visit "N", insurance ticked, no doctor) only asks
                ' for confirmation. Nothing is saved in this request.
                _genfun.RunScript(Me, " $('#divconfirmation').text('Emergency visit Choosed,doctors are not selected Do you want to continue?');", True)
                hdntabid.Value = "first"
                _genfun.RunScript(Me, "ShowCompulsoryvistDialog();", False)
            Else
                ' Every remaining case saves directly in this request.
                btnadvsav_ServerClick(sender, e)
            End If

            ' Rights are loaded again after whichever dispatch branch ran, including after a
            ' direct save.
            LoadRights()
            ' And does not short-circuit in Visual Basic, so Convert.ToDecimal runs whatever the
            ' payment type. A non-numeric hidTotPayable would throw and be handled by the Catch
            ' block.
            If cmbPaymentType.SelectedValue = "C" And (hdupdfrom.Value = "" And (hdnopccashcollect.Value <> "Y") And Convert.ToDecimal(IIf(hidTotPayable.Value = "", "0", hidTotPayable.Value)) > 0) Then
                _genfun.RunScript(Me, "calculate();", False)
            End If
            _genfun.RunScript(Me, "converttodaecimalfull();", False)
            _genfun.RunScript(Me, "Tabsetting();SetToken();SetDateFormat();ShowMandatory('" & HttpUtility.JavaScriptStringEncode(hfmenu.Value) & "');", False)

            ' The referring doctor list is enabled only when cross consultation is both ticked and
            ' visible. Otherwise its value is cleared on the server and the list is disabled.
            If chkcrosscnsltn.Checked = True And chkcrosscnsltn.Visible = True Then
                RunScript("$('#cmbrefdoctor').removeAttr('disabled');", True)
            Else
                cmbrefdoctor.Value = ""
                RunScript("$('#cmbrefdoctor').attr('disabled','disabled');", True)
            End If

            If hfmenu.Value = "R" Then
                ' On the registration menu, a script disabling the referring doctor is queued even
                ' if the step above queued one enabling it. The search and edit buttons are hidden
                ' there and shown on other menus.
                _genfun.RunScript(Me, " $('#cmbrefdoctor').attr('disabled', 'disabled');", True)
                _genfun.RunScript(Me, " $('#srchregbtn').css('visibility','hidden'); $('#pateditbtn').css('visibility','hidden'); $('#lblmsgsearch').css('visibility','hidden'); ", True)
            Else
                _genfun.RunScript(Me, " $('#srchregbtn').css('visibility','visible'); $('#pateditbtn').css('visibility','visible'); $('#lblmsgsearch').css('visibility','visible');", True)
            End If

        Catch ex As Exception
            ' Errors are logged, the user is asked to check whether the registration was saved, and the button is
            ' re-enabled.
            _genfun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
            RunScript("ShowError('Warning','An error occurred while saving. Please check whether the registration was saved before trying again.');", False)
            _genfun.RunScript(Me, "$(document).ready(function() { $('#btnRegistration').removeAttr('disabled');});", False)
        End Try

    End Sub

End Class
