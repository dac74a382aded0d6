' Handles advance settlement on the registration page. It loads a patient's booked appointments,
' builds a grid that spreads the bill amount over the patient's open advance receipts, and chains
' the amount, validate and register postbacks. It also edits a repeater of department visit
' limits. The handlers share state through hidden fields: hidAdvanceSettle ("O" leaves the grid
' alone, "N" disables the advance inputs, anything else rebuilds the grid), plus hfmenu and
' hdupdfrom, and through decimalCount for rounding. Order matters: btValidate runs btAmount first
' (except in "S" mode) and then btnreg.
Imports System.IO
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls
Imports Cylaza.Mediware.CAS
Imports Cylaza.Mediware.CAS.Domain
Imports System.Data
Imports System.Data.SqlClient
Imports System.Web
Imports System.Web.Services
Imports System.Reflection
Imports System.Text
Imports System.Security.Cryptography

Partial Public Class Registration
    Inherits System.Web.UI.Page
    Implements System.Web.SessionState.IRequiresSessionState
    ''---------------- Changes on 05-05-2017-----

    '-----------------------------------------------LOAD APPOINTMENT DETAILS--------------------------------------------------------------------------
    Private Sub GetPatientAppointmentDetails(ByVal sender As Object, ByVal e As EventArgs)
        ' The lookup runs only when hfmenu is "V". Otherwise dt stays an empty table and the Else
        ' branch clears the grid. With several matches the grid is bound and the selection dialog
        ' opens. With exactly one match the appointment is taken as chosen and the advance binding
        ' runs straight away.
        Try
            Dim dt As New DataTable
            Dim oPatientDetails As Domain.RegistrationBLL = New Domain.RegistrationBLL()
            Dim RegDoc As New DataTable
            Dim tmpRegDate As New DateTime
            Dim ODoc As Domain.DoctorBLL = New Domain.DoctorBLL()
            Dim ddltestdoctor As New DropDownList

            ' Parses the registration date text day-first into tmpRegDate, which becomes the date
            ' filter for the booked-appointment query.
            _genfun.ConvertToDate(txtRegDate.Value, tmpRegDate, "dd/MM/yyyy")

            If hfmenu.Value = "V" Then
                dt = oPatientDetails.GetAdvanceBookedPatientList(tmpRegDate, Session("HoCode"), "", "", txtPatientID.Value.Trim())
            End If
            ' The Nothing check covers a query that returns no table at all; an empty table falls
            ' through to the Else branch.
            If dt IsNot Nothing AndAlso dt.Rows.Count > 1 Then
                grdproced.DataSource = dt
                grdproced.DataBind()
                _genfun.RunScript(Me, "AppointmentsDialogShow();", False)
            ElseIf dt IsNot Nothing AndAlso dt.Rows.Count = 1 Then
                grdproced.DataSource = dt
                grdproced.DataBind()
                ' These markers are set before btBindRegAdv_ServerClick is called, so they are
                ' already in place while that handler runs. The handler gets the original sender
                ' and e.
                hidAppIndex.Value = 1
                hidFromApp.Value = "Y"

                btBindRegAdv_ServerClick(sender, e)
                _genfun.RunScript(Me, "  $('#divPendingAdvance').css('display', 'none');", True)
            Else
                grdproced.DataSource = Nothing
                grdproced.DataBind()
                _genfun.RunScript(Me, "  $('#divPendingAdvance').css('display', 'none');", True)
            End If

        Catch ex As Exception
            ' The exception is logged and not rethrown, so the page still renders with whatever
            ' state the grid has at that point.
            _genfun.AddToLogFile("Method : " + System.Reflection.MethodBase.GetCurrentMethod().Name + " , Exception: " + ex.Message + " Exception Path : " + HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub


    '---------------------------------------------------ONSELECTION OF NUMBER OF ADVANCE------------------------------------------------------------------------
    Private Sub AdvanceView(ByVal totNet As Double, ByVal ptno As String, ByVal hocode As String)
        ' Builds the advance grid. There is one row per advance record from GetAdvance, and the
        ' amount to settle is handed out row by row in the order returned. The totNet argument is
        ' overwritten from the payment type, and hocode is not read; the session value is used
        ' instead.
        Try
            Dim dt As DataTable
            Dim dt_Advance As DataTable
            Dim dtrow As DataRow
            Dim Amt_balance As Double
            Dim SplitBalance As Double
            Dim i As Integer
            Dim arnumber As String
            Dim cashTotNet As Double
            Dim TotalSettled As Double = 0
            Dim totalBal As Double = 0
            Dim balance As Double = 0

            ' With no patient number the grid keeps its previous contents and the footer total is
            ' not touched.
            If ptno = "" Then
                Exit Sub
            End If
            arnumber = ""
            dt = New DataTable

            ' The columns are untyped, so every cell holds the formatted string produced by
            ' FormatNumber rather than a number.
            dt_Advance = New DataTable
            dt_Advance.Columns.Add("Ar_No")
            dt_Advance.Columns.Add("Ar_Slno")
            dt_Advance.Columns.Add("Ard_Date")
            dt_Advance.Columns.Add("Arc_Description")
            dt_Advance.Columns.Add("Arn_Amount")
            dt_Advance.Columns.Add("Arn_Settledamt")
            dt_Advance.Columns.Add("Balance")
            dt_Advance.Columns.Add("Advance")

            ' A receipt number is passed only when hfmenu is "R" or hdupdfrom is "VU"/"RU". A
            ' non-empty arnumber switches the row logic to the stored Balance and Settled columns.
            If hfmenu.Value = "R" Or hdupdfrom.Value = "VU" Or hdupdfrom.Value = "RU" Then
                arnumber = hdnrpcslno.Value
            Else
                arnumber = ""
            End If
            Dim objAdv As Domain.OPBillBLL = New Domain.OPBillBLL()
            dt = objAdv.GetAdvance(txtPatientID.Value, Session("HoCode").ToString, "OPR", arnumber, Date.MinValue, "", False, Date.MinValue)

            Amt_balance = 0
            SplitBalance = 0
            balance = 0
            ' Only payment type "C" has an amount to allocate. Any other type sets the target to
            ' 0, which sends every row to the zero-advance branch below. Group digits are off, so
            ' the string converts back to Double. For example, "150.456" with decimalCount 2
            ' becomes 150.46.
            If cmbPaymentType.SelectedValue = "C" Then
                totNet = FormatNumber(lbltotAmount.Value, System.Convert.ToInt32(decimalCount), , , TriState.False)
            Else
                totNet = FormatNumber(0, System.Convert.ToInt32(decimalCount), , , TriState.False)
            End If

            ' cashTotNet keeps the full target, while totNet is reused as the amount still left to
            ' allocate.
            cashTotNet = totNet

            For i = 0 To dt.Rows.Count - 1
                dtrow = dt_Advance.NewRow
                dtrow("Ar_No") = dt.Rows(i)("Ar_No").ToString
                dtrow("Ar_Slno") = dt.Rows(i)("Ar_Slno").ToString
                dtrow("Ard_Date") = _genfun.GetDateString(dt.Rows(i)("Ard_Date"), "dd/MM/yyyy")
                dtrow("Arc_Description") = dt.Rows(i)("Arc_Description").ToString
                dtrow("Arn_Amount") = FormatNumber(dt.Rows(i)("Arn_Amount").ToString, System.Convert.ToInt32(decimalCount), , , TriState.False)
                dtrow("Arn_Settledamt") = FormatNumber(dt.Rows(i)("Arn_Settledamt").ToString, System.Convert.ToInt32(decimalCount), , , TriState.False)
                ' This is the open amount on the receipt, e.g. 1000 received and 700 settled gives
                ' 300. The upper-case column names still resolve because DataRow lookup by name is
                ' case-insensitive.
                Amt_balance = dt.Rows(i)("ARN_AMOUNT") - dt.Rows(i)("ARN_SETTLEDAMT")
                ' There are three cases: no receipt number shows the live balance with no advance
                ' yet; edit mode outside "S" shows the stored Balance and Settled values; "S" mode
                ' leaves both to the allocation block.
                If arnumber = "" Then
                    dtrow("Balance") = FormatNumber(Amt_balance, System.Convert.ToInt32(decimalCount), , , TriState.False)
                    dtrow("Advance") = FormatNumber(0, System.Convert.ToInt32(decimalCount), , , TriState.False)
                ElseIf hidAdvanceSettle.Value <> "S" Then
                    dtrow("Balance") = FormatNumber(dt.Rows(i)("Balance").ToString, System.Convert.ToInt32(decimalCount), , , TriState.False)

                    dtrow("Advance") = FormatNumber(dt.Rows(i)("Settled").ToString, System.Convert.ToInt32(decimalCount), , , TriState.False)
                    ' Val turns a blank or non-numeric Settled value into 0, so one bad cell does
                    ' not stop the total.
                    TotalSettled = TotalSettled + Val(dt.Rows(i)("Settled"))
                End If

                ' Allocation runs only for a new settlement or in "S" mode. In edit mode the
                ' stored figures from above are kept.
                If arnumber = "" Or hidAdvanceSettle.Value = "S" Then
                    If chkAdvNotReq.Checked = False Then
                        If hidAdvanceSettle.Value = "S" Then
                            dtrow("Balance") = FormatNumber(dt.Rows(i)("Balance").ToString, System.Convert.ToInt32(decimalCount), , , TriState.False)
                        End If
                        totalBal = totalBal + Amt_balance
                        ' Worked example with a target of 500 and balances 300 then 400: row 1
                        ' takes 300, leaving 200; row 2 takes 200, leaving 0. From then on balance
                        ' equals cashTotNet, so any later row gets 0. The two inner tests are
                        ' complementary, so each row takes the smaller of its balance and what
                        ' remains.
                        If balance <> cashTotNet Then
                            If Amt_balance >= totNet Then
                                '''''''''''''''''''''''
                                dtrow("Advance") = FormatNumber(totNet, System.Convert.ToInt32(decimalCount), , , TriState.False)
                                balance = balance + totNet
                                TotalSettled = TotalSettled + totNet
                                '''''''''''''''''''''''
                                totNet = (cashTotNet - balance)
                            ElseIf totNet > Amt_balance Then
                                '''''''''''''''''''''''
                                dtrow("Advance") = FormatNumber(Amt_balance, System.Convert.ToInt32(decimalCount), , , TriState.False)
                                '''''''''''''''''''''''
                                balance = balance + Amt_balance
                                totNet = cashTotNet - balance
                                TotalSettled = TotalSettled + Amt_balance
                            End If
                        Else
                            ' When the target is already met, the row shows its live balance. In
                            ' "S" mode this replaces the stored Balance set just above.
                            dtrow("Balance") = FormatNumber(Amt_balance, System.Convert.ToInt32(decimalCount), , , TriState.False)
                            dtrow("Advance") = FormatNumber(0, System.Convert.ToInt32(decimalCount), , , TriState.False)
                        End If
                    ElseIf chkAdvNotReq.Checked = True Then
                        ' With the not-required box ticked, nothing is allocated, and totalBal is
                        ' not increased for the row.
                        dtrow("Balance") = FormatNumber(Amt_balance, System.Convert.ToInt32(decimalCount), , , TriState.False)
                        dtrow("Advance") = FormatNumber(0, System.Convert.ToInt32(decimalCount), , , TriState.False)

                    End If
                End If

                dt_Advance.Rows.Add(dtrow)
            Next
            ' An empty DataTable is bound rather than Nothing, so the grid still rebinds and
            ' replaces rows from an earlier postback.
            If dt_Advance.Rows.Count > 0 Then

                grdAdvance.DataSource = dt_Advance
                grdAdvance.DataBind()

            Else
                grdAdvance.DataSource = New DataTable
                grdAdvance.DataBind()
            End If
            ' totalBal only gathers balances from rows that went through allocation with the box
            ' unticked. In edit mode outside "S" it stays 0.
            hidTotalAdvance.Value = totalBal
            ' Writes the allocated total into txttotaladvance, looked up under the grid's last
            ' child control. If the control is not found, the cast yields Nothing, the assignment
            ' throws, and the Catch only logs it.
            CType(grdAdvance.Controls(grdAdvance.Controls.Count - 1).Controls(0).FindControl("txttotaladvance"), HtmlInputText).Value = FormatNumber(TotalSettled, System.Convert.ToInt32(decimalCount), , , TriState.False)

        Catch ex As Exception
            _genfun.AddToLogFile("Method : " + System.Reflection.MethodBase.GetCurrentMethod().Name + " , Exception: " + ex.Message + " Exception Path : " + HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub

    '---------------------------------------------------SELECT VALUE OF PATIENT ADVANCE----------------------------------------------------------------------------
    Protected Sub btnAdvance_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnAdvance.Click
        ' "O" skips the grid entirely and "N" only disables the advance inputs. Every other value
        ' rebuilds the grid from the database and enables them. The client scripts below are
        ' queued in every case.
        Try
            If hidAdvanceSettle.Value <> "O" Then
                If hidAdvanceSettle.Value <> "N" Then
                    AdvanceView(0, txtPatientID.Value, Session("HoCode").ToString)
                    _genfun.RunScript(Me, "$('input.advance').removeAttr('disabled');", True)
                Else
                    _genfun.RunScript(Me, "$('input.advance').attr('disabled','disabled');", True)
                End If

            End If

            _genfun.RunScript(Me, "calculate();", False)
            ' JavaScriptStringEncode escapes quotes and backslashes, so the hidden-field value
            ' cannot break out of the single-quoted script literal.
            _genfun.RunScript(Me, "ShowAdvance('" & HttpUtility.JavaScriptStringEncode(hidAdvanceSettle.Value) & "');", True)
            _genfun.RunScript(Me, "laodInsurance();Tabsetting();SetToken();SetDateFormat();", False)
            ' In menu "R" the referring doctor is locked and the search and edit buttons are
            ' hidden; otherwise they are shown again.
            If hfmenu.Value = "R" Then
                _genfun.RunScript(Me, " $('#cmbrefdoctor').attr('disabled', 'disabled');", True)
                _genfun.RunScript(Me, " $('#srchregbtn').css('visibility','hidden'); $('#pateditbtn').css('visibility','hidden'); $('#lblmsgsearch').css('visibility','hidden'); ", True)
            Else
                _genfun.RunScript(Me, " $('#srchregbtn').css('visibility','visible'); $('#pateditbtn').css('visibility','visible'); $('#lblmsgsearch').css('visibility','visible');", True)
            End If

        Catch ex As Exception
            _genfun.AddToLogFile("Method : " + System.Reflection.MethodBase.GetCurrentMethod().Name + " , Exception: " + ex.Message + " Exception Path : " + HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub
    ''' <summary>
    ''' In "S" mode, after GetAmount, a client click on btValidate is queued. That posts back to
    ''' btValidate_ServerClick, which skips this handler in "S" mode and goes straight to
    ''' registration, so the chain does not loop.
    ''' </summary>
    Protected Sub btAmount_ServerClick(sender As Object, e As EventArgs) Handles btAmount.ServerClick

        GetAmount()
        If hidAdvanceSettle.Value = "S" Then
            _genfun.RunScript(Me, "$('#btValidate').click();", True)
        End If

    End Sub

    ''' <summary>
    ''' Outside "S" mode the amount is recalculated before registering. The nested call does not
    ''' trigger another validate because the "S" check in btAmount fails.
    ''' </summary>
    Protected Sub btValidate_ServerClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles btValidate.ServerClick
        Dim netDeposit As Decimal = 0.0
        Dim netBalance As Decimal = 0.0
        Try


            If hidAdvanceSettle.Value = "S" Then
            Else
                btAmount_ServerClick(sender, e)

            End If
            btnreg_ServerClick(sender, e)

        Catch ex As Exception
            _genfun.AddToLogFile("Method : " + System.Reflection.MethodBase.GetCurrentMethod().Name + " , Exception: " + ex.Message + " Exception Path : " + HttpContext.Current.Request.RawUrl, ex, "", "")

        End Try
    End Sub


    ''' <summary>
    ''' Uses the same "O"/"N" rules as btnAdvance_Click, but only refreshes the advance panel,
    ''' without the calculate and tab scripts.
    ''' </summary>
    Protected Sub btnAdvanceSplit_ServerClick(ByVal sender As Object, ByVal e As EventArgs) Handles btnAdvanceSplit.ServerClick
        Try
            If hidAdvanceSettle.Value <> "O" Then
                If hidAdvanceSettle.Value <> "N" Then
                    AdvanceView(0, txtPatientID.Value, Session("HoCode").ToString)
                    _genfun.RunScript(Me, "$('input.advance').removeAttr('disabled');", True)
                Else
                    _genfun.RunScript(Me, "$('input.advance').attr('disabled','disabled');", True)
                End If

            End If
            _genfun.RunScript(Me, "ShowAdvance('" & HttpUtility.JavaScriptStringEncode(hidAdvanceSettle.Value) & "');", False)

        Catch ex As Exception
            _genfun.AddToLogFile("Method : " + System.Reflection.MethodBase.GetCurrentMethod().Name + " , Exception: " + ex.Message + " Exception Path : " + HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub

    ''' <summary>
    ''' The repeater keeps no data source between postbacks, so both commands rebuild the department
    ''' table from the posted item controls and rebind it. Serial numbers are reassigned from 1 each
    ''' time.
    ''' </summary>
    Protected Sub rptDeptCount_ItemCommand(ByVal source As Object, ByVal e As System.Web.UI.WebControls.RepeaterCommandEventArgs) Handles rptDeptCount.ItemCommand
        Dim dtdepartment As DataTable
        Dim drd As DataRow
        Dim rptSno As Integer = 0
        Dim r As Integer

        Try
            dtdepartment = New DataTable
            ' The column is added as "Slno" but filled as "SlNo". Column names are matched
            ' case-insensitively, so both refer to the same column.
            dtdepartment.Columns.Add("Slno")
            dtdepartment.Columns.Add("dptdesc")
            dtdepartment.Columns.Add("maxlimit")
            dtdepartment.Columns.Add("visitcnt")
            dtdepartment.Columns.Add("DpCode")

            Select Case e.CommandName
                Case "AddRow"
                    ' The footer inputs are found under the repeater's last control, which holds
                    ' the Footer* fields.
                    With CType(rptDeptCount.Controls(rptDeptCount.Controls.Count - 1).Controls(0), Control)
                        If CType(.FindControl("hdnFootDeptCode"), HtmlControls.HtmlInputHidden).Value = "" Then
                            RunScript("ShowError('Warning','Department name cannot be blank');", False)
                            CType(.FindControl("txtFooterDept"), HtmlControls.HtmlInputText).Focus()
                            Exit Sub
                        End If
                        ' Val gives 0 for empty or non-numeric text, e.g. "abc", so such input is
                        ' rejected together with an explicit 0.
                        If Val(CType(.FindControl("txtFooterVisitLimit"), HtmlControls.HtmlInputText).Value) = 0 Then
                            RunScript("ShowError('Warning','Maximum Limit visit must be greater than zero');", False)
                            CType(.FindControl("txtFooterVisitLimit"), HtmlControls.HtmlInputText).Focus()
                            Exit Sub
                        End If
                    End With
                    With rptDeptCount
                        For r = 0 To rptDeptCount.Items.Count - 1
                            drd = dtdepartment.NewRow
                            rptSno = rptSno + 1
                            drd("SlNo") = rptSno
                            drd("dptdesc") = CType(.Items(r).FindControl("hdndptdesc"), HtmlControls.HtmlInputHidden).Value
                            drd("maxlimit") = CType(.Items(r).FindControl("txtmaxlimit"), HtmlControls.HtmlInputText).Value
                            drd("visitcnt") = CType(.Items(r).FindControl("hdnvisitcnt"), HtmlControls.HtmlInputHidden).Value
                            drd("DpCode") = CType(.Items(r).FindControl("hdndpCode"), HtmlControls.HtmlInputHidden).Value
                            dtdepartment.Rows.Add(drd)

                        Next
                    End With
                    With CType(rptDeptCount.Controls(rptDeptCount.Controls.Count - 1).Controls(0), Control)
                        ' Single quotes in the code are doubled so the Select filter stays a valid
                        ' literal; O'X becomes 'O''X'. A matching DpCode blocks the add.
                        If dtdepartment.Select("DpCode='" & CType(.FindControl("hdnFootDeptCode"), HtmlControls.HtmlInputHidden).Value.Replace("'", "''") & "'").Count = 0 Then
                            drd = dtdepartment.NewRow
                            rptSno = rptSno + 1
                            drd("SlNo") = rptSno
                            drd("dptdesc") = CType(.FindControl("txtFooterDept"), HtmlControls.HtmlInputText).Value
                            drd("maxlimit") = CType(.FindControl("txtFooterVisitLimit"), HtmlControls.HtmlInputText).Value
                            drd("visitcnt") = CType(.FindControl("txtFootervisitcnt"), HtmlControls.HtmlInputText).Value
                            drd("DpCode") = CType(.FindControl("hdnFootDeptCode"), HtmlControls.HtmlInputHidden).Value
                            dtdepartment.Rows.Add(drd)
                        Else
                            RunScript("ShowError('Warning','Department already added');", False)
                            CType(.FindControl("txtFooterDept"), HtmlControls.HtmlInputText).Focus()
                            Exit Sub
                        End If
                    End With
                    dtdepartment.AcceptChanges()
                    rptDeptCount.DataSource = dtdepartment
                    rptDeptCount.DataBind()
                    ' Focus is set after DataBind because binding recreates the items, footer
                    ' included.
                    CType(rptDeptCount.Controls(rptDeptCount.Controls.Count - 1).Controls(0).FindControl("txtFooterDept"), HtmlControls.HtmlInputText).Focus()
                Case "DeleteRow"

                    With rptDeptCount
                        dtdepartment.Clear()
                        For r = 0 To rptDeptCount.Items.Count - 1
                            ' Every row except the one whose hidItemSlno matches CommandArgument
                            ' is copied. Deleting row 2 of rows 1, 2, 3 leaves two rows numbered 1
                            ' and 2.
                            If e.CommandArgument <> CType(.Items(r).FindControl("hidItemSlno"), HtmlControls.HtmlInputHidden).Value Then
                                drd = dtdepartment.NewRow
                                rptSno = rptSno + 1
                                drd("SlNo") = rptSno
                                drd("dptdesc") = CType(.Items(r).FindControl("hdndptdesc"), HtmlControls.HtmlInputHidden).Value
                                drd("maxlimit") = CType(.Items(r).FindControl("txtmaxlimit"), HtmlControls.HtmlInputText).Value
                                drd("visitcnt") = CType(.Items(r).FindControl("hdnvisitcnt"), HtmlControls.HtmlInputHidden).Value
                                drd("DpCode") = CType(.Items(r).FindControl("hdndpCode"), HtmlControls.HtmlInputHidden).Value
                                dtdepartment.Rows.Add(drd)
                            End If
                        Next
                    End With
                    dtdepartment.AcceptChanges()
                    rptDeptCount.DataSource = dtdepartment
                    rptDeptCount.DataBind()
                    CType(rptDeptCount.Controls(rptDeptCount.Controls.Count - 1).Controls(0).FindControl("txtFooterDept"), HtmlControls.HtmlInputText).Focus()
            End Select
        Catch ex As Exception
            ' The error is logged through a fresh GenFunction created here.
            Dim _genfun As New GenFunction()
            _genfun.AddToLogFile("Method : " + System.Reflection.MethodBase.GetCurrentMethod().Name + " , Exception: " + ex.Message + " Exception Path : " + HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub

    ''' <summary>
    ''' Mirrors the pay mode into cmbPaymentType, which AdvanceView checks for "C". If the value is
    ''' not in that list, the assignment throws and the error is swallowed without logging.
    ''' </summary>
    Protected Sub ddlOpPayMode_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ddlOpPayMode.SelectedIndexChanged
        Try
            cmbPaymentType.SelectedValue = ddlOpPayMode.SelectedValue
        Catch ex As Exception
        End Try
    End Sub

End Class
