' Handles the patient advance button on the registration page. It runs admission, message and
' revisit checks, then loads the patient's record, visit count, credit and visit details. In visit
' mode it also works out the registration renewal or advance amount before the shared fee, amount
' and rights routines run. Values pass between steps through page fields and hidden inputs such as
' renewalFee, advFee, billDate and txtRegRenewalAmt. The handler ends by queuing client scripts
' that recalculate totals, set up tabs and toggle the referral doctor and search controls for the
' current menu mode.
Imports Cylaza.Mediware.CAS.Domain
Imports System.IO
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Partial Class Registration
    Inherits System.Web.UI.Page


    Protected Sub btPtAdvance_ServerClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles btPtAdvance.ServerClick
        Try

            ' An admitted patient, or one whose message check answers "Y", has the form cleared
            ' and ends the handler, so none of the loading below runs for them.
            If ValidAdmitted() Then
                ClearPatientDetails()
                Exit Sub
            End If
            If CheckPatientMessage() = "Y" Then
                ClearPatientDetails()
                Exit Sub
            End If

            Dim dtvisitkeyandvisitsts As New DataTable
            Dim CounseVisit As String
            CounseVisit = ""
            dtvisitkeyandvisitsts = _registrationBLL.Getvisitkeydetails(txtPatientID.Value, Session("HoCode"))

            ' Counts the visit rows whose VSC_FROM is 'V'; for example, three rows with two marked
            ' 'V' give 2, which is kept in hdnvisitcount across postbacks.
            CounseVisit = dtvisitkeyandvisitsts.Select("[VSC_FROM]='V'").Count
            hdnvisitcount.Value = CounseVisit.ToString

            ' Revisit validation applies only when a patient ID is entered; a failed check returns
            ' with the form as loaded so far.
            If Not txtPatientID.Value = "" Then
                If Not ValidationForRevisit() Then
                    Exit Sub
                End If
            End If

            'pharmacy due

            Dim result As String
            result = _registrationBLL.CheckPharmacyDuePatient(txtPatientID.Value, hfmhcode.Value)
            ' A pharmacy due only warns: any answer other than "False" or "0" is shown as the due
            ' amount, and loading continues.
            If result <> "False" And result <> "0" Then
                _genfun.RunScript(Me, "ShowError('Warning','The patient already have a due of Rs.  " & result & "');", False)
                txtPatientID.Focus()
            End If

            LoadPatient("")

            ' Reuses the credit limit button's click handler, passing this click's sender and
            ' arguments.
            btncreditlmit_ServerClick(sender, e)

            LoadOPVisitDetails()

            btnorgcredit_ServerClick(sender, e)
            tab_1_contents.Disabled = False
            tab_2_contents.Disabled = False

            Dim _PatientBLL As PatientBLL = New PatientBLL
            Dim RegistrationfeeBilling As String
            Dim ReissueFeeBilling As String
            '-------------------------------------------------Billing------------------------------
            Dim dtPatientfee As New DataTable
            RegistrationfeeBilling = ""
            ReissueFeeBilling = ""
            ' Renewal and advance billing is worked out only in visit mode ("V"); other modes
            ' leave txtRegRenewalAmt as it was.
            If hfmenu.Value = "V" Then
                Dim registrationAmount As Decimal

                Dim dtDoctorfee As New DataTable
                Dim dtDoctorRegfee As New DataTable

                dtDoctorfee = _registrationBLL.GetOPFeeDetails(hfmhcode.Value) 'New function for get the registration type(shortname--R(NewRegistration) or RR(Renewal Registration) and get renewal fee from OPM_CENTER)
                registrationAmount = 0.0
                If dtDoctorfee.Rows.Count > 0 Then

                    _genfun.ConvertToDate(txtRegDate.Value, billDate, "dd/MM/yyyy")

                    ' The booking moment is the registration date combined with the server's
                    ' current time of day.
                    Dim BookingDateTime As Date = billDate & " " & TimeOfDay.ToString("h:mm:ss tt")
                    Dim advance As String
                    advance = _registrationBLL.CheckAdvanceBookingOfPatient(BookingDateTime, txtPatientID.Value, hfmhcode.Value)
                    ' "N" means no advance booking exists at that moment, so the renewal path
                    ' applies; any other answer takes the advance fee path below.
                    If advance = "N" Then

                        If Not dtDoctorfee.Rows(0)("OPN_RENFEE").ToString = "" Then
                            renewalFee = dtDoctorfee.Rows(0)("OPN_RENFEE").ToString
                        End If

                        Dim result1 As String = ""
                        Dim renType As String = ""
                        Dim PeriodType As String = ""
                        Dim renewalPeriod As String = ""
                        Dim dtPatientReg As DataTable
                        dtPatientReg = _registrationBLL.GetPatientRegistrationDetails()
                        If dtPatientReg.Rows.Count > 0 Then
                            renType = dtPatientReg.Rows(0)("OPC_RENTYPE").ToString
                            renewalPeriod = dtPatientReg.Rows(0)("OPN_RENPRD").ToString
                        End If
                        ' If no registration settings row is returned, renewalPeriod stays empty
                        ' and CInt throws. The rest of the handler is then skipped and the error
                        ' is logged and reported to the user.
                        result1 = _registrationBLL.CheckRenewalOfPatient(PatientrenewalDate, Date.Now, CInt(renewalPeriod), renType)

                        ' "1" from the renewal check means renewal is due, and only then is the
                        ' patient type's fee row read, so ReissueFeeBilling can be "Y" only on
                        ' this path.
                        If result1 = "1" Then

                            ' The fee type and add-registration flag are also stored in page
                            ' fields, not just the locals used here.
                            dtPatientfee = _registrationBLL.CheckPatientFee(Me.cmbPatientType.SelectedValue)
                            If dtPatientfee.Rows.Count > 0 Then
                                RegistrationfeeBilling = dtPatientfee.Rows(0)("ptc_feetype").ToString
                                ptc_feetype = dtPatientfee.Rows(0)("ptc_feetype").ToString
                                ReissueFeeBilling = dtPatientfee.Rows(0)("ptc_addregfee").ToString
                                ptc_addregfee = dtPatientfee.Rows(0)("ptc_addregfee").ToString
                            End If
                        Else
                            txtRegRenewalAmt.Value = 0
                        End If
                        If ReissueFeeBilling = "Y" Then
                            dtDoctorRegfee = _registrationBLL.GetDoctorFeeForRenewal(hfDoCode.Value, hfmhcode.Value)
                            If dtDoctorRegfee.Rows.Count > 0 Then
                                ' A doctor-specific renewal fee is used unless it is "0", in which
                                ' case OPN_RENFEE from the fee details is used if present; for
                                ' example, DON_RENFEE "0" and OPN_RENFEE "150" set the amount to
                                ' 150.
                                If Not dtDoctorRegfee.Rows(0)("DON_RENFEE").ToString = "0" Then


                                    renewalFee = dtDoctorRegfee.Rows(0)("DON_RENFEE").ToString
                                    txtRegRenewalAmt.Value = renewalFee
                                Else
                                    If Not dtDoctorfee.Rows(0)("OPN_RENFEE").ToString = "" Then
                                        renewalFee = Convert.ToDecimal(dtDoctorfee.Rows(0)("OPN_RENFEE").ToString)
                                        txtRegRenewalAmt.Value = renewalFee
                                    End If
                                End If
                            End If
                        Else
                            txtRegRenewalAmt.Value = 0
                        End If
                    Else

                        ' An empty advance fee counts as zero.
                        If dtDoctorfee.Rows(0)("OPN_ADVFEE").ToString = "" Then
                            advFee = Convert.ToDecimal(0.0)
                        Else
                            advFee = CDec(dtDoctorfee.Rows(0)("OPN_ADVFEE").ToString)
                        End If

                        ' On the advance path the amount is renewalFee as it currently stands plus
                        ' the advance fee; for example, 100 and 50 give 150.
                        txtRegRenewalAmt.Value = (Convert.ToDecimal(renewalFee) + Convert.ToDecimal(advFee))

                    End If
                End If
            End If

            ' Runs after the billing block has settled txtRegRenewalAmt for this patient.
            GetRegistrationorRenewalchrg()

            'Net Amount Calculation
            GetAmount()

            GetLastFeeDetails()
            LoadRights()

            ' calculate() is queued for the browser so totals are recomputed client-side once the
            ' page renders.
            _genfun.RunScript(Me, "calculate();", False)
            btDeletePatient.Disabled = False

            Dim mnu As String
            mnu = hfmenu.Value

            ' The menu value is JavaScript-encoded before it is placed inside the quoted
            ' ShowMandatory argument.
            _genfun.RunScript(Me, "Tabsetting();SetToken();SetDateFormat();ShowMandatory('" & HttpUtility.JavaScriptStringEncode(hfmenu.Value) & "');", False)

            ' The referral doctor list is usable only when cross consultation is both visible and
            ' checked; otherwise its value is cleared and it is disabled.
            If chkcrosscnsltn.Checked = True And chkcrosscnsltn.Visible = True Then
                RunScript("$('#cmbrefdoctor').removeAttr('disabled');", True)
            Else
                cmbrefdoctor.Value = ""
                RunScript("$('#cmbrefdoctor').attr('disabled','disabled');", True)
            End If


            Dim DtDoctorDetails As New DataTable
            Dim _doctorBLL As New DoctorBLL
            Dim textdate As Date

            _genfun.ConvertToDate(Me.txtRegDate.Value, textdate, "dd/MM/yyyy")

            ' Leave is checked on the registration date for the doctor and session of the first
            ' listed row only.
            If RptRegistration.Items.Count > 0 Then
                DtDoctorDetails = _doctorBLL.CheckDoctorLeave(textdate, DirectCast(RptRegistration.Items(0).FindControl("hidDoCode"), HtmlInputHidden).Value, DirectCast(RptRegistration.Items(0).FindControl("hidSessionCode"), HtmlInputHidden).Value, hfmhcode.Value)
                If DtDoctorDetails.Rows.Count > 0 Then
                    ' When visits on leave days are blocked, the doctor rows are removed by
                    ' binding an empty table; otherwise the leave only produces a warning.
                    If DtDoctorDetails.Rows(0)("LeaveStatus").ToString = "Y" And hdnBlockVisitLeave.Value = "Y" Then
                        _genfun.RunScript(Me, "ShowError('Warning','Doctor is on leave');", False)
                        Dim dtdoc As New DataTable
                        RptRegistration.DataSource = dtdoc
                        RptRegistration.DataBind()
                    ElseIf DtDoctorDetails.Rows(0)("LeaveStatus").ToString = "Y" Then

                        _genfun.RunScript(Me, "ShowError('Warning','Doctor is on leave');", False)
                    End If
                End If
            End If

            ' Mode "R" disables the referral doctor even if cross consultation enabled it above,
            ' and it hides the search and edit buttons that other modes show.
            If hfmenu.Value = "R" Then
                _genfun.RunScript(Me, " $('#cmbrefdoctor').attr('disabled', 'disabled');", True)
                _genfun.RunScript(Me, " $('#srchregbtn').css('visibility','hidden'); $('#pateditbtn').css('visibility','hidden'); $('#lblmsgsearch').css('visibility','hidden'); ", True)
            Else
                _genfun.RunScript(Me, " $('#srchregbtn').css('visibility','visible'); $('#pateditbtn').css('visibility','visible'); $('#lblmsgsearch').css('visibility','visible');", True)

            End If

            ' Editing restrictions are applied last, once the patient, fees and client scripts are
            ' in place.
            DisableOnEditing("")

        Catch ex As Exception
            ' Errors are logged and a message is shown, and the page renders with whatever had been
            ' loaded before the failure.
            _genfun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
            _genfun.RunScript(Me, "ShowError('Warning','Patient details could not be loaded completely. Please try again.');", False)
        End Try

    End Sub

End Class
