' The partial Registration page class reads the registration form into a PatientDto for updating a
' patient, and shows the patient's current insurance policies as an HTML table.
' GePatientDtoForUpdation first checks first name, gender and date of birth. On a failed check it
' shows a client-side warning through RunScript, focuses the field and returns Nothing, so callers
' must test for Nothing before saving. BindInsurance converts the form's patient ID, queries
' policies that have not expired, and writes the markup into divDIsplay, passing every data cell
' through HtmlText. Both methods log exceptions through GenFunction instead of throwing them.
Imports System.Data
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports Cylaza.Mediware.CAS.Domain
Imports Cylaza.Mediware.CAS.Core
Imports System.Data.SqlClient
Imports System.IO

Partial Public Class Registration
    Inherits System.Web.UI.Page
    ''' <summary>
    ''' Builds the update DTO from the page controls and hidden fields. It returns Nothing both when
    ''' validation fails and when an exception is caught, so a caller cannot tell the two cases
    ''' apart.
    ''' </summary>
    Private Function GePatientDtoForUpdation() As PatientDto
        Try
            Dim pbizPatientb As New PatientBLL
            Dim pbizRegistration As New RegistrationBLL
            Dim pbizSettings As New SettingsBLL
            Dim ptDTO As New PatientDto
            Dim _genfun As New GenFunction
            Dim dtUserDetails As New DataTable
            Dim dtRefDoc As New DataTable
            Dim dtPatImage As New DataTable

            ' Shared scratch target for every ConvertToDate call below. Each DTO date property is
            ' assigned only when its own conversion returns True, so a date that is blank or fails
            ' to parse leaves that property untouched.
            Dim ptDate As Date

            'set patient Details
            If (txtFirstName.Value.Trim() = "") Then
                RunScript("ShowError('Warning','First name cannot be blank');", False)
                txtFirstName.Focus()
                Return Nothing
            End If
            ptDTO.PtFirstName = txtFirstName.Value
            ' The first name is used untrimmed, and the middle name and surname are appended only
            ' when they are non-blank after trimming. For example, first "Anu", middle " " and
            ' surname "Kumar" give "Anu Kumar".
            ptDTO.PtFullName = txtFirstName.Value & IIf(txtMidname.Value.Trim() <> "", " " & txtMidname.Value.Trim, "") & IIf(txtSurname.Value.Trim() <> "", " " & txtSurname.Value.Trim, "")
            ptDTO.PtNo = txtPatientID.Value
            ptDTO.PatientType = cmbPatientType.SelectedValue
            ptDTO.PtMiddleName = txtMidname.Value
            ' Adds the current time of day to the registration date so it matches the "dd/MM/yyyy
            ' hh:mm:ss tt" parse format. If parsing fails, PtDate is not set and no warning is
            ' shown.
            Dim sDatetime As String = txtRegDate.Value + " " + TimeOfDay.ToString("hh:mm:ss tt")

            If (_genfun.ConvertToDate(sDatetime, ptDate, "dd/MM/yyyy hh:mm:ss tt")) Then
                ptDTO.PtDate = ptDate
            End If
            ptDTO.SalutationCode = cmbtitle.SelectedValue

            ' Index 0 is treated as the unselected placeholder entry.
            If cmbGender.SelectedIndex = 0 Then
                RunScript("ShowError('Warning','Select gender');", False)
                cmbGender.Focus()
                Return Nothing
            Else
                ptDTO.PtGender = cmbGender.SelectedValue
            End If
            If (txtDOB.Value.Trim() = "") Then
                RunScript("ShowError('Warning','Date of birth cannot be blank');", False)
                txtDOB.Focus()
                Return Nothing
            Else
                If (_genfun.ConvertToDate(txtDOB.Value, ptDate, "dd/MM/yyyy")) Then
                    ptDTO.PtDOB = ptDate
                Else
                    'set error message for wrong dob format
                    RunScript("ShowError('Warning','Enter valid date of birth in dd/mm/yyyy format');", False)
                    ' Clears the unparseable text so the user starts the date of birth again from
                    ' an empty field.
                    txtDOB.Value = ""
                    txtDOB.Focus()
                    Return Nothing
                End If
            End If
            ptDTO.YearAge = txtAgeYears.Value
            ptDTO.MonthAge = txtAgeMonths.Value
            ptDTO.DayAge = txtAgeDays.Value
            ' In "V" menu mode the mobile number, and the email at the later check, are never
            ' copied, so those DTO fields keep whatever PatientDto starts with.
            If hfmenu.Value <> "V" Then
                ptDTO.PtMobile = txtMobile.Value
            End If
            ' When hiduae is "U", the form fields map to different DTO slots. txtAddress1 goes to
            ' PtAddress3, txtAddress4 to PtAddress1, the emirate to PtAddress2 and the city to the
            ' region code. The taluk, district, state and permanent-address code fields are not
            ' set in this layout.
            If hiduae.Value = "U" Then
                ptDTO.PtAddress3 = txtAddress1.Value
                ptDTO.PtAddress4 = txtAddress3.Value
                ptDTO.PtAddress1 = txtAddress4.Value
                ptDTO.PtAddress2 = txtEmirates.Value
                ptDTO.PtRegionCode = hidCity.Value
                ptDTO.PrAdd1 = txtPrAdd1.Value
                ptDTO.PrAdd3 = txtPrAdd2.Value
                ptDTO.PrAdd2 = txtWorkPlace.Value
            Else
                ptDTO.PtAddress1 = txtAddress1.Value
                ptDTO.PtAddress2 = txtAddress2.Value
                ptDTO.PtAddress3 = txtAddress3.Value
                ptDTO.PtAddress4 = txtAddress4.Value
                ptDTO.PtRegionCode = hidRegion.Value
                ptDTO.Tk_Code = hidTaluk.Value
                ptDTO.Ptc_Dtcode = hidDistrict.Value
                ptDTO.PrAdd1 = txtWorkPlace.Value
                ptDTO.PrAdd2 = txtPrAdd1.Value
                ptDTO.Ptc_PrAdd4 = txtPrAdd2.Value
                ptDTO.PrAdd3 = txtPrAdd3.Value
                ptDTO.Ptc_PrAdd5 = txtPrAdd4.Value
                ptDTO.st_code = hidState.Value
                ptDTO.Ptc_Prrgcode = hidPrRegion.Value
                ptDTO.Ptc_Prtkcode = hidPrTaluk.Value
                ptDTO.Ptc_Prdtcode = hidPrDistrict.Value
                ptDTO.Ptc_Prstcode = hidPrState.Value
                ptDTO.Ptc_Prpin = txtPrPincode.Value
            End If
            ' Ptc_Type is set from the patient type here and again from the payment type further
            ' down. Because the later assignment runs last, Ptc_Type always ends up holding the
            ' payment type.
            ptDTO.PatientType = cmbPatientType.SelectedValue
            ptDTO.Ptc_Type = cmbPatientType.SelectedValue
            ptDTO.PtFax = txtFax.Value
            ptDTO.EmiratesId = txtEmiratesID.Value
            ptDTO.PtCivilCardNo = txtEmiratesID.Value
            ptDTO.PtPinCode = txtPin.Value
            If hfmenu.Value <> "V" Then
                ptDTO.PtEmail = txtEmail.Value
            End If

            ' When nationality is blank, the default OPC_NATION is read from the first row of the
            ' registration settings and written back into the textbox. Its NC_CODE is then looked
            ' up and stored in both the DTO and hidNationality. Reading Rows(0) throws if the
            ' settings table is empty, which sends control to the Catch block.
            If txtNationality.Value <> "" Then
                ptDTO.PtNationality = txtNationality.Value
                ptDTO.PtNationalityCode = hidNationality.Value
            Else
                Dim PatRegDetails As DataTable = (New RegistrationBLL).GetPatientRegistrationDetails()

                txtNationality.Value = PatRegDetails.Rows(0).Item("OPC_NATION").ToString
                If txtNationality.Value <> "" Then
                    ptDTO.PtNationality = PatRegDetails.Rows(0).Item("OPC_NATION").ToString
                    Dim dtNationality As New DataTable
                    dtNationality = pbizSettings.GetNationality(ptDTO.PtNationality, "", "")
                    If dtNationality.Rows.Count > 0 Then
                        ptDTO.PtNationalityCode = dtNationality.Rows(0).Item("NC_CODE").ToString
                        hidNationality.Value = dtNationality.Rows(0).Item("NC_CODE").ToString
                    End If
                End If
            End If

            ' Runs on both paths, so the final code is always the hidden field's value. On the
            ' fallback path that value was just filled from the lookup.
            ptDTO.PtNationalityCode = hidNationality.Value

            ptDTO.PtLanguage = txtLangSpoken.Value

            ptDTO.SourceInfoCode = hidSourceInfo.Value

            ptDTO.PtReligionCode = hidReligion.Value
            ptDTO.NextOfKin = txtRelativeName.Value
            ptDTO.KinRelation = hidRelation.Value
            ptDTO.OccupationCode = hidOccupation.Value
            ptDTO.MartalStatus = hidMaritalStatus.Value
            ptDTO.BloodGorup = txtBloodGroup.Value
            ptDTO.BloodGorupCode = hidBloodGroup.Value
            ptDTO.PrPhone = txtPrPhone.Value
            ptDTO.FNationality = txtFNationality.Value
            ptDTO.FNationalityCode = hidFNationality.Value
            ptDTO.PassportNo = txtPassportNo.Value
            ptDTO.DocNo = txtFDocNo.Value
            ptDTO.IssuePlace = txtIssuedPlace.Value
            ptDTO.EmiratesId = txtEmiratesID.Value
            ' Passport and document dates are optional, so a blank or badly formatted value
            ' silently leaves the matching date unset.
            If (_genfun.ConvertToDate(txtExpDate.Value, ptDate, "dd/MM/yyyy")) Then
                ptDTO.PassExpiryDate = ptDate
            End If
            If (_genfun.ConvertToDate(txtIssuedDate.Value, ptDate, "dd/MM/yyyy")) Then
                ptDTO.PassIssueDate = ptDate
            End If
            If (_genfun.ConvertToDate(txtDocIssuedDate.Value, ptDate, "dd/MM/yyyy")) Then
                ptDTO.DocIssuedDate = ptDate
            End If
            If (_genfun.ConvertToDate(txtDocExpDate.Value, ptDate, "dd/MM/yyyy")) Then
                ptDTO.DocExpiryDate = ptDate
            End If
            ptDTO.PassRemarks = txtFRemarks.Value
            ptDTO.IssuesDetails = txtIssuedDetails.Value
            ptDTO.mhcode = hfmhcode.Value

            ' VIP is checked before VVIP, so VIP wins if both are somehow checked. When neither is
            ' checked the type is "NO".
            If radVIP.Checked = True Then
                ptDTO.ptType = "VI"
            ElseIf radVVIP.Checked = True Then
                ptDTO.ptType = "VV"
            Else
                ptDTO.ptType = "NO"
            End If

            ptDTO.ptCode = cmbPatientType.SelectedValue
            ptDTO.SchemeCode = hdnschemecode.Value
            ''tarrif related
            ptDTO.PtPinCode = txtPin.Value
            ' The total comes from the page's _receiptDTO gross amount, rounded to two decimals.
            ptDTO.ptnTotal = FormatNumber(_receiptDTO.Rpn_GroAmt, 2)
            ' A blank renewal amount becomes 0, so the fee is "0.00". A value of "150" gives
            ' "150.00". Non-numeric text makes FormatNumber throw, which is handled by the Catch
            ' block.
            ptDTO.ptnRegFee = FormatNumber(IIf(Not (txtRegRenewalAmt.Value = ""), txtRegRenewalAmt.Value, 0), 2)
            ptDTO.guardRecode = hidGuardRelation.Value
            ptDTO.PtNo = txtPatientID.Value
            ' If the session has no UserCode, ToString throws on Nothing and the method returns
            ' Nothing through the Catch block.
            ptDTO.UserCode = Session("UserCode").ToString()
            If chkforeigner.Checked = True Then
                ptDTO.Foreigner = "Y"

            Else
                ptDTO.Foreigner = "N"

            End If
            ' Only the "R" menu mode marks Ptc_Patient as "N"; every other mode, including blank,
            ' marks it "V".
            If hfmenu.Value = "R" Then
                ptDTO.Ptc_Patient = "N"
            Else
                ptDTO.Ptc_Patient = "V"
            End If
            ' The customer code is copied only when the customer name box has text, which stops a
            ' stale hidden code from being saved after the name is cleared.
            If txtCustomer.Value <> "" Then
                ptDTO.Cu_Code = hidCustCode.Value
            End If
            If chkMLCForPatient.Checked = True Then
                ptDTO.ptmlc = "Y"
            Else
                ptDTO.ptmlc = "N"
            End If
            ptDTO.PtHomePhone = txtHomePhone.Value
            ptDTO.SourceInfoCode = hidSourceInfo.Value
            ptDTO.Organisation = hidOrganisation.Value
            ptDTO.BloodGorupCode = hidBloodGroup.Value
            ptDTO.BloodGorup = txtBloodGroup.Value
            ptDTO.HospitalCode = hfmhcode.Value
            If txtEmiratesID.Value <> "" Then
                ptDTO.PtCivilCardNo = txtEmiratesID.Value
            Else
                ptDTO.PtCivilCardNo = ""
            End If
            ptDTO.PatientType = cmbPatientType.SelectedValue
            ptDTO.Ptc_Type = cmbPaymentType.SelectedValue
            hfPatientID.Value = ptDTO.PtNo

            ptDTO.ptnRegFee = FormatNumber(IIf(Not (txtRegRenewalAmt.Value = ""), txtRegRenewalAmt.Value, 0), 2)
            ptDTO.Compulsoryvisit = hdncomplsryvisit.Value
            ptDTO.PtServiceNo = txtservice.Value
            ' And binds tighter than Or. The name is taken when the manual flag is "Y", or when
            ' both the text and its code are present and the text still equals the stored name
            ' after trimming. For example, with the flag "N", text "Dr A", code "7" and stored
            ' name "Dr A", it is taken; if the user edited the text to "Dr B", it is skipped.
            ' Single quotes are doubled.
            If (hdnManualRefDr.Value = "Y" Or (Not (txtrefdoctor.Value = "" OrElse hdnrefdocode.Value = "")) And txtrefdoctor.Value.Trim() = hdnRefDocName.Value.Trim()) Then
                ptDTO.PTC_DOCNAME = (txtrefdoctor.Value.Trim()).Replace("'", "''")
            End If


            ' Same match rule as the referring doctor, but there is no manual-entry override and
            ' quotes are not doubled.
            If (Not (txtRefhospital.Value = "" OrElse hdnrefhocode.Value = "")) And txtRefhospital.Value.Trim() = hdnrefhoname.Value.Trim() Then
                ptDTO.PTC_HOSNAME = txtRefhospital.Value
            End If


            ' A saved upload name in ViewState selects the hospital's web image path. Otherwise
            ' both the path and the file name are sent as empty strings.
            If ViewState("SaveFileName") <> Nothing Then
                ptDTO.PTC_PATIENTIMAGEPATH = _HospSettingDto.WebImagePath
                ptDTO.PTC_PATIENTIMAGENAME = ViewState("SaveFileName").ToString()
            Else
                ptDTO.PTC_PATIENTIMAGEPATH = ""
                ptDTO.PTC_PATIENTIMAGENAME = ""
            End If

            ptDTO.Ptc_FatherName = txtfathername.Value
            ptDTO.Ptc_MotherName = txtmothername.Value
            If txtRelativeAge.Value <> "" Then
                ' Convert.ToInt32 throws on non-numeric text such as "25y", which makes the whole
                ' method return Nothing. Blank text maps to 0.
                ptDTO.ptRelAge = Convert.ToInt32(txtRelativeAge.Value)
            Else
                ptDTO.ptRelAge = 0
            End If
            If cmbRelativeGender.SelectedIndex = 0 Then
                ptDTO.ptRelSex = Nothing
            Else
                ptDTO.ptRelSex = cmbRelativeGender.SelectedValue
            End If
            If txtPtAnnIncome.Value <> "" Then
                ' Same rule as the relative age: blank gives 0, and any text that is not a decimal
                ' aborts through the Catch block.
                ptDTO.ptAnnInCome = Convert.ToDecimal(txtPtAnnIncome.Value)
            Else
                ptDTO.ptAnnInCome = 0
            End If
            ptDTO.Ptc_Kincontactno = txtRelativePhone.Value
            ptDTO.Ptc_Guardian = txtGuardian.Value
            ptDTO.Ptc_Guard_Recode = hidGuardRelation.Value
            ptDTO.Ptc_Spouse = txtSpouse.Value
            ptDTO.Ptc_Retired = IIf(chkRetired.Checked = True, "Y", "N")
            ptDTO.Ptc_Empid = txtEmpID.Value
            ptDTO.Srm_Ed_Vc_Relation = hidEmpRelation.Value
            ptDTO.Ptc_Desig = txtDesignation.Value
            ptDTO.Ptc_Offphone = txtOffNo.Value
            ptDTO.Ptc_Spouseoccode = hidSpOccupation.Value
            ptDTO.Ptc_Spousebgcode = hidSpBloodGroup.Value
            ptDTO.Ptc_Rhstatus = ddlPtRhStatus.SelectedValue
            ptDTO.Ptc_Spouserhstatus = ddlSpRhStatus.SelectedValue
            ' Val reads leading digits and never throws. For example, "25y" gives 25 and "" or
            ' "abc" gives 0, unlike the Convert calls above.
            ptDTO.Ptn_Marriageage = Val(txtPtAge.Value)
            ptDTO.Ptn_Spousemarriageage = Val(txtSpAge.Value)
            ptDTO.Ptc_Qualification = txtPtEducation.Value
            ptDTO.Ptc_Spousequalifiation = txtSpEducation.Value
            ptDTO.Ptc_Custapprovalno = txtCustAppNo.Value
            Dim CustapprvlDt As Date
            ' Uses its own variable rather than ptDate, but follows the same rule: the approval
            ' date is set only when parsing succeeds.
            If (_genfun.ConvertToDate(txtCustDate.Value, CustapprvlDt, "dd/MM/yyyy")) Then
                ptDTO.Ptd_Custapprovaldt = CustapprvlDt
            End If
            ptDTO.Ptc_Offempid = txtOffEmpId.Value

            ptDTO.Ag_Code = hidAgent.Value
            With rptdocuments
                ' Adds one docuupload entry per repeater row, in row order, to
                ' ptDTO.docuuploadlist. Apostrophes are stripped from the ID number. Rows with
                ' empty fields are still added.
                For i As Integer = 0 To rptdocuments.Items.Count - 1
                    Dim documentuploadDTO As New docuupload
                    documentuploadDTO.PTC_IDNUMBER = CType(.Items(i).FindControl("txtCardIdItem"), HtmlControls.HtmlInputText).Value.Replace("'", "")
                    documentuploadDTO.ID_CODE = CType(.Items(i).FindControl("hidcardTypecode"), HtmlControls.HtmlInputHidden).Value
                    documentuploadDTO.PTC_FILENAME = CType(.Items(i).FindControl("hidrptfileName"), HtmlControls.HtmlInputHidden).Value
                    ptDTO.docuuploadlist.Add(documentuploadDTO)


                Next
            End With

            ' Index 0 is the placeholder, so country of residence and visa status are sent as
            ' Nothing rather than an empty value.
            If cmbCOR.SelectedIndex = 0 Then
                ptDTO.ptc_cncode = Nothing
            Else
                ptDTO.ptc_cncode = cmbCOR.Value
            End If

            If cmbvisastat.SelectedIndex = 0 Then
                ptDTO.vt_code = Nothing
            Else
                ptDTO.vt_code = cmbvisastat.Value
            End If

            Return ptDTO
        Catch ex As Exception
            ' Logs the method name, message and request URL. No warning is shown to the user here,
            ' unlike the validation paths above.
            _genfun.AddToLogFile("Method : " + Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
            Return Nothing
        End Try

    End Function
    ''' <summary>
    ''' Renders the patient's insurance policies into divDIsplay. It returns True after rendering,
    ''' including when no policies are found, and False only when an exception occurs.
    ''' </summary>
    Private Function BindInsurance() As Boolean
        Dim PatientbizClass As New PatientBLL
        Dim PAssessmentbizClass As New PAssessmentBLL
        Try
            ' Turns the patient ID typed in the form into the number form that PatientBLL uses for
            ' lookups.
            Dim _sPatientID As String = PatientbizClass.PatientNumberConvert(txtPatientID.Value.Trim())
            Dim dtIns As New DataTable
            Dim sInsHtml As String
            _genfun.CheckSession()

            ' The extra filter keeps only policies whose IND_PTO end date is today or later in the
            ' database's clock.
            dtIns = PAssessmentbizClass.GetInsurenceDetails(_sPatientID, "   AND PATINSURANCE.IND_PTO >= SYSDATE ", "")

            ' Both a Nothing result and an empty table fall through to the "not found" message.
            If Not IsNothing(dtIns) AndAlso dtIns.Rows.Count > 0 Then
                sInsHtml = "<table id='tblIns' class='mdl_rigt_cntnt_table CommonTable' style='width:100%;height:100%;colour:black; border:none;'>"
                sInsHtml = sInsHtml & "<tr class='header' style='background: rgb(90, 203, 199);' > <th style='background-color: #00719a;color: white;' > "
                sInsHtml = sInsHtml & "<span>Insurance</span>"
                sInsHtml = sInsHtml & "</th>"
                sInsHtml = sInsHtml & "<th style='background-color: #00719a;color: white;' >"
                sInsHtml = sInsHtml & "<span>Policy</span>"
                sInsHtml = sInsHtml & "</th>"
                sInsHtml = sInsHtml & "<th style='background-color: #00719a;color: white;' >"
                sInsHtml = sInsHtml & "<span>Policy Number</span>"
                sInsHtml = sInsHtml & "</th>"
                sInsHtml = sInsHtml & "<th style='background-color: #00719a;color: white;' >"
                sInsHtml = sInsHtml & "<span>Scheme</span></th>"
                sInsHtml = sInsHtml & "<th style='background-color: #00719a;color: white;' >"
                sInsHtml = sInsHtml & "<span>Expiry Date</span>"
                sInsHtml = sInsHtml & "</th></tr>"
                For i As Integer = 0 To dtIns.Rows.Count - 1
                    sInsHtml = sInsHtml & "<tr title='Click on  the row to select insurance' >"
                    ' Each row carries its insurance serial number in a hidden input, so client
                    ' script can tell which policy was clicked. The row's title says clicking
                    ' selects it.
                    sInsHtml = sInsHtml & "<td>" & HtmlText(dtIns.Rows(i).Item("INSURANCENAME")) & " <input type='hidden' id='hidInsNo' value='" & HtmlText(dtIns.Rows(i).Item("INSURANCESERIALNO")) & "'/> </td>"
                    sInsHtml = sInsHtml & "<td>" & HtmlText(dtIns.Rows(i).Item("POLICYNAME")) & "</td>"
                    sInsHtml = sInsHtml & "<td>" & HtmlText(dtIns.Rows(i).Item("POLICYNUMBER")) & "</td>"
                    sInsHtml = sInsHtml & "<td>" & HtmlText(dtIns.Rows(i).Item("SCHEMEDISCRIPTION")) & "</td>"
                    sInsHtml = sInsHtml & "<td>" & HtmlText(dtIns.Rows(i).Item("IND_PTO")) & "</td>"
                    sInsHtml = sInsHtml & "</tr>"
                Next
                sInsHtml = sInsHtml & "</table>"
            Else
                sInsHtml = "<div style='margin-top:10px' class='cssNoContent'>Insurance Details Not Found.</div>"
            End If
            ' Replaces any previously rendered content on every call.
            divDIsplay.InnerHtml = sInsHtml
            Return True
        Catch ex As Exception
            Dim logGenFun As New GenFunction
            logGenFun.AddToLogFile("Method : " + Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
            ' Uses a fresh GenFunction for logging, so logging does not depend on the state of the
            ' page's _genfun.
            RunScript("ShowError('Error','Failed to Bind Insurances');", False)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Concatenating with an empty string turns any value, including Nothing, into text. The result
    ''' is then HTML-encoded so database values cannot inject markup into the table.
    ''' </summary>
    Private Function HtmlText(ByVal value As Object) As String
        Return System.Web.HttpUtility.HtmlEncode("" & value)
    End Function

End Class
