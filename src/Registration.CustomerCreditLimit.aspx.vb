' Server-side click handlers on the registration page that refresh credit details and restore
' client-side UI state after a postback. The credit handler reads the customer's credit row and
' then the patient's. It writes the remaining balances into hidden fields and one combined label.
' It then runs a patient credit check and, only if that returns no message, queues client scripts
' for recalculation and control states. The linked-patient and scheme-doctor handlers reload data
' through other page methods and finish with DisableOnEditing. Each handler logs exceptions and
' does not rethrow them, so a failure can leave the page only partly updated.
Imports Cylaza.Mediware.CAS.Domain
Imports Cylaza.Mediware.CAS.Core
Imports System.Security.Permissions
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.IO
Imports System.Web

Partial Public Class Registration
    Inherits System.Web.UI.Page
    Implements System.Web.SessionState.IRequiresSessionState

    Protected Sub btncreditlmit_ServerClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles btncreditlmit.ServerClick
        Dim dtCust As New DataTable
        Dim balance As Decimal = 0

        Try
            lblcreditlimit.InnerHtml = ""
            ' Credit details are looked up only when a customer code is present and the payment
            ' type is "R". Otherwise the label is hidden and both lookups are skipped.
            If hidCustCode.Value <> "" And cmbPaymentType.SelectedValue = "R" Then
                dtCust = New RegistrationBLL().GetCreditLimit(hidCustCode.Value, Session("HoCode"))
                If dtCust.Rows.Count > 0 Then
                    lblcreditlimit.Visible = True
                    ' A blacklisted customer takes precedence. No balance is computed, and
                    ' hdncreditlimit keeps its previous value.
                    If dtCust.Rows(0).Item("cuc_blacklisted").ToString() = "Y" Then
                        lblcreditlimit.InnerHtml = "Customer Blacklisted"
                    ElseIf (dtCust.Rows(0).Item("cun_limit").ToString() <> "" AndAlso Convert.ToDecimal(dtCust.Rows(0).Item("cun_limit").ToString()) <> 0) Then
                        ' The remaining balance is the limit minus the amount given, with an empty
                        ' amount given counted as 0. For example, a limit of 10000 with 12500
                        ' given yields -2500. That value is stored unclamped in the hidden field
                        ' but displayed as 0.
                        balance = Convert.ToDecimal(IIf(dtCust.Rows(0).Item("cun_limit").ToString() <> "", dtCust.Rows(0).Item("cun_limit").ToString(), 0)) - IIf(dtCust.Rows(0).Item("cun_amtgiven").ToString() <> "", dtCust.Rows(0).Item("cun_amtgiven").ToString(), 0)
                        hdncreditlimit.Value = balance
                        ' decimalCount sets the decimal places, and the final TriState.False turns
                        ' off digit grouping, so no thousands separators appear.
                        lblcreditlimit.InnerHtml = "Customer Credit Limit Rs: " + FormatNumber(IIf(dtCust.Rows(0).Item("cun_limit").ToString() <> "", dtCust.Rows(0).Item("cun_limit").ToString(), 0), Convert.ToInt32(decimalCount), , , TriState.False) + " Remaining " + FormatNumber(IIf(balance > 0, balance, 0), Convert.ToInt32(decimalCount), , , TriState.False)
                    End If
                Else
                    lblcreditlimit.Visible = False
                End If
                dtCust.Clear()
                ' The patient lookup runs whether or not a customer row was found, and it reuses
                ' dtCust for the new result.
                dtCust = New RegistrationBLL().GetPatientCreditLimit(txtPatientID.Value, hidCustCode.Value, Session("HoCode"))

                If dtCust.Rows.Count > 0 Then
                    lblcreditlimit.Visible = True
                    If (dtCust.Rows(0).Item("CREDIT_LIMIT").ToString() <> "" AndAlso Convert.ToDecimal(dtCust.Rows(0).Item("CREDIT_LIMIT").ToString()) <> 0) Then
                        balance = Convert.ToDecimal(IIf(dtCust.Rows(0).Item("CREDIT_LIMIT").ToString() <> "", dtCust.Rows(0).Item("CREDIT_LIMIT").ToString(), 0)) - IIf(dtCust.Rows(0).Item("CREDIT_GIVEN").ToString() <> "", dtCust.Rows(0).Item("CREDIT_GIVEN").ToString(), 0)
                        hidCrLimit.Value = balance
                        ' If customer text, including the blacklist notice, is already in the
                        ' label, the patient line is appended after a line break. Otherwise the
                        ' patient line stands alone.
                        lblcreditlimit.InnerHtml = If(lblcreditlimit.InnerHtml <> "", lblcreditlimit.InnerHtml + "<br /> Patient Credit Limit Rs: " + FormatNumber(IIf(dtCust.Rows(0).Item("CREDIT_LIMIT").ToString() <> "", dtCust.Rows(0).Item("CREDIT_LIMIT").ToString(), 0), Convert.ToInt32(decimalCount), , , TriState.False) + " Remaining " + FormatNumber(IIf(balance > 0, balance, 0), Convert.ToInt32(decimalCount), , , TriState.False), "Patient Credit Limit Rs: " + FormatNumber(IIf(dtCust.Rows(0).Item("CREDIT_LIMIT").ToString() <> "", dtCust.Rows(0).Item("CREDIT_LIMIT").ToString(), 0), Convert.ToInt32(decimalCount), , , TriState.False) + " Remaining " + FormatNumber(IIf(balance > 0, balance, 0), Convert.ToInt32(decimalCount), , , TriState.False))
                    End If
                End If
                ' Both branches enable txtCustomer on the server, but only this branch also strips
                ' the disabled attribute in the browser.
                If txtInsurance.Value <> "" And cmbPaymentType.SelectedValue = "R" Then
                    txtCustomer.Disabled = False
                    RunScript("$('#txtCustomer').removeAttr('disabled');", True)
                Else
                    txtCustomer.Disabled = False
                End If

            Else
                lblcreditlimit.Visible = False
                ' A single space is written rather than an empty string.
                lblcreditlimit.InnerHtml = " "
            End If
            LoadRights()
            Dim msg As String
            ' A non-empty message shows a warning, and Exit Sub then skips every later script, the
            ' focus change and DisableOnEditing.
            msg = CheckPatientCreditLimit()
            If msg <> "" Then
                _genfun.RunScript(Me, "ShowError('Warning', '" + msg + "');", False)
                Exit Sub
            End If
            _genfun.RunScript(Me, "calculate();", False)
            _genfun.RunScript(Me, "SetDateFormat();Tabsetting();SetToken();ShowMandatory('" + HttpUtility.JavaScriptStringEncode(hfmenu.Value) + "');", False)
            ' The referring doctor list is enabled only when cross consultation is both checked
            ' and visible. Otherwise its value is cleared and it is disabled.
            If chkcrosscnsltn.Checked = True And chkcrosscnsltn.Visible = True Then
                RunScript("$('#cmbrefdoctor').removeAttr('disabled');", True)
            Else
                cmbrefdoctor.Value = ""
                RunScript("$('#cmbrefdoctor').attr('disabled','disabled');", True)
            End If
            ' Menu "R" disables the referring doctor list regardless of the cross-consultation
            ' check and hides the search and edit controls. Any other menu value shows them.
            If hfmenu.Value = "R" Then
                _genfun.RunScript(Me, " $('#cmbrefdoctor').attr('disabled', 'disabled');", True)
                _genfun.RunScript(Me, " $('#srchregbtn').css('visibility','hidden'); $('#pateditbtn').css('visibility','hidden'); $('#lblmsgsearch').css('visibility','hidden'); ", True)
            Else
                _genfun.RunScript(Me, " $('#srchregbtn').css('visibility','visible'); $('#pateditbtn').css('visibility','visible'); $('#lblmsgsearch').css('visibility','visible');", True)
            End If
            Me.txtCustomer.Focus()
            Me.DisableOnEditing("")
        Catch ex As Exception
            ' The log entry records the method name, the message and the raw request URL, and the
            ' exception is swallowed.
            _genfun.AddToLogFile("Method : " + System.Reflection.MethodBase.GetCurrentMethod().Name + " , Exception: " & ex.Message + " Exception Path : " + HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub

    Protected Sub btlinked_ServerClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles btlinked.ServerClick
        Try
            ' The hidden patient ID is copied into the visible field before the patient search
            ' click handler is reused with the same sender and arguments.
            txtPatientID.Value = hfPatientID.Value
            Me.btPatientSearch_ServerClick(sender, e)
            ' This applies the same menu-dependent visibility rules as the credit handler.
            If hfmenu.Value = "R" Then
                _genfun.RunScript(Me, " $('#cmbrefdoctor').attr('disabled', 'disabled');", True)
                _genfun.RunScript(Me, " $('#srchregbtn').css('visibility','hidden'); $('#pateditbtn').css('visibility','hidden'); $('#lblmsgsearch').css('visibility','hidden'); ", True)
            Else
                _genfun.RunScript(Me, " $('#srchregbtn').css('visibility','visible'); $('#pateditbtn').css('visibility','visible'); $('#lblmsgsearch').css('visibility','visible');", True)
            End If
            Me.DisableOnEditing("")
        Catch ex As Exception
            _genfun.AddToLogFile("Method : " + System.Reflection.MethodBase.GetCurrentMethod().Name + " , Exception: " & ex.Message + " Exception Path : " + HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try

    End Sub

    Protected Sub btnSchemeDoctor_ServerClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSchemeDoctor.ServerClick
        Dim objRegBLL As New RegistrationBLL
        Try
            ' The flag is set before LoadOPVisitDetails runs and is not reset in this handler.
            Me.flagDocScheme = True
            Me.LoadOPVisitDetails()
            Me.DisableOnEditing("")

        Catch ex As Exception
            _genfun.AddToLogFile("Method : " + System.Reflection.MethodBase.GetCurrentMethod().Name + " , Exception: " & ex.Message + " Exception Path : " + HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub

End Class
