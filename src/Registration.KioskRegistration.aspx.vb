' Handles the kiosk side of patient registration. A server click loads a kiosk-registered patient
' row into the registration form, seeds the ID-proof and doctor rows, and queues client scripts
' that recalculate charges and adjust the form. Two page web methods return HTML fragments with a
' dictionary "success" flag: a kiosk patient list for a date, and a patient's discharge history.
' Two more click handlers act only when the hidden menu field holds "V". Shared state passes
' through hidden fields such as hidKioskRegNo, hfmenu and hdnbkslno, and through Session("mode").
Imports Cylaza.Mediware.CAS.Core
Imports Cylaza.Mediware.CAS.Domain
Imports Cylaza.Mediware.CAS.SqlDataLayer
Imports System.IO
Imports System.Web.Services
Imports System.Globalization
Imports System.Web.Script.Serialization
Imports System
Imports System.Security.Cryptography
Imports System.Text
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls

Partial Public Class Registration
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Runs only when hidKioskRegNo holds a kiosk number, which the client is expected to set
    ''' before posting back. With a matching row it fills the patient, address, referral and
    ''' ID-proof fields and sets registration mode. Whether or not a row is found, it then
    ''' recomputes totals, rights, charges and client-side state.
    ''' </summary>
    Protected Sub btnKioskReg_ServerClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnKioskReg.ServerClick
        Dim objGenFun As New GenFunction
        Dim kRegbll As New RegistrationBLL
        Dim dtkRegPatients As New DataTable
        Try
            ' Nothing in this method adds to TotPayable, so the payable labels set after the
            ' lookup always become 0.
            Dim TotPayable As Decimal = 0.0
            Dim _HospSettings As New HospitalSettingsDto
            Dim _GenFx As New GenFunction
            Dim KioskRegNo As String = ""
            If hidKioskRegNo.Value <> "" Then
                ' Looks up a single kiosk entry by its number, with no date and an empty third
                ' argument; GetKIOSKRegisteredPatients calls the same BLL method the other way
                ' round, with an empty number and a date, to list a day's entries.
                dtkRegPatients = kRegbll.GetKIOSKRegPatients(hidKioskRegNo.Value.Trim(), DateTime.MinValue, "")
                KioskRegNo = hidKioskRegNo.Value.Trim()
                ' Writes the trimmed number back so the hidden field holds no surrounding spaces
                ' for the next postback.
                hidKioskRegNo.Value = KioskRegNo
                If dtkRegPatients IsNot Nothing AndAlso dtkRegPatients.Rows.Count > 0 Then
                    ' The doctor code is stored before the other fields and is also pushed into
                    ' the doctor row later when hdnbkslno is empty.
                    hfDoCode.Value = dtkRegPatients.Rows(0)("DO_CODE").ToString()
                    _HospSettings = _SettingsBLL.GetHospitalSettings()
                    ' The patient type comes from hospital settings, not from the kiosk row, so
                    ' every kiosk patient starts with the default type.
                    cmbPatientType.SelectedValue = _HospSettings.DefaultPatientType
                    Dim strPatName As String = dtkRegPatients.Rows(0)("PRC_PTNAME").ToString()
                    txtFirstName.Value = strPatName
                    txtMobile.Value = dtkRegPatients.Rows(0)("PRC_MOBILE").ToString()
                    txtHomePhone.Value = dtkRegPatients.Rows(0)("PRC_LOPHONE").ToString()
                    txtEmail.Value = dtkRegPatients.Rows(0)("PRC_EMAIL").ToString().Trim()
                    ' A DBNull salutation leaves cmbtitle at whatever it held, and the gender
                    ' fallback below then reads that value.
                    If Not IsDBNull(dtkRegPatients.Rows(0)("SA_CODE")) Then
                        cmbtitle.SelectedValue = dtkRegPatients.Rows(0)("SA_CODE").ToString()
                    End If
                    txtAddress1.Value = dtkRegPatients.Rows(0)("PRC_LOADD1").ToString()
                    txtAddress1.Attributes.Add("title", dtkRegPatients.Rows(0)("PRC_LOADD1").ToString())
                    txtAgeDays.Value = dtkRegPatients.Rows(0)("PRN_DAYAGE").ToString()
                    txtAgeMonths.Value = dtkRegPatients.Rows(0)("PRN_MONTHAGE").ToString()
                    txtAgeYears.Value = dtkRegPatients.Rows(0)("PRN_YEARAGE").ToString()
                    txtMaritalStatus.Value = dtkRegPatients.Rows(0)("MSC_DESC").ToString()
                    hidMaritalStatus.Value = dtkRegPatients.Rows(0)("MS_CODE").ToString()
                    txtRelativeName.Value = dtkRegPatients.Rows(0)("PRC_RELATION").ToString()
                    txtRelation.Value = dtkRegPatients.Rows(0)("REC_DESC").ToString()
                    hidRelation.Value = dtkRegPatients.Rows(0)("RE_CODE").ToString()
                    txtRegion.Value = dtkRegPatients.Rows(0)("RGC_DESC").ToString()
                    hidRegion.Value = dtkRegPatients.Rows(0)("RG_CODE").ToString()
                    txtReligion.Value = dtkRegPatients.Rows(0)("RLC_DESC").ToString()
                    hidReligion.Value = dtkRegPatients.Rows(0)("RL_CODE").ToString()
                    txtOccupation.Value = dtkRegPatients.Rows(0)("OCC_DESC").ToString()
                    hidOccupation.Value = dtkRegPatients.Rows(0)("OC_CODE").ToString()
                    txtNationality.Value = dtkRegPatients.Rows(0)("NCC_NATION").ToString()
                    hidNationality.Value = dtkRegPatients.Rows(0)("NC_CODE").ToString()
                    ' An empty sex on the kiosk row is taken from the salutation's SAC_SEX. This
                    ' must stay after cmbtitle is set, and it reads the first salutation row
                    ' only when one is returned.
                    If dtkRegPatients.Rows(0)("PRC_SEX").ToString() = "" Then
                        Dim dtGender As New DataTable
                        Dim strGender As String = ""
                        dtGender = kRegbll.GetSalutationForRegistration(cmbtitle.SelectedValue)
                        If dtGender IsNot Nothing AndAlso dtGender.Rows.Count > 0 Then
                            strGender = dtGender.Rows(0)("SAC_SEX").ToString()
                            cmbGender.SelectedValue = strGender
                        End If
                    Else
                        cmbGender.SelectedValue = dtkRegPatients.Rows(0)("PRC_SEX").ToString()
                    End If
                    ' With a stored date of birth, the client-side SetAge runs on the "dd/MM/yyyy"
                    ' text; without one, the separate day, month and year age fields set above
                    ' stay as the kiosk supplied them.
                    If Not IsDBNull(dtkRegPatients.Rows(0)("PRD_DOB")) Then
                        txtDOB.Value = _GenFx.GetDateString(CDate(dtkRegPatients.Rows(0)("PRD_DOB")), "dd/MM/yyyy")
                        RunScript("SetAge('" & txtDOB.Value.Trim() & "');", True)
                    End If
                    txtAddress2.Value = dtkRegPatients.Rows(0)("PRC_LOADD2").ToString()
                    txtAddress2.Attributes.Add("title", dtkRegPatients.Rows(0)("PRC_LOADD2").ToString())
                    txtAddress3.Value = dtkRegPatients.Rows(0)("PRC_LOADD3").ToString()
                    txtAddress3.Attributes.Add("title", dtkRegPatients.Rows(0)("PRC_LOADD3").ToString())
                    txtAddress4.Value = dtkRegPatients.Rows(0)("PRC_LOADD4").ToString()
                    txtAddress4.Attributes.Add("title", dtkRegPatients.Rows(0)("PRC_LOADD4").ToString())
                    txtRegion.Value = dtkRegPatients.Rows(0)("RGC_DESC").ToString()
                    hidRegion.Value = dtkRegPatients.Rows(0)("RG_CODE").ToString()
                    txtDistrict.Value = dtkRegPatients.Rows(0)("DT_DESC").ToString()
                    hidDistrict.Value = dtkRegPatients.Rows(0)("PRC_DTCODE").ToString()
                    txtState.Value = dtkRegPatients.Rows(0)("PRST_DESC").ToString()
                    hidState.Value = dtkRegPatients.Rows(0)("ST_CODE").ToString()
                    txtPin.Value = dtkRegPatients.Rows(0)("PRC_LOPIN").ToString()
                    txtWorkPlace.Value = dtkRegPatients.Rows(0)("PRC_PRADD1").ToString()
                    txtPrAdd1.Value = dtkRegPatients.Rows(0)("PRC_PRADD2").ToString()
                    txtPrAdd2.Value = dtkRegPatients.Rows(0)("PRC_PRADD3").ToString()
                    txtPrAdd3.Value = dtkRegPatients.Rows(0)("PRC_PRADD4").ToString()
                    txtPrAdd4.Value = dtkRegPatients.Rows(0)("PRC_PRADD5").ToString()
                    txtPrRegion.Value = dtkRegPatients.Rows(0)("PRRGC_DESC").ToString()
                    hidPrRegion.Value = dtkRegPatients.Rows(0)("PRC_PRRGCODE").ToString()
                    txtPrDistrict.Value = dtkRegPatients.Rows(0)("PRDT_DESC").ToString()
                    hidPrDistrict.Value = dtkRegPatients.Rows(0)("PRC_PRDTCODE").ToString()
                    txtPrState.Value = dtkRegPatients.Rows(0)("PERMST_DESC").ToString()
                    hidPrState.Value = dtkRegPatients.Rows(0)("PRC_PRSTCODE").ToString()
                    txtPrPincode.Value = dtkRegPatients.Rows(0)("PRC_PRPIN").ToString()
                    ' The signature flag and file name are carried in hidden fields so the kiosk
                    ' signature can be used on a later postback.
                    hidKioskSigned.Value = dtkRegPatients.Rows(0)("SIGNED").ToString()
                    hidKioskSigFileName.Value = dtkRegPatients.Rows(0)("PRC_SIGNFILENAME").ToString()
                    ' "R" marks registration mode; the ShowMandatory and button-visibility scripts
                    ' below read it, and both "V"-only handlers at the end of this class do
                    ' nothing while it is set.
                    hfmenu.Value = "R"
                    Session("mode") = "REGISTRATION"
                    txtrefdoctor.Value = dtkRegPatients.Rows(0)("REFDOCNAME").ToString()
                    hdnRefDocName.Value = dtkRegPatients.Rows(0)("REFDOCNAME").ToString()
                    txtRefhospital.Value = dtkRegPatients.Rows(0)("REFHOSPITAL").ToString()
                    hdnrefhoname.Value = dtkRegPatients.Rows(0)("REFHOSPITAL").ToString()
                    hdnrefdocode.Value = dtkRegPatients.Rows(0)("PRC_REFREQDOCODE").ToString()
                    hdnrefhocode.Value = dtkRegPatients.Rows(0)("PRC_REFREQHOCODE").ToString()
                    ' A kiosk Aadhaar number becomes the first row of the ID-proof repeater, typed
                    ' from the "AADHAAR" entry of the ID-proof master; a DBNull value leaves the
                    ' repeater unbound.
                    If Not IsDBNull(dtkRegPatients.Rows(0)("PRC_AADHAARID")) Then
                        Dim dtproof As New DataTable
                        dtproof.Columns.Add("Slno")
                        dtproof.Columns.Add("cardID")
                        dtproof.Columns.Add("cardType")
                        dtproof.Columns.Add("cardTypecode")
                        dtproof.Columns.Add("fileName")
                        dtproof.Columns.Add("filePath")
                        dtproof.Columns.Add("Edit")
                        dtproof.Clear()
                        ' The row is built with the columns the repeater template binds to; path,
                        ' file name and Edit stay empty because no document file comes from the
                        ' kiosk.
                        Dim drproid As DataRow = dtproof.NewRow()
                        drproid("Slno") = 1
                        drproid("cardID") = dtkRegPatients.Rows(0)("PRC_AADHAARID").ToString()
                        ' "' '" is the starting value of the quoted list GetIDproofmaster takes as
                        ' its first argument; here it is passed alone.
                        Dim strSqlproID As String = "' '"
                        Dim dtIdType As DataTable = kRegbll.GetIDproofmaster(strSqlproID, "AADHAAR")
                        drproid("cardType") = dtIdType.Rows(0)("IDC_DESC").ToString()
                        drproid("cardTypecode") = dtIdType.Rows(0)("ID_CODE").ToString()
                        drproid("filePath") = ""
                        drproid("fileName") = ""
                        drproid("Edit") = ""
                        dtproof.Rows.Add(drproid)
                        rptdocuments.DataSource = dtproof
                        rptdocuments.DataBind()
                        ' The repeater's last control is taken as the footer row, which holds the
                        ' dropID select and the lblfootslno label for adding the next document.
                        With rptdocuments.Controls(rptdocuments.Controls.Count - 1).Controls(0)
                            Dim strsqlid As String = "' '"
                            With rptdocuments
                                ' Clearing dtproof after binding does not change the repeater
                                ' items already created, so the loop below still sees the Aadhaar
                                ' row.
                                dtproof.Clear()
                                For g As Integer = 0 To rptdocuments.Items.Count - 1
                                    ' Each bound item appends its card type code, so with one item
                                    ' of code X the list becomes "' ','X'".
                                    strsqlid = strsqlid & ",'" & CType(.Items(g).FindControl("hidcardTypecode"), HtmlInputHidden).Value & "'"
                                Next
                            End With
                            Dim dtIdProofList As DataTable = kRegbll.GetIDproofmaster(strsqlid, "")
                            CType(.FindControl("dropID"), HtmlSelect).DataSource = dtIdProofList
                            ' Column 1 of the master table supplies the option text and column 0
                            ' the option value, so the query's column order matters here.
                            CType(.FindControl("dropID"), HtmlSelect).DataTextField = dtIdProofList.Columns(1).ToString()
                            CType(.FindControl("dropID"), HtmlSelect).DataValueField = dtIdProofList.Columns(0).ToString()
                            CType(.FindControl("dropID"), HtmlSelect).DataBind()
                            ' Shows the serial number for the next entry: one bound row gives 1 +
                            ' 1 = 2.
                            CType(.FindControl("lblfootslno"), HtmlGenericControl).InnerHtml = rptdocuments.Items.Count + 1
                        End With
                    End If
                    ' The last control of RptRegistration is treated as the footer holding the
                    ' doctor entry box, which gets the focus.
                    With RptRegistration.Controls(RptRegistration.Controls.Count - 1).Controls(0)
                        CType(.FindControl("txtDoctor"), HtmlInputText).Focus()
                    End With
                End If
                lblTotPayable.Value = Math.Round(Convert.ToDecimal(TotPayable), 2)
                hidTotPayable.Value = Math.Round(Convert.ToDecimal(TotPayable), 2)
                ' lbltotaltax must hold decimal text; an empty or non-numeric value throws, and
                ' everything after this line up to the catch is skipped.
                lbltotAmount.Value = Convert.ToDecimal(lblTotPayable.Value) + Convert.ToDecimal(lbltotaltax.Value)
                LoadRights()
                ' A non-empty hdnbkslno leaves the doctor row untouched; otherwise the kiosk
                ' doctor and department are copied into the footer row.
                If hdnbkslno.Value <> "" Then

                ElseIf dtkRegPatients IsNot Nothing AndAlso dtkRegPatients.Rows.Count > 0 Then
                    ' Reads dtkRegPatients.Rows(0) only when a kiosk row was found.
                    With RptRegistration.Controls(RptRegistration.Controls.Count - 1).Controls(0)
                        CType(.FindControl("txtdepartment"), HtmlInputText).Value = dtkRegPatients.Rows(0)("DPC_DESC").ToString()
                        CType(.FindControl("hdndpcode"), HtmlInputHidden).Value = dtkRegPatients.Rows(0)("DP_CODE").ToString()
                        CType(.FindControl("txtDoctor"), HtmlInputText).Value = dtkRegPatients.Rows(0)("DOC_NAME").ToString()
                        CType(.FindControl("txtSession"), HtmlInputText).Value = ""
                        CType(.FindControl("hidFootDoCode"), HtmlInputHidden).Value = dtkRegPatients.Rows(0)("DO_CODE").ToString()
                        CType(.FindControl("hidFootSession"), HtmlInputHidden).Value = ""
                    End With
                    ' Every value is JavaScript-string-encoded because it is placed inside
                    ' single-quoted literals of the InsertDoctor call; a quote in a name would
                    ' otherwise end the literal early.
                    RunScript("InsertDoctor('" & HttpUtility.JavaScriptStringEncode(dtkRegPatients.Rows(0)("DOC_NAME").ToString()) & "','" & HttpUtility.JavaScriptStringEncode(dtkRegPatients.Rows(0)("DO_CODE").ToString()) & "','" & HttpUtility.JavaScriptStringEncode(dtkRegPatients.Rows(0)("docregfee").ToString()) & "','" & HttpUtility.JavaScriptStringEncode(dtkRegPatients.Rows(0)("DPC_DESC").ToString()) & "','" & HttpUtility.JavaScriptStringEncode(dtkRegPatients.Rows(0)("DP_CODE").ToString()) & "','" & HttpUtility.JavaScriptStringEncode(dtkRegPatients.Rows(0)("DPC_PTNOSTARTCHAR").ToString()) & "')", True)
                End If

                ' Charge lookup, calculate() and GetAmount run after the doctor is inserted so
                ' that its registration fee is part of the totals.
                GetRegistrationorRenewalchrg()

                objGenFun.RunScript(Me, "calculate();", False)
                ' Hides the kiosk selection panel once a kiosk number has been processed.
                objGenFun.RunScript(Me, "$('#divKioskReg').css('display', 'none');", True)
                objGenFun.RunScript(Me, "ShowMandatory('" & HttpUtility.JavaScriptStringEncode(hfmenu.Value) & "');", False)
                ' Both conditions are evaluated because And does not short-circuit; when the box
                ' is unchecked or hidden, the referral doctor is cleared and disabled.
                If chkcrosscnsltn.Checked = True And chkcrosscnsltn.Visible = True Then
                    RunScript("$('#cmbrefdoctor').removeAttr('disabled');", True)
                Else
                    cmbrefdoctor.Value = ""
                    RunScript("$('#cmbrefdoctor').attr('disabled','disabled');", True)
                End If
                ' In registration mode the search and patient-edit buttons are hidden; in any
                ' other mode they are shown again. hfmenu keeps its previous value when no kiosk
                ' row was found.
                If hfmenu.Value = "R" Then
                    objGenFun.RunScript(Me, " $('#cmbrefdoctor').attr('disabled', 'disabled');", True)
                    objGenFun.RunScript(Me, " $('#srchregbtn').css('visibility','hidden'); $('#pateditbtn').css('visibility','hidden'); $('#lblmsgsearch').css('visibility','hidden'); ", True)
                Else
                    objGenFun.RunScript(Me, " $('#srchregbtn').css('visibility','visible'); $('#pateditbtn').css('visibility','visible'); $('#lblmsgsearch').css('visibility','visible');", True)
                End If
                GetAmount()
                DisableOnEditing("")
            End If
        Catch ex As Exception
            ' Failures are only logged, so the page renders with whichever fields were set before
            ' the exception.
            objGenFun.AddToLogFile("Method : " & System.Reflection.MethodInfo.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub

    ''' <summary>
    ''' The dictionary must hold the keys Searchdate, AppBookSlno, RegDate and patName. A missing
    ''' key throws, and the method then returns the failure entry added in the
    ''' catch.
    ''' </summary>
    <WebMethod()>
    Public Shared Function GetKIOSKRegisteredPatients(ByVal paramData As Dictionary(Of String, String)) As Dictionary(Of String, String)
        ' Both outcomes return "success"; the list branch also adds "Detail" with the HTML, and
        ' the client checks for "True" against a message text.
        Dim retData As New Dictionary(Of String, String)
        Dim dtkRegPatients As New DataTable
        Dim _genfun As New GenFunction
        Dim strHtmlBuilder As New System.Text.StringBuilder
        Dim _RegistrationBll As New RegistrationBLL
        Dim value As String = ""
        Dim dtSelectedAppt As DataTable
        Dim dSearch As DateTime
        Dim sno As Integer = 1
        Try
            ' An empty Searchdate means today's date; otherwise the text is parsed as "dd/MM/yyyy"
            ' into dSearch through ConvertToDate.
            If paramData("Searchdate") <> "" Then
                _genfun.ConvertToDate(paramData("Searchdate"), dSearch, "dd/MM/yyyy")
            Else
                dSearch = DateTime.Now.Date
            End If
            ' Lists the kiosk entries for a date rather than looking up one number, the reverse of
            ' the call in btnKioskReg_ServerClick.
            dtkRegPatients = _RegistrationBll.GetKIOSKRegPatients("", dSearch, "")
            strHtmlBuilder.AppendLine("<table id='tblKioskSearch' style='width:100%;' >") 'table with doctor and date search
            strHtmlBuilder.AppendLine("<tr>")
            strHtmlBuilder.AppendLine("<td style='width:3%;'>Date</td>")
            If paramData("Searchdate") <> "" Then
                ' The caller's date is HTML-encoded because it is written into a quoted attribute
                ' value.
                strHtmlBuilder.AppendLine("<td style='width:10%;'><input type='text' id='txtSearchDate' value='" & HttpUtility.HtmlEncode(paramData("Searchdate")) & "' ></td>")
            Else
                ' The unquoted value works because the invariant "dd/MM/yyyy" text contains no
                ' spaces.
                strHtmlBuilder.AppendLine("<td style='width:10%;'><input type='text' id='txtSearchDate' value=" & DateTime.Now.ToString("dd/MM/yyyy", CultureInfo.InvariantCulture) & " ></td>")
            End If

            ' All three keys are read even when the first is empty, since And does not
            ' short-circuit; the banner label is filled only when all three are non-empty.
            If paramData("AppBookSlno") <> "" And paramData("RegDate") <> "" And paramData("patName") <> "" Then
                'filtering patients who are selected for registration from advance booked list
                Dim RegDate As DateTime
                _genfun.ConvertToDate(paramData("RegDate"), RegDate, "dd/MM/yyyy")
                ' Appointments are fetched for the parsed date, the hospital code in
                ' Session("HoCode") and the trimmed booking number; only the first row feeds the
                ' banner.
                dtSelectedAppt = _RegistrationBll.GetAdvanceBookedPatientListNewPatient(RegDate, HttpContext.Current.Session("HoCode"), paramData("AppBookSlno").ToString.Trim())
                If dtSelectedAppt IsNot Nothing Then
                    If dtSelectedAppt.Rows.Count > 0 Then
                        ' Values are HTML-encoded because they go into the label markup. The &nbsp
                        ' separators are literal markup.
                        value = "Selected appointment &nbsp Patient Name: &nbsp" & HttpUtility.HtmlEncode(dtSelectedAppt.Rows(0)("PATNAME").ToString()) & ", &nbsp Doctor: Dr." & HttpUtility.HtmlEncode(dtSelectedAppt.Rows(0)("doc_name").ToString()) & ", &nbsp Session: " & HttpUtility.HtmlEncode(dtSelectedAppt.Rows(0)("CSC_DESC").ToString()) & ", &nbsp Token: " & HttpUtility.HtmlEncode(dtSelectedAppt.Rows(0)("DON_TOKEN").ToString())
                    End If
                End If
            End If

            strHtmlBuilder.AppendLine("<td style='width:10%;'><input type='button' id='btnKioskSearch' class='NewButton' value='Search' ></td>")
            ' value stays empty when no appointment is selected, leaving an empty label.
            strHtmlBuilder.AppendLine("<td style='width:77%;font-size:14px;color:#bf316c;padding:5px;text-align:left;font-weight:bold;'><label>" & value & "</label></td>")
            strHtmlBuilder.AppendLine("</tr>")
            strHtmlBuilder.AppendLine("</table>")

            'table with patient details
            strHtmlBuilder.AppendLine("<table id='rptKIOSKPatient' class='CommonTable dataTable'  border='0' cellspacing='0' cellpadding='0'  style='margin-left: 0px; width: 100%;table-layout:fixed; '  >")
            strHtmlBuilder.AppendLine(" <thead><tr role='row'>")
            strHtmlBuilder.AppendLine("<th  class='TAL' style='width:1%;'>Sl#</th>")
            strHtmlBuilder.AppendLine("<th  class='TAL' style='width:25%;'>Patient</th>")
            strHtmlBuilder.AppendLine("<th  class='TAL' style='width:15%;'>Age/Gender</th>")
            strHtmlBuilder.AppendLine("<th class='TAL' style='width:20%;'>Doctor</th>")
            strHtmlBuilder.AppendLine("<th class='TAL' style='width:29%;'>Address</th>")
            strHtmlBuilder.AppendLine("<th  class='TAL' style='width:10%;'>Mobile No</th>")


            strHtmlBuilder.AppendLine(" </tr></thead>")
            strHtmlBuilder.AppendLine(" <tbody>")
            ' Rows are numbered from 1 through sno, and each row gets a data-ptno attribute with
            ' its PR_NO for the client to read when a patient is picked.
            If dtkRegPatients.Rows.Count > 0 Then
                For Each dr As DataRow In dtkRegPatients.Rows
                    strHtmlBuilder.AppendLine(" <tr data-ptno='" & HttpUtility.HtmlEncode(dr("PR_NO").ToString()) & "'>")
                    strHtmlBuilder.AppendLine("<td  class='TAL'>" & sno & "</td>")
                    strHtmlBuilder.AppendLine("<td class='TAL' >" & HttpUtility.HtmlEncode(dr("PRC_PTNAME").ToString()) & "</td>")
                    strHtmlBuilder.AppendLine("<td  class='TAL'>" & HttpUtility.HtmlEncode(dr("Age").ToString()) & "</td>")
                    strHtmlBuilder.AppendLine("<td  class='TAL'>" & HttpUtility.HtmlEncode(dr("DOC_NAME").ToString()) & "</td>")
                    strHtmlBuilder.AppendLine("<td  class='TAL'>" & HttpUtility.HtmlEncode(dr("PtLocalAddress").ToString()) & "</td>")
                    strHtmlBuilder.AppendLine("<td  class='TAL'>" & HttpUtility.HtmlEncode(dr("PRC_MOBILE").ToString()) & "</td>")
                    strHtmlBuilder.AppendLine(" </tr>")
                    sno = sno + 1
                Next
                ' In a Dictionary(Of String, String) the Boolean is converted to the string
                ' "True".
                retData.Add("success", True)
            Else
                ' An empty day still returns the header table and an empty patient table in
                ' "Detail", with a message in place of "True".
                retData.Add("success", "No registrations from KIOSK")
            End If
            strHtmlBuilder.AppendLine("</tbody>")
            strHtmlBuilder.AppendLine("</table>")

            retData.Add("Detail", strHtmlBuilder.ToString())
            Return retData
        Catch ex As Exception
            ' Returns only the failure message; no "Detail" entry is added on this path.
            retData.Add("success", "No registrations from KIOSK")
            _genfun.AddToLogFile("Method : " & System.Reflection.MethodInfo.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
            Return retData
        End Try
    End Function

    <WebMethod()>
    Public Shared Function GetDischargeDetails(ByVal paramData As Dictionary(Of String, String)) As Dictionary(Of String, String)
        ' A missing "ptno" key makes Item throw, and the catch returns the failure message; a key
        ' that maps to Nothing takes the else branch with the same message.
        Dim retData As New Dictionary(Of String, String)
        Dim strHtmlBuilder As New System.Text.StringBuilder
        Dim dtDischargeDetails As New DataTable
        Dim _genfun As New GenFunction
        Try
            If Not IsNothing(paramData.Item("ptno")) Then

                Dim _RegistrationBll As New RegistrationBLL
                dtDischargeDetails = _RegistrationBll.GetDischargeDetails(paramData.Item("ptno").ToString())
                ' The table is built only when discharge rows exist; "Detail" is added only on
                ' that branch.
                If dtDischargeDetails.Rows.Count > 0 Then
                    Dim dIpAdmit As DateTime
                    Dim strIpAdmitDt As String
                    Dim strIpDischargeDt As String
                    Dim dIpDischarge As DateTime
                    strHtmlBuilder.AppendLine("<table id='tblDischarge' border='0' cellspacing='0' cellpadding='4' class='CommonTable dataTable' style = 'margin-left: 0px; width:100%;'><thead> ")
                    strHtmlBuilder.AppendLine("<tr role='row'> <th class='TAL W2'>Sl#</th><th class='TAL W2'>IP No</th><th class='TAL W2'>Admit Date</th><th class='TAL W2'>Discharge Date</th>")
                    strHtmlBuilder.AppendLine("<th class='TAL W2'>Doctor</th></thead><tbody>")
                    For i As Integer = 0 To dtDischargeDetails.Rows.Count - 1
                        strHtmlBuilder.AppendLine("<tr><td class='TAL W2'>" & (i + 1).ToString() & "</td>")
                        strHtmlBuilder.AppendLine("<td class='TAL W2'>" & HttpUtility.HtmlEncode(dtDischargeDetails.Rows(i).Item("Ip_No").ToString()) & "</td>")
                        ' IIf evaluates both arguments but picks "" for a DBNull admit date, which
                        ' leaves the cell empty.
                        strIpAdmitDt = IIf(IsDBNull(dtDischargeDetails.Rows(i).Item("Ipd_Date")), "", dtDischargeDetails.Rows(i).Item("Ipd_Date"))
                        If strIpAdmitDt <> "" Then
                            _genfun.ConvertToDate(strIpAdmitDt, dIpAdmit, "dd/MM/yyyy")
                            ' The cell is formatted from the raw column value, not from dIpAdmit,
                            ' with a 12-hour clock: 15:05 becomes "03:05:00 PM" after the date.
                            strHtmlBuilder.AppendLine("<td class='TAL W2'>" & _genfun.GetDateString(dtDischargeDetails.Rows(i).Item("Ipd_Date"), "dd/MM/yyyy hh:mm:ss tt") & "</td>")
                        Else
                            ' No date leaves the cell
                            ' empty.
                            strHtmlBuilder.AppendLine("<td class='TAL W2'></td>")
                        End If
                        ' The discharge date follows the same rule: DBNull gives an empty cell.
                        strIpDischargeDt = IIf(IsDBNull(dtDischargeDetails.Rows(i).Item("Ipd_Disc")), "", dtDischargeDetails.Rows(i).Item("Ipd_Disc"))
                        If strIpDischargeDt <> "" Then
                            _genfun.ConvertToDate(strIpDischargeDt, dIpDischarge, "dd/MM/yyyy")
                            strHtmlBuilder.AppendLine("<td class='TAL W2'>" & _genfun.GetDateString(dtDischargeDetails.Rows(i).Item("Ipd_Disc"), "dd/MM/yyyy hh:mm:ss tt") & "</td>")
                        Else
                            strHtmlBuilder.AppendLine("<td class='TAL W2'></td>")
                        End If
                        ' Doctor names are upper-cased and HTML-encoded; an empty name stays
                        ' empty.
                        strHtmlBuilder.AppendLine("<td class='TAL W2'>" & HttpUtility.HtmlEncode(IIf(dtDischargeDetails.Rows(i).Item("Doc_Name").ToString() <> "", dtDischargeDetails.Rows(i).Item("Doc_Name").ToString().ToUpper(), "").ToString()) & "</td>")
                    Next
                    ' "True" here marks that "Detail" holds the table; the other paths return a
                    ' message string instead.
                    retData.Add("success", True)
                    retData.Add("Detail", strHtmlBuilder.ToString())
                Else
                    retData.Add("success", "No discharge details found..")
                End If
            Else
                retData.Add("success", "No discharge details found..")
            End If
            Return retData
        Catch ex As Exception
            retData.Add("success", "No discharge details found..")
            _genfun.AddToLogFile("Method : " & System.Reflection.MethodInfo.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
            Return retData
        End Try
    End Function

    ''' <summary>
    ''' Acts only in mode "V": it loads the last fee details and opens the last-visit dialog; in any
    ''' other mode the click does nothing.
    ''' </summary>
    Protected Sub btnlastvisit_Click(sender As Object, e As EventArgs) Handles btnlastvisit.Click
        Try
            If hfmenu.Value = "V" Then
                GetLastFeeDetails()
                _genfun.RunScript(Me, "LastVisitDialogShow();", False)
            End If
        Catch ex As Exception
            _genfun.AddToLogFile("Method : " & System.Reflection.MethodInfo.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub

    ''' <summary>
    ''' Acts only in mode "V": it forwards the click arguments to GetPatientAppointmentDetails; in
    ''' any other mode the click does nothing.
    ''' </summary>
    Protected Sub btnAdvanceBooking_ServerClick(sender As Object, e As EventArgs) Handles btnAdvanceBooking.ServerClick
        Try
            If hfmenu.Value = "V" Then
                GetPatientAppointmentDetails(sender, e)
            End If
        Catch ex As Exception
            _genfun.AddToLogFile("Method : " & System.Reflection.MethodInfo.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub
End Class
