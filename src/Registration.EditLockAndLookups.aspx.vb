Imports System.Data
Imports System.Data.SqlClient
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports Cylaza.Mediware.CAS.Domain
Imports System.Web.Security
Imports System.Web
Imports System.Web.Script.Serialization
Imports System.IO

Partial Class Registration
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Applies client-side locks to the registration form by queuing jQuery scripts through
    ''' _genfun.RunScript. The receipt and repeater checks run only when hdupdfrom is "RU" or "VU".
    ''' Passing sFrom = "R" skips the later tax, appointment and cancel-button handling. The default
    ''' empty value runs all of it.
    ''' </summary>
    Private Sub DisableOnEditing(Optional sFrom As String = "")
        Dim dtReceipt As DataTable
        Try
            dtReceipt = New DataTable
            If hdupdfrom.Value = "RU" Or hdupdfrom.Value = "VU" Then
                ' In the RU/VU update path the payment type is locked first, whatever the receipt
                ' lookup below returns.
                _genfun.RunScript(Me, "$('#cmbPaymentType').attr('disabled', 'disabled');", True)
                ' Receipt rows are fetched for the current receipt serial, patient and visit held
                ' in the hidden fields. The only use here is to see whether any row carries a
                ' DO_CODE.
                dtReceipt = New RegistrationBLL().OPReceiptDetail(hdnrpcslno.Value, txtPatientID.Value, hdnvisitslno.Value)
                Dim chkstring As String = ""
                If dtReceipt.Rows.Count > 0 Then
                    ' The scan stops at the first row with a non-empty DO_CODE. chkstring
                    ' therefore stays "" only when no row has one, and it also stays "" when the
                    ' table is empty.
                    For i As Integer = 0 To dtReceipt.Rows.Count - 1
                        chkstring = If(IsDBNull(dtReceipt.Rows(i).Item("DO_CODE").ToString()), "", dtReceipt.Rows(i).Item("DO_CODE").ToString())
                        If chkstring <> "" Then
                            Exit For
                        End If
                    Next
                End If
                If chkstring = "" Then
                    ' The repeater's entry fields and add button are disabled only when no receipt
                    ' row named a DO_CODE and the repeater has no items.
                    If RptRegistration.Items.Count = 0 Then
                        _genfun.RunScript(Me, "$('#RptRegistration_txtdepartment').attr('disabled', 'disabled');", True)
                        _genfun.RunScript(Me, "$('#RptRegistration_txtDoctor').attr('disabled', 'disabled');", True)
                        _genfun.RunScript(Me, "$('#RptRegistration_txtSession').attr('disabled', 'disabled');", True)
                        _genfun.RunScript(Me, "$('#RptRegistration_txtConsultingRoom').attr('disabled', 'disabled');", True)
                        _genfun.RunScript(Me, "$('#RptRegistration_txtTimeOrToken').attr('disabled', 'disabled');", True)
                        _genfun.RunScript(Me, "$('#RptRegistration_txtConsultFee').attr('disabled', 'disabled');", True)
                        _genfun.RunScript(Me, "$('#RptRegistration_txtAdvFee').attr('disabled', 'disabled');", True)
                        _genfun.RunScript(Me, "$('#RptRegistration_txtSpecialFee').attr('disabled', 'disabled');", True)
                        _genfun.RunScript(Me, "$('#RptRegistration_txtAmount').attr('disabled', 'disabled');", True)
                        _genfun.RunScript(Me, "$('#RptRegistration_imgAdd').attr('disabled', 'disabled');", True)
                    End If
                End If
            End If
            If sFrom <> "R" Then
                ' When hidTaxchange is "N", the footer tax fields are always locked. Otherwise
                ' their state follows chkTaxReqd. These scripts are wrapped in document.ready so
                ' they act after the page's elements exist.
                If hidTaxchange.Value = "N" Then
                    _genfun.RunScript(Me, "$(document).ready(function() { $('#RptRegistration_txtFootTax').attr('disabled','disabled');" _
                                      + "$('#RptRegistration_txtFootTaxAmt').attr('disabled','disabled');});", False)
                    ' converttodaecimalfull is queued only on the "N" branch.
                    _genfun.RunScript(Me, "$(document).ready(function() {converttodaecimalfull();});", False)
                Else
                    If chkTaxReqd.Checked Then
                        _genfun.RunScript(Me, "$(document).ready(function() { $('#RptRegistration_txtFootTax').removeAttr('disabled');" _
                                          + "$('#RptRegistration_txtFootTaxAmt').removeAttr('disabled');});", False)
                    Else
                        _genfun.RunScript(Me, "$(document).ready(function() { $('#RptRegistration_txtFootTax').attr('disabled','disabled');" _
                                          + "$('#RptRegistration_txtFootTaxAmt').attr('disabled','disabled');});", False)
                    End If
                End If
                ' Appointment-sourced registrations are detected from the From query value or from
                ' a non-empty hdnbkslno. Either condition sends "A" to the client BlockEditing
                ' routine.
                If Request("From") = "Appointment" Or Request("From") = "Appm" Or hdnbkslno.Value.Trim <> "" Then
                    _genfun.RunScript(Me, "BlockEditing('A');", True)
                End If

                ' For the IPBE module the cancel button is disabled twice. The server property
                ' covers the rendered control, and the script disables it again on the client.
                If Request("Module") = "IPBE" Then
                    btnCancel.Disabled = True
                    _genfun.RunScript(Me, "$('#btnCancel').attr('disabled','disabled');", True)
                End If
            End If
        Catch ex As Exception
            ' Insert error log in table
            Dim objGenFun As New GenFunction
            ' Failures are logged with the method name, the message and the request URL, and are
            ' not rethrown. Some scripts may already be queued when a later step fails.
            objGenFun.AddToLogFile("Method : " + System.Reflection.MethodBase.GetCurrentMethod().Name + " , Exception: " + ex.Message + " Exception Path : " + System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub

    ''' <summary>
    ''' Page method that returns an HTML fragment listing priority tokens. Each token below the
    ''' doctor/session/location priority start number gets one row. Booked tokens show a checked,
    ''' disabled "Vst" box and free tokens show an empty checkbox.
    ''' </summary>
    <System.Web.Services.WebMethod()> _
    Public Shared Function GetPriorityTokenList(ByVal paramData As Dictionary(Of String, String)) As Dictionary(Of String, String)
        Dim objRegistration As New RegistrationBLL
        Dim tokenCount As Integer
        Dim _return As New Dictionary(Of String, String)
        Dim strbuild As New Text.StringBuilder
        Dim dtBookedToken As New DataTable
        Dim genfun As New GenFunction
        Dim tokenfound As Boolean = False
        Dim priotokenstartno As Integer

        Try
            ' The start number comes from the doctor, session and location codes in paramData. A
            ' missing key throws KeyNotFoundException and ends in the catch block. A start number
            ' of 0 or less skips building, and the result is success with an empty Detail.
            priotokenstartno = objRegistration.GetPriorityTokenStartNo(paramData.Item("doCode"), paramData.Item("csCode"), paramData.Item("hoCode"))
            If priotokenstartno > 0 Then
                Dim datevalue As Date
                ' The visit date arrives as text in dd/MM/yyyy form and is converted before the
                ' booked-token query.
                genfun.ConvertToDate(paramData.Item("vsdDate"), datevalue, "dd/MM/yyyy")
                dtBookedToken = objRegistration.BookedTokenDetailsForPriority(paramData.Item("doCode"), paramData.Item("csCode"), paramData.Item("hoCode"), datevalue)

                strbuild.AppendLine("<tbody>")
                strbuild.AppendLine("<thead><th>Token</th><th>Status</th></thead>")
                ' Only tokens from 1 to start number minus 1 are listed. For example, a start
                ' number of 5 produces rows for tokens 1, 2, 3 and 4. A start number of 1 produces
                ' no rows, leaving just the wrapper and header markup.
                For i As Integer = 1 To priotokenstartno - 1
                    tokenfound = False
                    If dtBookedToken.Rows.Count > 0 Then
                        ' Every booked row is compared with token i and the loop does not stop at
                        ' a match. Each booked row whose Vsn_Token equals i appends its own
                        ' checked row. A null Vsn_Token counts as 0, so it never matches any
                        ' listed token.
                        For j As Integer = 0 To dtBookedToken.Rows.Count - 1

                            ' For example, if booked rows hold tokens 2 and 4 and the start number
                            ' is 5, tokens 2 and 4 render checked and disabled, while tokens 1 and
                            ' 3 render as free checkboxes.
                            tokenCount = If(IsDBNull(dtBookedToken.Rows(j).Item("Vsn_Token")), 0, dtBookedToken.Rows(j).Item("Vsn_Token"))
                            If tokenCount = i Then
                                strbuild.AppendLine("<tr><td>" & i & "</td><td>")
                                strbuild.AppendLine("<input id='chktoken_" & i.ToString & "' checked='checked' disabled='disabled' type='checkbox' value='" & i & "' style='margin-left:35%'> <label for='chktoken_" & i.ToString & "'>Vst</label>")
                                strbuild.AppendLine("</td></tr>")
                                tokenfound = True
                            End If
                        Next
                        ' The free checkbox is written only after all booked rows were checked
                        ' without a match for token i.
                        If tokenfound = False Then
                            strbuild.AppendLine("<tr><td>" & i & "</td><td>")
                            strbuild.AppendLine("<input id='chktoken_" & i.ToString & "' type='checkbox' value='" & i & "'>")
                            strbuild.AppendLine("</td></tr>")
                            tokenfound = False
                        End If
                    Else
                        ' With no bookings at all, every listed token gets a free checkbox.
                        strbuild.AppendLine("<tr><td>" & i & "</td><td>")
                        strbuild.AppendLine("<input id='chktoken_" & i.ToString & "' type='checkbox' value='" & i & "'>")
                        strbuild.AppendLine("</td></tr>")
                    End If
                Next
                strbuild.AppendLine("</tbody>")
            End If

            ' The success entry is added before Detail. The client can read Detail even when it
            ' holds no rows.
            _return.Add("success", True)
            _return.Add("Detail", strbuild.ToString)
            Return _return

        Catch ex As Exception
            ' On failure "success" carries a message text instead, and Detail is not added.
            _return.Add("success", "No Token details found..")
            genfun.AddToLogFile("Method : " + System.Reflection.MethodBase.GetCurrentMethod().Name + " , Exception: " + ex.Message + " Exception Path : " + System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
            Return _return
        End Try
    End Function

    ''' <summary>
    ''' Page method that looks up a patient's credit arrangement for a customer and location. App is
    ''' "Y" with limit, amount taken and the validity dates when a row exists, and "N" otherwise or
    ''' on failure.
    ''' </summary>
    <System.Web.Services.WebMethod()> _
    Public Shared Function GetPatientCreditDetails(ByVal paramData As Dictionary(Of String, String)) As Dictionary(Of String, String)
        Dim objRegistration As New RegistrationBLL
        Dim _return As New Dictionary(Of String, String)
        Dim dtCreditLimit As New DataTable

        Dim genfun As New GenFunction
        Dim tokenfound As Boolean = False
        Dim priotokenstartno As Integer

        Try
            ' Only the first returned row is used. Any further rows are ignored.
            dtCreditLimit = objRegistration.OPCreditLimitDetails(paramData.Item("ptNo"), paramData.Item("cuCode"), paramData.Item("hoCode"))
            If dtCreditLimit.Rows.Count > 0 Then
                _return.Add("App", "Y")
                _return.Add("Limit", dtCreditLimit.Rows(0).Item("Credit_Limit"))
                _return.Add("Taken", dtCreditLimit.Rows(0).Item("Credit_Given"))
                ' The validity dates are returned as dd/MM/yyyy strings.
                _return.Add("From", genfun.GetDateString(dtCreditLimit.Rows(0).Item("From_Date"), "dd/MM/yyyy"))
                _return.Add("To", genfun.GetDateString(dtCreditLimit.Rows(0).Item("To_Date"), "dd/MM/yyyy"))
            Else
                _return.Add("App", "N")
            End If
            Return _return
        Catch ex As Exception
            _return.Add("App", "N")
            genfun.AddToLogFile("Method : " + System.Reflection.MethodBase.GetCurrentMethod().Name + " , Exception: " + ex.Message + " Exception Path : " + System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
            Return _return
        End Try
    End Function
    ''' <summary>
    ''' Page method that resolves a scheme code through RegistrationBLL.GetforeignerScheme. A
    ''' non-empty description means the scheme exists and is returned as scDesc.
    ''' </summary>
    <System.Web.Services.WebMethod()> _
    Public Shared Function GetforeignerScheme(ByVal paramData As Dictionary(Of String, String)) As Dictionary(Of String, String)
        Dim objRegistration As New RegistrationBLL
        Dim _return As New Dictionary(Of String, String)
        Dim genfun As New GenFunction
        Dim tokenfound As Boolean = False
        Dim priotokenstartno As Integer
        Try
            Dim schemeDesc As String = ""
            schemeDesc = New RegistrationBLL().GetforeignerScheme(paramData.Item("schemeCode"))
            ' An empty description is treated the same as not found, so the client sees Scheme
            ' "N".
            If schemeDesc <> "" Then
                _return.Add("Scheme", "Y")
                _return.Add("scDesc", schemeDesc)
            Else
                _return.Add("Scheme", "N")
            End If
            Return _return
        Catch ex As Exception
            _return.Add("Scheme", "N")
            genfun.AddToLogFile("Method : " + System.Reflection.MethodBase.GetCurrentMethod().Name + " , Exception: " + ex.Message + " Exception Path : " + System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
            Return _return
        End Try
    End Function

    ''' <summary>
    ''' Server-side counterpart of GetPatientCreditDetails. It fills the credit-limit fields
    ''' directly during page processing, using the page's patient ID, hidden customer code and the
    ''' session location.
    ''' </summary>
    Private Sub GetPatientCreditDetailsOnLoad()
        Dim objRegistration As New RegistrationBLL
        Dim dtCreditLimit As New DataTable

        Dim genfun As New GenFunction

        Try
            ' The lookup runs only when a customer code is present. Without one, the credit fields
            ' keep whatever values they already held.
            If hidCustCode.Value <> "" Then
                dtCreditLimit = objRegistration.OPCreditLimitDetails(txtPatientID.Value, hidCustCode.Value, Session("HoCode"))
                If dtCreditLimit.Rows.Count > 0 Then
                    txtCrlimit_CL.Value = dtCreditLimit.Rows(0).Item("Credit_Limit")
                    ' hidCrLimit and hidCrTodate mirror the visible limit and end date. Scripts
                    ' can then read them even when the visible fields are edited.
                    hidCrLimit.Value = dtCreditLimit.Rows(0).Item("Credit_Limit")
                    txtTaken_CL.Value = dtCreditLimit.Rows(0).Item("Credit_Given")
                    ' The from and to dates are each written only when not null. A null date
                    ' leaves the previous field value in place.
                    If Not IsDBNull(dtCreditLimit.Rows(0).Item("From_Date")) Then
                        txtFrom_CL.Value = genfun.GetDateString(dtCreditLimit.Rows(0).Item("From_Date"), "dd/MM/yyyy")
                    End If
                    If Not IsDBNull(dtCreditLimit.Rows(0).Item("To_Date")) Then
                        txtTo_CL.Value = genfun.GetDateString(dtCreditLimit.Rows(0).Item("To_Date"), "dd/MM/yyyy")
                        hidCrTodate.Value = genfun.GetDateString(dtCreditLimit.Rows(0).Item("To_Date"), "dd/MM/yyyy")
                    End If
                End If
            End If
        Catch ex As Exception
            genfun.AddToLogFile("Method : " + System.Reflection.MethodBase.GetCurrentMethod().Name + " , Exception: " + ex.Message + " Exception Path : " + System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub

    ''' <summary>
    ''' Page method returning the stored payment breakdown of an OP receipt, looked up by receipt
    ''' serial, patient and visit. The client uses it to refill cash, cheque and card entry.
    ''' </summary>
    <System.Web.Services.WebMethod()> _
    Public Shared Function GetCollectionDetail(ByVal paramData As Dictionary(Of String, String)) As Dictionary(Of String, String)
        Dim objRegistration As New RegistrationBLL
        Dim _return As New Dictionary(Of String, String)
        Dim dtCreditLimit As New DataTable

        Dim genfun As New GenFunction
        Dim tokenfound As Boolean = False

        Try
            Dim dtReceiptDetails As New DataTable

            ' Only the first receipt row is read. Success "N" means no row was found.
            dtReceiptDetails = objRegistration.OPReceiptDetail(paramData.Item("Rpc_Slno"), paramData.Item("Pt_No"), paramData.Item("Vsc_Slno"))
            If dtReceiptDetails.Rows.Count > 0 Then
                _return.Add("Success", "Y")
                ' The cash, cheque and card amounts fall back to 0 when the column is null.
                _return.Add("Cash", IIf(IsDBNull(dtReceiptDetails.Rows(0).Item("Rpn_Cash")), 0, dtReceiptDetails.Rows(0).Item("Rpn_Cash")))
                _return.Add("Cheque", IIf(IsDBNull(dtReceiptDetails.Rows(0).Item("Rpn_Cheque")), 0, dtReceiptDetails.Rows(0).Item("Rpn_Cheque")))
                _return.Add("Card", IIf(IsDBNull(dtReceiptDetails.Rows(0).Item("Rpn_Card")), 0, dtReceiptDetails.Rows(0).Item("Rpn_Card")))
                ' A Bp_Code whose text is exactly "," becomes "0", and Sw_code in that case
                ' becomes "". Any other value passes through as text.
                _return.Add("Bp_Code", IIf(dtReceiptDetails.Rows(0).Item("Bp_Code").ToString = ",", "0", dtReceiptDetails.Rows(0).Item("Bp_Code").ToString))
                _return.Add("Rpn_No", IIf(IsDBNull(dtReceiptDetails.Rows(0).Item("Rpc_No").ToString), "", dtReceiptDetails.Rows(0).Item("Rpc_No").ToString))

                ' Cheque and expiry dates are formatted as dd/MM/yyyy only when their text is
                ' non-empty. A null therefore yields "".
                If dtReceiptDetails.Rows(0).Item("Rpd_ChqDate").ToString <> "" Then
                    _return.Add("Rpd_ChqDate", genfun.GetDateString(dtReceiptDetails.Rows(0).Item("Rpd_ChqDate"), "dd/MM/yyyy"))
                Else
                    _return.Add("Rpd_ChqDate", "")
                End If
                _return.Add("Rpc_AccNo", IIf(IsDBNull(dtReceiptDetails.Rows(0).Item("Rpc_AccNo").ToString), "", dtReceiptDetails.Rows(0).Item("Rpc_AccNo").ToString))
                _return.Add("Rpc_Name", IIf(IsDBNull(dtReceiptDetails.Rows(0).Item("Rpc_Name").ToString), "", dtReceiptDetails.Rows(0).Item("Rpc_Name").ToString))
                _return.Add("Bkc_Code", IIf(IsDBNull(dtReceiptDetails.Rows(0).Item("Bkc_Code").ToString), "", dtReceiptDetails.Rows(0).Item("Bkc_Code").ToString))
                _return.Add("Rpc_CardNo", IIf(IsDBNull(dtReceiptDetails.Rows(0).Item("Rpc_CardNo").ToString), "", dtReceiptDetails.Rows(0).Item("Rpc_CardNo").ToString))
                _return.Add("Rpc_CardName", IIf(IsDBNull(dtReceiptDetails.Rows(0).Item("Rpc_CardName").ToString), "", dtReceiptDetails.Rows(0).Item("Rpc_CardName").ToString))
                If dtReceiptDetails.Rows(0).Item("Rpd_Expdate").ToString <> "" Then
                    _return.Add("Rpd_Expdate", genfun.GetDateString(dtReceiptDetails.Rows(0).Item("Rpd_Expdate"), "dd/MM/yyyy"))
                Else
                    _return.Add("Rpd_Expdate", "")
                End If

                _return.Add("Rpc_Banktranstype", IIf(IsDBNull(dtReceiptDetails.Rows(0).Item("Rpc_Banktranstype").ToString), "", dtReceiptDetails.Rows(0).Item("Rpc_Banktranstype").ToString))
                _return.Add("Rpc_CcAuthCode", IIf(IsDBNull(dtReceiptDetails.Rows(0).Item("Rpc_CcAuthCode").ToString), "", dtReceiptDetails.Rows(0).Item("Rpc_CcAuthCode").ToString))
                _return.Add("Sw_code", IIf(dtReceiptDetails.Rows(0).Item("Sw_code").ToString = ",", "", dtReceiptDetails.Rows(0).Item("Sw_code").ToString))
            Else
                _return.Add("Success", "N")
            End If
            Return _return
        Catch ex As Exception
            genfun.AddToLogFile("Method : " + System.Reflection.MethodBase.GetCurrentMethod().Name + " , Exception: " + ex.Message + " Exception Path : " + System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
            ' On an exception the method returns Nothing instead of a dictionary, so the client
            ' must handle a null result.
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Applies settings from the selected patient type. These include the discount limit, whether a
    ''' registration fee applies and, for new registrations, a default scheme. It then toggles the
    ''' search and edit buttons and finally reapplies the edit locks through DisableOnEditing.
    ''' </summary>
    Private Sub GetPatientTypeDetails(ByVal pattype As String)
        Try
            Dim ptTypeDetails As New DataTable
            ' The lookup uses cmbPatientType.SelectedValue. The pattype parameter only takes part
            ' in the scheme-default condition below.
            ptTypeDetails = _registrationBLL.CheckPatientFee(cmbPatientType.SelectedValue)
            If ptTypeDetails.Rows.Count > 0 Then

                ' An empty DISC_LIMIT counts as 0. The value is rounded to decimalCount places
                ' with Math.Round's default to-even rule. For example, 12.345 with two decimals
                ' gives 12.34, which fills both the label and the hidden field.
                lbldisclimit.InnerHtml = Math.Round(Convert.ToDecimal(IIf(ptTypeDetails.Rows(0).Item("DISC_LIMIT").ToString() <> "", ptTypeDetails.Rows(0).Item("DISC_LIMIT").ToString(), 0)), Convert.ToInt16(decimalCount)).ToString()
                hiddisclimit.Value = Math.Round(Convert.ToDecimal(IIf(ptTypeDetails.Rows(0).Item("DISC_LIMIT").ToString() <> "", ptTypeDetails.Rows(0).Item("DISC_LIMIT").ToString(), 0)), Convert.ToInt16(decimalCount)).ToString()

                ' When the patient type does not add a registration fee, the renewal amount is
                ' reset to zero. It is formatted with decimalCount digits and no digit grouping,
                ' so two decimals give "0.00".
                If ptTypeDetails.Rows(0).Item("ptc_addregfee").ToString <> "Y" Then
                    txtRegRenewalAmt.Value = FormatNumber(0, Convert.ToInt32(decimalCount), TriState.UseDefault, TriState.UseDefault, TriState.False)
                End If

                ' A default scheme is applied only on the "R" menu, for non-insurance patients and
                ' when a patient type was passed in.
                If chkInsurance.Checked = False And hfmenu.Value = "R" And pattype <> "" Then

                    ' It also requires an empty scheme field and an empty hdnschemeChanged. A
                    ' scheme already chosen or changed is not overwritten.
                    If txtschemval.Value.Trim() = "" And hdnschemeChanged.Value = "" Then
                        If Not IsDBNull(ptTypeDetails.Rows(0).Item("Scc_Desc")) Then
                            txtschemval.Value = IIf(IsDBNull(ptTypeDetails.Rows(0).Item("Scc_Desc")), "", ptTypeDetails.Rows(0).Item("Scc_Desc").ToString())
                            hdnschemecode.Value = IIf(IsDBNull(ptTypeDetails.Rows(0).Item("Sc_Code")), "", ptTypeDetails.Rows(0).Item("Sc_Code").ToString())
                            pattype = ""
                        End If
                    End If
                End If

            End If

            ' On the "R" menu the referring doctor is locked and the search/edit controls are
            ' hidden. Any other menu value shows them.
            If hfmenu.Value = "R" Then
                _genfun.RunScript(Me, " $('#cmbrefdoctor').attr('disabled', 'disabled');", True)
                _genfun.RunScript(Me, " $('#srchregbtn').css('visibility','hidden');" & _
                                      " $('#pateditbtn').css('visibility','hidden');" & _
                                      " $('#lblmsgsearch').css('visibility','hidden'); ", True)
            Else
                _genfun.RunScript(Me, " $('#srchregbtn').css('visibility','visible');" & _
                    " $('#pateditbtn').css('visibility','visible');" & _
                    " $('#lblmsgsearch').css('visibility','visible');", True)
            End If

            ' Called with the default sFrom, so the full set of locks, including tax and
            ' appointment handling, is reapplied after the patient-type change.
            DisableOnEditing()

        Catch ex As Exception
            ' Insert error log in table
            _genfun.AddToLogFile("Method : " + System.Reflection.MethodBase.GetCurrentMethod().Name + " , Exception: " + ex.Message + " Exception Path : " + System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub


    ''' <summary>
    ''' Page method that returns the default bank code for a swipe machine code via OPAdvanceBLL.
    ''' </summary>
    <System.Web.Services.WebMethod()> _
    Public Shared Function GetSwipeMachine(ByVal paramData As Dictionary(Of String, String)) As Dictionary(Of String, String)
        Dim _return As New Dictionary(Of String, String)
        Dim objregno As New OPAdvanceBLL
        Dim objGenFun As New GenFunction
        Dim Bkc_Code As String = ""
        Try

            ' A missing SwCode key throws KeyNotFoundException. That exception is caught, and the
            ' method then returns Nothing rather than an empty dictionary.
            Dim SwCode As String = paramData.Item("SwCode")
            Bkc_Code = objregno.GetDefaultSwipemachine(SwCode)
            _return.Add("Bkc_Code", Bkc_Code)
            Return _return
        Catch ex As Exception
            objGenFun.AddToLogFile("Method : " + System.Reflection.MethodBase.GetCurrentMethod().Name + " , Exception: " + ex.Message + " Exception Path : " + System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
            Return Nothing
        End Try
    End Function

End Class
