' Fills the registration page from an existing appointment booking or from a portal package
' booking. LoadAppointment finds the booking by its serial number, copies booking, doctor and
' session fields into hidden fields and the repeater footer, and then branches. A booking with a
' patient number goes to LoadPatient in view mode. A booking without one goes to
' LoadPatientFromApp in registration mode, which fills the demographic fields from the same
' booking row. Each method catches its own exceptions and logs them through _genfun, so a failed
' load leaves the form partly filled.
Imports System.Data.SqlClient
Imports System.IO
Imports System.Drawing.Imaging
Imports System.Web
Imports System.Web.UI
Imports System.Web.SessionState
Imports Cylaza.Mediware.CAS.SqlDataLayer
Imports Cylaza.Mediware.CAS.Domain
Imports Cylaza.Mediware.CAS.Core

Partial Public Class Registration
    Inherits System.Web.UI.Page
    Implements IRequiresSessionState

    ''' <summary>
    ''' Puts the renewal visit number for the hospital code in hfmhcode into txtVisitNo; the visible
    ''' result is that field, and the returned string stays empty on success and is Nothing after a
    ''' logged exception.
    ''' </summary>
    Private Function GetVisitNo() As String
        Dim VisitNo As String = ""
        Try
            txtVisitNo.Value = _registrationBLL.GetVisitNoForRenewal(hfmhcode.Value)
            Return VisitNo
        Catch ex As Exception

            Dim Act = New AppSettings()
            _genfun.AddToLogFile("Method : " + System.Reflection.MethodInfo.GetCurrentMethod().Name + " , Exception: " + ex.Message + " Exception Path : " + HttpContext.Current.Request.RawUrl, ex, "", "")
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' An empty bkslno makes the lookup fall back to the request's Bkslno value. Exceptions here
    ''' also run a client script that hides the #Loading element, so the page does not stay on its
    ''' loading indicator.
    ''' </summary>
    Private Sub LoadAppointment(ByVal bkslno As String)
        Dim ptno As String = ""
        Dim _objTempRegistrationDto As New TempRegistrationDto
        Dim _objRegistrationBLL As New RegistrationBLL
        Dim _objCriteria As New Criteria
        Try

            If bkslno <> "" Then
                _objCriteria.Add("ApBk_SLNO", "=", bkslno, "")
            Else
                _objCriteria.Add("ApBk_SLNO", "=", Request("Bkslno"), "")
            End If

            ' ElementAtOrDefault(0) yields Nothing when no booking matches, so the next property
            ' access throws and control goes to the Catch block.
            _objTempRegistrationDto = _objRegistrationBLL.Retrieve(_objCriteria, Session("HoCode")).ElementAtOrDefault(0)
            hfSessionCode.Value = _objTempRegistrationDto.ApBk_SessionCode
            hfDoCode.Value = _objTempRegistrationDto.ApBk_DoctorCode
            hdPunslno.Value = _objTempRegistrationDto.ApBk_PUN_SLNO
            ptno = _objTempRegistrationDto.ApBk_PtNo
            ' The patient number is kept in Session("ptno") as well as in the local variable used
            ' for the branch below.
            Session("ptno") = ptno
            hidmemslno.Value = _objTempRegistrationDto.PPN_MEMBERSLNO
            txtSourceInfo.Value = _objTempRegistrationDto.ISC_DESC
            hidSourceInfo.Value = _objTempRegistrationDto.IS_CODE
            hfSerialNo.Value = _objTempRegistrationDto.ApBk_Apn_Serialno
            hfStandby.Value = _objTempRegistrationDto.ApBk_AppStandBy
            ' hdnapptime is filled only when hdntime already holds a value; the format uses a
            ' 12-hour clock, so 14:05 becomes "02:05:00 PM".
            If hdntime.Value <> "" Then
                hdnapptime.Value = _objTempRegistrationDto.ApBk_AppFrom.ToString("dd/MM/yyyy hh:mm:ss tt")
            End If

            ' Takes the repeater's last control and its first child, then fills the footer fields
            ' by ID. A missing ID makes FindControl return Nothing and the cast assignment throw.
            With RptRegistration.Controls(RptRegistration.Controls.Count - 1).Controls(0)
                CType(.FindControl("txtdepartment"), HtmlControls.HtmlInputText).Value = _objTempRegistrationDto.department
                CType(.FindControl("hdndpcode"), HtmlControls.HtmlInputHidden).Value = _objTempRegistrationDto.dpcode
                CType(.FindControl("txtDoctor"), HtmlControls.HtmlInputText).Value = _objTempRegistrationDto.docname
                CType(.FindControl("txtSession"), HtmlControls.HtmlInputText).Value = _objTempRegistrationDto.sessionDesc
                CType(.FindControl("hidFootDoCode"), HtmlControls.HtmlInputHidden).Value = _objTempRegistrationDto.ApBk_DoctorCode
                CType(.FindControl("hidFootSession"), HtmlControls.HtmlInputHidden).Value = _objTempRegistrationDto.ApBk_SessionCode
            End With

            ' With a patient number, hfmenu "V" marks an existing patient and LoadPatient fills
            ' the form. Otherwise hfmenu "R" and Session("mode") select new registration from the
            ' booking's own fields.
            If ptno <> "" Then
                hfmenu.Value = "V"
                txtPatientID.Value = _objTempRegistrationDto.ApBk_PtNo
                hfPatientID.Value = _objTempRegistrationDto.ApBk_PtNo
                LoadPatient("")
            Else
                hfmenu.Value = "R"
                Session("mode") = "REGISTRATION"
                LoadPatientFromApp(bkslno)
            End If

        Catch ex As Exception
            _genfun.RunScript(Me, "$('#Loading').css('display','none');", True)
            _genfun.AddToLogFile("Method : " + System.Reflection.MethodInfo.GetCurrentMethod().Name + " , Exception: " + ex.Message + " Exception Path : " + HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub

    ''' <summary>
    ''' Fills the new-patient fields from the booking row. It returns True even when neither the
    ''' argument nor the request supplies a serial number, in which case nothing is loaded. It
    ''' returns False only after a logged exception.
    ''' </summary>
    Private Function LoadPatientFromApp(Optional ByVal Bkslno As String = "") As Boolean
        Try

            ' Or, unlike OrElse, evaluates both operands, so Request("Bkslno") is always read
            ' here.
            If Len(Request("Bkslno")) > 0 Or Bkslno <> "" Then
                Dim _objTempRegistrationDto As New TempRegistrationDto
                Dim _objRegistrationBLL As New RegistrationBLL
                Dim _objSettingsBLL As New SettingsBLL
                Dim _objHospitalSettingsDto As New HospitalSettingsDto
                Dim _objCriteria As New Criteria
                Dim _objGenFun As New GenFunction

                If Bkslno <> "" Then
                    _objCriteria.Add("ApBk_SLNO", "=", Bkslno, "")
                Else
                    _objCriteria.Add("ApBk_SLNO", "=", Request("Bkslno"), "")
                End If
                _objTempRegistrationDto = _objRegistrationBLL.Retrieve(_objCriteria, Session("HoCode")).ElementAtOrDefault(0)

                _objHospitalSettingsDto = _objSettingsBLL.GetHospitalSettings()
                ' Patient type is reset to the hospital default before the booking's data is
                ' applied.
                cmbPatientType.SelectedValue = _objHospitalSettingsDto.DefaultPatientType
                ' The booking name is split on single spaces into first, middle and surname. "Mary
                ' Ann Lee Tan" gives first "Mary", middle "Ann" and surname " Lee Tan" with a
                ' leading space. Double spaces produce empty parts.
                Dim arrName() As String = _objTempRegistrationDto.ApBk_PtName.Split(" "c)
                hidAppPatName.Value = _objTempRegistrationDto.ApBk_PtName
                txtFirstName.Value = arrName(0)
                txtFirstName.Attributes.Add("title", arrName(0))

                Dim sname As String = ""
                If arrName.Length > 1 Then
                    txtMidname.Value = arrName(1)
                    txtMidname.Attributes.Add("title", arrName(1))
                    For i As Integer = 2 To arrName.Length - 1
                        sname = sname + " " + arrName(i)
                    Next

                    txtSurname.Value = sname
                    txtSurname.Attributes.Add("title", sname)
                Else
                    txtMidname.Value = ""
                    txtSurname.Value = ""
                    txtSurname.Attributes.Add("title", "Surname")
                    txtMidname.Attributes.Add("title", "Middle Name")
                End If

                txtMobile.Value = _objTempRegistrationDto.ApBk_PtMobile
                txtEmail.Value = _objTempRegistrationDto.ApBk_PtEmail.Trim()
                cmbtitle.SelectedValue = _objTempRegistrationDto.ApBk_PtSalutationCode
                txtAddress1.Value = _objTempRegistrationDto.ApBk_PtAddress
                txtAddress1.Attributes.Add("title", _objTempRegistrationDto.ApBk_PtAddress)
                ' Without a stored sex, gender comes from SAC_SEX in the first row returned for
                ' the selected salutation. An empty result throws and ends the load with False.
                If _objTempRegistrationDto.ApBk_ADC_SEX = "" Then
                    Dim dt As New DataTable()
                    Dim strGender As String = ""
                    dt = _registrationBLL.GetSalutationForRegistration(cmbtitle.SelectedValue)
                    strGender = dt.Rows(0)("SAC_SEX").ToString()
                    cmbGender.SelectedValue = strGender
                Else
                    cmbGender.SelectedValue = _objTempRegistrationDto.ApBk_ADC_SEX
                End If

                ' CDate parses the stored date under the current culture. It is then shown as
                ' dd/MM/yyyy, and the client SetAge script fills the age from that string.
                If _objTempRegistrationDto.ApBk_ADD_DOB <> "" Then
                    txtDOB.Value = _objGenFun.GetDateString(CDate(_objTempRegistrationDto.ApBk_ADD_DOB), "dd/MM/yyyy")
                    RunScript("SetAge('" & txtDOB.Value.Trim() & "');", True)
                End If

                txtAddress3.Value = _objTempRegistrationDto.ApBk_ADC_LOADD2
                txtAddress3.Attributes.Add("title", _objTempRegistrationDto.ApBk_ADC_LOADD2)
                txtAddress4.Value = _objTempRegistrationDto.ApBk_ADC_LOADD3
                txtAddress4.Attributes.Add("title", _objTempRegistrationDto.ApBk_ADC_LOADD3)
                txtEmirates.Value = _objTempRegistrationDto.ApBk_ADC_LOADD4
                ' The two address parts are joined with a space, so two empty parts still leave a
                ' single space in the field.
                txtPrAdd1.Value = _objTempRegistrationDto.ApBk_ADC_PRADD1 + " " + _objTempRegistrationDto.ApBk_ADC_PRADD2
                txtPrAdd3.Value = _objTempRegistrationDto.ApBk_ADC_PRADD3 + " " + _objTempRegistrationDto.ApBk_ADC_PRADD4
                txtPin.Value = _objTempRegistrationDto.ApBk_ADC_PRPIN
                txtNationality.Value = _objTempRegistrationDto.ApBk_NATIONALITY
                hidNationality.Value = _objTempRegistrationDto.ApBk_NC_CODE
                txtOccupation.Value = _objTempRegistrationDto.ApBk_OCCUP
                hidOccupation.Value = _objTempRegistrationDto.ApBk_OC_CODE
                txtReligion.Value = _objTempRegistrationDto.ApBk_RELIGION
                hidReligion.Value = _objTempRegistrationDto.ApBk_RL_CODE
                txtCity.Value = _objTempRegistrationDto.ApBk_REGION
                hidCity.Value = _objTempRegistrationDto.ApBk_RG_CODE
                txtMaritalStatus.Value = _objTempRegistrationDto.ApBk_MARITALSTATUS
                hidMaritalStatus.Value = _objTempRegistrationDto.ApBk_MS_CODE
                hdPunslno.Value = _objTempRegistrationDto.ApBk_PUN_SLNO
                hidmemslno.Value = _objTempRegistrationDto.PPN_MEMBERSLNO
                txtHomePhone.Value = _objTempRegistrationDto.Adc_Lophone

            End If
            Return True
        Catch ex As Exception
            _genfun.AddToLogFile("Method : " + System.Reflection.MethodInfo.GetCurrentMethod().Name + " , Exception: " + ex.Message + " Exception Path : " + HttpContext.Current.Request.RawUrl, ex, "", "")
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Fills the form from a portal patient row for pslno and mslno under the doctor in hfDoCode,
    ''' so hfDoCode and hfDoCname must be set before the call. An empty result throws on Rows(0) and
    ''' returns False after logging.
    ''' </summary>
    Private Function LoadPatientFromPBook(ByVal pslno As String, ByVal mslno As String) As Boolean
        Try
            ' This local _genfun exists only inside the Try block; the Catch below uses the
            ' page-level _genfun.
            Dim _genfun As New GenFunction
            Dim _objHospitalSettingsDto As New HospitalSettingsDto
            Dim _objSettingsBLL As New SettingsBLL
            Dim _objPackageBooking As New PackagebookingBLL
            Dim _objRegistrationBLL As New RegistrationBLL

            _objHospitalSettingsDto = _objSettingsBLL.GetHospitalSettings
            cmbPatientType.SelectedValue = _objHospitalSettingsDto.DefaultPatientType
            Dim dt As New DataTable
            dt = _objPackageBooking.get_portalpatients(pslno, mslno, hfDoCode.Value)
            txtFirstName.Value = dt.Rows(0)("PTC_NAME").ToString()
            txtFirstName.Attributes.Add("title", dt.Rows(0)("PTC_NAME").ToString())
            txtMobile.Value = dt.Rows(0)("PTC_MOBILE").ToString()

            ' A blank portal email leaves txtEmail unchanged and ticks chkNAEmail instead.
            If dt.Rows(0)("PTC_EMAIL").ToString() <> "" Then
                txtEmail.Value = dt.Rows(0)("PTC_EMAIL").ToString().Trim()
            Else
                chkNAEmail.Checked = True
            End If

            cmbtitle.SelectedValue = dt.Rows(0)("SA_CODE").ToString()
            txtAddress1.Value = dt.Rows(0)("PTC_ADD1").ToString()
            txtAddress1.Attributes.Add("title", dt.Rows(0)("PTC_ADD1").ToString())
            cmbGender.SelectedValue = dt.Rows(0)("PTC_SEX").ToString()
            ' Date of birth is formatted and SetAge is run only when PTD_DOB is non-blank, so the
            ' age is not recalculated otherwise.
            If dt.Rows(0)("PTD_DOB").ToString() <> "" Then
                txtDOB.Value = _genfun.GetDateString(CDate(dt.Rows(0)("PTD_DOB").ToString()), "dd/MM/yyyy")
                RunScript("SetAge('" & txtDOB.Value.Trim() & "');", True)
            End If
            txtAddress3.Value = dt.Rows(0)("PTC_LOADD2").ToString()
            txtAddress3.Attributes.Add("title", dt.Rows(0)("PTC_LOADD2").ToString())
            txtAddress4.Value = dt.Rows(0)("PTC_LOADD3").ToString()
            txtAddress4.Attributes.Add("title", dt.Rows(0)("PTC_LOADD3").ToString())
            txtPin.Value = dt.Rows(0)("PTC_LOPIN").ToString()

            Dim dtSession As New DataTable
            ' Looks up sessions for the doctor at the hospital code in hfmhcode; only the first
            ' returned row is used.
            dtSession = _objRegistrationBLL.GetDoctorsession("", hfmhcode.Value, hfDoCode.Value)

            With RptRegistration.Controls(RptRegistration.Controls.Count - 1).Controls(0)
                CType(.FindControl("hidFootDoCode"), HtmlControls.HtmlInputHidden).Value = hfDoCode.Value
                ' The footer doctor name comes from hfDoCname, not from the portal row. Department
                ' code and description come from that row.
                CType(.FindControl("txtDoctor"), HtmlControls.HtmlInputText).Value = hfDoCname.Value
                CType(.FindControl("hdndpcode"), HtmlControls.HtmlInputHidden).Value = dt.Rows(0)("DP_CODE").ToString()
                CType(.FindControl("txtdepartment"), HtmlControls.HtmlInputText).Value = dt.Rows(0)("DPC_DESC").ToString()
                ' When the doctor has no session row, the footer session fields and hfSessionCode
                ' keep whatever values they held before.
                If dtSession.Rows.Count > 0 Then
                    CType(.FindControl("txtSession"), HtmlControls.HtmlInputText).Value = dtSession.Rows(0)("CSC_DESC").ToString()
                    CType(.FindControl("hidFootSession"), HtmlControls.HtmlInputHidden).Value = dtSession.Rows(0)("CS_CODE").ToString()
                    hfSessionCode.Value = dtSession.Rows(0)("CS_CODE").ToString()
                End If
            End With

            Return True
        Catch ex As Exception
            _genfun.AddToLogFile("Method : " + System.Reflection.MethodInfo.GetCurrentMethod().Name + " , Exception: " + ex.Message + " Exception Path : " + HttpContext.Current.Request.RawUrl, ex, "", "")
            Return False
        End Try
    End Function

End Class
