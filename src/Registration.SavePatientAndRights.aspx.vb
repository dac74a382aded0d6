Imports System.IO
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports Cylaza.Mediware.CAS
Imports Cylaza.Mediware.CAS.Domain
Imports Cylaza.Mediware.CAS.Core
Imports System.Data
Imports System.Text
Imports System.Web.Services
Imports System.Web.UI.HtmlControls
Imports Cylaza.Mediware.CAS.SqlDataLayer

Partial Class Registration
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Validates and saves the patient details form, sets which buttons and client scripts the
    ''' current user may use, and prepares the empty repeaters, the visit type list and a new
    ''' patient number for the registration page. SavePatient checks required fields in a fixed
    ''' order and stops at the first failure with a warning and focus. It then copies the form into
    ''' a PatientDto, passes it to PatientBLL for the registration and foreigner saves, and reloads
    ''' the patient. LoadRights reads the user's menu rights and sets hidden flags that other code
    ''' reads, such as hidconsfeeright in BindChartFor, so that list depends on LoadRights having
    ''' run earlier or on the posted value. GeneratePatientNo fills the shared pd_code fields, which
    ''' GetRegistrationorRenewalchrg later passes to the scheme lookups.
    ''' </summary>
    Private Function SavePatient() As Boolean
        Try
            Dim objPatientBll As New Cylaza.Mediware.CAS.Domain.PatientBLL
            Dim ObjPatientDTO As New Cylaza.Mediware.CAS.Core.PatientDto
            Dim ObjReceiptDTO As New Cylaza.Mediware.CAS.Core.ReceiptDTO
            Dim ohgen As New GenFunction
            Dim dtpatco As DataTable
            Dim dtvisit As New DataTable
            Dim dtpaycode As DataTable
            Dim RegBll As New RegistrationBLL

            ' Validation runs in a fixed order: first name, gender, date of birth, then email.
            ' Each failure shows one warning, moves focus to the field and returns False before
            ' anything is saved.
            If txtFirstName.Value.Trim() = "" Then
                RunScript("ShowError('Warning','First name cannot be blank');", False)
                txtFirstName.Focus()
                Return False
            Else
                ObjPatientDTO.PtFirstName = txtFirstName.Value
                ' The untrimmed first name is joined with the trimmed middle name and surname,
                ' each prefixed by a space only when it is not blank: "Ann", " Lee " and "" give
                ' "Ann Lee".
                ObjPatientDTO.PtFullName = txtFirstName.Value & IIf(txtMidname.Value.Trim() <> "", " " & txtMidname.Value.Trim(), "") & IIf(txtSurname.Value.Trim() <> "", " " & txtSurname.Value.Trim(), "")
            End If

            ObjPatientDTO.PtNo = txtPatientID.Value
            ObjPatientDTO.PatientType = cmbPatientType.SelectedValue

            ObjPatientDTO.PtMiddleName = txtMidname.Value
            ObjPatientDTO.PtLastName = txtSurname.Value
            ObjPatientDTO.HospitalCode = hfmhcode.Value

            Dim regdate As String = txtRegDate.Value
            Dim pdate As New DateTime()
            ' A registration date that does not parse as day, month, year leaves PtDate at its
            ' default and does not stop the save.
            If ohgen.ConvertToDate(regdate, pdate, "dd/MM/yyyy") = True Then
                ObjPatientDTO.PtDate = pdate
            End If

            ObjPatientDTO.SalutationCode = cmbtitle.SelectedValue
            ' Index 0 counts as no selection, so the first real gender has to sit at index 1 or
            ' later.
            If cmbGender.SelectedIndex = 0 Then
                RunScript("ShowError('Warning','Select gender');", False)
                cmbGender.Focus()
                Return False
            Else
                ObjPatientDTO.PtGender = cmbGender.SelectedValue
            End If

            If txtDOB.Value.Trim() = "" Then
                RunScript("ShowError('Warning','Date of birth cannot be blank');", False)
                txtDOB.Focus()
                Return False
            Else
                Dim dob As String = txtDOB.Value
                Dim pdateobj As New DateTime()
                ' A bad date of birth, unlike the other dates, clears the box and stops the save.
                If ohgen.ConvertToDate(dob, pdateobj, "dd/MM/yyyy") = True Then
                    ObjPatientDTO.PtDOB = pdateobj
                Else
                    RunScript("ShowError('Warning','Enter valid date of birth in dd/mm/yyyy format');", False)
                    txtDOB.Value = ""
                    txtDOB.Focus()
                    Return False
                End If
            End If

            ' The patient code comes from the row for hfopdcCode. A blank PTC_CODE sets neither
            ' Rpc_PtCode nor Rpc_Type, and a blank PTC_TYPE leaves Rpc_Type unset. Rpc_Type is set
            ' to "" only when one of the two lookups returns no rows.
            dtpatco = RegBll.GetPatientCode(hfopdcCode.Value)
            If dtpatco.Rows.Count > 0 Then
                Dim patcodefrDocId As String = dtpatco.Rows(0).Item("PTC_CODE").ToString
                If Not (patcodefrDocId = "") Then
                    ObjPatientDTO.Rpc_PtCode = dtpatco.Rows(0).Item("PTC_CODE").ToString
                    dtpaycode = RegBll.GetPatientTypeCode(dtpatco.Rows(0).Item("PTC_CODE").ToString)
                    If dtpaycode.Rows.Count > 0 Then
                        Dim typecode As String = dtpaycode.Rows(0).Item("PTC_TYPE").ToString
                        If Not (typecode = "") Then
                            ObjPatientDTO.Rpc_Type = dtpaycode.Rows(0).Item("PTC_TYPE").ToString
                        End If
                    Else
                        ObjPatientDTO.Rpc_Type = ""
                    End If
                End If
            Else
                ObjPatientDTO.Rpc_Type = ""
            End If
            ' CType from String to Integer throws on blank or non-numeric age text. That ends in
            ' the Catch, which logs the error and returns False without showing the user a
            ' warning.
            ObjPatientDTO.YearAge = CType(txtAgeYears.Value, Integer)
            ObjPatientDTO.MonthAge = CType(txtAgeMonths.Value, Integer)
            ObjPatientDTO.DayAge = CType(txtAgeDays.Value, Integer)
            ObjPatientDTO.PtMobile = txtMobile.Value
            ' With hiduae "U" the address boxes go to different DTO fields than otherwise:
            ' txtAddress4 becomes PtAddress1, and txtEmirates and txtAddress3 swap places.
            ' DistEmiratesCode comes from hidEmirates in both branches.
            If hiduae.Value = "U" Then
                ObjPatientDTO.PtAddress1 = txtAddress4.Value
                ObjPatientDTO.PtAddress2 = txtEmirates.Value
                ObjPatientDTO.PtAddress3 = txtAddress1.Value
                ObjPatientDTO.Emirates = txtAddress3.Value
                ObjPatientDTO.DistEmiratesCode = hidEmirates.Value
            Else
                ObjPatientDTO.PtAddress1 = txtAddress1.Value
                ObjPatientDTO.PtAddress2 = txtAddress3.Value
                ObjPatientDTO.PtAddress3 = txtAddress4.Value
                ObjPatientDTO.Emirates = txtEmirates.Value
                ObjPatientDTO.DistEmiratesCode = hidEmirates.Value
            End If
            ObjPatientDTO.PtFax = txtFax.Value
            ObjPatientDTO.PtCity = txtCity.Value
            ObjPatientDTO.PtRegionCode = hidCity.Value
            ObjPatientDTO.EmiratesId = txtEmiratesID.Value
            ' Email is checked and stored only when chkNAEmail is unchecked. When it is checked,
            ' PtEmail is never assigned.
            If chkNAEmail.Checked = False Then
                If txtEmail.Value.Trim() = "" Then
                    RunScript("ShowError('Warning','Email cannot be blank');", False)
                    txtEmail.Focus()
                    Return False
                ElseIf Not IsEmail(txtEmail.Value) Then
                    RunScript("ShowError('Warning','Not a valid email id');", False)
                    txtEmail.Focus()
                    Return False
                Else
                    ObjPatientDTO.PtEmail = txtEmail.Value
                End If
            End If


            ' A blank nationality falls back to OPC_NATION from the registration settings, and
            ' that value is written back into the box. Rows(0) needs at least one row; an empty
            ' table throws into the Catch.
            If Not (txtNationality.Value = "") Then
                ObjPatientDTO.PtNationality = txtNationality.Value
                ObjPatientDTO.PtNationalityCode = hidNationality.Value
            Else
                Dim dtNation As DataTable
                Dim objRegBll As New RegistrationBLL()
                dtNation = objRegBll.GetPatientRegistrationDetails()
                txtNationality.Value = dtNation.Rows(0).Item("OPC_NATION").ToString()
                If Not (txtNationality.Value = "") Then
                    ObjPatientDTO.PtNationality = dtNation.Rows(0).Item("OPC_NATION").ToString()
                    Dim dtNationalitycode As New DataTable
                    dtNationalitycode = _SettingsBLL.GetNationality(ObjPatientDTO.PtNationality, "", "")
                    If dtNationalitycode.Rows.Count > 0 Then
                        ObjPatientDTO.PtNationalityCode = dtNationalitycode.Rows(0).Item("NC_CODE").ToString()
                        hidNationality.Value = dtNationalitycode.Rows(0).Item("NC_CODE").ToString()
                    End If
                End If

            End If
            ' This overwrites the PtNationalityCode set above with hidNationality. The fallback
            ' branch updates the hidden field only when GetNationality finds a code, so the hidden
            ' field is the final source in both branches.
            ObjPatientDTO.PtNationalityCode = hidNationality.Value
            ObjPatientDTO.PtLanguage = txtLangSpoken.Value
            ObjPatientDTO.SourceInfoCode = hidSourceInfo.Value
            ObjPatientDTO.PtReligionCode = hidReligion.Value
            ObjPatientDTO.NextOfKin = txtRelativeName.Value
            ObjPatientDTO.KinRelation = hidRelation.Value
            ObjPatientDTO.OccupationCode = hidOccupation.Value
            ObjPatientDTO.PrAdd2 = txtWorkPlace.Value
            ObjPatientDTO.PrAdd1 = txtPrAdd1.Value
            ObjPatientDTO.PrAdd3 = txtPrAdd3.Value
            ObjPatientDTO.MartalStatus = hidMaritalStatus.Value
            ObjPatientDTO.BloodGorup = txtBloodGroup.Value
            ObjPatientDTO.BloodGorupCode = hidBloodGroup.Value
            ObjPatientDTO.PrPhone = txtPrPhone.Value
            ObjPatientDTO.FNationality = txtFNationality.Value
            ObjPatientDTO.FNationalityCode = hidFNationality.Value
            ObjPatientDTO.PassportNo = txtPassportNo.Value
            ObjPatientDTO.DocNo = txtFDocNo.Value
            ObjPatientDTO.IssuePlace = txtIssuedPlace.Value
            Dim expdate As String = txtExpDate.Value
            Dim expdateobj As New DateTime()
            If ohgen.ConvertToDate(expdate, expdateobj, "dd/MM/yyyy") = True Then
                ObjPatientDTO.PassExpiryDate = expdateobj
            End If

            Dim issueddate As String = txtIssuedDate.Value
            Dim issueddateobj As New DateTime()
            If ohgen.ConvertToDate(issueddate, issueddateobj, "dd/MM/yyyy") = True Then
                ObjPatientDTO.PassIssueDate = issueddateobj
            End If

            Dim issuedDocdate As String = txtDocIssuedDate.Value
            Dim issuedDocdateobj As New DateTime()
            If ohgen.ConvertToDate(issuedDocdate, issuedDocdateobj, "dd/MM/yyyy") = True Then
                ObjPatientDTO.DocIssuedDate = issuedDocdateobj
            End If

            Dim expDocdate As String = txtDocExpDate.Value
            Dim expDocdateobj As New DateTime()
            If ohgen.ConvertToDate(expDocdate, expDocdateobj, "dd/MM/yyyy") = True Then
                ObjPatientDTO.DocExpiryDate = expDocdateobj
            End If
            ObjPatientDTO.PassRemarks = txtFRemarks.Value
            ObjPatientDTO.IssuesDetails = txtIssuedDetails.Value


            ' The doctor code comes from the first repeater item only, the same item
            ' GetRegistrationorRenewalchrg reads. With no items, DO_CODE stays unset.
            If RptRegistration.Items.Count > 0 Then ObjPatientDTO.DO_CODE = DirectCast(RptRegistration.Items(0).FindControl("hidDoCode"), HtmlInputHidden).Value

            ' The registration is saved before the foreigner details. If SaveForeigner throws, the
            ' registration save has already run and the method still returns False.
            objPatientBll.SavePatientRegistration(ObjPatientDTO)
            objPatientBll.SaveForeigner(ObjPatientDTO)

            ' PtNo is read back from the DTO after both saves, so any value the saves put there
            ' reaches hfPatientID before LoadPatient reloads the form.
            hfPatientID.Value = ObjPatientDTO.PtNo
            LoadPatient("")
        Catch ex As Exception
            ' Every exception, including the age conversions, is logged with the method name and
            ' request URL and returns False. No warning script runs.
            Dim objgen As New GenFunction
            objgen.AddToLogFile("Method : " & Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
            Return False
        End Try
        ' Reached only when validation passed and both saves and LoadPatient finished without an
        ' exception.
        Return True
    End Function
    Private Sub LoadRights()
        Dim objmenuBll As New Cylaza.Mediware.CAS.Domain.MenuBLL
        Dim dt As New DataTable
        Dim objUserRightsDto As Cylaza.Mediware.CAS.Core.UserRightsDto
        Dim objUserProfileDAL As Cylaza.Mediware.CAS.SqlDataLayer.UserProfileDAL
        Dim Node As TreeNode
        Dim str As New StringBuilder()
        Dim outstr As String = ""

        ' One menu-rights fetch drives both the hidden right flags below and the edit and cancel
        ' rights further down.
        dt = objmenuBll.GetUserMenuData(Session("HoCode"), Session("UserCode"), Session("UserName"), "OP", "S", "")
        ' The discount and nil-consultation flags are reset to "N" on each call, so only rights in
        ' this fetch turn them on. hidPatientEditing and hidTaxchange are not reset, so a posted
        ' "Y" stays.
        hidconsfeeright.Value = "N"
        hidDiscright.Value = "N"
        If dt.Rows.Count > 0 Then
            For i As Integer = 0 To dt.Rows.Count - 1
                ' Each matching right registers a client call for the page. For
                ' ALLOW_DISCOUNTENTRY it also sets hidDiscright, which starts each call as "N".
                If dt.Rows(i)("CMENU_UNIQUEID").ToString = "ALLOW_INSURANCE_MAXLIMIT_EDIT" Then
                    _genfun.RunScript(Me, "norightforeditlimit();", False)
                End If
                If dt.Rows(i)("CMENU_UNIQUEID").ToString = "ALLOW_CONSULTATION_EDITVI" Then
                    _genfun.RunScript(Me, "norightforedit();", False)
                End If
                If dt.Rows(i)("CMENU_UNIQUEID").ToString = "ALLOW_DISCOUNTENTRY" Then
                    _genfun.RunScript(Me, "norightfordiscnt();", True)
                    hidDiscright.Value = "Y"
                End If
                If dt.Rows(i)("CMENU_UNIQUEID").ToString = "ALLOW_NIL_CONSULTINGFEES" Then
                    hidconsfeeright.Value = "Y"
                End If
                If dt.Rows(i)("CMENU_UNIQUEID").ToString = "ALLOW_PATIENT_EDITING" Then
                    hidPatientEditing.Value = "Y"
                End If
                If dt.Rows(i)("CMENU_UNIQUEID").ToString = "TAXCHANGE" Then
                    hidTaxchange.Value = "Y"
                End If
            Next
        End If

        objUserRightsDto = New Cylaza.Mediware.CAS.Core.UserRightsDto()
        objUserProfileDAL = New Cylaza.Mediware.CAS.SqlDataLayer.UserProfileDAL()
        ' hfmenu "R" reads the REGISTRATION rights profile. Any other value reads VISIT.
        If hfmenu.Value = "R" Then
            objUserRightsDto = objUserProfileDAL.GetUserRightsByUniqueid(Session("UserCode"), "OP", "REGISTRATION", Session("HoCode"))
        Else
            objUserRightsDto = objUserProfileDAL.GetUserRightsByUniqueid(Session("UserCode"), "OP", "VISIT", Session("HoCode"))
        End If


        ' In edit mode ("E") the menu rights can only turn Edit and Delete on, on top of the
        ' profile, never off. Outside edit mode only Add decides the save button, and btDelete
        ' keeps whatever visibility it had.
        If hdnedit.Value = "E" Then
            If dt.Rows.Count > 0 Then
                If hfmenu.Value = "R" Then
                    For i As Integer = 0 To dt.Rows.Count - 1
                        If dt.Rows(i)("CMENU_UNIQUEID").ToString = "ALLOW_REGISTRATION_EDIT" Then
                            objUserRightsDto.Edit = True
                        End If
                        If dt.Rows(i)("CMENU_UNIQUEID").ToString = "ALLOW_REGISTRATION_CANCEL" Then
                            objUserRightsDto.Delete = True
                        End If
                    Next
                Else
                    For i As Integer = 0 To dt.Rows.Count - 1
                        If dt.Rows(i)("CMENU_UNIQUEID").ToString = "ALLOW_OPVISIT_EDIT" Then
                            objUserRightsDto.Edit = True
                        End If
                        If dt.Rows(i)("CMENU_UNIQUEID").ToString = "ALLOW_OPVISIT_CANCEL" Then
                            objUserRightsDto.Delete = True
                        End If
                    Next
                End If
            End If
            If objUserRightsDto.Delete = False Then
                btDelete.Visible = False
            Else
                btDelete.Visible = True
            End If
            If objUserRightsDto.Edit = False Then
                btnRegistration.Visible = False
            Else
                btnRegistration.Visible = True
            End If
        Else
            If objUserRightsDto.Add = False Then
                btnRegistration.Visible = False
            Else
                btnRegistration.Visible = True
            End If
        End If

        ' A shown cancel label hides delete, print and save whatever the rights above decided, so
        ' this check has to stay after them.
        If lblcancel.Visible = True Then
            btDelete.Visible = False
            btnPrint.Visible = False
            btnRegistration.Visible = False
        End If
    End Sub
    Private Sub EditDelRights()

        Dim objmenuBll As New Cylaza.Mediware.CAS.Domain.MenuBLL
        Dim dt As New DataTable
        Dim objUserRightsDto As Cylaza.Mediware.CAS.Core.UserRightsDto
        Dim objUserProfileDAL As Cylaza.Mediware.CAS.SqlDataLayer.UserProfileDAL
        Dim Node As TreeNode
        Dim str As New StringBuilder()
        Dim outstr As String = ""

        objUserRightsDto = New Cylaza.Mediware.CAS.Core.UserRightsDto()
        objUserProfileDAL = New Cylaza.Mediware.CAS.SqlDataLayer.UserProfileDAL()
        objUserRightsDto = objUserProfileDAL.GetUserRightsByUniqueid(Session("UserCode"), "OP", "REGISTRATION", Session("HoCode"))


    End Sub
    Private Sub EditconstnRights()

        Dim objmenuBll As New Cylaza.Mediware.CAS.Domain.MenuBLL
        Dim dt As New DataTable
        Dim Node As TreeNode
        Dim str As New StringBuilder()
        Dim outstr As String = ""

        dt = objmenuBll.GetUserMenuData(Session("HoCode"), Session("UserCode"), Session("UserName"), "OP", "S", "")
        ' All .consltryt elements are disabled first. A later script re-enables them and calls
        ' EnableEditing only when ALLOW_CONSULTATION_EDITVI is present, so the two scripts must
        ' keep this order.
        _genfun.RunScript(Me, "$('.consltryt').attr('disabled','disabled');", True)
        If dt.Rows.Count > 0 Then
            For i As Integer = 0 To dt.Rows.Count - 1

                If dt.Rows(i)("CMENU_UNIQUEID").ToString = "ALLOW_CONSULTATION_EDITVI" Then
                    _genfun.RunScript(Me, "$('.consltryt').removeAttr('disabled');EnableEditing();", True)

                End If

            Next
        End If

    End Sub

    Private Sub FillRepeater(Optional ByVal ReqNo As String = "")
        Try

            Dim objProcbll As New Cylaza.Mediware.CAS.Domain.IPProcRequestBLL
            Dim dt As New DataTable
            ' An empty table with this column set is bound, so the repeater shows no items. With
            ' Items.Count at 0, GetRegistrationorRenewalchrg takes the footer path and SavePatient
            ' leaves DO_CODE unset.
            dt.Columns.Add("Slno")
            dt.Columns.Add("Department")
            dt.Columns.Add("Dpcode")
            dt.Columns.Add("Doctor")
            dt.Columns.Add("DoCode")
            dt.Columns.Add("Session")
            dt.Columns.Add("SessionCode")
            dt.Columns.Add("ConsultingRoom")
            dt.Columns.Add("ConRoomCode")
            dt.Columns.Add("TimeOrToken")
            dt.Columns.Add("ConsultFee")
            dt.Columns.Add("AdvFee")
            dt.Columns.Add("SpecialFee")
            dt.Columns.Add("Amount")
            dt.Columns.Add("Removed")
            dt.Columns.Add("Saved")
            dt.Columns.Add("Edited")
            dt.Columns.Add("ItemSlno")
            dt.Columns.Add("Token")
            dt.Columns.Add("dacode")
            dt.Columns.Add("dccode")
            dt.Columns.Add("deduct")
            dt.Columns.Add("copayper")
            dt.Columns.Add("copay")
            dt.Columns.Add("AdvDisAmount")
            dt.Columns.Add("AdvDisPerc")
            dt.Columns.Add("SplDisAmount")
            dt.Columns.Add("SplDisPerc")
            dt.Columns.Add("ConDisAmount")
            dt.Columns.Add("ConDisPerc")
            dt.Columns.Add("rgdacode")
            dt.Columns.Add("rgdccode")
            dt.Columns.Add("advdacode")
            dt.Columns.Add("advdccode")
            dt.Columns.Add("spldacode")
            dt.Columns.Add("spldccode")
            dt.Columns.Add("condacode")
            dt.Columns.Add("condccode")
            dt.Columns.Add("VstFees")
            dt.Columns.Add("Tax")
            dt.Columns.Add("TaxCode")
            dt.Columns.Add("TaxSalePer")
            dt.Columns.Add("Sgstper")
            dt.Columns.Add("TaxAmt")
            dt.Columns.Add("ChTax")
            dt.Columns.Add("CrTax")
            dt.Columns.Add("AdvTaxAmt") 'VMS-77-Incorrect tax calculation for advance
            dt.Columns.Add("SplTaxAmt")
            dt.Columns.Add("VSC_CONFEE_RENEWED")
            RptRegistration.DataSource = dt
            RptRegistration.DataBind()
        Catch ex As Exception
            ' On failure the loading overlay is hidden before logging, so the page is not left
            ' behind it.
            _genfun.RunScript(Me, "$('#Loading').css('display','none');", True)
            _genfun.AddToLogFile("Method : " & Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub
    Private Sub FillRepeaterProc(Optional ByVal ReqNo As String = "")
        Try
            Dim objProcbll As New Cylaza.Mediware.CAS.Domain.IPProcRequestBLL
            Dim dt As New DataTable
            ' The procedure repeater is bound to an empty five-column table, so it too starts with
            ' no items.
            dt.Columns.Add("Slno")
            dt.Columns.Add("Procedure")
            dt.Columns.Add("INS_OPCOPAYPER")
            dt.Columns.Add("INS_IPCOPAYPER")
            dt.Columns.Add("INC_EXCLUDELIMIT")

            RptProcedReq.DataSource = dt
            RptProcedReq.DataBind()
        Catch ex As Exception
            _genfun.AddToLogFile("Method : " & Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub
    Private Sub BindChartFor()
        Try
            Dim vstbll As New VisitBLL
            Dim dt As New DataTable
            ' With the nil consulting fee right ("Y") the lookup gets "Y", otherwise an empty
            ' string. cmbChartFor.Text is read before Items.Clear, so the current text goes into
            ' the query.
            If hidconsfeeright.Value = "Y" Then
                dt = vstbll.GetVisitTypeForRegistration(cmbChartFor.Text, "Y")
            Else
                dt = vstbll.GetVisitTypeForRegistration(cmbChartFor.Text, "")
            End If

            ' The items are cleared before binding so the new visit types replace the old list
            ' instead of being appended to it.
            cmbChartFor.Items.Clear()
            cmbChartFor.DataSource = dt
            cmbChartFor.DataTextField = "VSC_DESC"
            cmbChartFor.DataValueField = "VSC_TYPE"
            cmbChartFor.DataBind()
        Catch ex As Exception
            _genfun.AddToLogFile("Method : " & Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub
    Private Sub CheckPaymentType()
        Try
            Dim dtPaymentType As New DataTable
            Dim RegbillBO As New RegistrationBLL
            Dim PaymentType As String
            Dim objAppSettings As AppSettings
            objAppSettings = New AppSettings()
            dtPaymentType = RegbillBO.CheckPaymentType(hfopdcCode.Value)
            ' Only the first row for hfopdcCode is read. Each later flag equal to "Y" replaces
            ' PaymentType, so the last matching column in this order wins.
            If dtPaymentType.Rows.Count > 0 Then
                If dtPaymentType.Rows(0)("CNC_CASHTYPE ").ToString() = "Y" Then
                    PaymentType = dtPaymentType.Rows(0)("CNC_CASHTYPE ").ToString()

                End If
                If dtPaymentType.Rows(0)("CNC_CREDITTYPE  ").ToString() = "Y" Then
                    PaymentType = dtPaymentType.Rows(0)("CNC_CREDITTYPE  ").ToString()

                End If
                If dtPaymentType.Rows(0)("CNC_COMPLITYPE  ").ToString() = "Y" Then
                    PaymentType = dtPaymentType.Rows(0)("CNC_COMPLITYPE  ").ToString()

                End If
                If dtPaymentType.Rows(0)("CNC_OPCREDITTYPE  ").ToString() = "Y" Then
                    PaymentType = dtPaymentType.Rows(0)("CNC_OPCREDITTYPE  ").ToString()
                End If
            End If

        Catch ex As Exception
            _genfun.AddToLogFile("Method : " & Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub
    Private Sub GeneratePatientNo()
        Try
            Dim objdrp As DropDownList
            Dim reg As New RegistrationBLL()
            Dim objpt As New PatientBLL
            Dim dtreg As DataTable
            Dim No As String
            Dim objappsetting As AppSettings
            dtreg = reg.GetPatientRegistrationDetails()
            ' The number is generated with hfDPshortcode and passed through PatientNumberConvert
            ' before it is shown in txtPatientID.
            No = reg.GeneratePatientNo(Nothing, hfDPshortcode.Value)
            ' Fills the six pd_code fields shared with other methods. GetRegistrationorRenewalchrg
            ' passes reg_pd_code to the scheme lookups, so running this first gives it a value.
            ' With no rows, all six keep their earlier values.
            If dtreg.Rows.Count > 0 Then
                reg_pd_code = dtreg.Rows(0).Item("REG_PD_CODE").ToString()
                con_pd_code = dtreg.Rows(0).Item("CON_PD_CODE").ToString()
                ren_pd_code = dtreg.Rows(0).Item("REN_PD_CODE").ToString()
                adv_pd_code = dtreg.Rows(0).Item("ADV_PD_CODE").ToString()
                mlc_pd_code = dtreg.Rows(0).Item("MLC_PD_CODE").ToString()
                spl_pd_code = dtreg.Rows(0).Item("SPL_PD_CODE").ToString()
            End If
            txtPatientID.Value = objpt.PatientNumberConvert(No.ToString)
            ' Re-registers the tab, token and date-format client scripts after the ID is filled,
            ' the same three that GetBillDate registers.
            _genfun.RunScript(Me, "Tabsetting();SetToken();SetDateFormat();", False)
        Catch ex As Exception
            Dim objAppSettings As AppSettings
            objAppSettings = New AppSettings()
            _genfun.AddToLogFile("Method : " & Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub
    Private Sub GetBillDate()
        Dim objbillbll As New BillingBLL
        Dim dtbilldate As New DataTable
        Dim objAppSettings As AppSettings
        objAppSettings = New AppSettings()
        Try
            ' The lookup and the script registration share one Try, so an exception from
            ' Billing_GetBillDate also skips the client setup scripts and is only logged.
            dtbilldate = objbillbll.Billing_GetBillDate(hfoucode.Value, hfmhcode.Value)
            If dtbilldate.Rows.Count > 0 Then
            End If

            _genfun.RunScript(Me, "Tabsetting();SetToken();SetDateFormat();", False)
        Catch ex As Exception
            _genfun.AddToLogFile("Method : " & Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub
End Class
