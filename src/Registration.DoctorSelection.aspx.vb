' Handles the doctor button on the registration page by taking the doctor code typed into the
' repeater footer, refusing it if an existing row already has that doctor, and otherwise filling
' the footer with that doctor's fee, consulting room, discount and tax figures. Fee data comes
' from DoctorBLL.GetDoctorFee as a comma-separated ConsultFee string and from
' RegistrationBLL.GetOPFeeDetails, whose registration, special and advance values go into
' page-level fields. The discount is worked out along one of several paths, chosen by menu mode,
' the insurance check box and co-pay radio buttons, or the basis code of checked insurance grid
' rows. Client scripts are then queued to refresh tabs, tokens, totals and button states, and any
' exception is logged and shown as a warning.
Option Explicit On
Imports System.Data.SqlClient
Imports System.IO
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls
Imports System.Data
Imports System.Web.Services
Imports Cylaza.Mediware.CAS.Core

Imports Cylaza.Mediware.CAS.SqlDataLayer
Imports Cylaza.Mediware.CAS.Domain

Partial Public Class Registration
    Inherits System.Web.UI.Page
    Implements System.Web.SessionState.IRequiresSessionState
    Protected Sub btDoctor_ServerClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles btDoctor.ServerClick
        Try
            Dim oDoctorBll As New DoctorBLL
            Dim dt As New DataTable
            Dim FeeStr() As String
            Dim Dtpfee As DataTable
            Dim conRegBill As New RegistrationBLL
            Dim objreg As AppSettings = New AppSettings
            Dim DisAmt As Decimal
            ' A new patient number is generated unless the menu value is "V" or the request's from
            ' value is one of the three listed sources; in those cases txtPatientID keeps its
            ' current value for the fee lookup below.
            If Not hfmenu.Value = "V" And Not Request("from") = "PendindVisitRequisition" And Not Request("from") = "OPVisitEntrySearch" And Not Request("from") = "Patientsearch" Then
                Dim objregis As New RegistrationBLL
                txtPatientID.Value = objregis.GeneratePatientNo(Nothing, hfDPshortcode.Value)
            End If
            Dim DoCode As String = ""
            Dim flagone As Boolean = False
            ' The footer template is the first child of the repeater's last control, and every
            ' footer input in this handler is found through it.
            With RptRegistration.Controls(RptRegistration.Controls.Count - 1).Controls(0)
                DoCode = CType(.FindControl("hidFootDoCode"), HtmlInputHidden).Value
            End With
            Dim i As Integer
            Dim strtrid As String
            ' Each row whose hidden doctor code equals the footer code sets flagone and clears
            ' that row's background colour. With no rows the loop does nothing and flagone stays
            ' False.
            For i = 0 To RptRegistration.Items.Count - 1
                If DoCode = CType(RptRegistration.Items(i).FindControl("hidDoCode"), HtmlInputHidden).Value Then
                    flagone = True
                    Dim tr As HtmlTableRow = CType(RptRegistration.Items(i).FindControl("rwSeleceted"), HtmlTableRow)
                    strtrid = tr.ID
                    tr.Style(HtmlTextWriterStyle.BackgroundColor) = ""
                End If
            Next
            ' On a duplicate doctor the footer doctor fields are emptied, the warning is shown and
            ' the handler returns before any fee lookup, so no other footer value changes.
            If flagone = True Then
                With RptRegistration.Controls(RptRegistration.Controls.Count - 1).Controls(0)
                    CType(.FindControl("txtDoctor"), HtmlInputText).Value = ""
                    CType(.FindControl("hdfFootDoctor"), HtmlInputHidden).Value = ""
                    CType(.FindControl("hidFootDoCode"), HtmlInputHidden).Value = ""
                End With
                _genfun.RunScript(Me, "Tabsetting();SetToken();ShowMandatory('" & HttpUtility.JavaScriptStringEncode(hfmenu.Value) & "');", False)
                _genfun.RunScript(Me, "ShowError('Warning','Duplicate doctor');", False)
                Exit Sub
            End If

            Dim dtfromdate As DateTime
            ' The registration date is parsed as dd/MM/yyyy and passed to GetDoctorFee as the fee
            ' date.
            _genfun.ConvertToDate(txtRegDate.Value, dtfromdate, "dd/MM/yyyy")

            ' This check reads hfDoCode rather than the footer code and only queues a warning;
            ' processing goes on to the fee lookup either way.
            If Me.GetNonConsultingDays(hfDoCode.Value, hfmhcode.Value) = True Then
                _genfun.RunScript(Me, "Tabsetting();SetToken();ShowMandatory('" & HttpUtility.JavaScriptStringEncode(hfmenu.Value) & "');", False)
                _genfun.RunScript(Me, "ShowError('Warning','Doctor has no consulting days');", False)
            End If
            ' When hdnedit is "S" the visit serial number is passed as empty, otherwise
            ' hdnvisitslno is passed. The cross-consultation box is sent as "Y" or "N".
            If hdnedit.Value = "S" Then
                dt = oDoctorBll.GetDoctorFee(txtPatientID.Value, DoCode, "", dtfromdate, hdnschemecode.Value, cmbPatientType.SelectedValue, hfmhcode.Value, cmbChartFor.SelectedValue, If(chkcrosscnsltn.Checked, "Y", "N"))
            Else
                dt = oDoctorBll.GetDoctorFee(txtPatientID.Value, DoCode, hdnvisitslno.Value, dtfromdate, hdnschemecode.Value, cmbPatientType.SelectedValue, hfmhcode.Value, cmbChartFor.SelectedValue, If(chkcrosscnsltn.Checked, "Y", "N"))
            End If
            ' From the first OP fee row, regFee and advFee are copied when their columns are
            ' non-empty, and splFee is set to 0.00 when its column has a value. With no row, all
            ' three keep their earlier values.
            Dtpfee = conRegBill.GetOPFeeDetails(hfmhcode.Value)
            If Dtpfee.Rows.Count > 0 Then
                If Dtpfee.Rows(0).Item("opn_regfee").ToString <> "" Then
                    regFee = Dtpfee.Rows(0).Item("opn_regfee").ToString
                End If
                If Dtpfee.Rows(0).Item("opn_splfee").ToString <> "" Then
                    splFee = "0.00"
                End If
                If Dtpfee.Rows(0).Item("opn_advfee").ToString <> "" Then
                    advFee = Dtpfee.Rows(0).Item("opn_advfee").ToString
                End If
            End If
            ' When GetDoctorFee returns no rows, the footer fee fields stay as they were and only
            ' the rights and script steps after this block run.
            If dt.Rows.Count > 0 Then
                With RptRegistration.Controls(RptRegistration.Controls.Count - 1).Controls(0)
                    ''------------Dr Cons Room---------------
                    Dim dtroomcode As DataTable
                    Dim dtdateadd As DateTime
                    _genfun.ConvertToDate(txtRegDate.Value, dtdateadd, "dd/MM/yyyy")
                    ' The first consulting room row fills the visible room text and both hidden
                    ' room codes. With no row those controls keep their previous values.
                    dtroomcode = New RegistrationBLL().GetDoctorsConsultingRoom(dtdateadd, hfmhcode.Value, hfopdcCode.Value, "", DoCode)
                    If dtroomcode.Rows.Count > 0 Then
                        CType(.FindControl("txtConsultingRoom"), HtmlInputText).Value = dtroomcode.Rows(0).Item("consultdesc").ToString
                        CType(.FindControl("hdfFootConsultingRoom"), HtmlInputHidden).Value = dtroomcode.Rows(0).Item("crc_code").ToString
                        CType(.FindControl("hidFootConRoomCode"), HtmlInputHidden).Value = dtroomcode.Rows(0).Item("crc_code").ToString
                    End If
                    ' ConsultFee holds comma-separated parts used by position: 0 is the consult
                    ' fee, 1 the discount percent, 2 the value for hidactfeedslno, 4 the
                    ' first-consult fee type, 5 a pd code and 6 a fee flag. Part 3 is not read
                    ' here. A value with fewer than seven parts throws on indexing, and the Catch
                    ' block below logs that error and shows a warning.
                    FeeStr = dt.Rows(0).Item("ConsultFee").Split(",")
                    ' An empty consult fee leaves txtConsultFee, hfConsultFee and splFee as they
                    ' were.
                    If FeeStr(0) = "" Then
                    Else
                        CType(.FindControl("txtConsultFee"), HtmlInputText).Value = FeeStr(0)
                        hfConsultFee.Value = FeeStr(0)
                        ' When a booking serial number is present and the online appointment check
                        ' for "CN" returns a positive count, both the shown and the stored consult
                        ' fee become 0.00.
                        If Not hdnbkslno.Value.Trim = "" AndAlso _registrationBLL.CheckFeeFromOnineAppointment(Session("HoCode"), hdnbkslno.Value, "CN") > 0 Then
                            CType(.FindControl("txtConsultFee"), HtmlInputText).Value = "0.00"
                            hfConsultFee.Value = "0.00"
                        End If
                        ' With a positive consult fee and hdnSplFeeBasedConsFee "Y", the special
                        ' fee is looked up with the scheme code. Otherwise it is looked up without
                        ' a scheme only when the footer token is below the doctor's priority
                        ' start. For example, token 3 with start 5 gets the fee, token 5 does not,
                        ' and an empty token reads as 0 through Val.
                        If Val(FeeStr(0)) > 0 And (hdnSplFeeBasedConsFee.Value = "Y") Then
                            Dim objDoctorBLL As New DoctorBLL
                            splFee = objDoctorBLL.GetSpecialFeeForDoctors(DoCode, Session("HoCode"), hdnschemecode.Value)
                        Else
                            Dim SesCode As String = ""
                            Dim TokenOrNo, priority As Integer
                            With RptRegistration.Controls(RptRegistration.Controls.Count - 1).Controls(0)
                                SesCode = CType(.FindControl("hdffootSessionCode"), HtmlInputHidden).Value
                                TokenOrNo = Val(CType(.FindControl("txtTimeOrToken"), HtmlInputText).Value)
                            End With
                            priority = _registrationBLL.GetPriorityTokenStartNo(DoCode, SesCode, Session("hoCode"))
                            If TokenOrNo < priority Then
                                Dim objDoctorBLL As New DoctorBLL
                                splFee = objDoctorBLL.GetSpecialFeeForDoctors(DoCode, Session("HoCode"), "")
                            End If
                        End If
                    End If
                    ' A percent of "" or "0" stores 0.00 and a scheme limit of 0. Any other value
                    ' becomes both the footer discount percent and the scheme discount limit, and
                    ' when a scheme is set the doctor's category account codes are loaded as well.
                    If FeeStr(1) = "" Or FeeStr(1) = "0" Then
                        CType(.FindControl("hidFootDisPerc"), HtmlInputHidden).Value = "0.00"
                        hidschemedislimit.Value = "0"
                    Else
                        CType(.FindControl("hidFootDisPerc"), HtmlInputHidden).Value = FeeStr(1)
                        hidschemedislimit.Value = FeeStr(1)
                        If hdnschemecode.Value <> "" Then
                            Dim dtfdoccategory As DataTable
                            dtfdoccategory = conRegBill.GetOpDocCategory(hfmhcode.Value, hdnschemecode.Value, DoCode)
                            If dtfdoccategory.Rows.Count > 0 Then
                                CType(.FindControl("hidFootcondacode"), HtmlInputHidden).Value = dtfdoccategory.Rows(0).Item("DOC_DACODE").ToString
                                CType(.FindControl("hidFootcondccode"), HtmlInputHidden).Value = dtfdoccategory.Rows(0).Item("DOC_DCCODE").ToString
                            End If
                        End If
                    End If
                    hidactfeedslno.Value = FeeStr(2)

                    ' When part 5 is empty, the pd code falls back to CON_PD_CODE from the
                    ' registration details. If no row comes back, con_pd_code keeps whatever value
                    ' it already had.
                    If FeeStr(5) = "" Then
                        Dim dtpat As DataTable
                        dtpat = _registrationBLL.GetPatientRegistrationDetails()
                        If dtpat.Rows.Count > 0 Then
                            con_pd_code = dtpat.Rows(0).Item("CON_PD_CODE").ToString
                        End If
                        CType(.FindControl("hidfootpd_code"), HtmlInputHidden).Value = con_pd_code
                    Else
                        CType(.FindControl("hidfootpd_code"), HtmlInputHidden).Value = FeeStr(5)
                    End If
                    ' The fees flag is "Y" only for a positive consult fee whose flag is empty,
                    ' "V" or "N". For example, "500" with "V" gives "Y" and the first-consult type
                    ' from part 4, while "0" sets both fields to "N".
                    If Val(FeeStr(0)) > 0 And (FeeStr(6) = "" Or FeeStr(6) = "V" Or FeeStr(6) = "N") Then
                        CType(.FindControl("hidFooterFeesFlag"), HtmlInputHidden).Value = "Y"
                        CType(.FindControl("hidFootFirstConFeeType"), HtmlInputHidden).Value = FeeStr(4)
                    Else
                        CType(.FindControl("hidFooterFeesFlag"), HtmlInputHidden).Value = "N"
                        CType(.FindControl("hidFootFirstConFeeType"), HtmlInputHidden).Value = "N"
                    End If
                    ' The advance fee is used only for appointment sources or when a booking
                    ' serial exists, and an "AD" online check can still zero it. Every other path
                    ' charges no advance. The special fee is written in both branches.
                    If Request("From") = "Appointment" Or (Request("From") = "Appm") Or Not (hdnbkslno.Value.Trim = "") Then
                        CType(.FindControl("txtAdvFee"), HtmlInputText).Value = advFee
                        CType(.FindControl("txtSpecialFee"), HtmlInputText).Value = splFee

                        If _registrationBLL.CheckFeeFromOnineAppointment(Session("HoCode"), hdnbkslno.Value, "AD") > 0 Then
                            CType(.FindControl("txtAdvFee"), HtmlInputText).Value = "0.00"
                        End If
                    Else
                        CType(.FindControl("txtAdvFee"), HtmlInputText).Value = "0.00"
                        CType(.FindControl("txtSpecialFee"), HtmlInputText).Value = splFee
                    End If

                    ' In menu "R", outside "VU" and "RU" updates, the insurance check box and
                    ' co-pay radio buttons choose the discount method. Otherwise the checked
                    ' insurance grid rows decide it.
                    If hfmenu.Value = "R" And (Not hdupdfrom.Value = "VU" And Not hdupdfrom.Value = "RU") Then
                        If chkInsurance.Checked = True Then
                            Dim coper As Decimal = GetCoperBasedOnCategory(CType(.FindControl("hidfootpd_code"), HtmlInputHidden).Value)
                            ' The gross and net co-pay options both give the consult fee times the
                            ' percent over 100, rounded to 2 places. For example, 500 at 10 gives
                            ' 50.00.
                            If (rdoCoPayGross.Checked = True) Then
                                DisAmt = FormatNumber(Convert.ToDouble(IIf(FeeStr(0) = "", "0", FeeStr(0))) * Convert.ToDouble(CType(.FindControl("hidFootDisPerc"), HtmlInputHidden).Value) / 100, 2, , , )
                                CType(.FindControl("hidFootDisAmt"), HtmlInputHidden).Value = FormatNumber(DisAmt, decimalCount, , , TriState.False)
                            ElseIf (rdoCoPayNet.Checked = True) Then
                                DisAmt = FormatNumber(Convert.ToDouble(IIf(FeeStr(0) = "", "0", FeeStr(0))) * Convert.ToDouble(CType(.FindControl("hidFootDisPerc"), HtmlInputHidden).Value) / 100, 2, , , )
                                CType(.FindControl("hidFootDisAmt"), HtmlInputHidden).Value = FormatNumber(DisAmt, decimalCount, , , TriState.False)
                            ElseIf (rdoDisAftCopay.Checked = True) Then
                                Dim TotAmt As Decimal = Val(CType(.FindControl("txtConsultFee"), HtmlInputText).Value)
                                Dim Netamt As Decimal
                                Dim coperamt As Decimal
                                ' A co-pay percent of 0 from the patient category falls back to
                                ' the page's co-pay percent field.
                                If coper = 0 Then
                                    coper = Val(txtCoPayPer.Value)
                                End If
                                Dim discon As Decimal = Val(txtDeductConsultPer.Value)
                                Dim dedamt As Decimal
                                If Val(txtDedAmtConsult.Value) < TotAmt Then
                                    dedamt = Val(txtDedAmtConsult.Value)
                                Else
                                    dedamt = 0
                                End If
                                If dedamt = 0 And Not discon = 0 And TotAmt > 0 Then
                                    dedamt = TotAmt * (discon / 100)
                                End If
                                If coper > 0 And TotAmt > 0 And (TotAmt - dedamt) > 0 Then
                                    coperamt = (TotAmt - dedamt) * (coper / 100)
                                End If
                                Netamt = TotAmt - (coperamt + dedamt)
                                Dim dperc As Decimal = Convert.ToDecimal(IIf(CType(.FindControl("hidFootDisPerc"), HtmlInputHidden).Value = "", "0", CType(.FindControl("hidFootDisPerc"), HtmlInputHidden).Value))
                                If dperc > 0 And Netamt > 0 Then
                                    Dim damt As Decimal = Netamt * (dperc / 100)
                                    DisAmt = damt
                                    CType(.FindControl("hidFootDisAmt"), HtmlInputHidden).Value = FormatNumber(DisAmt, decimalCount, , , TriState.False)
                                End If
                            End If
                        Else
                            ' Without insurance the discount is the plain percent of the consult
                            ' fee.
                            DisAmt = FormatNumber(Convert.ToDouble(IIf(FeeStr(0) = "", "0", FeeStr(0))) * Convert.ToDouble(CType(.FindControl("hidFootDisPerc"), HtmlInputHidden).Value) / 100, 2, , , )
                            CType(.FindControl("hidFootDisAmt"), HtmlInputHidden).Value = FormatNumber(DisAmt, decimalCount, , , TriState.False)
                        End If

                    Else
                        Dim chkselect As Boolean = False
                        ' Each checked grid row recomputes the discount by its basis code: "N" and
                        ' "G" use the plain percent, "D" uses the deduct-then-co-pay steps above.
                        ' When several rows are checked, the last one's result remains, and an
                        ' unknown code leaves DisAmt unchanged.
                        For i = 0 To grdInsurance.Rows.Count - 1
                            Dim chk As Boolean
                            chk = CType(grdInsurance.Rows(i).FindControl("chkSelect"), CheckBox).Checked
                            If (chk = True) Then
                                chkselect = True
                                Dim coper As Decimal = GetCoperBasedOnCategory(CType(.FindControl("hidfootpd_code"), HtmlInputHidden).Value)
                                ' Val reads an empty or non-numeric deduct as 0.
                                Dim deductper As Decimal = Val(CType(grdInsurance.Rows(i).FindControl("hidDeductper"), HtmlInputHidden).Value)
                                Dim deductamt As Decimal = Val(CType(grdInsurance.Rows(i).FindControl("hidDeductAmt"), HtmlInputHidden).Value)
                                ' When the category gives a co-pay of 0, the row's hidden co-pay
                                ' percent is used. Under basis "D", a value still 0 then falls
                                ' back to the page field.
                                If coper = 0 Then
                                    coper = CType(grdInsurance.Rows(i).FindControl("hidCopayper"), HtmlInputHidden).Value
                                End If
                                Dim basedon As String = CType(grdInsurance.Rows(i).FindControl("hidBased"), HtmlInputHidden).Value
                                If (basedon = "N") Then
                                    DisAmt = FormatNumber(Convert.ToDouble(IIf(FeeStr(0) = "", "0", FeeStr(0))) * Convert.ToDouble(CType(.FindControl("hidFootDisPerc"), HtmlInputHidden).Value) / 100, 2, , , )
                                    CType(.FindControl("hidFootDisAmt"), HtmlInputHidden).Value = FormatNumber(DisAmt, decimalCount, , , TriState.False)
                                ElseIf (basedon = "G") Then
                                    DisAmt = FormatNumber(Convert.ToDouble(IIf(FeeStr(0) = "", "0", FeeStr(0))) * Convert.ToDouble(CType(.FindControl("hidFootDisPerc"), HtmlInputHidden).Value) / 100, 2, , , )
                                    CType(.FindControl("hidFootDisAmt"), HtmlInputHidden).Value = FormatNumber(DisAmt, decimalCount, , , TriState.False)
                                ElseIf (basedon = "D") Then
                                    Dim TotAmt As Decimal = Val(CType(.FindControl("txtConsultFee"), HtmlInputText).Value)
                                    Dim Netamt As Decimal
                                    Dim coperamt As Decimal
                                    If coper = 0 Then
                                        coper = Val(txtCoPayPer.Value)
                                    End If
                                    ' Under basis "D", the row's deduct percent and amount read
                                    ' above are replaced by the page's consult deduct fields, so
                                    ' only the page values reach the result.
                                    deductper = Val(txtDeductConsultPer.Value)
                                    If Val(txtDedAmtConsult.Value) < TotAmt Then
                                        deductamt = Val(txtDedAmtConsult.Value)
                                    Else
                                        deductamt = 0
                                    End If
                                    If deductamt = 0 And Not deductper = 0 And TotAmt > 0 Then
                                        deductamt = TotAmt * (deductper / 100)
                                    End If
                                    If coper > 0 And TotAmt > 0 And (TotAmt - deductamt) > 0 Then
                                        coperamt = (TotAmt - deductamt) * (coper / 100)
                                    End If
                                    Netamt = TotAmt - (coperamt + deductamt)
                                    Dim dperc As Decimal = Convert.ToDecimal(IIf(CType(.FindControl("hidFootDisPerc"), HtmlInputHidden).Value = "", "0", CType(.FindControl("hidFootDisPerc"), HtmlInputHidden).Value))
                                    If dperc > 0 And Netamt > 0 Then
                                        Dim damt As Decimal = Netamt * (dperc / 100)
                                        DisAmt = damt
                                        CType(.FindControl("hidFootDisAmt"), HtmlInputHidden).Value = FormatNumber(DisAmt, decimalCount, , , TriState.False)
                                    End If
                                End If
                            End If
                        Next
                        ' With no grid rows, or none checked, the plain percent discount applies.
                        If grdInsurance.Rows.Count = 0 Or Not chkselect Then
                            DisAmt = FormatNumber(Convert.ToDouble(IIf(FeeStr(0) = "", "0", FeeStr(0))) * Convert.ToDouble(CType(.FindControl("hidFootDisPerc"), HtmlInputHidden).Value) / 100, 2, , , )
                            CType(.FindControl("hidFootDisAmt"), HtmlInputHidden).Value = FormatNumber(DisAmt, decimalCount, , , TriState.False)
                        End If
                    End If
                    Dim dtFinalDrt As DataRow = Nothing
                    Dim dtCompHead As DataRow = Nothing

                    ' Tax is worked out from the final DisAmt, so this call must follow all the
                    ' discount branches.
                    TaxAmountCalculation(DoCode, DisAmt, "", 0, dtFinalDrt, dtCompHead)


                    ' Amt starts from hfConsultFee, so a consult fee zeroed for an online booking
                    ' is not charged again.
                    Dim Amt As Double = Convert.ToDouble(IIf(FeeStr(0) = "", "0", hfConsultFee.Value)) - Convert.ToDouble(DisAmt)

                    ' With a positive discount and a value in hidSchemeCode, the scheme rate's
                    ' account codes replace those set from the doctor category lookup.
                    If (DisAmt > 0) And (Not hidSchemeCode.Value = "") Then
                        Dim dtschadacc As New DataTable
                        dtschadacc = New OPBillBLL().GetSchemeRate(hidSchemeCode.Value, CType(.FindControl("hidfootpd_code"), HtmlInputHidden).Value, Session("HoCode"))
                        If dtschadacc.Rows.Count > 0 Then

                            CType(.FindControl("hidFootcondacode"), HtmlInputHidden).Value = IIf(Not dtschadacc.Rows(0).Item("Scc_Dacode").ToString = "", dtschadacc.Rows(0).Item("Scc_Dacode").ToString, "")
                            CType(.FindControl("hidFootcondccode"), HtmlInputHidden).Value = IIf(Not dtschadacc.Rows(0).Item("Scc_Dccode").ToString = "", dtschadacc.Rows(0).Item("Scc_Dccode").ToString, "")

                        End If
                    End If
                    ' The total is net consult plus advance plus special. For example, 450 + 100 +
                    ' 0 gives 550. Text that is not numeric in either fee field raises an
                    ' exception, which the Catch block handles.
                    Dim Amount As Double = Convert.ToDouble(Amt) + Convert.ToDouble(CType(.FindControl("txtAdvFee"), HtmlInputText).Value) + Convert.ToDouble(CType(.FindControl("txtSpecialFee"), HtmlInputText).Value)
                    CType(.FindControl("txtAmount"), HtmlInputText).Value = Convert.ToDouble(Amt) + Convert.ToDouble(CType(.FindControl("txtAdvFee"), HtmlInputText).Value) + Convert.ToDouble(CType(.FindControl("txtSpecialFee"), HtmlInputText).Value)
                    If CType(.FindControl("txtDoctor"), HtmlInputText).Value.Trim <> "" Then
                        CType(.FindControl("txtSession"), HtmlInputText).Focus()
                    End If


                End With

            End If
            ' Rights are reloaded after the fee block. When a doctor is present, focus goes to the
            ' session field and its click is triggered on the client; otherwise focus returns to
            ' the doctor field.
            LoadRights()
            With RptRegistration.Controls(RptRegistration.Controls.Count - 1).Controls(0)
                If CType(.FindControl("txtDoctor"), HtmlInputText).Value.Trim <> "" Then
                    _genfun.RunScript(Me, "Tabsetting();SetToken();SetDateFormat();ShowMandatory('" & HttpUtility.JavaScriptStringEncode(hfmenu.Value) & "');$('#RptRegistration_txtSession').click();", False)
                Else
                    _genfun.RunScript(Me, "Tabsetting();SetToken();SetDateFormat();ShowMandatory('" & HttpUtility.JavaScriptStringEncode(hfmenu.Value) & "');", False)
                    CType(.FindControl("txtDoctor"), HtmlInputText).Focus()
                End If
            End With
            ' The reference doctor list is enabled only when cross consultation is both checked
            ' and visible; otherwise it is cleared and disabled. In menu "R" the script queued
            ' below disables it again.
            If chkcrosscnsltn.Checked = True And chkcrosscnsltn.Visible = True Then
                RunScript("$('#cmbrefdoctor').removeAttr('disabled');", True)
            Else
                cmbrefdoctor.Value = ""
                RunScript("$('#cmbrefdoctor').attr('disabled','disabled');", True)
            End If
            ' The calculate and decimal scripts are queued after all footer values are set, so
            ' client totals use the new figures.
            _genfun.RunScript(Me, "calculate();", False)
            _genfun.RunScript(Me, "converttodaecimalfull();", False)
            ' Menu "R" hides the search, patient edit and search message controls, and every other
            ' menu shows them.
            If hfmenu.Value = "R" Then
                _genfun.RunScript(Me, " $('#cmbrefdoctor').attr('disabled', 'disabled');", True)
                _genfun.RunScript(Me, " $('#srchregbtn').css('visibility','hidden'); $('#pateditbtn').css('visibility','hidden'); $('#lblmsgsearch').css('visibility','hidden'); ", True)
            Else
                _genfun.RunScript(Me, " $('#srchregbtn').css('visibility','visible'); $('#pateditbtn').css('visibility','visible'); $('#lblmsgsearch').css('visibility','visible');", True)
            End If
            DisableOnEditing("")
            ' In the "IPBE" module, cancel is disabled on the server control and again through
            ' client script.
            If Request("Module") = "IPBE" Then
                Me.btnCancel.Disabled = True
                _genfun.RunScript(Me, "$('#btnCancel').attr('disabled','disabled');", True)
            End If
        Catch ex As Exception
            ' Errors hide the loading overlay, are logged and shown to the user.
            _genfun.RunScript(Me, "$('#Loading').css('display','none');", True)
            _genfun.RunScript(Me, "ShowError('Warning','Doctor fee details could not be loaded');", False)
            ' The log entry holds the method name, the exception message and the raw request URL
            ' along with the exception itself.
            _genfun.AddToLogFile("Method : " & System.Reflection.MethodInfo.GetCurrentMethod.Name & " , " & "Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub
End Class
