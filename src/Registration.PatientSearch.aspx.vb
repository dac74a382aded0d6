Imports Cylaza.Mediware.CAS.SqlDataLayer
Imports System.Data
Imports Cylaza.Mediware.CAS.Domain
Imports Cylaza.Mediware.CAS.Core
Imports System.Reflection
Imports System.IO
Imports System.Web.Security
Imports System.Security
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.WebControls.WebControl
Imports System.Web.UI.HtmlControls
Imports System.Configuration
Imports System.Web.UI.Page
Imports System.Globalization
Imports System.Object
Imports System.String
Imports Microsoft.VisualBasic

Partial Public Class Registration
    Inherits System.Web.UI.Page

#Region "Button Event"
    ''' <summary>
    ''' Loads a searched patient into the registration form. It runs the advance-booking and visit
    ''' checks, fills visit, fee, document, due and employee details, and queues client scripts. An
    ''' early Exit Sub skips every later step.
    ''' </summary>
    Protected Sub btPatientSearch_ServerClick(sender As Object, e As EventArgs) Handles btPatientSearch.ServerClick
        Try
            Dim _patientBll As New PatientBLL()
            ' The normalized number is written back into the text box, so every later lookup in
            ' this method reads the converted value rather than what was typed.
            txtPatientID.Value = _patientBll.PatientNumberConvert(txtPatientID.Value)
            hidFromApp.Value = ""
            Dim AdvancebookingDt As DataTable = New DataTable
            Dim visitpopupstatus As Boolean = False
            Dim RegDate As DateTime
            _genfun.ConvertToDate(txtRegDate.Value, RegDate, "dd/MM/yyyy")
            hdnrpcslno.Value = ""
            Dim Advancebookingstatus As String
            ' Only the visit menu ("V") runs the advance-booking checks. Either of the two "Y"
            ' answers sets the popup flag, and a positive visit count opens its own dialog.
            If hfmenu.Value = "V" Then
                Advancebookingstatus = _registrationBLL.CheckAdvanceBook(RegDate, txtPatientID.Value, Session("HoCode"))
                If Advancebookingstatus = "Y" Then
                    visitpopupstatus = True
                End If
                Dim view As String

                view = New RegistrationBLL().CheckTokenorTime("")

                Advancebookingstatus = _registrationBLL.CheckAdvanceBookBlock(RegDate, txtPatientID.Value, "V", "", Session("HoCode"))
                If Advancebookingstatus = "Y" Then
                    visitpopupstatus = True
                End If

                Dim visitpopupcount As Integer = _registrationBLL.CheckVisitcountForPatient(RegDate, txtPatientID.Value)
                If visitpopupcount > 0 Then
                    _genfun.RunScript(Me, "ShowDialogForVisit();", False)
                End If

            End If
            ' The advance-patient dialog appears only when the request has no From value. In that
            ' case the whole loading block is skipped, but the rights, document, due and employee
            ' steps after it still run.
            If visitpopupstatus And (Request("From") = "" Or Request("From") = Nothing) Then
                _genfun.RunScript(Me, "ShowDialogForAdvancePatient();", False)
            Else
                'validation for patient admitted status
                If ValidAdmitted() Then
                    ClearPatientDetails()
                    Exit Sub
                'validation for Novisit status
                ElseIf CheckPatientMessage() = "Y" Then
                    ClearPatientDetails()
                    Exit Sub
                End If

                Dim referenceBLL As ReferenceBLL = New ReferenceBLL
                Dim ReferenceDt As DataTable = New DataTable
                Dim ReferenceDetails As String = ""
                ReferenceDt = referenceBLL.CheckReference(txtPatientID.Value)
                If ReferenceDt.Rows.Count > 0 Then
                    ' For example, ByDr "A" and ToDr "B" give "Reference request found for this
                    ' patient by Dr. A to Dr. B ". The text is encoded before it is placed inside
                    ' the script string.
                    ReferenceDetails = "Reference request found for this patient by Dr. " & ReferenceDt.Rows(0)("ByDr") & " to Dr. " & ReferenceDt.Rows(0)("ToDr") & " "
                    _genfun.RunScript(Me, "ShowError('Warning','" & HttpUtility.JavaScriptStringEncode(ReferenceDetails) & "');", True)
                End If

                Dim ODDt As DataTable = New DataTable
                Dim VisitCount As String = ""
                ODDt = _registrationBLL.Getvisitkeydetails(txtPatientID.Value, Session("HoCode"))
                ' Only visit-key rows whose VSC_FROM is 'V' are counted. The count goes into a
                ' hidden field for the client.
                VisitCount = ODDt.Select("[VSC_FROM]='V'").Count
                hdnvisitcount.Value = VisitCount.ToString()
                If txtPatientID.Value <> "" Then
                    'if not next visit, validation for patient expired
                    If Not ValidationForRevisit() Then
                        Exit Sub
                    End If
                End If
                Dim pharmacystaus = _registrationBLL.CheckPharmacyDuePatient(txtPatientID.Value, hfmhcode.Value)
                ' Any answer other than "False" or "0" moves focus back to the patient ID. Loading
                ' still continues.
                If pharmacystaus <> "False" AndAlso pharmacystaus <> "0" Then
                    txtPatientID.Focus()
                End If

                ' hfPatientID is set before LoadPatient runs, and the credit-limit handler is
                ' called only when loading filled a customer code.
                hfPatientID.Value = txtPatientID.Value
                LoadPatient("")
                If Not hidCustCode.Value = "" Then
                    btncreditlmit_ServerClick(sender, e)
                End If

                ' The registration date is replaced with the server date. The fee calculation and
                ' the doctor-leave check below both read this reset value, not the date the user
                ' entered.
                Dim registrationStringDate As String = New BillRefundBLL().GetDate()
                Dim registrationdate As Date
                _genfun.ConvertToDate(registrationStringDate, registrationdate, "dd/MM/yyyy")
                txtRegDate.Value = registrationdate.ToString("dd/MM/yyyy", CultureInfo.InvariantCulture)

                ' The open-visit details load only for the visit menu when the page did not come
                ' from an appointment and no booking serial is held. Every other case takes the
                ' pending-requisition path.
                If hfmenu.Value = "V" And Not (Request("From") = "Appointment" Or Request("From") = "Appm" Or Not hdnbkslno.Value.Trim = "") Then
                    LoadOPVisitDetails()
                Else
                    Dim pendingVisitReq As DataTable = New RegistrationBLL().GetPendingvistRequisition(hdnvsreqslno.Value)
                    If Request("From") = "PendindVisitRequisition" Then
                        chkcrosscnsltn.Checked = True
                        hidPendReq.Value = "Y"
                    Else
                        chkcrosscnsltn.Checked = False
                        hidPendReq.Value = "N"
                    End If

                    If pendingVisitReq.Rows.Count > 0 Then
                        ' The last control of the repeater is its footer, and Controls(0) is the
                        ' footer's content. The requisition's doctor and department are written
                        ' there.
                        Dim item As Control = RptRegistration.Controls(RptRegistration.Controls.Count - 1).Controls(0)
                        DirectCast(item.FindControl("txtDoctor"), HtmlInputText).Value = pendingVisitReq.Rows(0)("DOC_NAME").ToString()
                        DirectCast(item.FindControl("hdfFootDoctor"), HtmlInputHidden).Value = pendingVisitReq.Rows(0)("do_code").ToString()
                        DirectCast(item.FindControl("hidFootDoCode"), HtmlInputHidden).Value = pendingVisitReq.Rows(0)("do_code").ToString()
                        hfDoCode.Value = pendingVisitReq.Rows(0)("do_code").ToString()
                        hfDoCname.Value = pendingVisitReq.Rows(0)("DOC_NAME").ToString()
                        DirectCast(item.FindControl("txtdepartment"), HtmlInputText).Value = pendingVisitReq.Rows(0)("DPC_DESC").ToString()
                        DirectCast(item.FindControl("hdndpcode"), HtmlInputHidden).Value = pendingVisitReq.Rows(0)("DP_CODE").ToString()

                        ' The doctor handler runs after the footer and the hidden doctor fields
                        ' are filled, so it works with the requisition's doctor. The session box
                        ' is then cleared for fresh entry.
                        btDoctor_ServerClick(sender, e)
                        DirectCast(item.FindControl("txtSession"), HtmlInputText).Value = ""
                        DirectCast(item.FindControl("txtSession"), HtmlInputText).Focus()
                        item = Nothing
                    End If

                End If

                btnorgcredit_ServerClick(sender, e)
                linkedPatient(txtPatientID.Value)

                tab_1_contents.Disabled = False
                tab_2_contents.Disabled = False

                Dim OPCheck As DataTable = New DataTable
                Dim blRegisterPatientFee As String = ""
                Dim DoRegFee As String = ""
                If hfmenu.Value = "V" Then

                    Dim detailsTABL = New DataTable()
                    Dim detailsnweTABL = New DataTable()
                    detailsTABL = _registrationBLL.GetOPFeeDetails(hfmhcode.Value)
                    Dim opRenewal As Decimal = 0.0
                    If detailsTABL.Rows.Count > 0 Then
                        ' billDate is joined to the current time, and the string is converted to
                        ' Date implicitly. That conversion follows the current culture's date
                        ' format.
                        _genfun.ConvertToDate(txtRegDate.Value, billDate, "dd/MM/yyyy")
                        Dim reg As String = billDate & " " & TimeOfDay.ToString("h:mm:ss tt")
                        Dim regDateTime As Date = reg
                        Dim CheckAdvance As String = _registrationBLL.CheckAdvanceBookingOfPatient(regDateTime, txtPatientID.Value, hfmhcode.Value)

                        'check this patient for renewal or not
                        If CheckAdvance = "N" Then
                            If detailsTABL.Rows(0)("OPN_RENFEE").ToString <> "" Then
                                renewalFee = detailsTABL.Rows(0)("OPN_RENFEE").ToString()
                            End If
                            Dim RenewalStatus As String = ""
                            Dim Renewaltype As String = ""
                            Dim Renewalperiod As String = ""
                            Dim Patientrenewaltypedt As DataTable
                            Patientrenewaltypedt = _registrationBLL.GetPatientRegistrationDetails()
                            If Patientrenewaltypedt.Rows.Count > 0 Then
                                Renewaltype = Patientrenewaltypedt.Rows(0)("OPC_RENTYPE").ToString
                                Renewalperiod = Patientrenewaltypedt.Rows(0)("OPN_RENPRD").ToString
                            End If
                            ' The renewal check compares PatientrenewalDate with now, using the
                            ' configured period and type. This method does not set that field.
                            RenewalStatus = _registrationBLL.CheckRenewalOfPatient(PatientrenewalDate, Date.Now, Renewalperiod, Renewaltype)
                            ' Only status "1" loads the patient type's fee flags. Otherwise
                            ' DoRegFee stays "", so the amount ends at 0.
                            If RenewalStatus = "1" Then
                                ' getting state value for patient
                                OPCheck = _registrationBLL.CheckPatientFee(cmbPatientType.SelectedValue)
                                If OPCheck.Rows.Count > 0 Then

                                    blRegisterPatientFee = OPCheck.Rows(0)("ptc_feetype").ToString
                                    ptc_feetype = OPCheck.Rows(0)("ptc_feetype").ToString
                                    DoRegFee = OPCheck.Rows(0)("ptc_addregfee").ToString
                                    ptc_addregfee = OPCheck.Rows(0)("ptc_addregfee").ToString
                                End If
                            Else
                                txtRegRenewalAmt.Value = 0
                            End If
                            'calculate renewal amount

                            If DoRegFee = "Y" Then
                                'getting feed details for doctor
                                detailsnweTABL = _registrationBLL.GetDoctorFeeForRenewal(hfDoCode.Value, hfmhcode.Value)
                                If detailsnweTABL.Rows.Count > 0 Then
                                    ' The doctor's renewal fee wins unless it is "0". Then the
                                    ' hospital default applies: DON_RENFEE "0" and OPN_RENFEE
                                    ' "150" give 150.
                                    If detailsnweTABL.Rows(0)("DON_RENFEE").ToString <> "0" Then
                                        renewalFee = detailsnweTABL.Rows(0)("DON_RENFEE").ToString
                                        txtRegRenewalAmt.Value = renewalFee
                                    ElseIf detailsTABL.Rows(0)("OPN_RENFEE").ToString <> "" Then
                                        renewalFee = Convert.ToDecimal(detailsTABL.Rows(0)("OPN_RENFEE").ToString)
                                        txtRegRenewalAmt.Value = renewalFee
                                    End If
                                End If
                            Else
                                ' Reached when the patient type does not add the registration fee,
                                ' or when renewal is not due.
                                txtRegRenewalAmt.Value = 0
                            End If
                        Else
                            'calculate advance amount
                            If detailsTABL.Rows(0)("OPN_ADVFEE").ToString = "" Then
                                ' A blank advance fee counts as zero.
                                advFee = 0.0
                            Else
                                advFee = detailsTABL.Rows(0)("OPN_ADVFEE").ToString
                            End If
                            ' renewalFee is assigned only in the renewal branch, so here it keeps
                            ' the value it already held. For example, "100" plus 50 gives 150.
                            txtRegRenewalAmt.Value = Convert.ToDecimal(renewalFee) + Convert.ToDecimal(advFee)
                        End If

                    End If
                End If

                ' These three run after the renewal amount is set, so they read the final value.
                GetRegistrationorRenewalchrg()

                GetAmount()

                GetLastFeeDetails()

                btDeletePatient.Disabled = False
                Dim FromPage As String = hfmenu.Value
                _genfun.RunScript(Me, "Tabsetting();SetToken();", False)
                _genfun.RunScript(Me, "SetDateFormat();ShowMandatory('" & HttpUtility.JavaScriptStringEncode(hfmenu.Value) & "');", False)

                'Second call for mandatory field non visible after checking visit frame value cmb doctor
                If chkcrosscnsltn.Checked And chkcrosscnsltn.Visible = True Then
                    'running for enabling ref doctor dd
                    RunScript("$('#cmbrefdoctor').removeAttr('disabled');", True)
                Else
                    'clear ref doctor dd selection
                    cmbrefdoctor.Value = ""
                    'running for disabling ref doctor dd
                    RunScript("$('#cmbrefdoctor').attr('disabled','disabled');", True)
                End If
            End If
            ' LoadRights and calculate() run on both the popup path and the full loading path.
            LoadRights()
            _genfun.RunScript(Me, "calculate();", False)

            Dim doctorOnLeaveDt As New DataTable
            Dim docBLL As New DoctorBLL
            Dim regDt As DateTime
            _genfun.ConvertToDate(txtRegDate.Value, regDt, "dd/MM/yyyy")

            ' Only the first visit row's doctor and session are checked. When the leave block flag
            ' is "Y", the rows are cleared by binding an empty table. Otherwise only a warning is
            ' shown.
            If RptRegistration.Items.Count > 0 Then
                doctorOnLeaveDt = docBLL.CheckDoctorLeave(regDt, DirectCast(RptRegistration.Items(0).FindControl("hidDoCode"), HtmlInputHidden).Value, DirectCast(RptRegistration.Items(0).FindControl("hidSessionCode"), HtmlInputHidden).Value, hfmhcode.Value)
                If doctorOnLeaveDt.Rows.Count > 0 Then
                    If doctorOnLeaveDt.Rows(0)("LeaveStatus").ToString = "Y" And hdnBlockVisitLeave.Value = "Y" Then
                        _genfun.RunScript(Me, "ShowError('Warning','Doctor is on leave');", True)
                        Dim dt As New DataTable
                        RptRegistration.DataSource = dt
                        RptRegistration.DataBind()

                    Else
                        If doctorOnLeaveDt.Rows(0)("LeaveStatus").ToString = "Y" Then
                            _genfun.RunScript(Me, "ShowError('Warning','Doctor is on leave');", True)
                        End If
                    End If
                End If
            End If

            'Document Addition
            Dim setBLL As New SettingsBLL
            Dim HSDto As HospitalSettingsDto
            HSDto = New HospitalSettingsDto
            HSDto = setBLL.GetHospitalSettings()
            Dim PatientDocFolder As String = ""
            PatientDocFolder = ConfigurationManager.AppSettings("PatientFileFolder")
            ' A missing setting falls back to "PatientDocs/". An empty setting gives no folder.
            ' Any other value gets a trailing slash.
            If IsNothing(PatientDocFolder) Then
                PatientDocFolder = "PatientDocs/"
            ElseIf String.IsNullOrEmpty(PatientDocFolder) Then
                PatientDocFolder = ""
            Else
                PatientDocFolder = PatientDocFolder + "/"
            End If

            Dim rptIDtbl As New DataTable
            rptIDtbl = _registrationBLL.GetIDproofpat(txtPatientID.Value)
            Dim dtPatientDocs As New DataTable
            Dim drPatientDocs As DataRow

            Dim i As Integer = 1
            Dim j As Integer = 0
            dtPatientDocs.Columns.Add("Slno")
            dtPatientDocs.Columns.Add("cardID")
            dtPatientDocs.Columns.Add("cardType")
            dtPatientDocs.Columns.Add("cardTypecode")
            dtPatientDocs.Columns.Add("fileName")
            dtPatientDocs.Columns.Add("filePath")
            dtPatientDocs.Columns.Add("Edit")

            dtPatientDocs.Clear()
            ' Serial numbers start at 1 and follow the order of the rows returned.
            For Row = 0 To rptIDtbl.Rows.Count - 1
                drPatientDocs = dtPatientDocs.NewRow()
                drPatientDocs("Slno") = i
                drPatientDocs("cardID") = rptIDtbl.Rows(Row)("PTC_IDNUMBER").ToString()
                drPatientDocs("cardType") = rptIDtbl.Rows(Row)("CARDTYPE").ToString()
                drPatientDocs("cardTypecode") = rptIDtbl.Rows(Row)("ID_CODE").ToString()
                drPatientDocs("fileName") = rptIDtbl.Rows(Row)("PTC_FILENAME").ToString()
                ' The file path is built from the hospital image path, the folder, the patient
                ' number, "IDCards" and the stored file name.
                drPatientDocs("filePath") = HSDto.WebImagePath + "/" + PatientDocFolder + "/" + txtPatientID.Value + "/IDCards/" + rptIDtbl.Rows(Row)("PTC_FILENAME").ToString()
                drPatientDocs("Edit") = ""
                dtPatientDocs.Rows.Add(drPatientDocs)
                i = i + 1
            Next
            rptdocuments.DataSource = dtPatientDocs
            rptdocuments.DataBind()

            ' The footer row, the last repeater control, holds the card-type drop-down for adding
            ' a new document.
            Dim listitem As Control = rptdocuments.Controls(rptdocuments.Controls.Count - 1).Controls(0)
            ' The list starts with "' '" and each shown card type is appended with its quotes
            ' doubled. For example, codes A1 and B2 give "' ','A1','B2'".
            Dim CityCodeList As String = "' '"
            Dim k As Integer
            With rptdocuments
                dtPatientDocs.Clear()
                For k = 0 To rptdocuments.Items.Count - 1
                    CityCodeList = CityCodeList + "," + "'" + DirectCast(.Items(k).FindControl("hidcardTypecode"), HtmlInputHidden).Value.Replace("'", "''") + "'"
                Next
            End With
            Dim Cards As DataTable
            Cards = _registrationBLL.GetIDproofmaster(CityCodeList, "")
            DirectCast(listitem.FindControl("dropID"), HtmlSelect).DataSource = Cards
            ' The second column of the result is shown as text, and the first column is used as
            ' the value.
            DirectCast(listitem.FindControl("dropID"), HtmlSelect).DataTextField = Cards.Columns(1).ToString()
            DirectCast(listitem.FindControl("dropID"), HtmlSelect).DataValueField = Cards.Columns(0).ToString()
            DirectCast(listitem.FindControl("dropID"), HtmlSelect).DataBind()
            ' The footer shows the next serial number, for example 3 when two documents are
            ' listed.
            DirectCast(listitem.FindControl("lblfootslno"), HtmlGenericControl).InnerHtml = rptdocuments.Items.Count + 1
            listitem = Nothing

            'hide search button after check from menu call
            If (hfmenu.Value = "R") Then
                ' The registration menu ("R") disables the referring doctor and hides the search
                ' and edit controls. Every other menu shows them.
                _genfun.RunScript(Me, " $('#cmbrefdoctor').attr('disabled', 'disabled');", True)
                _genfun.RunScript(Me, " $('#srchregbtn').css('visibility','hidden'); $('#pateditbtn').css('visibility','hidden'); $('#lblmsgsearch').css('visibility','hidden'); ", True)
            Else
                _genfun.RunScript(Me, " $('#srchregbtn').css('visibility','visible'); $('#pateditbtn').css('visibility','visible'); $('#lblmsgsearch').css('visibility','visible');", True)
            End If

            If hfmenu.Value = "V" Then
                Dim objOPBillBLL As New OPBillBLL
                Dim labOutlet As DataTable

                Dim CntVisitReq As Integer = 0
                Dim PendReqAlt As String = "N"
                Dim VisitreqDt As DataTable
                Dim PendingReqDept As String
                labOutlet = objOPBillBLL.GetLabOutlet(Session("HoCode").ToString())
                ' Rows(0) requires at least one lab outlet row. An empty table throws, and the
                ' catch shows the generic load error.
                VisitreqDt = objOPBillBLL.GetPendingRequestDetails(txtPatientID.Value, Date.Now, labOutlet.Rows(0)("OPC_BILLCOUNTER").ToString(), "", "", "V")
                If Not IsNothing(VisitreqDt) Then
                    If VisitreqDt.Rows.Count > 0 Then
                        CntVisitReq = VisitreqDt.Rows.Count
                        VisitreqDt.Select()
                        ' The sixth column of each pending request is read and duplicates are
                        ' removed. These department names make up the alert text.
                        Dim PendingReqPut As String() = (From row In VisitreqDt.Rows Select dept = CType(row, DataRow).Item(5).ToString()).Distinct.ToArray()

                        ' The names are joined with commas, e.g. {"X","Y"} gives "X,Y".
                        ' PendingReqDept starts as Nothing, and VB concatenation treats that as an
                        ' empty string.
                        For i = 0 To PendingReqPut.Length() - 1
                            If i = PendingReqPut.Length() - 1 Then
                                PendingReqDept = PendingReqDept + PendingReqPut(i)
                            Else
                                PendingReqDept = PendingReqDept + PendingReqPut(i) + ","
                            End If

                        Next
                    End If
                End If

                If CntVisitReq > 0 Then PendReqAlt = "Y"

                Dim DueAlertCheck As String
                DueAlertCheck = objOPBillBLL.DueAlertParameter()

                Dim DueAmt As Double
                ' When the due alert is off, DueAmt stays 0, so no due amount is shown below.
                If DueAlertCheck = "Y" Then
                    DueAmt = objOPBillBLL.GetDueAmount(txtPatientID.Value, Session("HoCode").ToString())
                End If

                Dim objRegBLL As New RegistrationBLL
                Dim dtPendingVisit As DataTable = objRegBLL.GetPendingVisitDetails(txtPatientID.Value)
                ' With open visits and the "U" layout, the pending-visit prompt is shown, carrying
                ' either the due text or 'N'. Otherwise a due amount shows its own dialog, and
                ' failing that, pending requests show the procedure alert.
                If dtPendingVisit.Rows.Count > 0 And hiduae.Value = "U" Then
                    If DueAmt > 0 Then
                        ' FormatNumber uses decimalCount digits without grouping. For example,
                        ' 1234.5 with 2 digits gives "1234.50", prefixed with the currency
                        ' notation.
                        _genfun.RunScript(Me, "$('#divVisit').text('Some previous visits are not closed, Do you want to show the non closed visit');ShowPendingVisits('" & HttpUtility.JavaScriptStringEncode(objOPBillBLL.GetCurrencyNotation() + " " + FormatNumber(DueAmt.ToString(), Convert.ToInt32(decimalCount), TriState.UseDefault, TriState.UseDefault, TriState.False)) & "','" & PendReqAlt & "','" & HttpUtility.JavaScriptStringEncode(PendingReqDept) & "');", False)
                    Else
                        _genfun.RunScript(Me, "$('#divVisit').text('Some previous visits are not closed, Do you want to show the non closed visit');ShowPendingVisits('N','" & PendReqAlt & "','" & HttpUtility.JavaScriptStringEncode(PendingReqDept) & "');", False)
                    End If
                Else
                    If DueAmt > 0 Then
                        _genfun.RunScript(Me, "ShowDueAmount('" & HttpUtility.JavaScriptStringEncode(objOPBillBLL.GetCurrencyNotation() + " " + FormatNumber(DueAmt.ToString(), Convert.ToInt32(decimalCount), TriState.UseDefault, TriState.UseDefault, TriState.False)) & "','" & PendReqAlt & "','" & HttpUtility.JavaScriptStringEncode(PendingReqDept) & "');", False)
                    Else
                        If PendReqAlt = "Y" Then
                            _genfun.RunScript(Me, "ShowPendingProcedure('" + HttpUtility.JavaScriptStringEncode(PendingReqDept) + "');", False)
                        End If
                    End If
                End If

            End If
            Dim dtPatDet As New DataTable
            dtPatDet = _registrationBLL.GetPatientEmployeeDetails(txtPatientID.Value)
            If dtPatDet.Rows.Count > 0 Then
                txtEDStaff.Text = dtPatDet.Rows(0).Item("Emc_Alias")
                txtEDAge.Text = dtPatDet.Rows(0).Item("Emn_Ageyrs")
                txtEDCompany.Text = dtPatDet.Rows(0).Item("Coc_Name")
                txtEDDepartment.Text = dtPatDet.Rows(0).Item("Dpc_Desc")
                txtEDDesignation.Text = dtPatDet.Rows(0).Item("Dsc_Desc")
                txtEDDoj.Text = _genfun.GetDateString(dtPatDet.Rows(0).Item("Emd_Doj"), "dd/MM/yyyy")
                txtEDName.Text = dtPatDet.Rows(0).Item("Emc_Name")
                ' A null Deppenduniq marks the patient as the employee. Otherwise the dependant's
                ' relation is shown.
                If Not IsDBNull(dtPatDet.Rows(0).Item("Deppenduniq")) Then
                    txtEDRelation.Text = dtPatDet.Rows(0).Item("Rec_Desc")
                Else
                    txtEDRelation.Text = "Employee"
                End If
                _genfun.RunScript(Me, "ShowPatientEmpDetail();", False)
            End If

            ' A booking serial from an appointment triggers the add-row button on the client, so
            ' the visit row is created automatically.
            If Request("Bkslno") <> "" And (Request("From") = "Appointment" Or Request("From") = "Appm" Or Not hdnbkslno.Value.Trim = "") Then
                _genfun.RunScript(Me, "$('#RptRegistration_imgAdd').click();", True)
            End If
            DisableOnEditing("")
        Catch ex As Exception
            ' Any failure is logged with the request URL, and only a generic message is shown.
            ' Steps that already ran keep their changes on the page.
            Dim _genfun As GenFunction = New GenFunction
            _genfun.AddToLogFile("Method : " + System.Reflection.MethodInfo.GetCurrentMethod().Name + " , Exception: " + ex.Message + " Exception Path : " + System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
            _genfun.RunScript(Me, "ShowError('Error','Unable to load patient details');", True)
        End Try

    End Sub
#End Region

End Class
