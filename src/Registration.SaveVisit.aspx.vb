Imports Cylaza.Mediware.CAS.Domain
Imports Cylaza.Mediware.CAS.Core

Partial Class Registration
    Inherits System.Web.UI.Page

    ''' <summary>Runs the page only for a signed-in user; any other request ends with the redirect to the sign-in.</summary>
    Public Overrides Sub ProcessRequest(ByVal context As HttpContext)
        If _genfun.CheckSession() Then MyBase.ProcessRequest(context)
    End Sub

    ''' <summary>
    ''' Saves the visit of the patient in txtPatientID to each doctor of the doctor repeater, with its token, and the
    ''' receipt with a line per fee (the registration or renewal fee, and each doctor's consultation, advance-booking
    ''' and special fee with discount and tax), paid from the advances taken in the advance grid, by card (swipe machine, bank) or
    ''' cheque and cash for the rest; a new registration first saves the patient (GetPatientDto) under the next patient number unless the visit is refused.
    ''' In update mode only the patient's edited details are saved.
    ''' </summary>
    Private Function SaveVisit() As Boolean
        Try
            If txtPatientID.Value.Trim() = "" Then
                _genfun.RunScript(Me, "ShowError('Warning','Please select a patient');", False)
                Return False
            End If
            If hidSearchValues.Value = "update" Then
                Dim patient As PatientDto = GePatientDtoForUpdation()
                If patient Is Nothing Then Return False
                Call New PatientBLL().SavePatientRegistration(patient)
                _genfun.RunScript(Me, "ShowError('Information','Patient details updated.');", False)
                Return True
            End If
            Dim doctors As New DataTable
            For Each column As String In {"DoCode", "SessionCode", "Dpcode", "Token", "ConsultFee", "DisAmount", "AdvFee", "SpecialFee", "TaxAmt", "AdvTaxAmt", "SplTaxAmt"}
                doctors.Columns.Add(column)
            Next
            For Each item As RepeaterItem In RptRegistration.Items
                Dim field = Function(id As String) CType(item.FindControl(id), HtmlInputHidden).Value
                If field("hidDoCode") <> "" AndAlso field("hidRemovd") <> "1" Then
                    doctors.Rows.Add(field("hidDoCode"), field("hidSessionCode"), field("hiddpcode"), field("hidToken"), field("hidConsultFee"), field("hidDisAmt"),
                                     field("hidAdvFee"), field("hidSpecialFee"), field("hidTaxamt"), field("hidAdvTaxAmount"), field("hidSplTaxAmount"))
                End If
            Next
            If doctors.Rows.Count = 0 AndAlso hfmenu.Value <> "R" Then
                _genfun.RunScript(Me, "ShowError('Warning','Please select a doctor');", False)
                Return False
            End If
            Dim _visitDto As New VisitDto
            Dim _receiptDTO As New ReceiptDTO
            If Not _genfun.ConvertToDate(txtRegDate.Value, billDate, "dd/MM/yyyy") Then
                billDate = Date.Today
            End If
            _visitDto.PatientNo = txtPatientID.Value.Trim()
            _visitDto.mh_Code = hfmhcode.Value
            _visitDto.cn_Code = hfoucode.Value
            _visitDto.VisitDate = billDate.Date.Add(DateTime.Now.TimeOfDay)
            _visitDto.vsc_Type = cmbChartFor.SelectedValue
            _visitDto.EmergencyVisit = chkEmergency.Checked
            _visitDto.MLC = chkMLCForPatient.Checked
            _visitDto.App_BkSlno = hdnbkslno.Value
            _receiptDTO.Rpc_Cacr = cmbPaymentType.SelectedValue
            _receiptDTO.Rpc_Ent = If(hfmenu.Value = "R", "N", "V")
            _receiptDTO.Cu_Code = hidCustCode.Value
            _receiptDTO.UserCode = Session("UserCode")
            _receiptDTO.Bl_Code = hfBLCode.Value
            _receiptDTO.Rpn_Card = Val(txtcreditPOP.Value)
            _receiptDTO.Rpn_Cheque = Val(txtcheqPOP.Value)
            _receiptDTO.Bkc_Code = ddlBank.SelectedValue
            _receiptDTO.Sw_Code = ddlSwipe.SelectedValue
            _receiptDTO.Bp_Code = ddlBankpymt.SelectedValue
            _receiptDTO.Rpc_CardNo = cardnoPOP.Value
            _receiptDTO.Rpc_CardName = txtcardnmPOP.Value
            _receiptDTO.Rpc_CcAuthCode = txtauthcodePOP.Value
            If cmbPaymentType.SelectedValue = "O" AndAlso chkInsurance.Checked Then
                ' Insured: the policy chosen in the insurance grid and the patient's share as CalculatePatientPayable gave it (deductible, co-pay and tax).
                _visitDto.InsuranceNo = hfInsuranceNo.Value
                _receiptDTO.Ins_SlNo = hfInsuranceNo.Value
                _receiptDTO.Rpn_PtPayable = Val(txtpatpayPOP.Value)
                _receiptDTO.Rpn_TotCoPayment = _receiptDTO.Rpn_PtPayable
            End If
            Dim advances As New DataTable
            advances.Columns.Add("ArSlno")
            advances.Columns.Add("Amount")
            For Each item As RepeaterItem In grdAdvance.Items
                Dim taken As Decimal = Val(CType(item.FindControl("txtadvanceas"), HtmlInputText).Value)
                If taken > 0 Then advances.Rows.Add(CType(item.FindControl("hdnarslno"), HtmlInputHidden).Value, taken)
            Next
            If hfmenu.Value = "R" AndAlso hdupdfrom.Value = "" AndAlso New VisitBLL().CheckVisit(_visitDto, doctors) = "" Then
                Dim patient As PatientDto = GetPatientDto()
                If patient Is Nothing Then Return False
                Dim patientBll As New PatientBLL
                patientBll.SavePatientRegistration(patient, hfDPshortcode.Value)
                patientBll.SaveForeigner(patient)
                hfPatientID.Value = patient.PtNo
                _visitDto.PatientNo = patient.PtNo
                LoadPatient("")
            End If
            ' A new policy that btnreg took from the insurance fields, in this request or an earlier one, is stored with the visit.
            If String.IsNullOrEmpty(_insuranceDto.InsuranceCode) AndAlso ViewState("InsuranceDto") IsNot Nothing Then _insuranceDto = ViewState("InsuranceDto")
            Dim insurance As InsuranceDto = If(_receiptDTO.Ins_SlNo IsNot Nothing AndAlso _receiptDTO.Ins_SlNo = "" AndAlso Not String.IsNullOrEmpty(_insuranceDto.InsuranceCode), _insuranceDto, Nothing)
            Dim message As String = New VisitBLL().SaveVisit(_visitDto, _receiptDTO, doctors, Val(txtRegRenewalAmt.Value), Val(hidRegTaxAmount.Value), advances, insurance)
            If message <> "" Then
                _genfun.RunScript(Me, "ShowError('Warning','" & message & "');", False)
                Return False
            End If
            ViewState("InsuranceDto") = Nothing
            hdnrpcslno.Value = _receiptDTO.Rpc_SlNo
            hdnvisitslno.Value = _visitDto.VisitSlNo
            _genfun.RunScript(Me, "ShowError('Information','Visit saved. Receipt No: " & _receiptDTO.Rpc_No & ", amount " & _receiptDTO.Rpn_NetAmt.ToString("0.00") & "');", False)
            Return True
        Catch ex As Exception
            _genfun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
            _genfun.RunScript(Me, "ShowError('Error','Failed to save visit.');", False)
            Return False
        End Try
    End Function

End Class
