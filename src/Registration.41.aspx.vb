Imports Cylaza.Mediware.CAS.Domain
Imports Cylaza.Mediware.CAS.Core

Partial Class Registration
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Saves the visit of the patient in txtPatientID to each doctor of the doctor repeater, with its token, and the
    ''' receipt with a line per fee (the registration or renewal fee, and each doctor's consultation, advance-booking
    ''' and special fee with discount and tax). An update first takes the saved receipt's values (SetValues).
    ''' </summary>
    Private Function SaveVisit() As Boolean
        Try
            If txtPatientID.Value.Trim() = "" Then
                _genfun.RunScript(Me, "ShowError('Warning','Please select a patient');", False)
                Return False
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
            If doctors.Rows.Count = 0 Then
                _genfun.RunScript(Me, "ShowError('Warning','Please select a doctor');", False)
                Return False
            End If
            Dim _visitDto As New VisitDto
            Dim _receiptDTO As New ReceiptDTO
            If hidSearchValues.Value = "update" Then
                SetValues(_visitDto, _receiptDTO)
            End If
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
            _receiptDTO.Cu_Code = hidCustCode.Value
            _receiptDTO.UserCode = Session("UserCode")
            _receiptDTO.Bl_Code = hfBLCode.Value
            Dim message As String = New VisitBLL().SaveVisit(_visitDto, _receiptDTO, doctors, Val(txtRegRenewalAmt.Value))
            If message <> "" Then
                _genfun.RunScript(Me, "ShowError('Warning','" & message & "');", False)
                Return False
            End If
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
