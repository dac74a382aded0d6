' Fills the patient registration page from stored records: the patient's demographic row, refund
' and back-dated edit settings, passport data, the receipt's cash-collection flag and the
' patient's insurances. LoadPatient reads each table through the business-layer classes and copies
' the values into server controls and hidden fields. It also queues client-side jQuery snippets
' that show or hide panels, warn the user, and pre-tick an insurance row in the grid after the
' page loads. The patient number comes from hfPatientID when it is set and from the "ptno" query
' value otherwise, and that same choice is made again for the passport and insurance lookups.
' Hidden fields such as hdupdfrom, hfmenu and hiduae must already hold their values before the
' call, because they decide which branches run.
Imports System.Data
Imports System.Data.SqlClient
Imports System.Web.UI.Page
Imports System.Web
Imports System.Web.UI
Imports Cylaza.Mediware.CAS.Domain
Imports Cylaza.Mediware.CAS.Core
Imports System.Web.Services
Imports System.Xml.XPath
Imports System.IO

Partial Public Class Registration
    Inherits System.Web.UI.Page

#Region "Function"

    ''' <summary>
    ''' Loads one patient into the form. mode "" runs the insurance preselection for a normal open
    ''' and mode "E" re-ticks the insurance already held in hfInsuranceNo. Any exception is written
    ''' to the log file and swallowed, so the function always returns True and the result cannot
    ''' signal a failure. Controls filled before an exception keep their values, and the rest keep
    ''' whatever they held before the call.
    ''' </summary>
    Private Function LoadPatient(Optional ByVal mode As String = "") As Boolean
        Dim _patientBLL As New PatientBLL
        Dim DtPatientDetails As DataTable
        Dim _regBLL As New Cylaza.Mediware.CAS.Domain.RegistrationBLL
        Dim _Patient As New Cylaza.Mediware.CAS.Core.PatientDto
        Dim _genFunction As New GenFunction
        Dim _DtReceiptDetails As New DataTable
        Dim dtRefund As New DataTable
        Dim _Settings As New HospitalSettingsDto
        Dim _settingsBLL As New SettingsBLL
        Dim _registration As New RegistrationBLL
        Dim strtotrefund As String = ""
        Try
            ' Cleared on every load, so hidSettlement is empty when it is written to the log
            ' further down.
            hidSettlement.Value = ""
            _Settings = _settingsBLL.GetHospitalSettings()

            ' The typed-in number is normalised by PatientNumberConvert and written back to
            ' hfPatientID, so later lookups that read txtPatientID use the stored form. This path
            ' also passes the receipt serial in hdnrpcslno as the fourth argument, while the
            ' query-string path passes the number alone.
            If hfPatientID.Value <> "" Then
                hfPatientID.Value = _patientBLL.PatientNumberConvert(hfPatientID.Value)
                DtPatientDetails = _regBLL.GetPatientById(hfPatientID.Value, , , hdnrpcslno.Value)
            Else
                DtPatientDetails = _regBLL.GetPatientById(_patientBLL.PatientNumberConvert(Request("ptno")))
            End If

            ' Refund totals are read for the current receipt serial, whichever way the patient was
            ' found.
            dtRefund = _registrationBLL.OPReceiptMastDetail(hdnrpcslno.Value)
            If dtRefund.Rows.Count > 0 Then
                strtotrefund = dtRefund.Rows(0)("totrefund").ToString.Trim
                ' The refund panel stays visible for any text other than exactly "0". A value of
                ' "0.00" would still show it.
                If Not strtotrefund = "0" Then
                    _genfun.RunScript(Me, " $('#totrefund').css({ display: 'block'  });", True)
                    ' The fifth FormatNumber argument turns off digit grouping. For example, with
                    ' decimalCount 2 a refund of "1250.5" shows as "1250.50".
                    totrefundamt.Value = FormatNumber(strtotrefund, Convert.ToInt32(decimalCount), , , TriState.False)
                Else
                    _genfun.RunScript(Me, " $('#totrefund').css({ display: 'none'  });", True)
                End If
            End If
            ' Print and delete are only enabled when the page was opened with a patient number in
            ' the query string. Otherwise the buttons keep their current state.
            If Request("ptno") <> Nothing Then
                btnPrint.Enabled = True
                btDelete.Enabled = True
            End If

            Dim dtback As New DataTable
            Dim intbackdays As Integer
            Dim stredit As String
            ' Reads the back-date edit limit. A null limit falls back to 365 and a null mode falls
            ' back to "D" (days). If the table has no rows, intbackdays stays 0 and stredit stays
            ' Nothing, and the lock check below then does nothing.
            dtback = _registrationBLL.GetBackdayEditing()
            If dtback.Rows.Count > 0 Then
                intbackdays = IIf(IsDBNull(dtback.Rows(0)("OPN_BACKDAYS")), 365, dtback.Rows(0)("OPN_BACKDAYS"))
                stredit = IIf(IsDBNull(dtback.Rows(0)("OPC_BACKDAYSEDITMODE")), "D", dtback.Rows(0)("OPC_BACKDAYSEDITMODE"))
            End If

            ' All control filling below depends on a patient row being found. With no row, the
            ' controls keep their previous values, and only the passport, insurance and total
            ' steps further down still run.
            If DtPatientDetails.Rows.Count > 0 Then

                txtPatientID.Value = CType(DtPatientDetails.Rows(0)("PT_NO"), String)
                ' A null registration date leaves txtDate unchanged rather than clearing it.
                If IsDBNull(DtPatientDetails.Rows(0)("PTD_DATE")) Then
                Else
                    txtDate.Value = _genFunction.GetDateString(CDate(DtPatientDetails.Rows(0)("PTD_DATE").ToString), "dd/MM/yyyy")
                End If

                ' The back-date lock is only checked for registration renewal ("RU"). "VU" just
                ' shows the renewal date instead.
                If hdupdfrom.Value = "RU" Then 'Register renewal
                    If Not IsDBNull(DtPatientDetails.Rows(0)("PTD_DATE")) Then txtRegDate.Value = _genFunction.GetDateString(CDate(DtPatientDetails.Rows(0)("PTD_DATE").ToString), "dd/MM/yyyy")

                    If Not IsDBNull(DtPatientDetails.Rows(0)("PTD_DATE")) Then
                        ' Mode "D" measures the limit in days and any other mode measures it in
                        ' hours. For example, with a limit of 3 days and a registration saved 4
                        ' days ago, Now minus 3 days is later than the saved date, so the warning
                        ' shows "3 days" and hidEditDelete is set to "N".
                        If stredit = "D" Then
                            If intbackdays > 0 Then
                                If Date.Now.AddDays(-intbackdays) >= DtPatientDetails.Rows(0)("PTD_DATE") Then
                                    ' The wording switches to singular only when the limit is
                                    ' exactly 1.
                                    If intbackdays = 1 Then
                                        _genfun.RunScript(Me, "ShowError('Warning','Cannot edit/delete registration saved before " & intbackdays & " day');", True)
                                    Else
                                        _genfun.RunScript(Me, "ShowError('Warning','Cannot edit/delete registration saved before " & intbackdays & " days');", True)
                                    End If
                                    ' "N" is the flag left for the client and later postbacks to
                                    ' refuse edit or delete. When the record is within the limit,
                                    ' the field is not reset here.
                                    hidEditDelete.Value = "N"
                                End If
                            End If
                        Else
                            If intbackdays > 0 Then
                                ' The same test as the day branch, but the subtraction is in
                                ' hours. For example, a limit of 24 with a record saved 30 hours
                                ' ago triggers the warning.
                                If Date.Now.AddHours(-intbackdays) >= DtPatientDetails.Rows(0)("PTD_DATE") Then
                                    If intbackdays = 1 Then
                                        _genfun.RunScript(Me, "ShowError('Warning','Cannot edit/delete registration saved before " & intbackdays & " hour');", True)
                                    Else
                                        _genfun.RunScript(Me, "ShowError('Warning','Cannot edit/delete registration saved before " & intbackdays & " hours');", True)
                                    End If
                                    hidEditDelete.Value = "N"
                                End If
                            End If
                        End If
                    End If

                ElseIf hdupdfrom.Value = "VU" Then 'visit renewal
                    ' For visit renewal, the registration date field shows the last renewal date
                    ' instead of the original registration date.
                    If Not IsDBNull(DtPatientDetails.Rows(0)("PTD_RENW")) Then
                        txtRegDate.Value = _genFunction.GetDateString(CDate(DtPatientDetails.Rows(0)("PTD_RENW").ToString), "dd/MM/yyyy")
                    End If
                End If

                ' Menu "V" loads the advance view for this patient and hospital code from the
                ' session and reveals the advance button. Every other menu hides it.
                If hfmenu.Value = "V" Then
                    AdvanceView(0, txtPatientID.Value, Session("HoCode").ToString)
                    _genfun.RunScript(Me, "$('#btnAdvance').css('display','block');", True)
                Else
                    _genfun.RunScript(Me, "$('#btnAdvance').css('display','none');", True)
                End If

                txtBillNo.Value = DtPatientDetails.Rows(0)("RP_NO").ToString
                ' When the split first name is empty, the full stored patient name is used, and it
                ' is also copied to the tooltip so long names stay readable.
                If DtPatientDetails.Rows(0)("FIRSTNAME").ToString = "" Then
                    txtFirstName.Value = DtPatientDetails.Rows(0)("PTC_PTNAME").ToString
                    txtFirstName.Attributes.Add("title", DtPatientDetails.Rows(0)("PTC_PTNAME").ToString)
                Else
                    txtFirstName.Value = DtPatientDetails.Rows(0)("FIRSTNAME").ToString
                    txtFirstName.Attributes.Add("title", DtPatientDetails.Rows(0)("FIRSTNAME").ToString)
                End If

                txtfathername.Value = DtPatientDetails.Rows(0)("PTC_FATHERNAME").ToString
                txtmothername.Value = DtPatientDetails.Rows(0)("PTC_MOTHERNAME").ToString

                txtMidname.Value = IIf(IsDBNull(DtPatientDetails.Rows(0)("PtMiddleName")), "", DtPatientDetails.Rows(0)("PtMiddleName"))
                txtMidname.Attributes.Add("title", IIf(IsDBNull(DtPatientDetails.Rows(0)("PtMiddleName")), "", DtPatientDetails.Rows(0)("PtMiddleName")))
                txtSurname.Value = IIf(IsDBNull(DtPatientDetails.Rows(0)("PtLastName")), "", DtPatientDetails.Rows(0)("PtLastName"))
                txtSurname.Attributes.Add("title", IIf(IsDBNull(DtPatientDetails.Rows(0)("PtLastName")), "", DtPatientDetails.Rows(0)("PtLastName")))
                ' Without a date of birth, the stored age parts are shown, each defaulting to
                ' "00". The client script SetDOB then works a date back from them unless
                ' hdnautodob is "N", in which case a placeholder date is shown. With a date of
                ' birth, the client SetAge works the age forward from it instead.
                If IsDBNull(DtPatientDetails.Rows(0)("PTD_DOB")) Then
                    txtAgeYears.Value = IIf(IsDBNull(DtPatientDetails.Rows(0)("PTN_YEARAGE")), "00", DtPatientDetails.Rows(0)("PTN_YEARAGE"))
                    txtAgeMonths.Value = IIf(IsDBNull(DtPatientDetails.Rows(0)("PTN_MONTHAGE")), "00", DtPatientDetails.Rows(0)("PTN_MONTHAGE"))
                    txtAgeDays.Value = IIf(IsDBNull(DtPatientDetails.Rows(0)("PTN_DAYAGE")), "00", DtPatientDetails.Rows(0)("PTN_DAYAGE"))
                    If hdnautodob.Value <> "N" Then
                        RunScript("SetDOB();", True)
                    Else
                        txtDOB.Value = "00/00/0000"
                    End If
                Else
                    txtDOB.Value = _genFunction.GetDateString(CDate(DtPatientDetails.Rows(0)("PTD_DOB")), "dd/MM/yyyy")
                    RunScript("SetAge('" + txtDOB.Value.Trim + "');", True)
                End If

                ' The stored payment type is only restored from the registration ("R") and visit
                ' ("V") menus.
                If hfmenu.Value = "R" Or hfmenu.Value = "V" Then
                    If Not IsDBNull(DtPatientDetails.Rows(0)("PTC_TYPE")) Then
                        ' When hiduae is not "u", a stored type of "O" is never preselected. When
                        ' it is "u", any stored type is selected. Both paths first check that the
                        ' value exists in the list, because setting SelectedValue to a missing
                        ' item raises an exception.
                        If hiduae.Value <> "u" Then
                            If Not IsNothing(cmbPaymentType.Items.FindByValue(CType(DtPatientDetails.Rows(0)("PTC_TYPE"), String))) Then
                                If DtPatientDetails.Rows(0)("PTC_TYPE") <> "O" Then
                                    cmbPaymentType.SelectedValue = IIf(IsDBNull(DtPatientDetails.Rows(0)("PTC_TYPE")), "", DtPatientDetails.Rows(0)("PTC_TYPE"))
                                End If
                            End If
                        Else
                            If Not IsNothing(cmbPaymentType.Items.FindByValue(CType(DtPatientDetails.Rows(0)("PTC_TYPE"), String))) Then
                                cmbPaymentType.SelectedValue = IIf(IsDBNull(DtPatientDetails.Rows(0)("PTC_TYPE")), "", DtPatientDetails.Rows(0)("PTC_TYPE"))
                            End If
                        End If
                    End If

                End If

                ' A null patient type falls back to the hospital default. A stored code that is
                ' not in the list leaves the current selection untouched.
                If IsDBNull(DtPatientDetails.Rows(0)("PT_CODE")) Then
                    cmbPatientType.SelectedValue = _Settings.DefaultPatientType
                Else
                    If Not IsNothing(cmbPatientType.Items.FindByValue(CType(DtPatientDetails.Rows(0)("PT_CODE"), String))) Then
                        cmbPatientType.SelectedValue = CType(DtPatientDetails.Rows(0)("PT_CODE"), String)
                    End If
                End If
                ' A null renewal date becomes Nothing, which is the minimum Date value, so the
                ' hidden renewal field is only written when a real date exists. It is formatted
                ' with the invariant culture so the client always gets dd/MM/yyyy.
                PatientrenewalDate = IIf(IsDBNull(DtPatientDetails.Rows(0)("PTD_RENW")), Nothing, DtPatientDetails.Rows(0)("PTD_RENW"))
                If PatientrenewalDate <> Nothing Then
                    hdnRenRegdate.Value = PatientrenewalDate.ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)
                End If
                txtEmiratesID.Value = IIf(IsDBNull(DtPatientDetails.Rows(0)("PTC_CIVILCARDNO")), "", DtPatientDetails.Rows(0)("PTC_CIVILCARDNO"))

                If hiduae.Value = "U" Then
                    txtAddress1.Value = IIf(IsDBNull(DtPatientDetails.Rows(0)("PTC_LOADD3")), "", DtPatientDetails.Rows(0)("PTC_LOADD3"))
                    txtAddress1.Attributes.Add("title", IIf(IsDBNull(DtPatientDetails.Rows(0)("PTC_LOADD3")), "", DtPatientDetails.Rows(0)("PTC_LOADD3")))
                    txtAddress3.Value = IIf(IsDBNull(DtPatientDetails.Rows(0)("PTC_LOADD4")), "", DtPatientDetails.Rows(0)("PTC_LOADD4"))
                    txtAddress3.Attributes.Add("title", IIf(IsDBNull(DtPatientDetails.Rows(0)("PTC_LOADD4")), "", DtPatientDetails.Rows(0)("PTC_LOADD4")))
                    txtAddress4.Value = IIf(IsDBNull(DtPatientDetails.Rows(0)("PTC_LOADD1")), "", DtPatientDetails.Rows(0)("PTC_LOADD1"))
                    txtAddress4.Attributes.Add("title", IIf(IsDBNull(DtPatientDetails.Rows(0)("PTC_LOADD1")), "", DtPatientDetails.Rows(0)("PTC_LOADD1")))
                    txtEmirates.Value = IIf(IsDBNull(DtPatientDetails.Rows(0)("PTC_LOADD2")), "", DtPatientDetails.Rows(0)("PTC_LOADD2"))
                    hidEmirates.Value = IIf(IsDBNull(DtPatientDetails.Rows(0)("Ptc_Dtcode")), "", DtPatientDetails.Rows(0)("Ptc_Dtcode"))
                    txtCity.Value = IIf(IsDBNull(DtPatientDetails.Rows(0)("REGION")), "", DtPatientDetails.Rows(0)("REGION"))
                    hidCity.Value = IIf(IsDBNull(DtPatientDetails.Rows(0)("REGIONCODE")), "", DtPatientDetails.Rows(0)("REGIONCODE"))

                    txtPrAdd1.Value = IIf(IsDBNull(DtPatientDetails.Rows(0)("PTC_PRADD1")), "", DtPatientDetails.Rows(0)("PTC_PRADD1"))
                    txtPrAdd2.Value = IIf(IsDBNull(DtPatientDetails.Rows(0)("PTC_PRADD3")), "", DtPatientDetails.Rows(0)("PTC_PRADD3"))
                    txtWorkPlace.Value = IIf(IsDBNull(DtPatientDetails.Rows(0)("PTC_PRADD2")), "", DtPatientDetails.Rows(0)("PTC_PRADD2"))

                Else
                    txtAddress1.Value = IIf(IsDBNull(DtPatientDetails.Rows(0)("PTC_LOADD1")), "", DtPatientDetails.Rows(0)("PTC_LOADD1"))
                    txtAddress1.Attributes.Add("title", IIf(IsDBNull(DtPatientDetails.Rows(0)("PTC_LOADD1")), "", DtPatientDetails.Rows(0)("PTC_LOADD1")))
                    txtAddress2.Value = IIf(IsDBNull(DtPatientDetails.Rows(0)("PTC_LOADD2")), "", DtPatientDetails.Rows(0)("PTC_LOADD2"))
                    txtAddress2.Attributes.Add("title", IIf(IsDBNull(DtPatientDetails.Rows(0)("PTC_LOADD2")), "", DtPatientDetails.Rows(0)("PTC_LOADD2")))
                    txtAddress3.Value = IIf(IsDBNull(DtPatientDetails.Rows(0)("PTC_LOADD3")), "", DtPatientDetails.Rows(0)("PTC_LOADD3"))
                    txtAddress3.Attributes.Add("title", IIf(IsDBNull(DtPatientDetails.Rows(0)("PTC_LOADD3")), "", DtPatientDetails.Rows(0)("PTC_LOADD3")))
                    txtAddress4.Value = IIf(IsDBNull(DtPatientDetails.Rows(0)("PTC_LOADD4")), "", DtPatientDetails.Rows(0)("PTC_LOADD4"))
                    txtAddress4.Attributes.Add("title", IIf(IsDBNull(DtPatientDetails.Rows(0)("PTC_LOADD4")), "", DtPatientDetails.Rows(0)("PTC_LOADD4")))
                    txtRegion.Value = IIf(IsDBNull(DtPatientDetails.Rows(0)("REGION")), "", DtPatientDetails.Rows(0)("REGION"))
                    hidRegion.Value = IIf(IsDBNull(DtPatientDetails.Rows(0)("REGIONCODE")), "", DtPatientDetails.Rows(0)("REGIONCODE"))
                    txtTaluk.Value = IIf(IsDBNull(DtPatientDetails.Rows(0)("TKC_DESC")), "", DtPatientDetails.Rows(0)("TKC_DESC"))
                    hidTaluk.Value = IIf(IsDBNull(DtPatientDetails.Rows(0)("TK_CODE")), "", DtPatientDetails.Rows(0)("TK_CODE"))
                    txtDistrict.Value = IIf(IsDBNull(DtPatientDetails.Rows(0)("DT_DESC")), "", DtPatientDetails.Rows(0)("DT_DESC"))
                    hidDistrict.Value = IIf(IsDBNull(DtPatientDetails.Rows(0)("PTC_DTCODE")), "", DtPatientDetails.Rows(0)("PTC_DTCODE"))

                    ' Here the workplace comes from PRADD1 and the present-address lines come from
                    ' PRADD2, PRADD4, PRADD3 and PRADD5, in that order, unlike the "U" layout
                    ' above.
                    txtWorkPlace.Value = IIf(IsDBNull(DtPatientDetails.Rows(0)("PTC_PRADD1")), "", DtPatientDetails.Rows(0)("PTC_PRADD1"))
                    txtPrAdd1.Value = IIf(IsDBNull(DtPatientDetails.Rows(0)("PTC_PRADD2")), "", DtPatientDetails.Rows(0)("PTC_PRADD2"))
                    txtPrAdd2.Value = IIf(IsDBNull(DtPatientDetails.Rows(0)("PTC_PRADD4")), "", DtPatientDetails.Rows(0)("PTC_PRADD4"))
                    txtPrAdd3.Value = IIf(IsDBNull(DtPatientDetails.Rows(0)("PTC_PRADD3")), "", DtPatientDetails.Rows(0)("PTC_PRADD3"))
                    txtPrAdd4.Value = IIf(IsDBNull(DtPatientDetails.Rows(0)("PTC_PRADD5")), "", DtPatientDetails.Rows(0)("PTC_PRADD5"))
                    txtState.Value = IIf(IsDBNull(DtPatientDetails.Rows(0)("ST_DESC")), "", DtPatientDetails.Rows(0)("ST_DESC"))
                    hidState.Value = IIf(IsDBNull(DtPatientDetails.Rows(0)("st_code")), "", DtPatientDetails.Rows(0)("st_code"))
                    txtPrRegion.Value = IIf(IsDBNull(DtPatientDetails.Rows(0)("PRRGC_DESC")), "", DtPatientDetails.Rows(0)("PRRGC_DESC"))
                    hidPrRegion.Value = IIf(IsDBNull(DtPatientDetails.Rows(0)("PTC_PRRGCODE")), "", DtPatientDetails.Rows(0)("PTC_PRRGCODE"))
                    txtPrTaluk.Value = IIf(IsDBNull(DtPatientDetails.Rows(0)("PRTKC_DESC")), "", DtPatientDetails.Rows(0)("PRTKC_DESC"))
                    hidPrTaluk.Value = IIf(IsDBNull(DtPatientDetails.Rows(0)("PTC_PRTKCODE")), "", DtPatientDetails.Rows(0)("PTC_PRTKCODE"))
                    txtPrDistrict.Value = IIf(IsDBNull(DtPatientDetails.Rows(0)("PRDT_DESC")), "", DtPatientDetails.Rows(0)("PRDT_DESC"))
                    hidPrDistrict.Value = IIf(IsDBNull(DtPatientDetails.Rows(0)("PTC_PRDTCODE")), "", DtPatientDetails.Rows(0)("PTC_PRDTCODE"))
                    txtPrState.Value = IIf(IsDBNull(DtPatientDetails.Rows(0)("PRST_DESC")), "", DtPatientDetails.Rows(0)("PRST_DESC"))
                    hidPrState.Value = IIf(IsDBNull(DtPatientDetails.Rows(0)("PTC_PRSTCODE")), "", DtPatientDetails.Rows(0)("PTC_PRSTCODE"))
                    txtPrPincode.Value = IIf(IsDBNull(DtPatientDetails.Rows(0)("PRPIN")), "", DtPatientDetails.Rows(0)("PRPIN"))
                End If



                txtPin.Value = IIf(IsDBNull(DtPatientDetails.Rows(0)("PTC_LOPIN")), "", DtPatientDetails.Rows(0)("PTC_LOPIN"))
                txtMobile.Value = IIf(IsDBNull(DtPatientDetails.Rows(0)("PTC_MOBILE")), "", DtPatientDetails.Rows(0)("PTC_MOBILE"))
                txtHomePhone.Value = IIf(IsDBNull(DtPatientDetails.Rows(0)("PTC_LOPHONE")), "", DtPatientDetails.Rows(0)("PTC_LOPHONE"))
                txtFax.Value = IIf(IsDBNull(DtPatientDetails.Rows(0)("FAX")), "", DtPatientDetails.Rows(0)("FAX"))

                txtEmiratesID.Value = IIf(IsDBNull(DtPatientDetails.Rows(0)("PTC_CIVILCARDNO")), "", DtPatientDetails.Rows(0)("PTC_CIVILCARDNO"))
                txtNationality.Value = IIf(IsDBNull(DtPatientDetails.Rows(0)("PTC_NATIONALITY")), "", DtPatientDetails.Rows(0)("PTC_NATIONALITY"))
                hidNationality.Value = IIf(IsDBNull(DtPatientDetails.Rows(0)("NATIONALCODE")), "", DtPatientDetails.Rows(0)("NATIONALCODE"))
                ' lastvisit is only assigned in the visit menu. Everywhere else it keeps
                ' DateTime's default (year 1), which the MRD serial test below depends on.
                Dim lastvisit As DateTime
                If hfmenu.Value = "V" Then
                    Dim lastvisitdetail As String = ""

                    ' In the visit menu, the last visit is looked up by the normalised number when
                    ' hfPatientID was used, and by the raw query value otherwise.
                    If hfPatientID.Value <> "" Then
                        lastvisitdetail = txtPatientID.Value
                    Else
                        lastvisitdetail = Request("ptno")
                    End If

                    lastvisitdetail = New Cylaza.Mediware.CAS.Domain.RegistrationBLL().GetLastVisitDetl(lastvisitdetail)
                    ' The returned text is expected as dd/MM/yyyy HH:mm:ss. The original text, not
                    ' the parsed date, is echoed in the warning.
                    _genfun.ConvertToDate(lastvisitdetail, lastvisit, "dd/MM/yyyy HH:mm:ss")
                    ' Any non-zero number of years turns on the alert. For example, "2" gives a
                    ' cutoff of today minus 730 days, and a last visit older than that shows the
                    ' warning. Both values are JavaScript-encoded before they go into the script.
                    If hidVisitalertYear.Value <> 0 Then
                        If lastvisit < Date.Today.AddDays(-Val(hidVisitalertYear.Value) * 365) Then
                            _genfun.RunScript(Me, "ShowError('Warning','Patient does not have any visit for last " & HttpUtility.JavaScriptStringEncode(hidVisitalertYear.Value) & " year. Last visted on: " & HttpUtility.JavaScriptStringEncode(lastvisitdetail) & "');", False)
                        End If
                    End If


                End If

                Dim dtDetail As DataTable
                ' Hospital-wide registration settings decide whether a yearly MRD serial number is
                ' used.
                dtDetail = New Cylaza.Mediware.CAS.Domain.RegistrationBLL().GetPatientRegistrationDetails()
                If dtDetail.Rows.Count > 0 Then
                    If dtDetail.Rows(0)("OPC_MRDYEARLYSERNO_REQ").ToString = "Y" Then
                        ' A fresh serial is taken when the last visit was in an earlier calendar
                        ' year, reset is switched on, and the page was not opened from patient
                        ' search. Because lastvisit stays at year 1 outside the visit menu, that
                        ' year test always passes there. And evaluates all three conditions.
                        If lastvisit.Year < Date.Today.Year And dtDetail.Rows(0)("OPC_RESETMRDYEARLYSERNO").ToString = "Y" And Request("from") <> "Patientsearch" Then
                            txtmrdserial.InnerHtml = _registrationBLL.GetMRDSerialno()
                        Else
                            ' Otherwise the stored serial is kept. An empty stored serial still
                            ' gets a new number, except when opened from patient search.
                            txtmrdserial.InnerHtml = IIf(IsDBNull(DtPatientDetails.Rows(0)("PTC_MRDSERNO")), "", DtPatientDetails.Rows(0)("PTC_MRDSERNO"))
                            If txtmrdserial.InnerHtml.Trim = "" And Request("from") <> "Patientsearch" Then
                                txtmrdserial.InnerHtml = _registrationBLL.GetMRDSerialno()
                            End If
                        End If
                        Divmrd.Visible = True
                    Else
                        ' With yearly serials off, the stored serial is still placed in the
                        ' element, but its container is hidden.
                        txtmrdserial.InnerHtml = IIf(IsDBNull(DtPatientDetails.Rows(0)("PTC_MRDSERNO")), "", DtPatientDetails.Rows(0)("PTC_MRDSERNO"))
                        Divmrd.Visible = False
                    End If
                End If

                ' A non-empty email is trimmed into the field. An empty one ticks the "not
                ' available" box. Because the value has already gone through ToString, the
                ' IsDBNull test inside is always False.
                If DtPatientDetails.Rows(0)("PTC_EMAIL").ToString <> "" Then
                    txtEmail.Value = IIf(IsDBNull(DtPatientDetails.Rows(0)("PTC_EMAIL").ToString), "", DtPatientDetails.Rows(0)("PTC_EMAIL").ToString.Trim)
                Else
                    chkNAEmail.Checked = True
                    txtEmail.Value = ""
                End If
                txtLangSpoken.Value = IIf(IsDBNull(DtPatientDetails.Rows(0)("PTC_LANGUAGE")), "", DtPatientDetails.Rows(0)("PTC_LANGUAGE"))
                txtSourceInfo.Value = IIf(IsDBNull(DtPatientDetails.Rows(0)("SOURCEOFINFORMATION")), "", DtPatientDetails.Rows(0)("SOURCEOFINFORMATION"))
                hidSourceInfo.Value = IIf(IsDBNull(DtPatientDetails.Rows(0)("SOURCEINFOCODE")), "", DtPatientDetails.Rows(0)("SOURCEINFOCODE"))
                txtReligion.Value = IIf(IsDBNull(DtPatientDetails.Rows(0)("RELIGION")), "", DtPatientDetails.Rows(0)("RELIGION"))
                hidReligion.Value = IIf(IsDBNull(DtPatientDetails.Rows(0)("RELIGIONCODE")), "", DtPatientDetails.Rows(0)("RELIGIONCODE"))
                hidOccupation.Value = IIf(IsDBNull(DtPatientDetails.Rows(0)("OccupationCode")), "", DtPatientDetails.Rows(0)("OccupationCode"))
                txtOccupation.Value = IIf(IsDBNull(DtPatientDetails.Rows(0)("OCCUPATION")), "", DtPatientDetails.Rows(0)("OCCUPATION"))

                txtDesignation.Value = IIf(IsDBNull(DtPatientDetails.Rows(0)("PtDesignation")), "", DtPatientDetails.Rows(0)("PtDesignation"))
                ' Only a stored "Y" ticks the retired box. Null and every other value clear it.
                If IIf(IsDBNull(DtPatientDetails.Rows(0)("PTC_RETIRED")), "", DtPatientDetails.Rows(0)("PTC_RETIRED")) = "Y" Then
                    chkRetired.Checked = True
                Else
                    chkRetired.Checked = False
                End If
                txtOffNo.Value = IIf(IsDBNull(DtPatientDetails.Rows(0)("PTC_OFFPHONE")), "", DtPatientDetails.Rows(0)("PTC_OFFPHONE"))
                txtEmpID.Value = IIf(IsDBNull(DtPatientDetails.Rows(0)("EmployeeID")), "", DtPatientDetails.Rows(0)("EmployeeID"))
                txtEmpRelation.Value = IIf(IsDBNull(DtPatientDetails.Rows(0)("Emprelation")), "", DtPatientDetails.Rows(0)("Emprelation"))
                hidEmpRelation.Value = IIf(IsDBNull(DtPatientDetails.Rows(0)("SRM_ED_VC_RELATION")), "", DtPatientDetails.Rows(0)("SRM_ED_VC_RELATION"))
                txtGuardian.Value = IIf(IsDBNull(DtPatientDetails.Rows(0)("PTC_GUARDIAN")), "", DtPatientDetails.Rows(0)("PTC_GUARDIAN"))
                txtGuardRelation.Value = IIf(IsDBNull(DtPatientDetails.Rows(0)("Guardrelation")), "", DtPatientDetails.Rows(0)("Guardrelation"))
                hidGuardRelation.Value = IIf(IsDBNull(DtPatientDetails.Rows(0)("PTC_GUARD_RECODE")), "", DtPatientDetails.Rows(0)("PTC_GUARD_RECODE"))
                txtRelativeName.Value = IIf(IsDBNull(DtPatientDetails.Rows(0)("NextOfKin")), "", DtPatientDetails.Rows(0)("NextOfKin"))
                txtRelation.Value = IIf(IsDBNull(DtPatientDetails.Rows(0)("KINRELATION")), "", DtPatientDetails.Rows(0)("KINRELATION"))
                hidRelation.Value = IIf(IsDBNull(DtPatientDetails.Rows(0)("RELATIONCODE")), "", DtPatientDetails.Rows(0)("RELATIONCODE"))
                txtRelativePhone.Value = IIf(IsDBNull(DtPatientDetails.Rows(0)("PTC_KINCONTACTNO")), "", DtPatientDetails.Rows(0)("PTC_KINCONTACTNO"))
                txtOrganisation.Value = IIf(IsDBNull(DtPatientDetails.Rows(0)("ORGANISATION")), "", DtPatientDetails.Rows(0)("ORGANISATION"))
                hidOrganisation.Value = IIf(IsDBNull(DtPatientDetails.Rows(0)("ORGANISATIONCODE")), "", DtPatientDetails.Rows(0)("ORGANISATIONCODE"))

                txtMaritalStatus.Value = IIf(IsDBNull(DtPatientDetails.Rows(0)("MARRITALSTATUS")), "", DtPatientDetails.Rows(0)("MARRITALSTATUS"))
                hidMaritalStatus.Value = IIf(IsDBNull(DtPatientDetails.Rows(0)("MaritalCode")), "", DtPatientDetails.Rows(0)("MaritalCode"))
                txtSpouse.Value = IIf(IsDBNull(DtPatientDetails.Rows(0)("PTC_SPOUSE")), "", DtPatientDetails.Rows(0)("PTC_SPOUSE"))
                txtBloodGroup.Value = IIf(IsDBNull(DtPatientDetails.Rows(0)("BLGROUP")), "", DtPatientDetails.Rows(0)("BLGROUP"))
                hidBloodGroup.Value = IIf(IsDBNull(DtPatientDetails.Rows(0)("BLOODGROUPCODE")), "", DtPatientDetails.Rows(0)("BLOODGROUPCODE"))
                txtPrPhone.Value = IIf(IsDBNull(DtPatientDetails.Rows(0)("PRPHONE")), "", DtPatientDetails.Rows(0)("PRPHONE"))
                ' These values go into a local DTO that is not used later in this method.
                _Patient.Ptc_Patient = IIf(IsDBNull(DtPatientDetails.Rows(0)("PTC_LOPIN")), "", DtPatientDetails.Rows(0)("PTC_LOPIN"))
                _Patient.Foreigner = IIf(IsDBNull(DtPatientDetails.Rows(0)("FOREIGNER")), "", DtPatientDetails.Rows(0)("FOREIGNER"))
                _Patient.PtServiceNo = IIf(IsDBNull(DtPatientDetails.Rows(0)("PTC_SERVNO")), "", DtPatientDetails.Rows(0)("PTC_SERVNO"))

                ' The payable total defaults to "0" when null, and it feeds the final total
                ' calculation at the end of this method.
                lblTotPayable.Value = IIf(IsDBNull(DtPatientDetails.Rows(0)("PTN_TOTAL")), "0", DtPatientDetails.Rows(0)("PTN_TOTAL"))
                hidTotPayable.Value = IIf(IsDBNull(DtPatientDetails.Rows(0)("PTN_TOTAL")), "0", DtPatientDetails.Rows(0)("PTN_TOTAL"))
                _Patient.PtcInsurance = IIf(IsDBNull(DtPatientDetails.Rows(0)("PTC_INSURANCE")), "", DtPatientDetails.Rows(0)("PTC_INSURANCE"))
                _Patient.PtcInsuranceCompany = IIf(IsDBNull(DtPatientDetails.Rows(0)("PTC_INSURANCECOMPANY")), "", DtPatientDetails.Rows(0)("PTC_INSURANCECOMPANY"))
                txtservice.Value = IIf(IsDBNull(DtPatientDetails.Rows(0)("PTC_SERVNO")), "", DtPatientDetails.Rows(0)("PTC_SERVNO"))
                hdnschemecode.Value = DtPatientDetails.Rows(0)("SC_CODE").ToString
                txtschemval.Value = DtPatientDetails.Rows(0)("SCC_DESC").ToString
                hidCustCode.Value = DtPatientDetails.Rows(0)("CU_CODE").ToString
                txtCustomer.Value = DtPatientDetails.Rows(0)("CUC_NAME").ToString
                hdnptcent.Value = DtPatientDetails.Rows(0)("PTC_ENT").ToString
                cmbCOR.Value = DtPatientDetails.Rows(0)("PTC_CNCODE").ToString
                cmbvisastat.Value = DtPatientDetails.Rows(0)("VT_CODE").ToString
                ' Cash and credit amounts default to 0 when null.
                hidCash.Value = IIf(IsDBNull(DtPatientDetails.Rows(0)("Ptpay")), 0, DtPatientDetails.Rows(0)("Ptpay"))
                hidCredit.Value = IIf(IsDBNull(DtPatientDetails.Rows(0)("CreditAmt")), 0, DtPatientDetails.Rows(0)("CreditAmt"))

                Dim strsettle As String
                strsettle = IIf(IsDBNull(DtPatientDetails.Rows(0)("Rpc_Arslno")), "", DtPatientDetails.Rows(0)("Rpc_Arslno"))
                ' A settlement serial on the receipt only produces a log entry. The logged
                ' hidSettlement value is the empty string set at the top of this method.
                If strsettle <> "" Then
                    _genfun.AddToLogFile("hidSettlement : " & hidSettlement.Value, Nothing, "", "")
                End If
                ' The three radio buttons are set as a group so that exactly one is checked: "VI",
                ' "VV", or none for any other or null value.
                If (IIf(IsDBNull(DtPatientDetails.Rows(0)("PTC_PTTYPE")), "", DtPatientDetails.Rows(0)("PTC_PTTYPE")) = "VI") Then
                    radVIP.Checked = True
                    radVVIP.Checked = False
                    radnone.Checked = False
                ElseIf (IIf(IsDBNull(DtPatientDetails.Rows(0)("PTC_PTTYPE")), "", DtPatientDetails.Rows(0)("PTC_PTTYPE")) = "VV") Then
                    radVVIP.Checked = True
                    radVIP.Checked = False
                    radnone.Checked = False
                Else
                    radnone.Checked = True
                    radVVIP.Checked = False
                    radVIP.Checked = False
                End If
                ' A null salutation or gender leaves the dropdown's current selection as it is.
                If IsDBNull(DtPatientDetails.Rows(0)("SalutationCode")) = False Then
                    cmbtitle.SelectedValue = CType(DtPatientDetails.Rows(0)("SalutationCode"), String)
                Else
                End If
                If IsDBNull(DtPatientDetails.Rows(0)("PTC_SEX")) = False Then
                    cmbGender.SelectedValue = CType(DtPatientDetails.Rows(0)("PTC_SEX"), String)
                Else
                End If

                ' The photo URL is built from the configured image path plus the PatientPhoto
                ' folder. The file name is kept in ViewState so later postbacks know which file is
                ' current. An empty name there means no photo.
                If Not IsDBNull(DtPatientDetails.Rows(0)("PatientPhoto")) Then
                    imgPhoto.Src = _Settings.WebImagePath + "\PatientPhoto\" & DtPatientDetails.Rows(0)("PatientPhoto")
                    ViewState("SaveFileName") = DtPatientDetails.Rows(0)("PatientPhoto")
                Else
                    imgPhoto.Src = "../Img/nophoto.png"
                    ViewState("SaveFileName") = ""
                End If

                ' A null relative gender resets the dropdown to its first item.
                If Not IsDBNull(DtPatientDetails.Rows(0)("PTC_RELSEX")) Then
                    cmbRelativeGender.SelectedValue = CType(DtPatientDetails.Rows(0)("PTC_RELSEX"), String)
                Else
                    cmbRelativeGender.SelectedIndex = 0
                End If

                txtRelativeAge.Value = DtPatientDetails.Rows(0)("PTN_RELAGE").ToString
                txtPtAnnIncome.Value = DtPatientDetails.Rows(0)("PTN_ANNINCOME").ToString

                hidSpOccupation.Value = DtPatientDetails.Rows(0)("Ptc_Spouseoccode").ToString
                txtSpOccupation.Value = DtPatientDetails.Rows(0)("SpouseOccupation").ToString
                hidSpBloodGroup.Value = DtPatientDetails.Rows(0)("Ptc_Spousebgcode").ToString
                txtSpBloodGroup.Value = DtPatientDetails.Rows(0)("SpouseBlood").ToString
                ddlPtRhStatus.SelectedValue = DtPatientDetails.Rows(0)("Ptc_Rhstatus").ToString
                ddlSpRhStatus.SelectedValue = DtPatientDetails.Rows(0)("Ptc_Spouserhstatus").ToString
                txtPtAge.Value = DtPatientDetails.Rows(0)("Ptn_Marriageage").ToString
                txtSpAge.Value = DtPatientDetails.Rows(0)("Ptn_Spousemarriageage").ToString
                txtPtEducation.Value = DtPatientDetails.Rows(0)("Ptc_Qualification").ToString
                txtSpEducation.Value = DtPatientDetails.Rows(0)("Ptc_Spousequalifiation").ToString
                txtCustAppNo.Value = DtPatientDetails.Rows(0)("Ptc_Custapprovalno").ToString
                If Not IsDBNull(DtPatientDetails.Rows(0)("Ptd_Custapprovaldt")) Then
                    txtCustDate.Value = _genFunction.GetDateString(CDate(DtPatientDetails.Rows(0)("Ptd_Custapprovaldt").ToString), "dd/MM/yyyy")
                End If

                txtOffEmpId.Value = DtPatientDetails.Rows(0)("Ptc_Offempid").ToString
                hidAgent.Value = DtPatientDetails.Rows(0)("Ag_Code").ToString
                txtAgent.Value = DtPatientDetails.Rows(0)("AgentName").ToString


                ' Staff credit is only restored for patient type "R". This relies on
                ' cmbPatientType having been set earlier in this method, so this block must stay
                ' after that assignment.
                If DtPatientDetails.Rows(0)("Rpc_Staffcredit").ToString = "Y" And cmbPatientType.SelectedValue = "R" Then
                    chkStaff.Checked = True
                    txtStaff.Value = DtPatientDetails.Rows(0)("EmcName").ToString
                    hidStaff.Value = DtPatientDetails.Rows(0)("Rpc_Empcode").ToString
                End If

                ' The referring hospital is kept both in the visible field and in a hidden copy.
                txtRefhospital.Value = IIf(IsDBNull(DtPatientDetails.Rows(0)("REFFROM")), "", DtPatientDetails.Rows(0)("REFFROM"))
                hdnrefhoname.Value = IIf(IsDBNull(DtPatientDetails.Rows(0)("REFFROM")), "", DtPatientDetails.Rows(0)("REFFROM"))

            End If
            ' Only a stored "Y" marks the patient as foreign.
            If DtPatientDetails.Rows.Count > 0 Then chkforeigner.Checked = IIf(DtPatientDetails.Rows(0)("FOREIGNER").ToString = "Y", True, False)

            ' DtPatientDetails is reused for the passport table. The lookup key follows the same
            ' hfPatientID-or-query choice as the main lookup, using the normalised number from the
            ' text box.
            If (hfPatientID.Value <> "") Then
                DtPatientDetails = _patientBLL.LoadPassportDetails(txtPatientID.Value)
            Else
                DtPatientDetails = _patientBLL.LoadPassportDetails(Request("ptno"))
            End If


            If DtPatientDetails.Rows.Count > 0 Then
                txtFNationality.Value = IIf(IsDBNull(DtPatientDetails.Rows(0)("NATIONALITY")), "", DtPatientDetails.Rows(0)("NATIONALITY"))
                txtPassportNo.Value = IIf(IsDBNull(DtPatientDetails.Rows(0)("PASSNO")), "", DtPatientDetails.Rows(0)("PASSNO"))
                txtIssuedPlace.Value = IIf(IsDBNull(DtPatientDetails.Rows(0)("ISSUEPLACE")), "", DtPatientDetails.Rows(0)("ISSUEPLACE"))
                ' Each passport or document date is only written when present. A null date leaves
                ' the field's earlier value in place.
                If IsDBNull(DtPatientDetails.Rows(0)("ISSUEDDATE")) = False Then
                    txtIssuedDate.Value = _genFunction.GetDateString(CDate(DtPatientDetails.Rows(0)("ISSUEDDATE")), "dd/MM/yyyy")
                Else
                End If
                If IsDBNull(DtPatientDetails.Rows(0)("PASSPORTEXPIRY")) = False Then
                    txtExpDate.Value = _genFunction.GetDateString(CDate(DtPatientDetails.Rows(0)("PASSPORTEXPIRY")), "dd/MM/yyyy")
                Else
                End If
                txtFDocNo.Value = IIf(IsDBNull(DtPatientDetails.Rows(0)("DOCNO")), "", DtPatientDetails.Rows(0)("DOCNO"))
                txtIssuedDetails.Value = IIf(IsDBNull(DtPatientDetails.Rows(0)("DOCISSUE")), "", DtPatientDetails.Rows(0)("DOCISSUE"))
                If IsDBNull(DtPatientDetails.Rows(0)("DOCDATE")) = False Then
                    txtDocIssuedDate.Value = _genFunction.GetDateString(CDate(DtPatientDetails.Rows(0)("DOCDATE")), "dd/MM/yyyy")
                Else
                End If
                If IsDBNull(DtPatientDetails.Rows(0)("DOCEXPIRY")) = False Then
                    txtDocExpDate.Value = _genFunction.GetDateString(CDate(DtPatientDetails.Rows(0)("DOCEXPIRY")), "dd/MM/yyyy")
                Else
                End If
                txtFRemarks.Value = IIf(IsDBNull(DtPatientDetails.Rows(0)("REMARKS")), "", DtPatientDetails.Rows(0)("REMARKS"))

            End If

            Dim dtreceiptmastdetls As DataTable

            ' A non-empty collection code on the receipt marks the receipt as cash-collected. If
            ' no receipt row is found, the hidden flag keeps its previous value.
            dtreceiptmastdetls = _regBLL.GetRecieptmastdetls(txtPatientID.Value)
            If dtreceiptmastdetls.Rows.Count > 0 Then
                If dtreceiptmastdetls.Rows(0)("RPC_COLLCNCODE").ToString <> "" Then
                    hdnopccashcollect.Value = "Y"
                Else
                    hdnopccashcollect.Value = "N"
                End If
            End If

            ' Once a receipt is cash-collected, the email "not available" box is locked.
            If hdnopccashcollect.Value = "Y" Then
                chkNAEmail.Enabled = False
            End If

            Dim _insurance As DataTable
            Dim dtInshistory As New DataTable
            Dim strpatientid As String = ""

            ' Insurances are fetched for the same patient key as above, and strpatientid keeps
            ' that key for the selection-history lookups below.
            If (hfPatientID.Value <> "") Then
                _insurance = _registration.GetInsurances(txtPatientID.Value, True)
                strpatientid = txtPatientID.Value
            Else
                _insurance = _registration.GetInsurances(Request("ptno"), True)
                strpatientid = Request("ptno")
            End If
            ' Any earlier insurance selection is cleared on both the server and the client before
            ' a new one may be applied.
            hidselChk.Value = ""
            RunScript("$('#hidselChk').val('');$('#chkInsurance').prop('checked', false)", True)


            If _insurance.Rows.Count > 0 Then
                grdInsurance.Visible = True
                grdInsurance.DataSource = _insurance
                grdInsurance.DataBind()
                ' The row count is stored so the client script can walk the rendered grid.
                RunScript("checkSelectIns();", True)

                hdgrowscount.Value = grdInsurance.Rows.Count
                If mode = "" Then
                    If hfmenu.Value <> "R" Then
                        ' Coming from visit-entry search, the visit date is used. If it is empty,
                        ' the receipt date is used instead. The chosen date, the hospital code and
                        ' the visit serial find which insurance that visit used.
                        If Request("from") = "OPVisitEntrySearch" Then
                            Dim _DtDoctorDetails As DataTable
                            Dim _dtDate As New DateTime

                            _DtDoctorDetails = New Cylaza.Mediware.CAS.Domain.RegistrationBLL().OPReceiptDetail(hdnrpcslno.Value, txtPatientID.Value, hdnvisitslno.Value)
                            If _DtDoctorDetails.Rows(0)("VSD_DATE").ToString <> "" Then
                                txtRegDate.Value = _genfun.GetDateString(CDate(_DtDoctorDetails.Rows(0)("VSD_DATE")), "dd/MM/yyyy")
                            Else
                                txtRegDate.Value = _genfun.GetDateString(CDate(_DtDoctorDetails.Rows(0)("RPD_DATE")), "dd/MM/yyyy")
                            End If
                            _genfun.ConvertToDate(txtRegDate.Value, _dtDate, "dd/MM/yyyy")

                            dtInshistory = New Cylaza.Mediware.CAS.Domain.RegistrationBLL().GetInsuranceSelection(strpatientid, _dtDate, Session("Hocode"), hdnvisitslno.Value)

                            If dtInshistory.Rows.Count > 0 Then
                                ' The history serial is quoted for the DataTable.Select filter,
                                ' with embedded quotes doubled. IndexOf then gives its position in
                                ' the grid's data. In the script, "+" binds tighter than "&", so
                                ' inscount + 1 is added as a number first. For example, a match at
                                ' index 2 targets tr:eq(3), skipping the header row. With no
                                ' match, IndexOf returns -1 and the script targets row 0.
                                Dim inscount As Integer = _insurance.Rows.IndexOf(_insurance.Select("[INSURANCESERIALNO]='" + dtInshistory.Rows(0)("INS_SLNO").ToString.Replace("'", "''") + "'").FirstOrDefault)
                                ' The script ticks the matched row and copies its hidden serial,
                                ' insurance code, scheme code and scheme name into the page fields
                                ' that the save reads.
                                _genfun.RunScript(Me, "$(document).ready(function() {$('#chkInsurance').prop('checked', true); $('#grdInsurance').find('tr:eq(" & inscount + 1 & ")').find('td:eq(0)').find('input[id*=chkSelect]:checkbox').prop('checked', true);var insslno = $('#grdInsurance').find('tr:eq(" & inscount + 1 & ")').find('input[type=hidden][id*=hidInsSlno]').val();var inscode = $('#grdInsurance').find('tr:eq(" & inscount + 1 & ")').find('input[type=hidden][id*=hidINCODE]').val();var schemename = $('#grdInsurance').find('tr:eq(" & inscount + 1 & ")').find('input[type=hidden][id*=hidSchemeDesc]').val();$('#txtschemval').val(schemename);var scheme = $('#grdInsurance').find('tr:eq(" & inscount + 1 & ")').find('input[type=hidden][id*=hidSchemeCode]').val();$('#hfInsuranceNo').val(insslno);$('#hfschemes').val(scheme);$('#hdnschemecode').val(scheme);$('#hidInsurance').val(inscode)});", False)
                            End If
                        Else
                            ' In any other non-registration entry, the last row index is stored in
                            ' ViewState and the user is asked whether to select an insurance,
                            ' instead of one being preselected.
                            ViewState("InsCount") = _insurance.Rows.Count - 1
                            _genfun.RunScript(Me, "$('#divconfirmation').text('Patient has valid insurance.Select insurance?');ShowInsuranceDialog();", False)
                        End If

                    ElseIf hfmenu.Value = "R" Then
                        ' In the registration menu, a preselection only happens when the page was
                        ' opened from patient search. The visit serial is preferred, and the
                        ' receipt serial is used when there is no visit serial.
                        If Request("from") = "Patientsearch" Then
                            If hdnvisitslno.Value <> "" Then

                                Dim _DtDoctorDetails As DataTable
                                Dim _dtDate As New DateTime
                                ' This is the same date choice as the visit-entry branch: the
                                ' visit date first, then the receipt date.
                                _DtDoctorDetails = New Cylaza.Mediware.CAS.Domain.RegistrationBLL().OPReceiptDetail(hdnrpcslno.Value, txtPatientID.Value, hdnvisitslno.Value)
                                If _DtDoctorDetails.Rows(0)("VSD_DATE").ToString <> "" Then
                                    txtRegDate.Value = _genfun.GetDateString(CDate(_DtDoctorDetails.Rows(0)("VSD_DATE")), "dd/MM/yyyy")
                                Else
                                    txtRegDate.Value = _genfun.GetDateString(CDate(_DtDoctorDetails.Rows(0)("RPD_DATE")), "dd/MM/yyyy")
                                End If
                                _genfun.ConvertToDate(txtRegDate.Value, _dtDate, "dd/MM/yyyy")
                                dtInshistory = New Cylaza.Mediware.CAS.Domain.RegistrationBLL().GetInsuranceSelection(strpatientid, _dtDate, Session("Hocode"), hdnvisitslno.Value)

                                If dtInshistory.Rows.Count > 0 Then

                                    Dim inscount As Integer = _insurance.Rows.IndexOf(_insurance.Select("[INSURANCESERIALNO]='" + dtInshistory.Rows(0)("INS_SLNO").ToString.Replace("'", "''") + "'").FirstOrDefault)
                                    _genfun.RunScript(Me, "$(document).ready(function() {$('#chkInsurance').prop('checked', true); $('#grdInsurance').find('tr:eq(" & inscount + 1 & ")').find('td:eq(0)').find('input[id*=chkSelect]:checkbox').prop('checked', true);var insslno = $('#grdInsurance').find('tr:eq(" & inscount + 1 & ")').find('input[type=hidden][id*=hidInsSlno]').val();var schemename = $('#grdInsurance').find('tr:eq(" & inscount + 1 & ")').find('input[type=hidden][id*=hidSchemeDesc]').val();$('#txtschemval').val(schemename);var scheme = $('#grdInsurance').find('tr:eq(" & inscount + 1 & ")').find('input[type=hidden][id*=hidSchemeCode]').val();var inscode = $('#grdInsurance').find('tr:eq(" & inscount + 1 & ")').find('input[type=hidden][id*=hidINCODE]').val();$('#hfInsuranceNo').val(insslno);$('#hfschemes').val(scheme);$('#hdnschemecode').val(scheme);$('#hidInsurance').val(inscode)});", False)
                                End If
                            ElseIf hdnrpcslno.Value <> "" Then

                                ' Without a visit, the insurance is looked up from the receipt
                                ' itself, and no date is needed.
                                dtInshistory = New Cylaza.Mediware.CAS.Domain.RegistrationBLL().GetInsuranceFromReceipt(strpatientid, Session("Hocode"), hdnrpcslno.Value)

                                If dtInshistory.Rows.Count > 0 Then
                                    Dim inscount As Integer = _insurance.Rows.IndexOf(_insurance.Select("[INSURANCESERIALNO]='" + dtInshistory.Rows(0)("INS_SLNO").ToString.Replace("'", "''") + "'").FirstOrDefault)
                                    ' Unlike the other preselection scripts, this one does not
                                    ' copy the scheme name into txtschemval.
                                    _genfun.RunScript(Me, "$(document).ready(function() {$('#chkInsurance').prop('checked', true); $('#grdInsurance').find('tr:eq(" & inscount + 1 & ")').find('td:eq(0)').find('input[id*=chkSelect]:checkbox').prop('checked', true);var insslno = $('#grdInsurance').find('tr:eq(" & inscount + 1 & ")').find('input[type=hidden][id*=hidInsSlno]').val();var scheme = $('#grdInsurance').find('tr:eq(" & inscount + 1 & ")').find('input[type=hidden][id*=hidSchemeCode]').val();var inscode = $('#grdInsurance').find('tr:eq(" & inscount + 1 & ")').find('input[type=hidden][id*=hidINCODE]').val();$('#hfInsuranceNo').val(insslno);$('#hfschemes').val(scheme);$('#hdnschemecode').val(scheme);$('#hidInsurance').val(inscode)});", False)
                                End If
                            End If
                        End If
                    End If
                ElseIf mode = "E" Then
                    ' Edit mode re-ticks the insurance whose serial is already held in
                    ' hfInsuranceNo, using the same row arithmetic as above.
                    If hfInsuranceNo.Value <> "" Then
                        Dim inscount As Integer = _insurance.Rows.IndexOf(_insurance.Select("[INSURANCESERIALNO]='" + hfInsuranceNo.Value.Replace("'", "''") + "'").FirstOrDefault)
                        _genfun.RunScript(Me, "$(document).ready(function() {$('#chkInsurance').prop('checked', true); $('#grdInsurance').find('tr:eq(" & inscount + 1 & ")').find('td:eq(0)').find('input[id*=chkSelect]:checkbox').prop('checked', true);var insslno = $('#grdInsurance').find('tr:eq(" & inscount + 1 & ")').find('input[type=hidden][id*=hidInsSlno]').val();var schemename = $('#grdInsurance').find('tr:eq(" & inscount + 1 & ")').find('input[type=hidden][id*=hidSchemeDesc]').val();$('#txtschemval').val(schemename);var inscode = $('#grdInsurance').find('tr:eq(" & inscount + 1 & ")').find('input[type=hidden][id*=hidINCODE]').val();var scheme = $('#grdInsurance').find('tr:eq(" & inscount + 1 & ")').find('input[type=hidden][id*=hidSchemeCode]').val();$('#hfInsuranceNo').val(insslno);$('#hfschemes').val(scheme);$('#hdnschemecode').val(scheme);$('#hidInsurance').val(inscode)});", False)
                    End If

                End If

            Else
                ' With no insurances, the grid is unbound and hidden so rows from an earlier
                ' patient do not remain.
                grdInsurance.DataSource = Nothing
                grdInsurance.DataBind()
                grdInsurance.Visible = False
            End If

            ' The grand total is the payable amount plus tax, formatted without grouping. For
            ' example, 500 + 25.5 with decimalCount 2 shows "525.50". If either hidden value is
            ' not numeric, Convert.ToDecimal throws and the exception goes to the catch below.
            lbltotAmount.Value = FormatNumber((Convert.ToDecimal(lblTotPayable.Value) + Convert.ToDecimal(lbltotaltax.Value)), Convert.ToInt32(decimalCount), , , TriState.False)
            ' The scheme consultation button is clicked on the client for every load except the
            ' two renewal modes.
            If Not (hdupdfrom.Value = "RU" Or hdupdfrom.Value = "VU") Then
                _genfun.RunScript(Me, "$(document).ready(function() {$('#btnschemecunslt').click();});", False)
            End If

        Catch ex As Exception
            ' The log entry records the method name, the message and the requested URL. The
            ' exception is not rethrown.
            _genfun.AddToLogFile("Method : " & System.Reflection.MethodInfo.GetCurrentMethod.Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
        ' This line is reached both after success and after a logged exception.
        Return True
    End Function


#End Region


End Class
