' Runs the server-side patient checks and mandatory-field handling for the registration page. Each
' private check reads the patient ID from txtPatientID, asks RegistrationBLL about it, and on a
' problem queues a ShowError script for the browser and returns a flag. ValidAdmitted returns True
' for a problem, while the other Boolean checks return False. Two shared web methods serve client
' calls and return string dictionaries built with their own BLL and GenFunction instances, since
' they have no page instance. Reset_Control and Check_Control walk the control tree against the
' page's dtMandatory table. Check_Control decodes each data-manname attribute from Base64, so it
' relies on Reset_Control having encoded those attributes first.
Imports System.Web
Imports System.Web.UI
Imports System.Web.Script.Serialization
Imports System.Web.Services
Imports Cylaza.Mediware.CAS.Core
Imports Cylaza.Mediware.CAS.Domain

Partial Public Class Registration
    Inherits System.Web.UI.Page
    Implements System.Web.SessionState.IRequiresSessionState

    ''' <summary>
    ''' Returns True when the patient must not proceed and False otherwise. Checks run only when
    ''' hfmenu is "V"; any other menu value returns False without querying. The order is fixed:
    ''' patient exists, not in the death register, and then, only if configured, not currently
    ''' admitted.
    ''' </summary>
    Private Function ValidAdmitted() As Boolean
        Dim _regdt As New DataTable
        Dim adm As String = ""
        Dim chkadmstatus As String
        Dim chkadmCondition As String = ""
        Dim Ischecked As Boolean = False

        If hfmenu.Value = "V" Then
            chkadmstatus = _registrationBLL.CheckValidOpNumber(txtPatientID.Value)
            ' Only "False" and "0" count as an unknown patient here, while CheckValidOP below also
            ' rejects "" and "Nothing".
            If chkadmstatus = "False" Or chkadmstatus = "0" Then
                _genfun.RunScript(Me, "ShowError('Warning','No such patient.');", False)
                txtPatientID.Focus()
                Ischecked = True
                Return Ischecked
            End If
            chkadmstatus = _registrationBLL.CheckDeathOfPatient(txtPatientID.Value, 0)
            ' Any result other than "0", including an empty string, stops registration.
            If chkadmstatus <> "0" Then
                _genfun.RunScript(Me, "ShowError('Warning','Already entered in death register. Cannot enter.');", False)
                Ischecked = True
                Return Ischecked
            End If

            ' Only the first row is read, and its opc_admisschk value switches the admission check
            ' on when it is "Y". With no rows the admission check is skipped.
            _regdt = New RegistrationBLL().GetPatientRegistrationDetails()
            If _regdt.Rows.Count > 0 Then
                chkadmCondition = _regdt.Rows(0)("opc_admisschk").ToString()
                If chkadmCondition = "Y" Then

                    adm = New RegistrationBLL().CheckPatientAdmittedStatus(txtPatientID.Value)
                    ' Every status other than "N", including an empty string, is treated as
                    ' admitted.
                    If adm <> "N" Then
                        _genfun.RunScript(Me, "ShowError('Warning','Patient admitted');", True)
                        txtPatientID.Focus()
                        Ischecked = True
                        Return Ischecked
                    End If
                End If
            End If
        End If
        Return Ischecked
    End Function

    ''' <summary>
    ''' Returns the ptc_stop value of the first message row, or "" when the patient has no message.
    ''' A message is shown in both cases, and only a stop flag of exactly "Y" also blanks
    ''' txtPatientID. After that, later checks on the same request see an empty ID.
    ''' </summary>
    Private Function CheckPatientMessage() As String
        Dim dt3 As New DataTable
        Dim msg As String = ""
        Dim blck As String = ""
        dt3 = New RegistrationBLL().CheckPatientMessage(txtPatientID.Value)
        If dt3.Rows.Count > 0 Then
            msg = dt3.Rows(0)("descr").ToString()
            blck = dt3.Rows(0)("ptc_stop").ToString()
            If blck = "Y" Then
                ' The message is JavaScript-encoded so that quotes or line breaks in it cannot end
                ' the single-quoted ShowError argument.
                _genfun.RunScript(Me, "ShowError('Warning','Patient blocked. " & HttpUtility.JavaScriptStringEncode(msg) & "');", True)
                txtPatientID.Value = ""
            Else
                _genfun.RunScript(Me, "ShowError('Warning','" & HttpUtility.JavaScriptStringEncode(msg) & "');", True)
            End If
        End If
        Return blck
    End Function

    ''' <summary>
    ''' Returns True when the patient may proceed. Any result other than "" or "0" is shown as an
    ''' outstanding amount; for example, "250" shows "due of Rs.250" and returns False. A failed
    ''' lookup is logged and also returns False, so errors block rather than pass.
    ''' </summary>
    Private Function PharmacyPatientDueAmount() As Boolean
        Dim _registrationBLL As New RegistrationBLL
        Dim msg As String
        Try
            msg = _registrationBLL.CheckPharmacyDuePatient(txtPatientID.Value, hfmhcode.Value)
            If (msg <> "") And (msg <> "0") Then
                RunScript("ShowError('Warning','The patient already have a due of Rs." & HttpUtility.JavaScriptStringEncode(msg) & "');", True)
                txtPatientID.Focus()
                Return False
            Else
                Return True
            End If
        Catch ex As Exception
            Dim _genfun As New GenFunction
            _genfun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod.Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Returns True when the patient is not recorded as dead. "", the literal text "Nothing" and
    ''' "0" all mean no record, and any other value blocks. Exceptions are logged and return False.
    ''' </summary>
    Private Function CheckDeathOfPatient() As Boolean
        Dim _registrationBLL As New RegistrationBLL
        Dim msg As String = ""
        Try
            msg = _registrationBLL.CheckDeathOfPatient(txtPatientID.Value, 0)
            If (msg <> "") And (msg <> "Nothing") And (msg <> "0") Then
                RunScript("ShowError('Warning','The patient is died.');", False)
                Return False
            Else
                Return True
            End If
        Catch ex As Exception
            Dim _genfun As New GenFunction
            _genfun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod.Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Returns False when the first block row has any non-empty ptc_stop, unlike
    ''' CheckPatientMessage, which needs exactly "Y". It then clears the patient ID and moves focus
    ''' to chkInsurance. No rows or an empty flag returns True.
    ''' </summary>
    Private Function CheckBlockPatient() As Boolean
        Dim _registrationBLL As New RegistrationBLL
        Dim _dtBlock As New DataTable
        Dim BlockedBy As String = ""
        Dim blck As String = ""
        Try
            _dtBlock = _registrationBLL.CheckBlockPatient(txtPatientID.Value)
            If _dtBlock.Rows.Count > 0 Then
                BlockedBy = _dtBlock.Rows(0)("User").ToString()
                blck = _dtBlock.Rows(0)("ptc_stop").ToString()
                If blck <> "" Then
                    RunScript("ShowError('Warning','The patient is blocked.');", False)
                    txtPatientID.Value = ""
                    chkInsurance.Focus()
                    Return False
                Else
                    Return True
                End If
            Else
                Return True
            End If
        Catch ex As Exception
            Dim _genfun As New GenFunction
            _genfun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod.Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Four sentinel strings mean an invalid number: "", "Nothing", "False" and "0". Any other
    ''' value is accepted.
    ''' </summary>
    Private Function CheckValidOP() As Boolean
        Dim _registrationBLL As New RegistrationBLL
        Dim validOp As String = ""
        Try
            validOp = _registrationBLL.CheckValidOpNumber(txtPatientID.Value)
            If (validOp = "") Or (validOp = "Nothing") Or (validOp = "False") Or (validOp = "0") Then
                RunScript("ShowError('Warning','The op number is not valid.');", False)
                chkInsurance.Focus()
                Return False
            Else
                Return True
            End If
        Catch ex As Exception
            Dim _genfun As New GenFunction
            _genfun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod.Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Looks up policy and scheme details for the inCode and payId entries of paramData; a missing
    ''' key throws and ends in the catch. Only the first row is used, and DBNull columns become "".
    ''' "success" is "True" whether or not a row was found, so callers detect a match by the
    ''' presence of Pocname. On an exception, "success" holds an error text instead.
    ''' </summary>
    <WebMethod()>
    Public Shared Function Validation_Policydetails(ByVal paramData As Dictionary(Of String, String)) As Dictionary(Of String, String)
        Dim dResult As New Dictionary(Of String, String)
        Dim _registrationBLL As New RegistrationBLL()
        Dim _apploginfo As New ApplogDto()
        Dim _repdt As DataTable
        Dim result As String = ""
        Dim _genfun As GenFunction = New GenFunction()
        Try
            Dim inCode As String = paramData.Item("inCode").ToString()
            Dim pyid As String = paramData.Item("payId").ToString()
            _repdt = New DataTable
            _repdt = _registrationBLL.Validation_Policydetails(pyid, inCode)
            If _repdt.Rows.Count > 0 Then
                dResult.Add("Pocname", If(IsDBNull(_repdt.Rows(0)("Poc_Name")), "", _repdt.Rows(0)("Poc_Name").ToString()))
                dResult.Add("Pocode", If(IsDBNull(_repdt.Rows(0)("Po_Code")), "", _repdt.Rows(0)("Po_Code").ToString()))
                dResult.Add("Sccdesc", If(IsDBNull(_repdt.Rows(0)("Scc_Desc")), "", _repdt.Rows(0)("Scc_Desc").ToString()))
                dResult.Add("Sccode", If(IsDBNull(_repdt.Rows(0)("Sc_Code")), "", _repdt.Rows(0)("Sc_Code").ToString()))
                dResult.Add("success", True)
            Else
                dResult.Add("success", True)
            End If
            Return dResult
        Catch ex As Exception
            _genfun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod.Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
            dResult.Add("success", "Failed to retrieve Policy details")
            Return dResult
        End Try
    End Function

    ''' <summary>
    ''' Visits the direct children first and then recurses into every child, so each level of the
    ''' tree is processed. A control with a non-empty data-manname gets the Mandatoryinpage class
    ''' when dtMandatory lists that name in MDC_FIELD. The attribute is then replaced with its
    ''' Base64 form. Running this twice over the same controls encodes again, so neither the lookup
    ''' nor Check_Control's single decode would match.
    ''' </summary>
    Private Sub Reset_Control(ByVal control As Control)
        Try
            For Each ctrl As Control In control.Controls
                If TypeOf ctrl Is System.Web.UI.HtmlControls.HtmlInputText Then
                    Dim t As System.Web.UI.HtmlControls.HtmlInputText
                    t = CType(ctrl, System.Web.UI.HtmlControls.HtmlInputText)
                    Dim Cid As String = t.ID
                    Dim bname As String = t.Attributes("data-manname")
                    If bname <> "" Then
                        If dtMandatory.Select("MDC_FIELD='" & bname & "'").Count > 0 Then
                            t.Attributes.Add("class", "Mandatoryinpage")
                        End If
                        ' ASCII encoding turns any non-ASCII character into '?' before Base64; for
                        ' example, "AB" becomes bytes 65 and 66, which encode to "QUI=".
                        Dim plainTextBytesn As Byte() = System.Text.Encoding.ASCII.GetBytes(bname)
                        Dim cname As String = Convert.ToBase64String(plainTextBytesn)
                        t.Attributes("data-manname") = cname
                    End If

                ElseIf TypeOf ctrl Is System.Web.UI.HtmlControls.HtmlSelect Then
                    Dim h As System.Web.UI.HtmlControls.HtmlSelect
                    h = CType(ctrl, System.Web.UI.HtmlControls.HtmlSelect)
                    Dim Cname As String = h.Attributes("data-manname")
                    If Cname <> "" Then
                        If dtMandatory.Select("MDC_FIELD='" & Cname & "'").Count > 0 Then
                            h.Attributes.Add("class", "Mandatoryinpage")
                        End If
                        Dim plainTextBytesn As Byte() = System.Text.Encoding.ASCII.GetBytes(Cname)
                        Dim encname As String = Convert.ToBase64String(plainTextBytesn)
                        h.Attributes("data-manname") = encname
                    End If

                ElseIf TypeOf ctrl Is System.Web.UI.WebControls.DropDownList Then
                    Dim h As System.Web.UI.WebControls.DropDownList
                    h = CType(ctrl, System.Web.UI.WebControls.DropDownList)
                    Dim Cname As String = h.Attributes("data-manname")
                    If Cname <> "" Then
                        If dtMandatory.Select("MDC_FIELD='" & Cname & "'").Count > 0 Then
                            h.Attributes.Add("class", "Mandatoryinpage")
                        End If
                        Dim plainTextBytesn As Byte() = System.Text.Encoding.ASCII.GetBytes(Cname)
                        Dim encname As String = Convert.ToBase64String(plainTextBytesn)
                        h.Attributes("data-manname") = encname
                    End If
                End If
            Next

            For Each c As Control In control.Controls
                Reset_Control(c)
            Next
        Catch ex As Exception
            ' An exception is logged and ends the walk at this level, so controls after the
            ' failing one keep their plain attribute values.
            _genfun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod.Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub

    ''' <summary>
    ''' msg is both the gate and the result. The caller passes "True", and the first visible, empty
    ''' field whose decoded name is in dtMandatory queues a warning. The walk then focuses that
    ''' field, stores its data-tab in hdntabid, reruns the client setup scripts, re-enables
    ''' btnRegistration and sets msg to "False". Every later condition requires msg = "True", so at
    ''' most one warning is raised per walk. Any exception, such as an attribute that is not valid
    ''' Base64, returns Nothing.
    ''' </summary>
    Private Function Check_Control(ByVal control As Control, ByRef msg As String) As String
        Try
            For Each ctrl As Control In control.Controls
                If TypeOf ctrl Is System.Web.UI.HtmlControls.HtmlInputText Then
                    Dim t As System.Web.UI.HtmlControls.HtmlInputText
                    t = CType(ctrl, System.Web.UI.HtmlControls.HtmlInputText)
                    Dim cid As String = t.Attributes("data-manname")
                    ' The email box is exempt while chkNAEmail is checked, even when it is
                    ' mandatory.
                    If t.ID = "txtEmail" AndAlso chkNAEmail.Checked Then
                    Else
                        Dim fid As String = t.ID
                        ' A text input counts as empty only when Value is exactly "". Hidden
                        ' inputs are skipped.
                        If cid <> "" And t.Value = "" And t.Visible = True And msg = "True" Then
                            Dim base64EncodedBytes As Byte() = System.Convert.FromBase64String(cid)
                            Dim name As String = System.Text.Encoding.ASCII.GetString(base64EncodedBytes)
                            If name <> "" Then
                                ' The attribute alone does not make a field required; the decoded
                                ' name must still match a row in dtMandatory.
                                If dtMandatory.Select("MDC_FIELD='" & name & "'").Count > 0 Then
                                    Dim row As DataRow = dtMandatory.Select("MDC_FIELD='" & name & "'").FirstOrDefault
                                    _genfun.RunScript(Me, "ShowError('Warning','Please enter " & HttpUtility.JavaScriptStringEncode(row("Fielddesc").ToString()) & ".');", False)
                                    hdntabid.Value = t.Attributes("data-tab")
                                    t.Focus()
                                    _genfun.RunScript(Me, "Tabsetting();SetToken();SetDateFormat();ShowMandatory('" & HttpUtility.JavaScriptStringEncode(hfmenu.Value) & "');", False)
                                    _genfun.RunScript(Me, "$(document).ready(function() { $('#btnRegistration').removeAttr('disabled');});", False)
                                    msg = "False"

                                Else
                                End If
                            End If
                        End If
                    End If

                ElseIf TypeOf ctrl Is System.Web.UI.HtmlControls.HtmlSelect Then
                    Dim h As System.Web.UI.HtmlControls.HtmlSelect
                    h = CType(ctrl, System.Web.UI.HtmlControls.HtmlSelect)
                    Dim cname As String = h.Attributes("data-manname")
                    ' A select counts as empty when its first item is chosen, so index 0 must be
                    ' the placeholder option.
                    If cname <> "" And h.SelectedIndex = 0 And h.Visible = True And msg = "True" Then
                        Dim base64EncodedBytes As Byte() = System.Convert.FromBase64String(cname)
                        Dim name As String = System.Text.Encoding.ASCII.GetString(base64EncodedBytes)
                        If name <> "" Then
                            If dtMandatory.Select("MDC_FIELD='" & name & "'").Count > 0 Then
                                Dim row As DataRow = dtMandatory.Select("MDC_FIELD='" & name & "'").FirstOrDefault
                                _genfun.RunScript(Me, "ShowError('Warning','Please select " & HttpUtility.JavaScriptStringEncode(row("Fielddesc").ToString()) & ".');", False)
                                hdntabid.Value = h.Attributes("data-tab")
                                h.Focus()
                                _genfun.RunScript(Me, "Tabsetting();SetToken();SetDateFormat();ShowMandatory('" & HttpUtility.JavaScriptStringEncode(hfmenu.Value) & "');", False)
                                _genfun.RunScript(Me, "$(document).ready(function() { $('#btnRegistration').removeAttr('disabled');});", False)
                                msg = "False"

                            Else
                            End If
                        End If

                    End If
                ElseIf TypeOf ctrl Is System.Web.UI.WebControls.DropDownList Then
                    Dim h As System.Web.UI.WebControls.DropDownList
                    h = CType(ctrl, System.Web.UI.WebControls.DropDownList)
                    Dim cname As String = h.Attributes("data-manname")
                    If cname <> "" And h.SelectedIndex = 0 And h.Visible = True And msg = "True" Then
                        Dim base64EncodedBytes As Byte() = System.Convert.FromBase64String(cname)
                        Dim name As String = System.Text.Encoding.ASCII.GetString(base64EncodedBytes)
                        If name <> "" Then
                            If dtMandatory.Select("MDC_FIELD='" & name & "'").Count > 0 Then
                                Dim row As DataRow = dtMandatory.Select("MDC_FIELD='" & name & "'").FirstOrDefault
                                _genfun.RunScript(Me, "ShowError('Warning','Please select " & HttpUtility.JavaScriptStringEncode(row("Fielddesc").ToString()) & ".');", False)
                                hdntabid.Value = h.Attributes("data-tab")
                                h.Focus()
                                _genfun.RunScript(Me, "Tabsetting();SetToken();SetDateFormat();ShowMandatory('" & HttpUtility.JavaScriptStringEncode(hfmenu.Value) & "');", False)
                                _genfun.RunScript(Me, "$(document).ready(function() { $('#btnRegistration').removeAttr('disabled');});", False)
                                msg = "False"

                            Else
                            End If
                        End If

                    End If
                ElseIf TypeOf ctrl Is System.Web.UI.HtmlControls.HtmlTableRow Then
                    ' Table rows are recorded in ctrlId and descended here and again by the loop
                    ' below, so their children are checked twice. The msg gate means the second
                    ' pass cannot raise a second warning.
                    Dim h As System.Web.UI.HtmlControls.HtmlTableRow
                    h = CType(ctrl, System.Web.UI.HtmlControls.HtmlTableRow)
                    ctrlId.Add(h.ID)
                    Check_Control(h, msg)
                End If
            Next

            For Each c As Control In control.Controls
                Check_Control(c, msg)
            Next
            Return msg
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Passes doCode, ptNo and csCode with the client IP to the BLL and returns its result as
    ''' "success", plus ScnVl as vscSlnouniq. ScnVl starts as "". Any failure in the inner block,
    ''' including a missing key, is reported as "Invalid Date Format". The outer handler returns
    ''' Nothing only when the inner handler itself throws.
    ''' </summary>
    <WebMethod()>
    Public Shared Function VisitkeyGeneration(ByVal paramData As Dictionary(Of String, String)) As Dictionary(Of String, String)
        Dim dResult As New Dictionary(Of String, String)
        Dim _registrationBLL As New RegistrationBLL()
        Dim _apploginfo As New ApplogDto()
        Dim result As String = ""
        Dim ScnVl As String = ""
        Dim _genfun As GenFunction = New GenFunction()

        Try
            Try
                Dim docode As String = paramData.Item("doCode").ToString()
                Dim ptnum As String = paramData.Item("ptNo").ToString()
                Dim sfcode As String = paramData.Item("csCode").ToString()
                result = _registrationBLL.VisitkeyGeneration(docode, ptnum, sfcode, ScnVl, _genfun.GetClientIPAddress())
                dResult.Add("vscSlnouniq", ScnVl)
                dResult.Add("success", result.ToString())

            Catch ex As Exception
                _genfun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod.Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
                dResult.Add("success", "Invalid Date Format")
            End Try
            Return dResult

        Catch ex As Exception
            _genfun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod.Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
            Return Nothing
        End Try

    End Function

    ''' <summary>
    ''' Applies the same ASCII-then-Base64 transform that Reset_Control uses, so its output matches
    ''' an encoded data-manname; for example, "AB" gives "QUI=".
    ''' </summary>
    Public Function EncodeData(ByVal sData As String) As String
        Dim base64EncodedBytes As Byte() = System.Text.Encoding.ASCII.GetBytes(sData)
        Dim fname As String = Convert.ToBase64String(base64EncodedBytes)
        Return fname
    End Function


End Class
