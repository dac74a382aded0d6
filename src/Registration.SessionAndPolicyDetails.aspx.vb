' Server-side postback handlers for a patient registration page: they refresh the form after the
' user picks a doctor's session, a salutation, an insurance record or a policy. The session
' handler works on the last item of the RptRegistration repeater. It checks doctor leave, works
' out the special fee from the session time or the token position, generates a token, and rebuilds
' the row amount and the special-fee tax. The policy handler fills limits, co-pay and deduction
' fields, sets the policy-number validator and reloads scheme charges. Each handler then calls
' LoadRights, queues client scripts such as calculate() and Tabsetting(), sets the referral-doctor
' combo and search buttons from hfmenu, and ends with DisableOnEditing(""). Errors inside the Try
' blocks are written to the log file and not rethrown, so the page renders with whatever was set
' before the failure.
Imports Microsoft.VisualBasic
Imports System.Data
Imports Cylaza.Mediware.CAS.Domain
Imports System.Web
Imports System.Drawing
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.WebControls.WebControl
Imports System.Web.UI.HTMLControls
Imports System.IO

Partial Public Class Registration
    Inherits System.Web.UI.Page

#Region "Insert and Load  registration"

    ''' <summary>
    ''' Runs when a session is chosen for the doctor in the last repeater row. It uses the hidden
    ''' doctor, session and hfmhcode values and the page members billDate, docsplfee and token, and
    ''' fixes the row's special fee, amount and special-fee tax.
    ''' </summary>
    Protected Sub btSession_ServerClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles btSession.ServerClick
        Try
            Dim doctorBll As New DoctorBLL

            ' The registration date text is converted with the dd/MM/yyyy pattern into billDate,
            ' which is kept in hfDocDate and used below as the consultation date for the leave
            ' check, session check and token.
            _genfun.ConvertToDate(Me.txtRegDate.Value, billDate, "dd/MM/yyyy")
            hfDocDate.Value = Me.billDate

            Dim consultdate As Date = Me.billDate


            Dim otherfeeamt As Decimal
            Dim otherfeetax As Decimal
            Dim othersplamount As Decimal
            Dim othersplfeetaxper As Decimal

            Dim consultfee As Decimal
            Dim consulttax As Decimal

            Dim tblDocOtherfee As New DataTable
            Dim tblDocleavecheck As New DataTable


            'Code to check Doctor on leave
            tblDocleavecheck = doctorBll.CheckDoctorLeave(consultdate, hfDoCode.Value, hfSessionCode.Value, hfmhcode.Value)


            ' Only the first row of the leave result is read. Leave with hdnBlockVisitLeave = "Y"
            ' blocks the visit: doctor and session are cleared, focus returns to the doctor box,
            ' and the handler exits before any token or fee is set. Leave without that flag only
            ' shows the warning and registration carries on.
            If tblDocleavecheck.Rows.Count > 0 Then
                If tblDocleavecheck.Rows(0)("LeaveStatus").ToString() = "Y" And hdnBlockVisitLeave.Value = "Y" Then
                    _genfun.RunScript(Me, "ShowError('Warning','Doctor is on leave');", False)
                    ' Controls(Count - 1).Controls(0) reaches the repeater's last item; every
                    ' FindControl in this handler goes through that same item, so all fields read
                    ' and written here belong to one row.
                    DirectCast(RptRegistration.Controls(RptRegistration.Controls.Count - 1).Controls(0).FindControl("txtDoctor"), HtmlInputText).Value = ""
                    DirectCast(RptRegistration.Controls(RptRegistration.Controls.Count - 1).Controls(0).FindControl("txtSession"), HtmlInputText).Value = ""
                    DirectCast(RptRegistration.Controls(RptRegistration.Controls.Count - 1).Controls(0).FindControl("txtDoctor"), HtmlInputText).Focus()
                    Exit Sub
                Else
                    If tblDocleavecheck.Rows(0)("LeaveStatus").ToString() = "Y" Then
                        _genfun.RunScript(Me, "ShowError('Warning','Doctor is on leave');", True)
                    End If
                End If

            End If

            Dim specifiedtime As String = ""

            Dim strresult As String
            Dim registrationBll As New Cylaza.Mediware.CAS.Domain.RegistrationBLL
            ' A result of "T" skips the session-time check and zeroes the special fee. Otherwise
            ' GetDocSessionDetil returns "N" or "" when no late fee applies; any other value means
            ' registration time is over, and the fee comes from opn_splfee of the first OP fee
            ' row. If that table is empty, docsplfee keeps its earlier value.
            strresult = registrationBll.CheckTokenorTime("")
            Dim dt As New DataTable


            'Get Doctor session details in doctor schedule master Table
            If strresult <> "T" Then
                specifiedtime = GetDocSessionDetil(hfDoCode.Value, hfSessionCode.Value, consultdate, hfmhcode.Value)

                If specifiedtime <> "N" And specifiedtime <> "" Then
                    _genfun.RunScript(Me, "ShowError('Warning','Registration already over.Special fees is applicable');", False)
                    dt = _registrationBLL.GetOPFeeDetails(hfmhcode.Value)

                    If dt.Rows.Count > 0 Then
                        docsplfee = dt.Rows(0)("opn_splfee").ToString
                    End If

                End If
            Else
                docsplfee = "0.00"
            End If


            ' The token is built from the same date, doctor, session and hfmhcode used above and
            ' is kept in the page member token.
            token = GenerateToken(consultdate, hfDoCode.Value, hfSessionCode.Value, hfmhcode.Value)

            ' This step can replace the fee found above. With a consult fee above zero and
            ' hdnSplFeeBasedConsFee = "Y", the doctor's special fee for the patient's scheme is
            ' used. Otherwise the row's token or time number is compared with the priority start:
            ' token 3 with start 10 gives 3 < 10, so the doctor's fee with no scheme is used;
            ' token 12 keeps the earlier value. Val turns a blank or non-numeric box into 0.
            If Val(DirectCast(RptRegistration.Controls(RptRegistration.Controls.Count - 1).Controls(0).FindControl("txtConsultFee"), HtmlInputText).Value) > 0 And hdnSplFeeBasedConsFee.Value = "Y" Then

                Dim dn As New Cylaza.Mediware.CAS.Domain.DoctorBLL

                docsplfee = dn.GetSpecialFeeForDoctors(hfDoCode.Value, Session("HoCode"), hdnschemecode.Value)

            Else

                Dim tokenOrTimeNo As Integer = 0
                Dim priorityStartNo As Integer = 0

                tokenOrTimeNo = Val(DirectCast(RptRegistration.Controls(RptRegistration.Controls.Count - 1).Controls(0).FindControl("txtTimeOrToken"), HtmlInputText).Value)

                priorityStartNo = _registrationBLL.GetPriorityTokenStartNo(hfDoCode.Value, hfSessionCode.Value, Session("hoCode"))
                If tokenOrTimeNo < priorityStartNo Then

                    Dim dn As New Cylaza.Mediware.CAS.Domain.DoctorBLL

                    docsplfee = dn.GetSpecialFeeForDoctors(hfDoCode.Value, Session("HoCode"), "")

                End If

            End If

            ' The row's amount (fee, advance and special fee, as btDoctor worked it out) takes the new special fee in place of the one it held.
            With RptRegistration.Controls(RptRegistration.Controls.Count - 1).Controls(0)
                ' This must run before txtSpecialFee is overwritten on the next line, since it
                ' subtracts the old special fee. Example: amount 600, old special fee 100, new fee
                ' 150 gives 600 - 100 + 150 = 650.
                CType(.FindControl("txtAmount"), HtmlInputText).Value = Val(CType(.FindControl("txtAmount"), HtmlInputText).Value) - Val(CType(.FindControl("txtSpecialFee"), HtmlInputText).Value) + Convert.ToDouble(docsplfee)
            End With
            DirectCast(RptRegistration.Controls(RptRegistration.Controls.Count - 1).Controls(0).FindControl("txtSpecialFee"), HtmlInputText).Value = docsplfee

            If Convert.ToDouble(docsplfee) <> "0" Then

                othersplamount = Convert.ToDouble(docsplfee)

                othersplfeetaxper = Convert.ToDouble(Me.hidSpltaxper.Value)

                otherfeetax = (othersplamount * othersplfeetaxper) / 100

                DirectCast(RptRegistration.Controls(RptRegistration.Controls.Count - 1).Controls(0).FindControl("hidFootSplTaxAmt"), HtmlInputHidden).Value = otherfeetax

            Else

                DirectCast(RptRegistration.Controls(RptRegistration.Controls.Count - 1).Controls(0).FindControl("hidFootSplTaxAmt"), HtmlInputHidden).Value = "0"

            End If

            ' calculate() is queued after the amount and tax fields are set, so the client totals
            ' include the new special fee.
            LoadRights()

            _genfun.RunScript(Me, "calculate();", True)
            'For TeaxtBox For Tabbing
            _genfun.RunScript(Me, "Tabsetting();" + "SetToken();" + "SetDateFormat();" + "ShowMandatory('" + HttpUtility.JavaScriptStringEncode(hfmenu.Value) + "');" + "  $('#RptRegistration_txtConsultingRoom').focus();", True)
            ' The referral-doctor combo is enabled only while the cross-consultation box is both
            ' checked and visible; otherwise its value is cleared and it is disabled. For hfmenu =
            ' "R" the script below disables it again, and because it is queued later it wins over
            ' the checkbox.
            If chkcrosscnsltn.Checked = True And chkcrosscnsltn.Visible = True Then
                RunScript("$('#cmbrefdoctor').removeAttr('disabled');", True)
            Else
                cmbrefdoctor.Value = ""
                RunScript("$('#cmbrefdoctor').attr('disabled','disabled');", True)
            End If
            If hfmenu.Value = "R" Then
                _genfun.RunScript(Me, " $('#cmbrefdoctor').attr('disabled', 'disabled');", True)
                _genfun.RunScript(Me, " $('#srchregbtn').css('visibility','hidden'); $('#pateditbtn').css('visibility','hidden'); $('#lblmsgsearch').css('visibility','hidden'); ", True)
            Else
                _genfun.RunScript(Me, " $('#srchregbtn').css('visibility','visible'); $('#pateditbtn').css('visibility','visible'); $('#lblmsgsearch').css('visibility','visible');", True)
            End If
            DisableOnEditing("")

            ' Firing keyup on the special-fee box makes its client-side handlers react to the
            ' value set on the server.
            _genfun.RunScript(Me, "$('#RptRegistration_txtSpecialFee').keyup();", True)
        Catch ex As Exception
            ' The local _genFun hides the page's _genfun inside this block, because VB names
            ' ignore case. The log entry holds the method name, the message and the raw URL, and
            ' the exception is not rethrown.
            Dim _genFun As New GenFunction
            _genFun.AddToLogFile("Method : " + System.Reflection.MethodBase.GetCurrentMethod().Name + " , Exception: " + ex.Message + " Exception Path : " + HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub

    ''' <summary>
    ''' Sets the gender combo from the SAC_SEX column of the first salutation row for the chosen
    ''' title. If no row comes back, Rows(0) throws, the gender stays unchanged and the error is
    ''' logged.
    ''' </summary>
    Protected Sub btSex_ServerClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles btSex.ServerClick

        Dim dttempsalutation As New DataTable()
        Dim strsex As String = ""
        Try
            dttempsalutation = _registrationBLL.GetSalutationForRegistration(Me.cmbtitle.SelectedValue)
            strsex = dttempsalutation.Rows(0)("SAC_SEX").ToString()
            cmbGender.SelectedValue = strsex
            LoadRights()
            _genfun.RunScript(Me, "calculate();", False)
            If chkcrosscnsltn.Checked = True And chkcrosscnsltn.Visible = True Then
                RunScript("$('#cmbrefdoctor').removeAttr('disabled');", True)
            Else
                cmbrefdoctor.Value = ""
                RunScript("$('#cmbrefdoctor').attr('disabled','disabled'); ", True)
            End If
            ' Unlike the session handler, this script list also calls maskedit(), and focus goes
            ' back to the title combo.
            _genfun.RunScript(Me, "Tabsetting();" + "SetToken(); maskedit();" + "SetDateFormat();" + "ShowMandatory('" + HttpUtility.JavaScriptStringEncode(hfmenu.Value) + "');", False)

            cmbtitle.Focus()
            If hfmenu.Value = "R" Then
                _genfun.RunScript(Me, " $('#cmbrefdoctor').attr('disabled', 'disabled');", True)
                _genfun.RunScript(Me, " $('#srchregbtn').css('visibility','hidden'); $('#pateditbtn').css('visibility','hidden'); $('#lblmsgsearch').css('visibility','hidden'); ", True)
            Else
                _genfun.RunScript(Me, " $('#srchregbtn').css('visibility','visible'); $('#pateditbtn').css('visibility','visible'); $('#lblmsgsearch').css('visibility','visible');", True)
            End If
            DisableOnEditing("")
        Catch ex As Exception
            Dim _genFun As New GenFunction
            _genFun.AddToLogFile("Method : " + System.Reflection.MethodBase.GetCurrentMethod().Name + " , Exception: " + ex.Message + " Exception Path : " + HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try

    End Sub

    ''' <summary>
    ''' Rebinds insurance through BindInsurance and queues laodInsurance(). It restores the same
    ''' tab, token and hfmenu-driven button state as the other handlers but leaves the
    ''' referral-doctor combo as it is.
    ''' </summary>
    Protected Sub btnBindInsurance_ServerClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBindInsurance.ServerClick

        Try
            BindInsurance()

            LoadRights()
            _genfun.RunScript(Me, "calculate();", False)
            _genfun.RunScript(Me, "laodInsurance();Tabsetting();" + "SetToken();" + "SetDateFormat();", False)
            If hfmenu.Value = "R" Then
                _genfun.RunScript(Me, " $('#cmbrefdoctor').attr('disabled', 'disabled');", True)
                _genfun.RunScript(Me, " $('#srchregbtn').css('visibility','hidden'); $('#pateditbtn').css('visibility','hidden'); $('#lblmsgsearch').css('visibility','hidden'); ", True)
            Else
                _genfun.RunScript(Me, " $('#srchregbtn').css('visibility','visible'); $('#pateditbtn').css('visibility','visible'); $('#lblmsgsearch').css('visibility','visible');", True)
            End If
            DisableOnEditing("")
        Catch ex As Exception
            Dim _genFun As New GenFunction
            _genFun.AddToLogFile("Method : " + System.Reflection.MethodBase.GetCurrentMethod().Name + " , Exception: " + ex.Message + " Exception Path : " + HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try

    End Sub

    ''' <summary>
    ''' The patient number and hidInsCode are resolved before the Try block, so an error in
    ''' PatientNumberConvert is not caught by this handler's catch.
    ''' </summary>
    Protected Sub btnLoadInsTemp_Click(sender As Object, e As EventArgs) Handles btnLoadInsTemp.Click
        Dim patientbll As New PatientBLL()
        Dim _passessmentbll As New PAssessmentBLL()
        Dim pcode As String = patientbll.PatientNumberConvert(Me.txtPatientID.Value.Trim())
        Dim inscode As String = Me.hidInsCode.Value.Trim()
        Dim dt As New DataTable()
        Try
            _genfun.CheckSession()
            ' The insurance serial number is passed as an extra condition beginning with "and".
            ' Each single quote in it is doubled so that it stays part of the quoted value.
            dt = _passessmentbll.GetInsurenceDetails(pcode, "    and INS_SLNO='" & inscode.Trim().Replace("'", "''") & "'", "")
            ' Insurance, policy, scheme and TPA names and codes come from the first matching row.
            ' When nothing matches, the fields keep their previous values.
            If Not IsNothing(dt) AndAlso dt.Rows.Count > 0 Then
                Me.txtInsurance.Value = dt.Rows(0)("INSURANCENAME").ToString.Trim()
                Me.txtPolicy.Value = dt.Rows(0)("POLICYNAME").ToString.Trim()
                Me.txtPolicyNo.Value = dt.Rows(0)("POLICYNUMBER").ToString.Trim()
                Me.txtScheme.Value = dt.Rows(0)("SCHEMEDISCRIPTION").ToString.Trim()
                Me.hidInsurance.Value = dt.Rows(0)("IN_CODE").ToString.Trim()
                Me.txtTPAINs.Value = dt.Rows(0)("TPA_NAME").ToString.Trim()
                Me.hidTPACode.Value = dt.Rows(0)("TP_CODE").ToString().Trim()
                Me.hidSchemeCode.Value = dt.Rows(0)("SCHEMECODE").ToString.Trim()
            End If
            LoadRights()
            _genfun.RunScript(Me, "calculate();", False)
            If hfmenu.Value = "R" Then
                _genfun.RunScript(Me, " $('#cmbrefdoctor').attr('disabled', 'disabled');", True)
                _genfun.RunScript(Me, " $('#srchregbtn').css('visibility','hidden'); $('#pateditbtn').css('visibility','hidden'); $('#lblmsgsearch').css('visibility','hidden'); ", True)
            Else
                _genfun.RunScript(Me, " $('#srchregbtn').css('visibility','visible'); $('#pateditbtn').css('visibility','visible'); $('#lblmsgsearch').css('visibility','visible');", True)
            End If
            DisableOnEditing("")
        Catch ex As Exception
            Dim _genFun As New GenFunction
            _genFun.AddToLogFile("Method : " + System.Reflection.MethodBase.GetCurrentMethod().Name + " , Exception: " + ex.Message + " Exception Path : " + HttpContext.Current.Request.RawUrl, ex, "", "")
            ' Unlike the other handlers, this one also shows an error message to the user after
            ' logging.
            RunScript("ShowError('Error','Failed to Load Insurance');", False)
        End Try
    End Sub

    ''' <summary>
    ''' Reads the chosen policy (hidPolicy) for the insurance and TPA in hidInsurance and
    ''' hidTPACode. Istpa is "Y" when the TPA box is ticked and "N" otherwise, and is passed as the
    ''' last filter.
    ''' </summary>
    Protected Sub btnPolicyDetails_ServerClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPolicyDetails.ServerClick
        Dim regBLL As New RegistrationBLL
        Dim tablePolicyDetails As New DataTable
        Dim Istpa As String = ""

        If Me.chkTPA.Checked = True Then
            Istpa = "Y"
        Else : Istpa = "N"
        End If

        Try
            If Me.hidPolicy.Value <> "" Then
                tablePolicyDetails = regBLL.GetPolicy(Me.hidInsurance.Value, Me.hidTPACode.Value, "", Me.hidPolicy.Value, Istpa)

                If tablePolicyDetails.Rows.Count > 0 Then

                    ' All co-pay radios are unchecked on the client first, so only the one set
                    ' further down stays checked.
                    _genfun.RunScript(Me, " $('#rdoCoPayNet').removeAttr('checked');$('#rdoCoPayGross').removeAttr('checked'); $('#rdoCoPayNetIP').removeAttr('checked');$('#rdoCoPayGrossIP').removeAttr('checked');$('#rdoDisAftCopay').removeAttr('checked');", True)
                    ' policy no. length validation depends upon insurance
                    If Not tablePolicyDetails.Rows(0)("PolicyNoMax").ToString() = "" And Not tablePolicyDetails.Rows(0)("PolicyNoMin").ToString() = "" Then
                        If Convert.ToInt32(tablePolicyDetails.Rows(0)("PolicyNoMin")) > 0 And Convert.ToInt32(tablePolicyDetails.Rows(0)("PolicyNoMax")) > 0 Then
                            rgvpolicyno.Enabled = True
                            rgvpolicyno.ErrorMessage = "Length of the policy no should be in between " & tablePolicyDetails.Rows(0)("PolicyNoMin").ToString() & " and " & tablePolicyDetails.Rows(0)("PolicyNoMax").ToString()
                            rgvpolicyno.ValidationExpression = "^[a-zA-Z0-9'@&#.\s]{" + tablePolicyDetails.Rows(0)("PolicyNoMin").ToString() + "," + tablePolicyDetails.Rows(0)("PolicyNoMax").ToString() + "}$"
                        ElseIf Convert.ToInt32(tablePolicyDetails.Rows(0)("PolicyNoMin")) = 0 And Convert.ToInt32(tablePolicyDetails.Rows(0)("PolicyNoMax")) > 0 Then
                            rgvpolicyno.Enabled = True
                            rgvpolicyno.ErrorMessage = "Length of the policy no upto " & tablePolicyDetails.Rows(0)("PolicyNoMax").ToString()
                            rgvpolicyno.ValidationExpression = "^[a-zA-Z0-9'@&#.\s]{0," + tablePolicyDetails.Rows(0)("PolicyNoMax").ToString() + "}$"
                        ElseIf Convert.ToInt32(tablePolicyDetails.Rows(0)("PolicyNoMin")) > 0 And Convert.ToInt32(tablePolicyDetails.Rows(0)("PolicyNoMax")) = 0 Then
                            rgvpolicyno.Enabled = True
                            rgvpolicyno.ErrorMessage = "Length of the policy no should be " & tablePolicyDetails.Rows(0)("PolicyNoMin").ToString()
                            rgvpolicyno.ValidationExpression = "^[a-zA-Z0-9'@&#.\s]{" + tablePolicyDetails.Rows(0)("PolicyNoMin").ToString() + ",25}$"
                        Else
                            rgvpolicyno.Enabled = False
                        End If
                    Else
                        rgvpolicyno.Enabled = False
                    End If

                    ' Each limit, co-pay and deduction column is copied only when it is not
                    ' DBNull, so a null column leaves the box holding its previous value.
                    If Not IsDBNull(tablePolicyDetails.Rows(0)("PO_MAXLIMIT")) Then
                        Me.txtOPMaxLimit.Value = tablePolicyDetails.Rows(0)("PO_MAXLIMIT")
                    End If
                    If Not IsDBNull(tablePolicyDetails.Rows(0)("PO_CONCOPAYMENTPER")) Then
                        ' A consultation co-pay stored as "0.00" is shown as "0".
                        Me.txtCoPayPer.Value = IIf(tablePolicyDetails.Rows(0)("PO_CONCOPAYMENTPER") = "0.00", "0", tablePolicyDetails.Rows(0)("PO_CONCOPAYMENTPER"))
                    End If
                    If Not IsDBNull(tablePolicyDetails.Rows(0)("PO_OPCOPAYMENTPER")) Then
                        Me.txtCoPayProcPer.Value = tablePolicyDetails.Rows(0)("PO_OPCOPAYMENTPER")
                    End If
                    If Not IsDBNull(tablePolicyDetails.Rows(0)("PO_IPMAXLIMIT")) Then
                        Me.txtIPMaxLimit.Value = tablePolicyDetails.Rows(0)("PO_IPMAXLIMIT")
                    End If
                    If Not IsDBNull(tablePolicyDetails.Rows(0)("PO_IPCOPAYMENTPER")) Then
                        Me.txtIPCoPayPer.Value = tablePolicyDetails.Rows(0)("PO_IPCOPAYMENTPER")
                    End If
                    If Not IsDBNull(tablePolicyDetails.Rows(0)("PO_PHIPCOPAYMENTPER")) Then
                        Me.txtIPCoPayProcPer.Value = tablePolicyDetails.Rows(0)("PO_PHIPCOPAYMENTPER")
                    End If
                    If Not IsDBNull(tablePolicyDetails.Rows(0)("PON_MAXCEILING")) Then
                        Me.txtCoPayPerCelling.Value = tablePolicyDetails.Rows(0)("PON_MAXCEILING")
                    End If
                    If Not IsDBNull(tablePolicyDetails.Rows(0)("PO_OPDEDUCTPER")) Then
                        Me.txtDeductConsultPer.Value = tablePolicyDetails.Rows(0)("PO_OPDEDUCTPER")
                    End If
                    If Not IsDBNull(tablePolicyDetails.Rows(0)("PO_PRODEDUCTPER")) Then
                        Me.txtDeductProcPer.Value = tablePolicyDetails.Rows(0)("PO_PRODEDUCTPER")
                    End If
                    If Not IsDBNull(tablePolicyDetails.Rows(0)("PO_OPDEDUCTAMT")) Then
                        Me.txtDedAmtConsult.Value = tablePolicyDetails.Rows(0)("PO_OPDEDUCTAMT")
                    End If
                    If Not IsDBNull(tablePolicyDetails.Rows(0)("PO_PRODEDUCTAMT")) Then
                        Me.txtDedAmtProc.Value = tablePolicyDetails.Rows(0)("PO_PRODEDUCTAMT")
                    End If
                    If Not IsDBNull(tablePolicyDetails.Rows(0)("PO_PHCOPAYMENTPER")) Then
                        Me.txtcopaypharpers.Value = tablePolicyDetails.Rows(0)("PO_PHCOPAYMENTPER")
                    End If
                    ' The check is made on the ToString result, a String, so this block runs
                    ' whenever a policy row was found. The scheme code and description are set in
                    ' both visible and hidden fields before the three charge methods run in this
                    ' order.
                    If Not IsDBNull(tablePolicyDetails.Rows(0)("sc_code").ToString) Then
                        txtScheme.Value = tablePolicyDetails.Rows(0)("SCC_DESC").ToString
                        hidSchemeCode.Value = tablePolicyDetails.Rows(0)("sc_code").ToString
                        txtschemval.Value = tablePolicyDetails.Rows(0)("SCC_DESC").ToString
                        hdnschemecode.Value = tablePolicyDetails.Rows(0)("sc_code").ToString
                        hdnValidatemaxlimit.Value = tablePolicyDetails.Rows(0)("SCC_VALIDATEDEPTMAXLIMIT").ToString
                        hdnValidityDays.Value = tablePolicyDetails.Rows(0)("SCN_VALIDITYDAYS").ToString
                        schemewiseregistrationfee()
                        GetRegistrationorRenewalchrg()
                        GetAmount()
                    End If

                    ' "I" sets Individual and clears and disables the organisation box; "G" sets
                    ' Group and enables it. Any other type leaves the type fields unchanged.
                    If Not IsDBNull(tablePolicyDetails.Rows(0)("POC_TYPE")) Then
                        If tablePolicyDetails.Rows(0)("POC_TYPE") = "I" Then
                            Me.txtInsurType.Value = "Individual"
                            Me.hidInsType.Value = "I"
                            Me.txtInsOrganisation.Value = ""
                            _genfun.RunScript(Me, " $('#txtInsOrganisation').attr('disabled', 'disabled');", True)
                        ElseIf tablePolicyDetails.Rows(0)("POC_TYPE") = "G" Then
                            Me.txtInsurType.Value = "Group"
                            Me.hidInsType.Value = "G"
                            _genfun.RunScript(Me, " $('#txtInsOrganisation').removeAttr('disabled');", True)
                        End If
                    End If

                    ' "N" checks net co-pay for both OP and IP, and "G" checks gross for both. Any
                    ' other non-null value checks discount-after-co-pay. Each choice is set on the
                    ' server control and also by script, because the client state was reset above.
                    If Not IsDBNull(tablePolicyDetails.Rows(0)("POC_COPERBASEDON")) Then
                        If tablePolicyDetails.Rows(0)("POC_COPERBASEDON") = "N" Then
                            rdoCoPayNet.Checked = True
                            _genfun.RunScript(Me, " $('#rdoCoPayNet').prop('checked', true);", True)

                            rdoCoPayNetIP.Checked = True
                            _genfun.RunScript(Me, " $('#rdoCoPayNetIP').prop('checked', true);", True)

                        ElseIf tablePolicyDetails.Rows(0)("POC_COPERBASEDON") = "G" Then
                            rdoCoPayGross.Checked = True
                            _genfun.RunScript(Me, " $('#rdoCoPayGross').prop('checked', true);", True)

                            rdoCoPayGrossIP.Checked = True
                            _genfun.RunScript(Me, " $('#rdoCoPayGrossIP').prop('checked', true);", True)
                        Else
                            rdoDisAftCopay.Checked = True
                            _genfun.RunScript(Me, " $('#rdoDisAftCopay').prop('checked', true);", True)
                        End If
                    End If
                    txtPolicy.Focus()
                End If

            Else
                ' With no policy chosen, the OP limit, consult deduction amount, co-pay fields and
                ' insurance type are cleared and all co-pay radios are unchecked. IP limits, IP
                ' co-pay and the deduction percentages keep their values.
                Me.txtOPMaxLimit.Value = ""
                Me.txtDedAmtConsult.Value = ""
                Me.txtCoPayPer.Value = ""
                Me.txtCoPayProcPer.Value = ""
                Me.txtCoPayPerCelling.Value = ""
                Me.txtOPMaxLimit.Value = ""
                Me.txtInsurType.Value = ""

                Me.rdoCoPayGross.Checked = False
                Me.rdoCoPayNet.Checked = False
                Me.rdoCoPayGrossIP.Checked = False
                Me.rdoCoPayNetIP.Checked = False
                Me.rdoDisAftCopay.Checked = False
            End If
            LoadRights()
            _genfun.RunScript(Me, "calculate();", False)

            ' hidonlvld = "Y" shows the policy and Emirates ID images, and hidtopup = "Y" shows
            ' the top-up section.
            If Me.hidonlvld.Value = "Y" Then
                _genfun.RunScript(Me, "$('#imgpolicy').css('display', 'block');", True)
                _genfun.RunScript(Me, "$('#imgEmiratesID').css('display', 'block');", True)
            End If

            If Me.hidtopup.Value = "Y" Then
                _genfun.RunScript(Me, "$('#topupDIV').css('display', 'block');", True)
            End If

            ' hdntabid is set to 'fourth' before Tabsetting() runs, so the client tab logic keeps
            ' the fourth tab as current after the postback.
            _genfun.RunScript(Me, "$('#hdntabid').val('fourth');" + "Tabsetting();" + "SetToken();" + "ShowMandatory('" + HttpUtility.JavaScriptStringEncode(hfmenu.Value) + "');" + "SetDateFormat();", False)
            If chkcrosscnsltn.Checked = True And chkcrosscnsltn.Visible = True Then
                RunScript("$('#cmbrefdoctor').removeAttr('disabled');", True)
            Else
                cmbrefdoctor.Value = ""
                RunScript("$('#cmbrefdoctor').attr('disabled','disabled');", True)

            End If
            If hfmenu.Value = "R" Then
                _genfun.RunScript(Me, " $('#cmbrefdoctor').attr('disabled', 'disabled');", True)
                _genfun.RunScript(Me, " $('#srchregbtn').css('visibility','hidden'); $('#pateditbtn').css('visibility','hidden'); $('#lblmsgsearch').css('visibility','hidden'); ", True)
            Else
                _genfun.RunScript(Me, " $('#srchregbtn').css('visibility','visible'); $('#pateditbtn').css('visibility','visible'); $('#lblmsgsearch').css('visibility','visible');", True)
            End If

            ' The payment type combo is disabled and set to hidinspaymode, or to 'O' when that is
            ' empty. The fourth tab and tab_3_contents are made active. The value goes through
            ' JavaScriptStringEncode so a quote in it cannot end the script string.
            If hidinspaymode.Value <> "" Then
                _genfun.RunScript(Me, " $('#cmbPaymentType').attr('disabled', 'disabled'); $('#cmbPaymentType').val('" & HttpUtility.JavaScriptStringEncode(hidinspaymode.Value) & "'); $('#tabs_container > .tabs > li.active').removeClass('active'); $('#fourth').addClass('active'); $('#tabs_container > .tab_contents_container > div.tab_contents_active').removeClass('tab_contents_active'); $('#tab_3_contents').addClass('tab_contents_active');", True)
            Else
                _genfun.RunScript(Me, " $('#cmbPaymentType').attr('disabled', 'disabled'); $('#cmbPaymentType').val('O'); $('#tabs_container > .tabs > li.active').removeClass('active'); $('#fourth').addClass('active'); $('#tabs_container > .tab_contents_container > div.tab_contents_active').removeClass('tab_contents_active'); $('#tab_3_contents').addClass('tab_contents_active');", True)
            End If


            ' DisableOnSaving() is queued before the server-side DisableOnEditing("") runs.
            _genfun.RunScript(Me, "DisableOnSaving();", True)
            DisableOnEditing("")
        Catch ex As Exception
            ' This catch logs through the page's _genfun field instead of a new GenFunction.
            _genfun.AddToLogFile("Method : " + System.Reflection.MethodBase.GetCurrentMethod().Name + " , Exception: " + ex.Message + " Exception Path : " + HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub

#End Region

End Class
