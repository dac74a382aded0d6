Imports System.Web
Imports System.Web.Services
Imports System.Web.Script.Services
Imports System.IO
Imports Cylaza.Mediware.CAS.Domain
Imports Cylaza.Mediware.CAS.SqlDataLayer
Imports Cylaza.Mediware.CAS.Core
Imports System.Data
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls
Imports System.Collections.Generic
Imports System.Linq
Imports System.Reflection
Imports System.Web.UI

Partial Public Class Registration
    Inherits System.Web.UI.Page
    Implements System.Web.SessionState.IRequiresSessionState

    ''' <summary>
    ''' Reloads the fees and rights for the new payment type and then checks the credit limit. A
    ''' non-empty message from CheckPatientCreditLimit is shown as a warning and stops the handler
    ''' before the client-side recalculation scripts are queued.
    ''' </summary>
    Protected Sub cmbPaymentType_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbPaymentType.SelectedIndexChanged
        Try

            GetOpFeeDetails()
            LoadRights()
            Dim stations As String = CheckPatientCreditLimit()
            If stations <> "" Then
                _genfun.RunScript(Me, "ShowError('Warning', '" & stations & "');", False)
                Return
            Else
                ' Queues the client recalculation and the tab, token and date setup again, since
                ' these are rerun when the handler returns.
                _genfun.RunScript(Me, "calculate();", False)
                _genfun.RunScript(Me, "Tabsetting();SetToken();SetDateFormat();", False)
                ' In "R" mode the referring-doctor list is disabled and the search, edit and
                ' message elements are hidden. Any other mode makes those three elements visible.
                If hfmenu.Value = "R" Then
                    _genfun.RunScript(Me, " $('#cmbrefdoctor').attr('disabled', 'disabled');", True)
                    _genfun.RunScript(Me, " $('#srchregbtn').css('visibility','hidden'); $('#pateditbtn').css('visibility','hidden'); $('#lblmsgsearch').css('visibility','hidden'); ", True)
                Else
                    _genfun.RunScript(Me, " $('#srchregbtn').css('visibility','visible'); $('#pateditbtn').css('visibility','visible'); $('#lblmsgsearch').css('visibility','visible');", True)
                End If
                DisableOnEditing("")
            End If

        Catch ex As Exception
            ' Failures are only logged, so the user sees no error message from this handler.
            _genfun.AddToLogFile("Method : " & System.Reflection.MethodInfo.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try

    End Sub
    ''' <summary>
    ''' Cancels a registration or visit. It fills the receipt from the hidden fields, then runs a
    ''' chain of guards: rights, patient number, visit check, day close, insurance ("R" only), cross
    ''' consultation, transferred doctor, uncollected bills and the per-doctor visit status. Each
    ''' guard that fails shows a warning and returns before anything is deleted. Only then does it
    ''' build the list of receipt codes and the audit record and call DeletePatientDetails.
    ''' </summary>
    Protected Sub btDeletePatient_ServerClick(sender As Object, e As EventArgs) Handles btDeletePatient.ServerClick

        Try
            Dim rpcDto As New List(Of ReceiptDTO)
            Dim cReceipt As New ReceiptDTO
            Dim logDto As New ApplogDto
            Dim RegistrationBLL As New RegistrationBLL
            '--------------Added Consult Cancellation----
            cReceipt.Rpc_SlNo = hdnrpcslno.Value
            cReceipt.Vsc_SlNo = hdnvisitslno.Value
            cReceipt.Pt_No = txtPatientID.Value

            ' Doubles each single quote so the reason can sit inside a single-quoted literal.
            cReceipt.Rpc_CanRemark = hdnreason.Value.Replace("'", "''")
            cReceipt.Rpc_userRemark = Session("UserCode").ToString
            ' Fills billDate from the registration date box, read as dd/MM/yyyy. Later lines use
            ' billDate for the receipt date, the day-close check and the log date.
            _genfun.ConvertToDate(txtRegDate.Value, billDate, "dd/MM/yyyy")
            ' Receipt date is the bill date plus the current time in 12-hour form with AM or PM.
            cReceipt.Rpd_Date = billDate & " " & TimeOfDay.ToString("hh:mm:ss tt")
            ' Editing rights exist only if the user's OP menu data contains a row whose unique id
            ' is ALLOW_PATIENT_EDITING. Zero rows blocks the cancellation.
            If New MenuBLL().GetUserMenuData(Session("HoCode"), Session("UserCode"), Session("UserName"), "OP", "S", "").Select("CMENU_UNIQUEID = 'ALLOW_PATIENT_EDITING'").Length = 0 Then
                _genfun.RunScript(Me, "ShowError('Warning','User does not have the rights to edit patient');", False)
                txtPatientID.Focus()
                Return
            Else
                ' Rpc_Ent is "V" for a visit and "N" for every other menu value.
                If hfmenu.Value = "V" Then
                    cReceipt.Rpc_Ent = "V"
                Else
                    cReceipt.Rpc_Ent = "N"
                End If
                Dim st As String
                Dim CheckInsuranceStatus As String = ""
                If txtPatientID.Value = "" Then
                    _genfun.RunScript(Me, "ShowError('Warning','Enter op number.');", False)
                    txtPatientID.Focus()
                    Return
                End If

                ' Only the exact text "success" lets the cancellation go on. Any other text is
                ' shown to the user as the warning.
                st = RegistrationBLL.CheckForVisit(hdnvisitslno.Value, hdnrpcslno.Value, "D")


                If st <> "success" Then
                    _genfun.RunScript(Me, "ShowError('Warning','" & st & "');", False)
                    Return
                Else

                    '------Added Consult Cancellation ----
                    st = RegistrationBLL.GetOPDayCloseStatus(hdnrpcslno.Value, CStr(Session("UserCode")), billDate)

                    ' st is text compared with 0, so VB converts it to a number. A positive result
                    ' means the day is closed and is kept in hdDayCloseStatus. Non-numeric text
                    ' throws and ends in the Catch block.
                    If st > 0 Then
                        hdDayCloseStatus.Value = st
                        _genfun.RunScript(Me, "ShowError('Warning','Cancellation not possible Day Close is done');", False)
                        txtPatientID.Focus()
                        Return
                    Else
                        If hfmenu.Value = "R" Then
                            ' Registrations only: any insurance status other than "0" blocks the
                            ' cancellation.
                            CheckInsuranceStatus = RegistrationBLL.GetPatInsuranceStatus(txtPatientID.Value, hfmhcode.Value)
                            If CheckInsuranceStatus <> "0" Then
                                RunScript("ShowError('Warning','Cancellation not possible');", False)
                                txtPatientID.Focus()
                                ' Re-enables the patient number box so that another number can be
                                ' entered.
                                txtPatientID.Disabled = False
                                Return
                            End If
                        End If
                    End If
                    '-------------Added Consult Cancellation
                    st = RegistrationBLL.GetCrossConsultation(cReceipt.Vsc_SlNo)
                    ' "N" from the cross-consultation check means none exists. Any other value
                    ' blocks the cancellation, with wording chosen by menu.
                    If st <> "N" Then
                        If hfmenu.Value = "V" Then
                            _genfun.RunScript(Me, "ShowError('Warning','Visit cannot cancel.');", False)
                        Else
                            _genfun.RunScript(Me, "ShowError('Warning','Registration cannot cancel.');", False)
                        End If

                        txtPatientID.Focus()
                        Return
                    Else
                        st = RegistrationBLL.GetTransDoctorDetails(cReceipt.Vsc_SlNo)
                        If st <> "N" Then
                            ' The transferred-doctor result is also stored in hdDayCloseStatus
                            ' before the cancellation is blocked.
                            hdDayCloseStatus.Value = st
                            If hfmenu.Value = "V" Then
                                _genfun.RunScript(Me, "ShowError('Warning','Visit cannot cancel.');", False)
                            Else
                                _genfun.RunScript(Me, "ShowError('Warning','Registration cannot cancel.');", False)
                            End If
                            txtPatientID.Focus()
                            Return
                        End If
                    End If
                    ' Collects one doctor code per repeater row, for the per-doctor bill and
                    ' status checks after the loop.
                    Dim doCodes As New List(Of String)
                    rpcDto.Clear()
                    If (RptRegistration.Items.Count > 0) Then

                        With RptRegistration

                            Dim cBeforeFee As New ReceiptDTO
                            ' A blank renewal amount is set to "0" on the page before the codes
                            ' are built.
                            If txtRegRenewalAmt.Value = "" Then
                                txtRegRenewalAmt.Value = "0"
                            End If
                            ' The code list starts with RG for a registration or RN for a visit,
                            ' then ML if MLC is ticked. Each row then adds CN, plus AD and SP when
                            ' its advice or special fee is above zero. For example, a visit with
                            ' two doctors where only the first has an advice fee gives RN, CN, AD,
                            ' CN.
                            If hfmenu.Value = "R" Then
                                cBeforeFee.Rpc_Code = "RG"
                                rpcDto.Add(cBeforeFee)
                            Else
                                ' visit 
                                Dim cVisiting As New ReceiptDTO
                                cVisiting.Rpc_Code = "RN"
                                rpcDto.Add(cVisiting)

                            End If

                            If chkMLCForPatient.Checked Then
                                Dim cMLC As New ReceiptDTO
                                cMLC.Rpc_Code = "ML"
                                rpcDto.Add(cMLC)
                            End If
                            For i As Integer = 0 To (RptRegistration.Items.Count - 1)
                                ' A blank consult fee is written back as "0" on the row's hidden
                                ' field.
                                If CType(.Items(i).FindControl("hidConsultFee"), HtmlInputHidden).Value = "" Then
                                    CType(.Items(i).FindControl("hidConsultFee"), HtmlInputHidden).Value = "0"
                                End If
                                Dim cConsult As New ReceiptDTO
                                cConsult.Rpc_Code = "CN"
                                cConsult.Do_Code = CType(.Items(i).FindControl("hidDoCode"), HtmlInputHidden).Value
                                ' Overwritten on every row, so after the loop cReceipt carries the
                                ' last row's doctor.
                                cReceipt.Do_Code = CType(.Items(i).FindControl("hidDoCode"), HtmlInputHidden).Value   '-------------------added
                                doCodes.Add(cReceipt.Do_Code)

                                rpcDto.Add(cConsult)
                                ' The advice fee is parsed without a blank check. An empty value
                                ' throws, and the Catch block ends the cancellation.
                                If (Convert.ToDecimal(CType(.Items(i).FindControl("hidAdvFee"), HtmlInputHidden).Value) > 0) Then
                                    Dim cAdviceFee As New ReceiptDTO
                                    cAdviceFee.Rpc_Code = "AD"
                                    cAdviceFee.Do_Code = CType(.Items(i).FindControl("hidDoCode"), HtmlInputHidden).Value
                                    rpcDto.Add(cAdviceFee)
                                End If

                                If (Convert.ToDecimal(CType(.Items(i).FindControl("hidSpecialFee"), HtmlInputHidden).Value) > 0) Then
                                    Dim SplFee As New ReceiptDTO
                                    SplFee.Rpc_Code = "SP"
                                    SplFee.Do_Code = CType(.Items(i).FindControl("hidDoCode"), HtmlInputHidden).Value
                                    rpcDto.Add(SplFee)
                                End If
                            Next
                        End With
                    End If
                    ' With no rows, the checks below still run once, using whatever doctor code
                    ' cReceipt holds.
                    If doCodes.Count = 0 Then doCodes.Add(cReceipt.Do_Code)
                    For Each doCode As String In doCodes
                        Dim dtbills As New DataTable
                        Dim BillsBll As New OPVisitCloseBLL
                        ' Any row returned means bills for this visit and doctor are still
                        ' uncollected. The column name read includes the surrounding quotes.
                        dtbills = BillsBll.GetOPBills(cReceipt.Vsc_SlNo, doCode, "Reg")
                        If dtbills.Rows.Count > 0 Then
                            If hfmenu.Value = "V" Then
                                RunScript("ShowError('Warning','Cannot cancel the visit," & dtbills.Rows(0)("'OPBILLS'").ToString & " not yet collected');", False)
                            Else
                                RunScript("ShowError('Warning','Cannot cancel the registration," & dtbills.Rows(0)("'OPBILLS'").ToString & " not yet collected');", False)
                            End If
                            txtPatientID.Focus()
                            Return
                        End If
                        Dim bbllcare As New CareDeskBLL
                        Dim dtstatus As New DataTable
                        dtstatus = bbllcare.GetVisitStatus(cReceipt.Vsc_SlNo, doCode)
                        If dtstatus.Rows.Count > 0 Then
                            ' Only status "P" allows cancellation. "A" and "S" each get their own
                            ' message, and "C" and every other value get the "completed" message.
                            ' The first doctor that fails stops the whole loop.
                            If dtstatus.Rows(0)("vsc_status") <> "P" Then
                                Select Case dtstatus.Rows(0)("vsc_status")
                                    Case "A"
                                        _genfun.RunScript(Me, "ShowError('Warning','Cancellation is not possible,Pre consultation process is already started');", False)
                                    Case "S"

                                        _genfun.RunScript(Me, "ShowError('Warning','Cancellation is not possible,Consultation is already started');", False)
                                    Case "C"
                                        _genfun.RunScript(Me, "ShowError('Warning','Cancellation is not possible,Consultation is already completed');", False)
                                    Case Else
                                        _genfun.RunScript(Me, "ShowError('Warning','Cancellation is not possible,Consultation is already completed');", False)
                                End Select


                                Return

                            End If
                        End If
                    Next

                    ' The audit record logs the same "CASH" total as both before and after, with
                    ' action "C".
                    logDto.APC_DOCNO = txtPatientID.Value
                    logDto.APD_DOCDATE = billDate & " " & TimeOfDay.ToString("hh:mm:ss tt")
                    logDto.APC_BEFORE = "CASH " & hidTotPayable.Value
                    logDto.APC_ACTION = "C"
                    logDto.APC_AFTER = "CASH " & hidTotPayable.Value
                    logDto.PT_NO = txtPatientID.Value.Trim
                    logDto.US_CODE = Session("UserCode").ToString
                    logDto.APC_REASON = hdnreason.Value.Replace("'", "''")
                    logDto.CREATED_US_CODE = Session("UserCode").ToString
                    logDto.apc_mhcode = Session("HoCode").ToString
                    ' The machine is the client IP, while Environment.UserName is the account
                    ' running the server process.
                    logDto.APC_MACHINE = _genfun.GetClientIPAddress()
                    logDto.APC_OSUSER = Environment.UserName
                    logDto.APC_MODULEFROM = "WEBMODULE"
                    Dim blnSaveStatus As Boolean
                    ' Receives the code list, the receipt and the audit record together. Its
                    ' Boolean result chooses between the success and failure paths below.
                    blnSaveStatus = RegistrationBLL.DeletePatientDetails(rpcDto, cReceipt, logDto)

                    If blnSaveStatus = True Then
                        ' After a visit is cancelled, the patient number box is cleared. After a
                        ' registration is cancelled, a new patient number is generated. Both then
                        ' clear the patient details.
                        If hfmenu.Value = "V" Then
                            _genfun.RunScript(Me, "ShowError('Info','Visit cancelled successfully.');", False)
                            txtPatientID.Value = ""
                        Else
                            _genfun.RunScript(Me, "ShowError('Info','Cancelled successfully.');", False)
                            GeneratePatientNo()
                        End If

                        ClearPatientDetails()
                        txtPatientID.Focus()
                    Else
                        ' On failure, the page state and client scripts are restored the same way
                        ' as in the payment-type handler, so the form stays editable.
                        If hfmenu.Value = "V" Then
                            _genfun.RunScript(Me, "ShowError('Warning','Cannot cancel visit.');", False)
                        Else
                            _genfun.RunScript(Me, "ShowError('Warning','Cannot cancel Registration.');", False)
                        End If

                        '----rights

                        LoadRights()
                        _genfun.RunScript(Me, "calculate();", False)
                        _genfun.RunScript(Me, "Tabsetting();SetToken();", False)
                        _genfun.RunScript(Me, "SetDateFormat();", False)

                        If hfmenu.Value = "R" Then
                            _genfun.RunScript(Me, " $('#cmbrefdoctor').attr('disabled', 'disabled');", True)
                            _genfun.RunScript(Me, " $('#srchregbtn').css('visibility','hidden'); $('#pateditbtn').css('visibility','hidden'); $('#lblmsgsearch').css('visibility','hidden'); ", True)
                        Else
                            _genfun.RunScript(Me, " $('#srchregbtn').css('visibility','visible'); $('#pateditbtn').css('visibility','visible'); $('#lblmsgsearch').css('visibility','visible');", True)
                        End If

                        DisableOnEditing("")
                    End If
                End If

            End If
        Catch ex As Exception
            ' Exceptions, including the parsing and cast failures above, are only logged. The user
            ' gets no message from this handler.
            _genfun.AddToLogFile("Method : " & System.Reflection.MethodInfo.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try

    End Sub

End Class
