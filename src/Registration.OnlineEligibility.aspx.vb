' Runs the online insurance eligibility check for the registration page and handles the page's
' other postback events: reloading patient data, radio and patient type changes, binding the
' patient's insurances and switching tax on or off. The eligibility handler reads payer,
' credential, hospital and doctor details through RegistrationBLL, stops with a client warning
' when a required value is empty, then calls ValidatorService and shows the result. Results reach
' the browser through labels, status images, hidden fields such as hidOnlineValidation and
' hidUploadpath, and jQuery snippets queued with _genfun.RunScript. Several handlers read hfmenu,
' and the value "R" disables the referring doctor and hides the search and edit controls. Every
' handler catches its own exceptions and writes the method name, message and raw URL to the log
' file.
Imports System.IO
Imports System.Globalization
Imports System.Xml
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls
Imports Cylaza.Mediware.CAS.Domain

Partial Class Registration
    Inherits System.Web.UI.Page
    ''' <summary>
    ''' One handler serves both the Emirates ID button and the policy button, and buttonId tells
    ''' them apart. Any ID other than "btnOnline_Validate", including the empty default, takes the
    ''' policy branches below.
    ''' </summary>
    Protected Sub btnOnline_Validate_ServerClick(sender As Object, e As System.EventArgs) Handles btnOnline_Validate.ServerClick, btnOnline_PolicyValidate.ServerClick
        Dim buttonId As String = ""
        Try
            ' Every status label and icon is reset first, so a failed or early-returning attempt
            ' never leaves the previous click's result on screen.
            lblStatus_Online_Dob.Text = ""
            lblStatus_Online_Ptname.Text = ""
            lblStatus_Online_Emiratesid.Text = ""
            lblStatus_Online_Policyno.Text = ""
            lblOnline_Error.Text = ""
            imgOnline_Error.Visible = False
            imgOnline_Download.Visible = False
            imgErrOnline_Dob.Visible = False
            imgErrOnline_Ptname.Visible = False
            imgErrOnline_Policyno.Visible = False
            imgOnline_Elg.Visible = False
            imgOnline_Error.Visible = False
            imgOnline_Download.Visible = False
            imgElgOnline_Dob.Visible = False
            imgElgOnline_Ptname.Visible = False
            imgElgOnline_Policyno.Visible = False
            ' The assignment converts sender to HtmlInputButton at run time. If sender has another
            ' type, the conversion throws and the Catch block reports "Server Application
            ' Unavailable".
            Dim senderButton As HtmlInputButton = sender
            If senderButton IsNot Nothing Then
                buttonId = senderButton.ID
            End If
            Dim bll As New RegistrationBLL
            Dim eligibilityClient As New ValidatorService.Service
            Dim dt As New DataTable
            Dim SenderId As String = ""
            Dim InsuranceDesc As String = ""
            Dim receiverid As String = ""
            Dim password As String = ""
            Dim username As String = ""
            Dim doctorcode As String = ""
            Dim doctorlicno As String = ""
            Dim hospitaldetails As String = ""
            ' This value is fetched before any checks but only tested later, after the description
            ' and MEDNET checks have passed.
            hospitaldetails = bll.Validation_Hospitaldetails()
            ' Only the first row of the insurance lookup is used. A DBNull column becomes "", so
            ' the emptiness checks below catch both missing rows and null columns.
            dt = bll.Validation_Insurancedetails(hidInsurance.Value)
            If dt.Rows.Count > 0 Then
                SenderId = If(IsDBNull(dt.Rows(0)("Inc_Payerid")) = True, "", dt.Rows(0)("Inc_Payerid").ToString())
                receiverid = If(IsDBNull(dt.Rows(0)("Inc_Receiverid")) = True, "", dt.Rows(0)("Inc_Receiverid").ToString())
                username = If(IsDBNull(dt.Rows(0)("Username")) = True, "", dt.Rows(0)("Username").ToString())
                password = If(IsDBNull(dt.Rows(0)("Password")) = True, "", dt.Rows(0)("Password").ToString())
                InsuranceDesc = If(IsDBNull(dt.Rows(0)("Inc_Apidesc")) = True, "", dt.Rows(0)("Inc_Apidesc").ToString())
            End If
            ' With TPA ticked, the TPA's receiver id replaces both the sender and the receiver.
            ' Username, password and description still come from the insurance row, and if no TPA
            ' row is found the insurance values are kept.
            If chkTPA.Checked = True Then
                dt.Clear()
                dt = bll.Validation_Tpadetails(hidTPACode.Value)
                If dt.Rows.Count > 0 Then
                    receiverid = If(IsDBNull(dt.Rows(0)("Tpc_Receiverid")) = True, "", dt.Rows(0)("Tpc_Receiverid").ToString())
                    SenderId = receiverid
                End If
            End If
            ' The checks run in a fixed order: description, then the MEDNET-only rules, then
            ' hospital details, username and password. Each failure shows a warning, calls
            ' SetValidationDetails and returns before the service is called.
            If InsuranceDesc = "" Then
                _genfun.RunScript(Me, "ShowError('Warning','Description not found..');", False)
                _genfun.RunScript(Me, "SetValidationDetails();", True)
                Return

            ElseIf (InsuranceDesc) = "MEDNET" Then
                ' The condition uses And, so the check fails only when both ids are empty. Only
                ' MEDNET needs a doctor license, so for other payers doctorlicno is sent as "".
                If SenderId = "" And receiverid = "" Then
                    _genfun.RunScript(Me, "ShowError('Warning','Sender id for insurance is not found..');", False)
                    _genfun.RunScript(Me, "SetValidationDetails();", True)
                    Return
                Else
                    If RptRegistration.Items.Count > 0 Then
                        ' The doctor is always taken from the first repeater row's hidden doctor
                        ' code.
                        doctorcode = CType(RptRegistration.Items(0).FindControl("hidDoCode"), HtmlInputHidden).Value
                        dt.Clear()
                        dt = bll.Validation_Doctordetails(doctorcode)
                        If dt.Rows.Count > 0 Then
                            doctorlicno = If(IsDBNull(dt.Rows(0)("Doc_Regno")) = True, "", dt.Rows(0)("Doc_Regno").ToString())
                        End If
                        If doctorlicno = "" Then
                            _genfun.RunScript(Me, "ShowError('Warning','Doctor license number not found..');", False)
                            _genfun.RunScript(Me, "SetValidationDetails();", True)
                            Return
                        End If
                    Else
                        _genfun.RunScript(Me, "ShowError('Warning','Select any doctor..');", False)
                        _genfun.RunScript(Me, "SetValidationDetails();", True)
                        Return
                    End If
                End If

            End If

            If hospitaldetails = "" Then
                _genfun.RunScript(Me, "ShowError('Warning','Sender details not found..');", False)
                _genfun.RunScript(Me, "SetValidationDetails();", True)
                Return
            ElseIf username = "" Then
                _genfun.RunScript(Me, "ShowError('Warning','User name not found..');", False)
                _genfun.RunScript(Me, "SetValidationDetails();", True)
                Return
            ElseIf password = "" Then
                _genfun.RunScript(Me, "ShowError('Warning','Password not found..');", False)
                _genfun.RunScript(Me, "SetValidationDetails();", True)
                Return
            End If
            ' IIf sends SenderId, or receiverid when SenderId is empty. The Emirates ID call
            ' passes "EmiratesId" with the ID in the sixth argument and an empty card number. The
            ' policy call passes "Cardno" with txtPolicyNo in the fifth argument. The payer
            ' description is trimmed and upper-cased.
            Dim vresult As New ValidatorService.EligibilityData
            If buttonId = "btnOnline_Validate" Then
                vresult = eligibilityClient.EligibilityCheckV2(IIf(SenderId = "", receiverid, SenderId), username, password, "EmiratesId", "", txtEmiratesID.Value, "<ELIGIBILITY_API_KEY>", InsuranceDesc.Trim.ToUpper, "OP", doctorlicno, hospitaldetails, "")
            Else
                vresult = eligibilityClient.EligibilityCheckV2(IIf(SenderId = "", receiverid, SenderId), username, password, "Cardno", txtPolicyNo.Value, "", "<ELIGIBILITY_API_KEY>", InsuranceDesc.Trim.ToUpper, "OP", doctorlicno, hospitaldetails, "")
            End If

            ' Result "0" means the service answered, and Status then decides eligibility. Any
            ' other Result with an empty Exception changes nothing after the cleared labels, and
            ' hidOnlineValidation is set to 0.
            If vresult.Result = "0" Then
                ' The Status text must be exactly "Eligible"; any other status runs the
                ' not-eligible branch.
                If vresult.Status = "Eligible" Then
                    If InsuranceDesc = "NEXTCARE" Then
                        ' The PDF file is written into ReportFolder under the physical folder of
                        ' the current page. hidUploadpath then receives the browser-relative path
                        ' under ../OP/ReportFolder for the download icon.
                        Dim Filename As String = "../ReportFolder/" & vresult.PolicyNumber & "_" & Date.Now.ToString("yyyymmddhhmmss") & ".pdf"
                        ' ResponseFile must hold valid Base64. Otherwise FromBase64String throws
                        ' and the Catch block reports the service as unavailable.
                        Dim byteArray As Byte() = Convert.FromBase64String(vresult.ResponseFile.ToString())
                        Dim filestream As New FileStream(Server.MapPath(".") & Filename, FileMode.OpenOrCreate)
                        filestream.Write(byteArray, 0, byteArray.Length)
                        filestream.Close()
                        hidUploadpath.Value = "../OP/ReportFolder/" & vresult.PolicyNumber & "_" & Date.Now.ToString("yyyymmddhhmmss") & ".pdf"
                    End If
                    txtStatus_Cardno.Value = vresult.CardNumber
                    txtStatus_Dob.Value = vresult.Dob
                    txtStatus_Gender.Value = vresult.Gender
                    txtStatus_Limit.Value = vresult.Limit
                    txtStatus_Payerlicno.Value = vresult.PayerLicenseNbr
                    txtStatus_Phno.Value = vresult.PhoneNumber
                    txtStatus_Policyholder.Value = vresult.PolicyHolder
                    txtStatus_Policyno.Value = vresult.PolicyNumber
                    txtStatus_Ptname.Value = vresult.BeneficiaryName
                    ' The payer code box is filled with the payer license number, the same value
                    ' as the license box.
                    txtStatus_Payercode.Value = vresult.PayerLicenseNbr
                    Dim validFrom As Date
                    Dim validTo As Date
                    ' Both validity dates are parsed with the "dd/MM/yyyy" pattern. They are
                    ' written back with the invariant culture, so the separators stay as literal
                    ' slashes whatever the server culture.
                    _genfun.ConvertToDate(vresult.ValidityFrom, validFrom, "dd/MM/yyyy")
                    _genfun.ConvertToDate(vresult.ValidityTo, validTo, "dd/MM/yyyy")
                    txtStatus_Validfrom.Value = validFrom.ToString("dd/MM/yyyy", CultureInfo.InvariantCulture)
                    txtStatus_Validto.Value = validTo.ToString("dd/MM/yyyy", CultureInfo.InvariantCulture)

                    'add name
                    Dim firstname = txtFirstName.Value.Trim.ToUpper
                    Dim midname = txtMidname.Value.Trim.ToUpper
                    Dim surname = txtSurname.Value.Trim.ToUpper
                    Dim fullname As String = ""
                    ' The entered parts are joined with single spaces, an empty middle name
                    ' adding none: "JOHN", "", "SMITH" gives "JOHN SMITH". Both sides are
                    ' compared upper-cased.
                    fullname = (firstname.Trim & " " & midname.Trim).Trim & " " & surname.Trim

                    ' A mismatch only flags the name label; it does not stop the eligible result.
                    ' For example, "JOHN SMITH" matches a service name of "John Smith ". Both
                    ' outcomes use the "Errtxt" class, so only the text and the icon differ.
                    If fullname.Trim <> vresult.BeneficiaryName.Trim.ToUpper Then
                        lblStatus_Online_Ptname.Text = "Invalid Name"
                        lblStatus_Online_Ptname.CssClass = "Errtxt"
                        imgErrOnline_Ptname.Visible = True
                    Else
                        imgElgOnline_Ptname.Visible = True
                        lblStatus_Online_Ptname.Text = "Valid Name"
                        lblStatus_Online_Ptname.CssClass = "Errtxt"
                    End If
                    ' The service card number is compared as trimmed, case-sensitive text with the
                    ' policy box. After an Emirates ID check with an empty policy box, this
                    ' reports "Invalid Policy No" unless the service also returned an empty card
                    ' number.
                    If txtStatus_Cardno.Value.Trim <> txtPolicyNo.Value.Trim Then
                        lblStatus_Online_Policyno.Text = "Invalid Policy No"
                        lblStatus_Online_Policyno.CssClass = "Errtxt"
                        imgErrOnline_Policyno.Visible = True
                    Else
                        imgElgOnline_Policyno.Visible = True
                        lblStatus_Online_Policyno.Text = "Valid Policy No"
                        lblStatus_Online_Policyno.CssClass = "Errtxt"
                    End If


                    ' Dates of birth are compared as strings, not dates, so "01/02/1990" and
                    ' "1/2/1990" count as different.
                    If txtStatus_Dob.Value.Trim <> txtDOB.Value.Trim Then
                        lblStatus_Online_Dob.Text = "Invalid Date Of Birth"
                        lblStatus_Online_Dob.CssClass = "Errtxt"
                        imgErrOnline_Dob.Visible = True
                    Else
                        lblStatus_Online_Dob.Text = "Valid Date Of Birth"
                        lblStatus_Online_Dob.CssClass = "Errtxt"
                        imgElgOnline_Dob.Visible = True
                    End If


                    ' The member is shown as Eligible even when some comparisons above failed.
                    ' Setting hidOnlineValidation to 1 is what marks a successful check.
                    imgOnline_Elg.Visible = True
                    imgOnline_Error.Visible = False
                    lblOnline_Error.Text = "Eligible"
                    ' The upper-case comparison here only controls whether the download icon
                    ' appears.
                    If InsuranceDesc.ToUpper = "NEXTCARE" Then
                        imgOnline_Download.Visible = True
                    End If
                    lblOnline_Policyno.Text = vresult.CardNumber
                    hidOnlineValidation.Value = 1
                    ' After success, the validate button of the used panel is disabled and its
                    ' save and status buttons are enabled. The hidden tab id is set to "fourth"
                    ' before Tabsetting and SetToken run in the browser.
                    If buttonId = "btnOnline_Validate" Then
                        _genfun.RunScript(Me, "SetAfterValidationDetails();$('#btnOnline_Validation').button('disable');$('#btnOnline_Save').button('enable');$('#btnOnline_Status').button('enable');$('#hdntabid').val('fourth');Tabsetting();SetToken();", True)
                    Else
                        _genfun.RunScript(Me, "SetAfterValidationDetails();$('#btnOnline_PolicyValidation').button('disable');$('#btnOnline_PolicySave').button('enable');$('#btnOnline_PolicyStatus').button('enable');$('#hdntabid').val('fourth');Tabsetting();SetToken();", True)
                    End If
                Else
                    ' The exception text is added only when the service supplied one. Otherwise
                    ' lblOnline_Error stays empty after the reset at the top.
                    If vresult.Exception <> "" Then
                        lblOnline_Error.Text = "Not Eligible " + vresult.Exception
                    End If
                    If buttonId = "btnOnline_Validate" Then
                        _genfun.RunScript(Me, "$('#btnOnline_Validation').button('disable');SetValidationDetails();", True)
                    Else
                        _genfun.RunScript(Me, "SetValidationDetails();$('#btnOnline_PolicyValidation').button('disable');", True)
                    End If
                    imgOnline_Error.Visible = True
                    imgOnline_Elg.Visible = False
                    hidOnlineValidation.Value = 0
                End If
            ElseIf vresult.Exception <> "" Then
                Dim errormessage = ""
                ' A credentials failure is recognised only by this substring. Other exceptions are
                ' expected to be XML after a "Service Error : " prefix.
                If vresult.Exception.Contains("Invalid UserName") Then
                    errormessage = "Invalid Username or Invalid Password"
                Else
                    Dim xMlDoc As New XmlDocument
                    ' With no resolver, the parser does not fetch external DTDs or entities that
                    ' the service text might reference.
                    xMlDoc.XmlResolver = Nothing
                    ' Text that is not well-formed XML, or that lacks
                    ' EligibilityResponse/StatusDescription, throws here. The Catch block then
                    ' shows the generic message instead of the service's description.
                    xMlDoc.LoadXml(vresult.Exception.Replace("Service Error : ", ""))
                    errormessage = xMlDoc.SelectSingleNode("EligibilityResponse/StatusDescription").InnerText.ToString()
                End If


                lblOnline_Error.Text = errormessage
                imgOnline_Error.Visible = True
                hidOnlineValidation.Value = 0
                ' The error path queues the same button scripts as the not-eligible path, so the
                ' user must change details before validating again.
                If buttonId = "btnOnline_Validate" Then
                    _genfun.RunScript(Me, "$('#btnOnline_Validation').button('disable');SetValidationDetails();", True)
                Else
                    _genfun.RunScript(Me, "SetValidationDetails();$('#btnOnline_PolicyValidation').button('disable');", True)
                End If

            Else
                ' Any other Result with no exception only clears hidOnlineValidation, so the page
                ' shows no message.
                hidOnlineValidation.Value = 0
            End If
        Catch ex As Exception
            ' Any failure, from a lookup, the service call, file writing or XML parsing, ends
            ' here. It clears hidOnlineValidation, queues the same button script as a failed
            ' check, and logs the exception.
            lblOnline_Error.Text = "Server Application Unavailable"
            imgOnline_Error.Visible = True
            hidOnlineValidation.Value = 0
            If buttonId = "btnOnline_Validate" Then
                _genfun.RunScript(Me, "$('#btnOnline_Validation').button('disable');SetValidationDetails();", True)
            Else
                _genfun.RunScript(Me, "SetValidationDetails();$('#btnOnline_PolicyValidation').button('disable');", True)
            End If

            _genfun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub
    Protected Sub btReloadPatientData_ServerClick(sender As Object, e As System.EventArgs) Handles btReloadPatientData.ServerClick
        Try
            ' The patient is reloaded with "E" before the credit limit handler runs, with the same
            ' sender and event arguments, so that handler sees the freshly loaded patient.
            LoadPatient("E")
            Call btncreditlmit_ServerClick(sender, e)
            ' A value of "R" disables the referring doctor and hides search, edit and the search
            ' message. Any other value makes those controls visible again.
            If hfmenu.Value = "R" Then
                _genfun.RunScript(Me, " $('#cmbrefdoctor').attr('disabled', 'disabled');", True)
                _genfun.RunScript(Me, " $('#srchregbtn').css('visibility','hidden'); $('#pateditbtn').css('visibility','hidden'); $('#lblmsgsearch').css('visibility','hidden'); ", True)
            Else
                _genfun.RunScript(Me, " $('#srchregbtn').css('visibility','visible'); $('#pateditbtn').css('visibility','visible'); $('#lblmsgsearch').css('visibility','visible');", True)
            End If
        Catch ex As Exception
            _genfun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub
    Protected Sub btnRadio_ServerClick(sender As Object, e As System.EventArgs) Handles btnRadio.ServerClick
        Try
            ' The registration fee is recalculated on the server first, and the client calculate()
            ' is queued after it. DisableOnEditing is called with "" both before and after the
            ' visibility scripts.
            Call schemewiseregistrationfee()
            _genfun.RunScript(Me, "calculate();", False)
            Call DisableOnEditing("")
            If hfmenu.Value = "R" Then
                _genfun.RunScript(Me, " $('#cmbrefdoctor').attr('disabled', 'disabled');", True)
                _genfun.RunScript(Me, " $('#srchregbtn').css('visibility','hidden'); $('#pateditbtn').css('visibility','hidden'); $('#lblmsgsearch').css('visibility','hidden'); ", True)
            Else
                _genfun.RunScript(Me, " $('#srchregbtn').css('visibility','visible'); $('#pateditbtn').css('visibility','visible'); $('#lblmsgsearch').css('visibility','visible');", True)
            End If
            Call DisableOnEditing("")
        Catch ex As Exception
            _genfun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub
    Protected Sub btnPatientType_ServerClick(sender As Object, e As System.EventArgs) Handles btnPatientType.ServerClick
        Try
            ' The patient type details are loaded for the current pattype value, and the staff box
            ' is always cleared afterwards.
            GetPatientTypeDetails(pattype)
            chkStaff.Checked = False
            'Check patient package on change of patient type
            _genfun.RunScript(Me, "$(document).ready(function() {$('#btnschemecunslt').click();});", True)

            If hfmenu.Value = "R" Then
                _genfun.RunScript(Me, " $('#cmbrefdoctor').attr('disabled', 'disabled');", True)
                _genfun.RunScript(Me, " $('#srchregbtn').css('visibility','hidden'); $('#pateditbtn').css('visibility','hidden'); $('#lblmsgsearch').css('visibility','hidden'); ", True)
            Else
                _genfun.RunScript(Me, " $('#srchregbtn').css('visibility','visible'); $('#pateditbtn').css('visibility','visible'); $('#lblmsgsearch').css('visibility','visible');", True)
            End If
            Call DisableOnEditing("")

        Catch ex As Exception
            _genfun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub
    Private Sub BindPatientInsurance()
        Try
            Dim dt As New DataTable
            Dim bll As New RegistrationBLL
            ' When hfPatientID has a value, the patient number is read from txtPatientID, not from
            ' hfPatientID. Otherwise it comes from the "ptno" query string value.
            If hfPatientID.Value <> "" Then
                dt = bll.GetInsurances(txtPatientID.Value, True)
            Else
                dt = bll.GetInsurances(Request("ptno"), True)
            End If

            If dt.Rows.Count > 0 Then
                ' Val turns a missing ViewState entry into 0, so without a stored count the
                ' insurance code and the auto-selection script are skipped. Otherwise hidInsurance
                ' takes the first row's IN_CODE.
                If Val(ViewState("InsCount")) <> 0 Then
                    hidInsurance.Value = dt.Rows(0)("IN_CODE").ToString()
                    'Change the package while changing insurance
                    If (ViewState("InsCount") <> dt.Rows.Count - 1 And (Request("from") <> "OPVisitEntrySearch") And (Request("from") <> "Patientsearch")) Then
                        Dim vi As Integer = (dt.Rows.Count - 1)
                        _genfun.RunScript(Me, "$(document).ready(function() {$('#chkInsurance').prop('checked', true);$('select[name=""cmbPaymentType""]').find('option[value=""O""]').attr(""selected"", true); $('#grdInsurance').find('tr:eq(" & CStr(vi + 1) & ")').find('td:eq(0)').find('input[id*=chkSelect]:checkbox').prop('checked', true);var insslno = $('#grdInsurance').find('tr:eq(" & CStr(vi + 1) & ")').find('input[type=hidden][id*=hidInsSlno]').val();var schemename = $('#grdInsurance').find('tr:eq(" & CStr(vi + 1) & ")').find('input[type=hidden][id*=hidSchemeDesc]').val();$('#txtschemval').val(schemename);var scheme = $('#grdInsurance').find('tr:eq(" & CStr(vi + 1) & ")').find('input[type=hidden][id*=hidSchemeCode]').val();$('#hfInsuranceNo').val(insslno);$('#hfschemes').val(scheme);$('#hdnschemecode').val(scheme);$('#btnschemecunslt').click();});", False)
                    End If
                End If
                ' After binding, checkSelectIns runs in the browser, and hdgrowscount records the
                ' row count for client code. With no rows, the grid is unbound and hidden.
                grdInsurance.Visible = True
                grdInsurance.DataSource = dt
                grdInsurance.DataBind()
                RunScript("checkSelectIns();", True)
                hdgrowscount.Value = grdInsurance.Rows.Count
            Else
                grdInsurance.DataSource = Nothing
                grdInsurance.DataBind()
                grdInsurance.Visible = False
            End If
        Catch ex As Exception
            _genfun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub
    Protected Sub chkTaxReqd_CheckedChanged(sender As Object, e As EventArgs) Handles chkTaxReqd.CheckedChanged
        Try
            If chkTaxReqd.Checked = True Then
                ' The footer tax boxes are enabled only when hidTaxchange is "Y". Tax is computed
                ' whether or not they are enabled.
                If hidTaxchange.Value = "Y" Then
                    _genfun.RunScript(Me, "$(document).ready(function() { $('#RptRegistration_txtFootTax').removeAttr('disabled');$('#RptRegistration_txtFootTaxAmt').removeAttr('disabled');});", False)
                End If
                ' The footer is taken as the first child of the repeater's last control, so the
                ' repeater must render a footer template. With no controls at all, the index is -1
                ' and the exception is logged.
                Dim rptrevent As Control = RptRegistration.Controls(RptRegistration.Controls.Count - 1).Controls(0)
                'Footer Calculation
                TaxAmountCalculation(CType(rptrevent.FindControl("hidFootDoCode"), HtmlInputHidden).Value, Val(CType(rptrevent.FindControl("hidFootDisAmt"), HtmlInputHidden).Value), "", 0, Nothing, Nothing)
                rptrevent = Nothing

                'Row Calculation
                Dim j As Integer
                For j = 0 To RptRegistration.Items.Count - 1
                    TaxAmountCalculation(CType(RptRegistration.Items(j).FindControl("hidDoCode"), HtmlInputHidden).Value, Val(CType(RptRegistration.Items(j).FindControl("hidconsultfeedis"), HtmlInputHidden).Value), "Y", j, Nothing, Nothing)
                Next
            Else
                ' Turning tax off sets both tax amounts to zero with decimalCount decimals and no
                ' digit grouping; for example, decimalCount 2 gives "0.00". The client footer
                ' boxes are disabled and cleared.
                hidRegTaxAmount.Value = FormatNumber(0, CInt(decimalCount), TriState.UseDefault, TriState.UseDefault, TriState.False)
                hidMlcTaxAmount.Value = FormatNumber(0, CInt(decimalCount), TriState.UseDefault, TriState.UseDefault, TriState.False)
                _genfun.RunScript(Me, "$(document).ready(function() { $('#RptRegistration_txtFootTax').attr('disabled','disabled');$('#RptRegistration_txtFootTaxAmt').attr('disabled','disabled');});", False)
                _genfun.RunScript(Me, "$(document).ready(function() { $('#RptRegistration_txtFootTax').val('');$('#RptRegistration_txtFootTaxAmt').val('0')});", False)
                ' Only the first repeater row's tax label, amount box and hidden tax field are
                ' cleared.
                If RptRegistration.Items.Count > 0 Then
                    CType(RptRegistration.Items(0).FindControl("lblTax"), Label).Text = ""
                    CType(RptRegistration.Items(0).FindControl("lblTaxAmt"), HtmlInputText).Value = ""
                    CType(RptRegistration.Items(0).FindControl("hidTaxamt"), HtmlInputHidden).Value = ""
                End If
                lbltotaltax.Value = FormatNumber(0, CInt(decimalCount), TriState.UseDefault, TriState.UseDefault, TriState.False)
                _genfun.RunScript(Me, "converttodaecimalfull();", False)
                ' The total becomes the payable amount plus zero tax. Convert.ToDecimal uses the
                ' server culture, and a payable value that does not parse throws and leaves the
                ' total unchanged.
                lbltotAmount.Value = FormatNumber(Convert.ToDecimal(lblTotPayable.Value) + Convert.ToDecimal(lbltotaltax.Value), CInt(decimalCount), TriState.UseDefault, TriState.UseDefault, TriState.False)
            End If

        Catch ex As Exception
            _genfun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub

End Class
