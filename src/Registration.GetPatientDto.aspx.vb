Imports Cylaza.Mediware.CAS.Core
Imports Cylaza.Mediware.CAS.Domain
Imports Cylaza.Mediware.CAS.SqlDataLayer
Imports System.Data.Sql
Imports System.Data.SqlClient
Imports System.Web
Imports System.Web.UI
Imports System.IO

Partial Public Class Registration
    Inherits System.Web.UI.Page
    Implements System.Web.SessionState.IRequiresSessionState

#Region "GET PatientDto(Index) "

    ''' <summary>
    ''' Builds a PatientDto from the registration form's controls. The first failed check (first
    ''' name, then gender, then date of birth when required) shows a warning, focuses that field and
    ''' returns Nothing. Any exception is logged and also returns Nothing, so a caller must treat
    ''' Nothing as "do not save".
    ''' </summary>
    Private Function GetPatientDto() As PatientDto
        Dim dtregdate As DateTime
        Dim dtregType As DataTable
        Dim dtfNat, dtRegistrationDetails As DataTable
        Dim _objPatientBll As New PatientBLL()
        Dim _RegistrationBLL As New RegistrationBLL()
        Dim objSettingsBLL As New SettingsBLL()
        Dim _PatientDto As New PatientDto()
        Dim objgen As New GenFunction
        Dim _HospitalDto As New HospitalDto
        'Attach Hos Setting for Save Docu image to Local Floder
        _HospSettingDto = _SettingsBLL.GetHospitalSettings()
        ' Every statement below runs inside this Try, so any conversion failure returns Nothing
        ' and discards the whole DTO.
        Try
            'check first name is empty
            If (Me.txtFirstName.Value.Trim() = "") Then
                ' Only the first failing check is reported; later fields are not examined on this
                ' call.
                RunScript("ShowError('Warning','First name cannot be blank');", False)
                txtFirstName.Focus()
                Return Nothing
            End If
            _PatientDto.PtFirstName = Me.txtFirstName.Value
            ' The parts are always joined with single spaces, so an empty middle name leaves two
            ' spaces, as in "Ann  Lee".
            _PatientDto.PtFullName = Me.txtFirstName.Value + " " + Me.txtMidname.Value + " " + Me.txtSurname.Value
            _PatientDto.PtNo = Me.txtPatientID.Value
            _PatientDto.PatientType = Me.cmbPatientType.SelectedValue
            _PatientDto.PtMiddleName = Me.txtMidname.Value
            _PatientDto.PtLastName = Me.txtSurname.Value

            ' The registration date text is joined to the current time of day in 12-hour form, so
            ' "dd/MM/yyyy" text becomes "dd/MM/yyyy hh:mm:ss tt" before parsing. If the parse
            ' fails, PtDate is simply not set. dtregdate is reused for every date parse in this
            ' method.
            If (objgen.ConvertToDate(Me.txtRegDate.Value + " " + TimeOfDay.ToString("hh:mm:ss tt"), dtregdate, "dd/MM/yyyy hh:mm:ss tt") = True) Then
                _PatientDto.PtDate = dtregdate
            End If

            _PatientDto.SalutationCode = Me.cmbtitle.SelectedValue

            ' Index 0 counts as no selection, so the first list entry can never be saved as a
            ' gender.
            If (Me.cmbGender.SelectedIndex() = 0) Then
                RunScript("ShowError('Warning','Select gender');", False)
                cmbGender.Focus()
                Return Nothing
            Else
                _PatientDto.PtGender = Me.cmbGender.SelectedValue
            End If

            ' Any value other than "N" makes the date of birth mandatory and validated. "N" skips
            ' both checks.
            If hdnautodob.Value <> "N" Then

                If (Me.txtDOB.Value.Trim = "") Then
                    RunScript("ShowError('Warning','Date of birth cannot be blank');", False)
                    txtDOB.Focus()
                    Return Nothing
                Else
                    If (objgen.ConvertToDate(Me.txtDOB.Value, dtregdate, "dd/MM/yyyy") = True) Then
                        _PatientDto.PtDOB = dtregdate
                    Else
                        RunScript("ShowError('Warning','Enter valid date of birth in dd/mm/yyyy format');", False)
                        ' The bad text is cleared so the user must re-enter it rather than
                        ' resubmit it.
                        txtDOB.Value = ""
                        txtDOB.Focus()
                        Return Nothing
                    End If
                End If
            Else
                ' No warning is shown here. PtDOB is taken from dtregdate whether or not this
                ' parse succeeded.
                objgen.ConvertToDate(Me.txtDOB.Value.Trim, dtregdate, "dd/MM/yyyy")
                _PatientDto.PtDOB = dtregdate
            End If

            ' Both "-1" and an empty box give an age part of 0; the same rule holds for months and
            ' days below.
            If (Me.txtAgeYears.Value = "-1" Or String.IsNullOrEmpty(Me.txtAgeYears.Value)) Then
                _PatientDto.YearAge = 0
            Else
                _PatientDto.YearAge = Me.txtAgeYears.Value
            End If

            If (Me.txtAgeMonths.Value = "-1" Or String.IsNullOrEmpty(Me.txtAgeMonths.Value)) Then
                _PatientDto.MonthAge = 0
            Else
                _PatientDto.MonthAge = Me.txtAgeMonths.Value
            End If

            If (Me.txtAgeDays.Value = "-1" Or String.IsNullOrEmpty(Me.txtAgeDays.Value)) Then
                _PatientDto.DayAge = 0
            Else
                _PatientDto.DayAge = Me.txtAgeDays.Value
            End If

            ' With "U" the address boxes map to different properties than in the other branch:
            ' txtAddress1 goes to PtAddress3, txtAddress4 to PtAddress1, and the Emirates text to
            ' PtAddress2. Taluk, state and the second-address region, district and pin codes are
            ' set only in the Else branch.
            If (Me.hiduae.Value = "U") Then
                _PatientDto.PtAddress3 = Me.txtAddress1.Value
                _PatientDto.PtAddress4 = Me.txtAddress3.Value
                _PatientDto.PtAddress1 = Me.txtAddress4.Value
                _PatientDto.PtAddress2 = Me.txtEmirates.Value
                _PatientDto.PtRegionCode = Me.hidCity.Value
                _PatientDto.Ptc_Dtcode = Me.hidEmirates.Value
                _PatientDto.PrAdd1 = Me.txtPrAdd1.Value
                _PatientDto.PrAdd3 = Me.txtPrAdd2.Value
                _PatientDto.PrAdd2 = Me.txtWorkPlace.Value
                ' Index 0 of the country list is stored as Nothing, not as an empty code.
                If cmbCOR.SelectedIndex = 0 Then
                    _PatientDto.ptc_cncode = Nothing
                Else
                    _PatientDto.ptc_cncode = cmbCOR.Value
                End If

            Else
                _PatientDto.PtAddress1 = Me.txtAddress1.Value
                _PatientDto.PtAddress2 = Me.txtAddress2.Value
                _PatientDto.PtAddress3 = Me.txtAddress3.Value
                _PatientDto.PtAddress4 = Me.txtAddress4.Value
                _PatientDto.PtRegionCode = Me.hidRegion.Value
                _PatientDto.Tk_Code = Me.hidTaluk.Value
                _PatientDto.Ptc_Dtcode = Me.hidDistrict.Value
                _PatientDto.PrAdd1 = Me.txtWorkPlace.Value
                _PatientDto.PrAdd2 = Me.txtPrAdd1.Value
                _PatientDto.Ptc_PrAdd4 = Me.txtPrAdd2.Value
                _PatientDto.PrAdd3 = Me.txtPrAdd3.Value
                _PatientDto.Ptc_PrAdd5 = Me.txtPrAdd4.Value
                _PatientDto.st_code = Me.hidState.Value
                _PatientDto.Ptc_Prrgcode = Me.hidPrRegion.Value
                _PatientDto.Ptc_Prtkcode = Me.hidPrTaluk.Value
                _PatientDto.Ptc_Prdtcode = Me.hidPrDistrict.Value
                _PatientDto.Ptc_Prstcode = Me.hidPrState.Value
                _PatientDto.Ptc_Prpin = Me.txtPrPincode.Value
            End If

            _PatientDto.PtFax = Me.txtFax.Value
            _PatientDto.EmiratesId = Me.txtEmiratesID.Value
            _PatientDto.PtPinCode = Me.txtPin.Value
            ' When no nationality was typed, the default from the first row of the registration
            ' details is written back into the text box. Its code is then looked up by that name
            ' and kept in hidNationality, so later postbacks see both values.
            If txtNationality.Value <> "" Then
                _PatientDto.PtNationality = Me.txtNationality.Value
                _PatientDto.PtNationalityCode = Me.hidNationality.Value
            Else
                dtRegistrationDetails = New RegistrationBLL().GetPatientRegistrationDetails()
                txtNationality.Value = dtRegistrationDetails.Rows(0)("OPC_NATION").ToString()
                If Me.txtNationality.Value <> "" Then
                    _PatientDto.PtNationality = dtRegistrationDetails.Rows(0)("OPC_NATION").ToString()
                    dtfNat = New DataTable()
                    dtfNat = objSettingsBLL.GetNationality(_PatientDto.PtNationality, "", "")
                    If dtfNat.Rows.Count > 0 Then
                        _PatientDto.PtNationalityCode = dtfNat.Rows(0)("NC_CODE").ToString()
                        Me.hidNationality.Value = dtfNat.Rows(0)("NC_CODE").ToString()
                    End If
                End If
            End If
            ' This overrides both branches above, so the saved code is always the hidden field's
            ' value.
            _PatientDto.PtNationalityCode = hidNationality.Value
            _PatientDto.PtLanguage = Me.txtLangSpoken.Value
            _PatientDto.SourceInfoCode = Me.hidSourceInfo.Value
            _PatientDto.PtReligionCode = Me.hidReligion.Value
            _PatientDto.NextOfKin = Me.txtRelativeName.Value
            _PatientDto.KinRelation = Me.hidRelation.Value
            _PatientDto.OccupationCode = Me.hidOccupation.Value
            _PatientDto.MartalStatus = Me.hidMaritalStatus.Value
            _PatientDto.BloodGorup = Me.txtBloodGroup.Value
            _PatientDto.BloodGorupCode = Me.hidBloodGroup.Value
            _PatientDto.PrPhone = Me.txtPrPhone.Value
            _PatientDto.FNationality = Me.txtFNationality.Value
            _PatientDto.FNationalityCode = Me.hidFNationality.Value
            _PatientDto.PassportNo = Me.txtPassportNo.Value
            _PatientDto.DocNo = Me.txtFDocNo.Value
            _PatientDto.IssuePlace = Me.txtIssuedPlace.Value

            ' Empty or unparsable passport and document dates leave their properties at their
            ' defaults.
            If (objgen.ConvertToDate(Me.txtExpDate.Value, dtregdate, "dd/MM/yyyy") = True) Then
                _PatientDto.PassExpiryDate = dtregdate
            End If

            If (objgen.ConvertToDate(Me.txtIssuedDate.Value, dtregdate, "dd/MM/yyyy") = True) Then
                _PatientDto.PassIssueDate = dtregdate
            End If

            If (objgen.ConvertToDate(Me.txtDocIssuedDate.Value, dtregdate, "dd/MM/yyyy") = True) Then
                _PatientDto.DocIssuedDate = dtregdate
            End If

            If (objgen.ConvertToDate(Me.txtDocExpDate.Value, dtregdate, "dd/MM/yyyy") = True) Then
                _PatientDto.DocExpiryDate = dtregdate
            End If

            _PatientDto.PassRemarks = Me.txtFRemarks.Value
            _PatientDto.IssuesDetails = Me.txtIssuedDetails.Value

            dtregType = New DataTable()
            ' Only the first row's "regtype" is used; an empty result gives an empty type.
            dtregType = _RegistrationBLL.GetRegType()
            If dtregType.Rows.Count > 0 Then
                _PatientDto.Rpc_Type = dtregType.Rows(0)("regtype").ToString()
            Else
                _PatientDto.Rpc_Type = ""
            End If

            _PatientDto.mhcode = hfmhcode.Value

            ' VIP is checked first, so if both VIP and VVIP were checked the patient is saved as
            ' "VI".
            If Me.radVIP.Checked Then
                _PatientDto.ptType = "VI"
            ElseIf Me.radVVIP.Checked Then
                _PatientDto.ptType = "VV"
            Else
                _PatientDto.ptType = "NO"
            End If

            _PatientDto.ptCode = cmbPatientType.SelectedValue
            _PatientDto.PtPinCode = Me.txtPin.Value
            ' Empty amounts become "0" before formatting, so they are saved as "0.00".
            _PatientDto.ptnTotal = FormatNumber(IIf(hidTotPayable.Value = "", "0", hidTotPayable.Value), 2)
            _PatientDto.ptnRegFee = FormatNumber(IIf(Me.txtRegRenewalAmt.Value = "", "0", Me.txtRegRenewalAmt.Value), 2)
            _PatientDto.guardRecode = Me.hidGuardRelation.Value
            _PatientDto.PtNo = txtPatientID.Value
            ' A missing UserCode session entry throws here, which makes the method log the error
            ' and return Nothing.
            _PatientDto.UserCode = Session("UserCode").ToString()
            If chkforeigner.Checked Then
                _PatientDto.Foreigner = "Y"
            Else
                _PatientDto.Foreigner = "N"
            End If

            ' Menu mode "R" marks the patient "N"; every other mode marks it "V".
            If (hfmenu.Value = "R") Then
                _PatientDto.Ptc_Patient = "N"
            Else
                _PatientDto.Ptc_Patient = "V"
            End If

            ' The customer code is taken only when customer text is present; otherwise Cu_Code
            ' keeps its default.
            If (txtCustomer.Value <> "") Then
                _PatientDto.Cu_Code = hidCustCode.Value
            End If

            If chkMLCForPatient.Checked = True Then
                _PatientDto.ptmlc = "Y"
            Else
                _PatientDto.ptmlc = "N"
            End If

            _PatientDto.PtHomePhone = txtHomePhone.Value
            _PatientDto.SourceInfoCode = hidSourceInfo.Value
            _PatientDto.Organisation = hidOrganisation.Value
            _PatientDto.BloodGorupCode = hidBloodGroup.Value
            _PatientDto.BloodGorup = txtBloodGroup.Value
            _PatientDto.PtMobile = txtMobile.Value
            _PatientDto.PtEmail = txtEmail.Value
            _PatientDto.EmiratesId = txtEmiratesID.Value
            _PatientDto.PtCivilCardNo = txtEmiratesID.Value
            _PatientDto.PatientType = cmbPatientType.SelectedValue
            _PatientDto.Ptc_Type = cmbPaymentType.SelectedValue
            ' The patient number is copied back to the page's hidden field for use after the
            ' postback.
            hfPatientID.Value = _PatientDto.PtNo

            _PatientDto.ptnRegFee = FormatNumber(IIf(Me.txtRegRenewalAmt.Value = "", "0", Me.txtRegRenewalAmt.Value), 2)
            _PatientDto.HospitalCode = Me.hfmhcode.Value

            If RptRegistration.Items.Count > 0 Then
                ' Only the first repeater row's doctor code is used, however many rows are shown.
                _PatientDto.DO_CODE = DirectCast(RptRegistration.Items(0).FindControl("hidDoCode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
            End If
            _PatientDto.PtServiceNo = Me.txtservice.Value
            _PatientDto.SchemeCode = hdnschemecode.Value
            If chkInsurance.Checked Then
                _PatientDto.PtcInsurance = "Y"
            Else
                _PatientDto.PtcInsurance = "N"
            End If
            _PatientDto.IN_CODE = Me.hidInsurance.Value
            _PatientDto.Compulsoryvisit = hdncomplsryvisit.Value

            ' VB evaluates And before Or, so a manual doctor ("Y") is enough by itself. Otherwise
            ' the typed name, a doctor code and a match with the stored name are all needed.
            ' Single quotes are doubled, so "O'Neil" is stored as "O''Neil".
            If (hdnManualRefDr.Value = "Y" Or (txtrefdoctor.Value <> "" AndAlso hdnrefdocode.Value <> "") And (txtrefdoctor.Value.Trim = hdnRefDocName.Value.Trim)) Then
                _PatientDto.PTC_DOCNAME = txtrefdoctor.Value.Trim.Replace("'", "''")
            End If
            ' The referring hospital needs a typed name, a code and a match with the stored name.
            ' Its quotes are not doubled.
            If ((txtRefhospital.Value <> "" AndAlso hdnrefhocode.Value <> "") And (txtRefhospital.Value.Trim = hdnrefhoname.Value.Trim)) Then
                _PatientDto.PTC_HOSNAME = txtRefhospital.Value
            End If

            ' The image path comes from the hospital settings read at the start of the method.
            ' Without a saved file name, both fields are set to empty strings.
            If (Me.ViewState("SaveFileName") <> Nothing) Then
                _PatientDto.PTC_PATIENTIMAGEPATH = _HospSettingDto.WebImagePath
                _PatientDto.PTC_PATIENTIMAGENAME = Me.ViewState("SaveFileName").ToString()
            Else
                _PatientDto.PTC_PATIENTIMAGEPATH = ""
                _PatientDto.PTC_PATIENTIMAGENAME = ""
            End If
            _PatientDto.Ptc_FatherName = txtfathername.Value
            _PatientDto.Ptc_MotherName = txtmothername.Value
            If txtRelativeAge.Value <> "" Then
                ' A non-numeric relative age throws here, so the whole DTO is discarded.
                _PatientDto.ptRelAge = Convert.ToInt32(txtRelativeAge.Value)
            Else
                _PatientDto.ptRelAge = 0
            End If

            ' Index 0 of the relative's gender list is stored as Nothing.
            If (cmbRelativeGender.SelectedIndex = 0) Then
                _PatientDto.ptRelSex = Nothing
            Else
                _PatientDto.ptRelSex = cmbRelativeGender.SelectedValue
            End If
            If txtPtAnnIncome.Value <> "" Then
                ' An empty income becomes 0.0; non-numeric text throws and discards the DTO.
                _PatientDto.ptAnnInCome = Convert.ToDecimal(txtPtAnnIncome.Value)
            Else
                _PatientDto.ptAnnInCome = 0.0
            End If

            _PatientDto.Ptc_Kincontactno = txtRelativePhone.Value
            _PatientDto.Ptc_Guardian = txtGuardian.Value
            _PatientDto.Ptc_Guard_Recode = hidGuardRelation.Value
            _PatientDto.Ptc_Spouse = txtSpouse.Value
            _PatientDto.Ptc_Retired = IIf(chkRetired.Checked = True, "Y", "N")
            _PatientDto.Ptc_Empid = txtEmpID.Value
            _PatientDto.Srm_Ed_Vc_Relation = hidEmpRelation.Value
            _PatientDto.Ptc_Desig = txtDesignation.Value
            _PatientDto.Ptc_Offphone = txtOffNo.Value
            _PatientDto.Ptc_Spouseoccode = hidSpOccupation.Value
            _PatientDto.Ptc_Spousebgcode = hidSpBloodGroup.Value
            _PatientDto.Ptc_Rhstatus = ddlPtRhStatus.SelectedValue
            _PatientDto.Ptc_Spouserhstatus = ddlSpRhStatus.SelectedValue

            ' Val reads only the leading number and never throws, so "25 yrs" gives 25 and "abc"
            ' gives 0.
            _PatientDto.Ptn_Marriageage = Val(txtPtAge.Value)
            _PatientDto.Ptn_Spousemarriageage = Val(txtSpAge.Value)

            _PatientDto.Ptc_Qualification = txtPtEducation.Value
            _PatientDto.Ptc_Spousequalifiation = txtSpEducation.Value
            _PatientDto.Ptc_Custapprovalno = txtCustAppNo.Value
            Dim dtCust As Date
            ' The approval date uses its own variable, and an invalid date leaves the property
            ' unset.
            If objgen.ConvertToDate(txtCustDate.Value, dtCust, "dd/MM/yyyy") = True Then
                _PatientDto.Ptd_Custapprovaldt = dtCust
            End If
            _PatientDto.Ptc_Offempid = txtOffEmpId.Value
            _PatientDto.Ag_Code = hidAgent.Value

            ' Fr Docu Upload
            Dim IAddcardobj As Cylaza.Mediware.CAS.Core.docuupload
            ' Each document repeater row becomes one upload entry, in grid order. Single quotes
            ' are removed from the card number, so "A'12" becomes "A12".
            For IAddcard As Integer = 0 To Me.rptdocuments.Items.Count - 1
                IAddcardobj = New Cylaza.Mediware.CAS.Core.docuupload()

                IAddcardobj.PTC_IDNUMBER = DirectCast(rptdocuments.Items.Item(IAddcard).FindControl("txtCardIdItem"), System.Web.UI.HtmlControls.HtmlInputText).Value.Replace("'", "")

                IAddcardobj.ID_CODE = DirectCast(rptdocuments.Items.Item(IAddcard).FindControl("hidcardTypecode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                IAddcardobj.PTC_FILENAME = DirectCast(rptdocuments.Items.Item(IAddcard).FindControl("hidrptfileName"), System.Web.UI.HtmlControls.HtmlInputHidden).Value

                _PatientDto.docuuploadlist.Add(IAddcardobj)
            Next

            ' Index 0 of the visa status list is stored as Nothing.
            If cmbvisastat.SelectedIndex = 0 Then
                _PatientDto.vt_code = Nothing
            Else
                _PatientDto.vt_code = cmbvisastat.Value
            End If

            Return _PatientDto

        Catch ex As Exception
            ' The method name, message and request URL are logged; the user sees no warning from
            ' this path.
            Dim objGenFunction As New GenFunction()
            objGenFunction.AddToLogFile("Method : " + Reflection.MethodBase.GetCurrentMethod().Name + " , Exception: " + ex.Message + " Exception Path : " + HttpContext.Current.Request.RawUrl, ex, "", "")
            Return Nothing
        End Try

    End Function

#End Region

#Region "Disable Control"
    ''' <summary>
    ''' Registers three page-ready scripts in this order. The first disables every input, select and
    ''' textarea. The second re-enables those inside tab_3_contents. The third re-enables the named
    ''' buttons and checkboxes. Reordering them would leave those controls disabled.
    ''' </summary>
    Private Sub DisableControls()
        Try
            RunScript("$(document).ready(function() {    $('input, select,  textarea').attr('disabled','disabled'); });", False)
            RunScript("$(document).ready(function () { $('input, select,  textarea', '#tab_3_contents').removeAttr('disabled'); });", False)
            RunScript("$(document).ready(function () { $('#btnCloseImgUpload,#btnRegistration,#btnRegClose,#btnCancel,#chkEmergency,#chkInsurance').removeAttr('disabled'); });", False)

        Catch ex As Exception
            ' Failures are only logged, and the controls keep their current state.
            Dim objGenFunction As New GenFunction()
            objGenFunction.AddToLogFile("Method : " + Reflection.MethodBase.GetCurrentMethod().Name + " , Exception: " + ex.Message + " Exception Path : " + HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub
#End Region

End Class
