Imports Cylaza.Mediware.CAS.Domain
Imports Cylaza.Mediware.CAS.Core
Imports System.Web.Services
Imports System.Data
Imports System.Web.UI
Imports System.Web.UI.WebControls
Partial Class Registration

    Inherits System.Web.UI.Page

    'Global Varible Decration Start

    'End

#Region "Common Page Variables"

    ''' <summary>
    ''' Returns "Y" or "N" for whether the category of pd_Code is excluded from the insurance limit,
    ''' or whatever non-empty text OPBillBLL has stored for it. OPBillBLL resolves pd_Code to a
    ''' category code first. In new-registration mode the answer comes from the matching
    ''' RptProcedReq row on the page; otherwise it is looked up by hfInsuranceNo.
    ''' </summary>
    Private Function GetExcludedStatus(pd_Code As String) As String
        Dim strReturn As String
        Dim objOPBillBLL As New OPBillBLL
        Dim catgcode As String = objOPBillBLL.GetCategoryCode(pd_Code)
        ' "N" is the default result when insurance is unchecked, the repeater is empty, no row
        ' matches, or hfInsuranceNo is empty.
        strReturn = "N"
        If chkInsurance.Checked Then

            ' VB's And evaluates all three comparisons. hfmenu "R" with hdupdfrom not "VU" or "RU"
            ' means the insurance terms are still on the page in RptProcedReq, so they are read
            ' from there rather than from stored data.
            If hfmenu.Value = "R" And hdupdfrom.Value <> "VU" And hdupdfrom.Value <> "RU" Then  'Registration New or Updtion
                If RptProcedReq.Items.Count > 0 Then
                    Dim rc As ReceiptDTO
                    ' The scan stops at the first row whose hidden procedure code equals the
                    ' category code. A non-matching row only re-sets "N", which is already the
                    ' default.
                    For i = 0 To RptProcedReq.Items.Count - 1
                        rc = New ReceiptDTO
                        Dim spcialistcode As String = CType(RptProcedReq.Items(i).FindControl("hidProcdreCode"), HtmlControls.HtmlInputHidden).Value
                        If spcialistcode = catgcode Then
                            ' The matching row's EXCLUDELIMIT checkbox decides the result
                            ' directly.
                            strReturn = If(CType(RptProcedReq.Items(i).FindControl("EXCLUDELIMIT"), HtmlControls.HtmlInputCheckBox).Checked, "Y", "N")
                            Exit For
                        Else
                            strReturn = "N"
                        End If
                    Next
                End If
            Else   'Receiot Updtion 
                If hfInsuranceNo.Value <> "" Then
                    ' VB compares a String with Nothing as if it were an empty string, so both a
                    ' missing value and "" from the BLL become "N". Any other value is passed
                    ' through as it is.
                    strReturn = If(objOPBillBLL.GetExcludedCategoryStatus(hfInsuranceNo.Value, pd_Code) = Nothing, "N", objOPBillBLL.GetExcludedCategoryStatus(hfInsuranceNo.Value, pd_Code))
                End If
            End If
        End If
        Return strReturn
    End Function
    ''' <summary>
    ''' Returns the copay percentage for the category of pd_Code, using the same two sources and
    ''' mode test as GetExcludedStatus. The result is 0 when insurance is unchecked, no repeater row
    ''' matches, or hfInsuranceNo is empty, because an unassigned Double starts at 0.
    ''' CalculatePatientPayable treats 0 as "no category copay" and falls back to other fields.
    ''' </summary>
    Private Function GetCoperBasedOnCategory(pd_Code As String) As Double
        Dim strReturn As Double
        Dim objOPBillBLL As New OPBillBLL
        Dim catgcode As String = objOPBillBLL.GetCategoryCode(pd_Code)
        If chkInsurance.Checked Then
            If hfmenu.Value = "R" And hdupdfrom.Value <> "VU" And hdupdfrom.Value <> "RU" Then  'Registration New Registration after Insurance Checked
                If RptProcedReq.Items.Count > 0 Then
                    Dim rc As ReceiptDTO
                    For i = 0 To RptProcedReq.Items.Count - 1

                        rc = New ReceiptDTO
                        Dim spcialistcode As String = CType(RptProcedReq.Items(i).FindControl("hidProcdreCode"), HtmlControls.HtmlInputHidden).Value
                        If spcialistcode = catgcode Then

                            strReturn = Convert.ToDouble(CType(RptProcedReq.Items(i).FindControl("lblOpCopay"), Label).Text)
                            Exit For
                        End If
                    Next
                End If
            Else   'Receiot Updtion Insurance No Checked and get the view mode

                If hfInsuranceNo.Value <> "" Then
                    ' The stored copay for this insurance number and pd_Code replaces the on-page
                    ' repeater when registration is being viewed or updated.
                    strReturn = objOPBillBLL.GetCoperBasedOnCategory(hfInsuranceNo.Value, pd_Code)
                End If
            End If
        End If
        Return strReturn
    End Function

    ''' <summary>
    ''' Totals what the patient side pays on consultation fees under insurance and writes that total
    ''' to the POP and settlement fields. Each RptRegistration row with a positive fee gets a deduct
    ''' amount, a copay and a tax share. These come from the page's copay radio buttons in
    ''' new-registration mode, or from the selected grdInsurance rows otherwise. The result is the
    ''' sum of all deduct amounts, copays and company-side tax (coTax).
    ''' </summary>
    Public Sub CalculatePatientPayable()
        Dim originalPrice As Decimal
        Dim copayPatient As Decimal
        Dim copayCompany As Decimal
        Dim rowCopay As Decimal
        Dim deductAmount As Decimal
        Dim preCoPay As Decimal
        Dim postCoPay As Decimal
        Dim taxOriginalAmount As Decimal
        Dim netAmount As Decimal
        Dim consultDiscount As Decimal
        Dim taxAmount As Decimal
        Dim patTax As Decimal
        Dim coTax As Decimal
        ' Only totalCoTax is zeroed here; the other Decimal locals start at 0 by VB default and
        ' carry their values from one row to the next.
        Dim totalCoTax As Decimal = 0
        Dim salePerc As Decimal
        Dim totalprice As Decimal
        Dim copaybasedon As String = ""
        ' The code used for the category copay lookup comes from the first row of the registration
        ' details when hidNewIns is "Y", and from hfconpdcode otherwise. It stays empty if the
        ' details table has no rows.
        If hidNewIns.Value = "Y" Then
            Dim dtpatregdetails As New DataTable
            dtpatregdetails = _registrationBLL.GetPatientRegistrationDetails
            If dtpatregdetails.Rows.Count > 0 Then
                copaybasedon = dtpatregdetails.Rows(0).Item("CON_PD_CODE").ToString
            End If
        Else
            copaybasedon = hfconpdcode.Value
        End If

        taxAmount = 0
        salePerc = 0
        coTax = 0
        patTax = 0
        If RptRegistration.Items.Count > 0 Then

            For i As Integer = 0 To RptRegistration.Items.Count - 1
                ' Rows whose hidConsultFee is empty (read as "0"), zero or negative are skipped
                ' and add nothing to any total.
                If Convert.ToDecimal(IIf(CType(RptRegistration.Items(i).FindControl("hidConsultFee"), HtmlControls.HtmlInputHidden).Value = "", "0", CType(RptRegistration.Items(i).FindControl("hidConsultFee"), HtmlControls.HtmlInputHidden).Value)) > 0 Then

                    originalPrice = Convert.ToDecimal(IIf(CType(RptRegistration.Items(i).FindControl("hidConsultFee"), HtmlControls.HtmlInputHidden).Value = "", "0", CType(RptRegistration.Items(i).FindControl("hidConsultFee"), HtmlControls.HtmlInputHidden).Value))

                    ' This is the same mode test as in the helper functions. The radio buttons and
                    ' text fields drive the math here, and the grdInsurance rows drive it in the
                    ' Else branch.
                    If hfmenu.Value = "R" And hdupdfrom.Value <> "VU" And hdupdfrom.Value <> "RU" Then  'Registration New or Registration Updtion
                        ' A category copay of 0 falls back to the percentage typed in txtCoPayPer
                        ' inside each radio-button branch.
                        preCoPay = GetCoperBasedOnCategory(copaybasedon)

                        ' With insurance unchecked in this mode, the row contributes nothing,
                        ' including no tax.
                        If chkInsurance.Checked Then

                            ' Gross mode applies the deduct and the copay to the undiscounted fee.
                            ' Example: fee 500, deduct 10% and no fixed amount gives 50; copay 20%
                            ' of (500-50) gives 90; copayCompany grows by 50 and copayPatient by
                            ' 90.
                            If rdoCoPayGross.Checked Then
                                If preCoPay = 0 Then
                                    preCoPay = Val(txtCoPayPer.Value)
                                End If

                                ' Val reads the leading number in the text and returns 0 for empty
                                ' or non-numeric input, so blank fields mean 0%.
                                postCoPay = Val(txtDeductConsultPer.Value)
                                deductAmount = Val(txtDedAmtConsult.Value)
                                ' A fixed deduct amount in txtDedAmtConsult takes precedence; the
                                ' percentage is used only when that amount is 0.
                                If deductAmount = 0 And postCoPay <> 0 Then
                                    deductAmount = originalPrice * (postCoPay / 100)
                                End If
                                If preCoPay > 0 Then
                                    rowCopay = (originalPrice - deductAmount) * (preCoPay / 100)
                                End If
                                copayCompany = copayCompany + deductAmount
                                copayPatient = copayPatient + rowCopay

                                ' hidconsultfeedis holds a flat discount amount, and netAmount is
                                ' the fee after that discount.
                                totalprice = Convert.ToDecimal(IIf(CType(RptRegistration.Items(i).FindControl("hidconsultfeedis"), HtmlControls.HtmlInputHidden).Value = "", "0", CType(RptRegistration.Items(i).FindControl("hidconsultfeedis"), HtmlControls.HtmlInputHidden).Value))
                                netAmount = originalPrice - totalprice


                            ElseIf rdoCoPayNet.Checked Then
                                totalprice = Convert.ToDecimal(IIf(CType(RptRegistration.Items(i).FindControl("hidconsultfeedis"), HtmlControls.HtmlInputHidden).Value = "", "0", CType(RptRegistration.Items(i).FindControl("hidconsultfeedis"), HtmlControls.HtmlInputHidden).Value))
                                netAmount = originalPrice - totalprice
                                If preCoPay = 0 Then
                                    preCoPay = Val(txtCoPayPer.Value)
                                End If
                                postCoPay = Val(txtDeductConsultPer.Value)
                                deductAmount = Val(txtDedAmtConsult.Value)
                                If deductAmount = 0 And postCoPay <> 0 Then
                                    deductAmount = netAmount * (postCoPay / 100)
                                End If
                                If preCoPay > 0 Then
                                    rowCopay = (netAmount - deductAmount) * (preCoPay / 100)
                                End If
                                copayCompany = copayCompany + deductAmount
                                copayPatient = copayPatient + rowCopay


                            ElseIf rdoDisAftCopay.Checked Then
                                If preCoPay = 0 Then
                                    preCoPay = Val(txtCoPayPer.Value)
                                End If
                                postCoPay = Val(txtDeductConsultPer.Value)
                                deductAmount = Val(txtDedAmtConsult.Value)
                                If deductAmount = 0 And postCoPay <> 0 Then
                                    deductAmount = originalPrice * (postCoPay / 100)

                                End If
                                If preCoPay > 0 Then
                                    rowCopay = (originalPrice - deductAmount) * (preCoPay / 100)
                                End If

                                copayCompany = copayCompany + deductAmount
                                copayPatient = copayPatient + rowCopay

                                ' taxOriginalAmount is the part of the fee not covered by deduct
                                ' and copay. Example: 500-(90+50)=360.
                                taxOriginalAmount = originalPrice - (rowCopay + deductAmount)
                                consultDiscount = Convert.ToDecimal(IIf(CType(RptRegistration.Items(i).FindControl("hidconsultfeedisp"), HtmlControls.HtmlInputHidden).Value = "", "0", CType(RptRegistration.Items(i).FindControl("hidconsultfeedisp"), HtmlControls.HtmlInputHidden).Value))
                                totalprice = Convert.ToDecimal(IIf(CType(RptRegistration.Items(i).FindControl("hidconsultfeedis"), HtmlControls.HtmlInputHidden).Value = "", "0", CType(RptRegistration.Items(i).FindControl("hidconsultfeedis"), HtmlControls.HtmlInputHidden).Value))

                                ' A percentage in hidconsultfeedisp wins over the flat amount.
                                ' With 10%, the discount is 360*10/100=36 and netAmount is 464.
                                ' With 0% and a flat amount, the flat amount is used.
                                If consultDiscount = 0 And totalprice > 0 Then
                                    totalprice = Convert.ToDecimal(IIf(CType(RptRegistration.Items(i).FindControl("hidconsultfeedis"), HtmlControls.HtmlInputHidden).Value = "", "0", CType(RptRegistration.Items(i).FindControl("hidconsultfeedis"), HtmlControls.HtmlInputHidden).Value))
                                    netAmount = originalPrice - totalprice
                                ElseIf consultDiscount > 0 Then
                                    totalprice = taxOriginalAmount * (consultDiscount / 100)
                                    netAmount = originalPrice - totalprice
                                End If
                            End If

                            ' patPerc is the deduct-plus-copay share of the fee: of the gross fee
                            ' in the gross and discount-after-copay modes, and of netAmount in net
                            ' mode. Example: (90+50)/500*100=28. A zero or negative base gives 0
                            ' to avoid dividing by zero.
                            Dim patPerc As Decimal = 0
                            If rdoCoPayGross.Checked Or rdoDisAftCopay.Checked Then
                                If originalPrice > 0 Then
                                    patPerc = (rowCopay + deductAmount) / originalPrice * 100
                                Else
                                    patPerc = 0
                                End If
                            Else

                                If netAmount > 0 Then
                                    patPerc = (rowCopay + deductAmount) / netAmount * 100
                                Else
                                    patPerc = 0
                                End If

                            End If

                            ' Unless hdnMHCGST is "N", the row's hidTaxamt is split by patPerc.
                            ' Example: tax 50 at 28% gives coTax 14 and patTax 36.
                            If hdnMHCGST.Value <> "N" Then
                                taxAmount = Val(IIf(CType(RptRegistration.Items(i).FindControl("hidTaxamt"), HtmlControls.HtmlInputHidden).Value = "", "0", CType(RptRegistration.Items(i).FindControl("hidTaxamt"), HtmlControls.HtmlInputHidden).Value))
                                salePerc = Convert.ToDecimal(IIf(CType(RptRegistration.Items(i).FindControl("hidSalesperc"), HtmlControls.HtmlInputHidden).Value = "", "0", CType(RptRegistration.Items(i).FindControl("hidSalesperc"), HtmlControls.HtmlInputHidden).Value))

                                If chkInsurance.Checked Then
                                    coTax = (taxAmount * patPerc) / 100
                                    patTax = taxAmount - coTax
                                Else
                                    If cmbPaymentType.SelectedValue = "R" Then
                                        ' FormatNumber rounds to decimalCount places with digit
                                        ' grouping off, so CDec can parse the text back without
                                        ' thousands separators.
                                        patTax = CDec(FormatNumber(taxAmount, decimalCount, , , TriState.False).ToString())
                                        coTax = 0
                                    Else
                                        patTax = 0
                                        coTax = CDec(FormatNumber(taxAmount, decimalCount, , , TriState.False).ToString())
                                    End If
                                End If


                            Else
                                ' With hdnMHCGST "N", all of taxAmount is assigned to patTax and
                                ' coTax is 0, so the row adds no tax to the totals.
                                patTax = CDec(FormatNumber(taxAmount, decimalCount, , , TriState.False).ToString)
                                coTax = 0
                            End If
                            ' Only coTax flows into the totals written at the end; patTax does
                            ' not.
                            totalCoTax = totalCoTax + coTax
                        End If


                    Else
                        ' Outside new-registration mode, each checked grdInsurance row applies its
                        ' own terms to this consultation row and adds to the totals. Two checked
                        ' rows therefore both count for the same fee.
                        For grdRow As Integer = 0 To grdInsurance.Rows.Count - 1
                            Dim isSelect As Boolean = CType(grdInsurance.Rows(grdRow).FindControl("chkSelect"), CheckBox).Checked
                            If isSelect Then


                                ' Deduct percentage and fixed amount come from the grid row's
                                ' hidden fields; a category copay of 0 falls back to the grid
                                ' row's hidCopayper.
                                preCoPay = GetCoperBasedOnCategory(copaybasedon)
                                postCoPay = Val(CType(grdInsurance.Rows(grdRow).FindControl("hidDeductper"), HtmlControls.HtmlInputHidden).Value)
                                deductAmount = Val(CType(grdInsurance.Rows(grdRow).FindControl("hidDeductAmt"), HtmlControls.HtmlInputHidden).Value)
                                If preCoPay = 0 Then
                                    ' The hidden field's text is converted implicitly to Decimal,
                                    ' which requires a numeric string.
                                    preCoPay = CType(grdInsurance.Rows(grdRow).FindControl("hidCopayper"), HtmlControls.HtmlInputHidden).Value
                                End If

                                ' hidBased picks the calculation per grid row. "N", "G" and "D"
                                ' follow the same formulas as the net, gross and
                                ' discount-after-copay radio branches. Any other value adds no
                                ' deduct or copay, but the tax split below still runs.
                                Dim cpBaserd As String = CType(grdInsurance.Rows(grdRow).FindControl("hidBased"), HtmlControls.HtmlInputHidden).Value

                                ' "N" means net: the flat discount is taken off before the deduct
                                ' and the copay.
                                If cpBaserd = "N" Then
                                    totalprice = Convert.ToDecimal(IIf(CType(RptRegistration.Items(i).FindControl("hidconsultfeedis"), HtmlControls.HtmlInputHidden).Value = "", "0", CType(RptRegistration.Items(i).FindControl("hidconsultfeedis"), HtmlControls.HtmlInputHidden).Value))
                                    netAmount = originalPrice - totalprice
                                    If deductAmount = 0 And postCoPay <> 0 Then
                                        deductAmount = netAmount * (postCoPay / 100)
                                    End If
                                    If preCoPay > 0 Then
                                        rowCopay = (netAmount - deductAmount) * (preCoPay / 100)
                                    End If
                                    copayCompany = copayCompany + deductAmount
                                    copayPatient = copayPatient + rowCopay
                                ElseIf cpBaserd = "G" Then
                                    If deductAmount = 0 And postCoPay <> 0 Then

                                        deductAmount = originalPrice * (postCoPay / 100)

                                    End If
                                    If preCoPay > 0 Then
                                        rowCopay = (originalPrice - deductAmount) * (preCoPay / 100)

                                    End If
                                    copayCompany = copayCompany + deductAmount
                                    copayPatient = copayPatient + rowCopay
                                    totalprice = Convert.ToDecimal(IIf(CType(RptRegistration.Items(i).FindControl("hidconsultfeedis"), HtmlControls.HtmlInputHidden).Value = "", "0", CType(RptRegistration.Items(i).FindControl("hidconsultfeedis"), HtmlControls.HtmlInputHidden).Value))
                                    netAmount = originalPrice - totalprice
                                ElseIf cpBaserd = "D" Then
                                    If deductAmount = 0 And postCoPay <> 0 Then


                                        deductAmount = originalPrice * (postCoPay / 100)

                                    End If
                                    If preCoPay > 0 Then
                                        rowCopay = (originalPrice - deductAmount) * (preCoPay / 100)

                                    End If
                                    taxOriginalAmount = originalPrice - (deductAmount + rowCopay)

                                    Dim copaydiscount = Convert.ToDecimal(IIf(CType(RptRegistration.Items(i).FindControl("hidconsultfeedisp"), HtmlControls.HtmlInputHidden).Value = "", "0", CType(RptRegistration.Items(i).FindControl("hidconsultfeedisp"), HtmlControls.HtmlInputHidden).Value))
                                    totalprice = Convert.ToDecimal(IIf(CType(RptRegistration.Items(i).FindControl("hidconsultfeedis"), HtmlControls.HtmlInputHidden).Value = "", "0", CType(RptRegistration.Items(i).FindControl("hidconsultfeedis"), HtmlControls.HtmlInputHidden).Value))

                                    ' A percentage in hidconsultfeedisp wins over the flat amount,
                                    ' exactly as in the radio-button branch.
                                    If copaydiscount = 0 And totalprice > 0 Then
                                        totalprice = Convert.ToDecimal(IIf(CType(RptRegistration.Items(i).FindControl("hidconsultfeedis"), HtmlControls.HtmlInputHidden).Value = "", "0", CType(RptRegistration.Items(i).FindControl("hidconsultfeedis"), HtmlControls.HtmlInputHidden).Value))
                                        netAmount = originalPrice - totalprice
                                    ElseIf copaydiscount > 0 Then
                                        totalprice = taxOriginalAmount * (copaydiscount / 100)
                                        netAmount = originalPrice - totalprice
                                    End If


                                    copayCompany = copayCompany + deductAmount
                                    copayPatient = copayPatient + rowCopay
                                End If
                                ' The base for patPerc is still chosen by the radio buttons, not
                                ' by hidBased. A grid row with "N" uses the gross fee when
                                ' rdoCoPayGross is checked.
                                Dim patPerc As Decimal = 0
                                If rdoCoPayGross.Checked Or rdoDisAftCopay.Checked Then
                                    If originalPrice > 0 Then
                                        patPerc = (rowCopay + deductAmount) / originalPrice * 100
                                    Else
                                        patPerc = 0
                                    End If
                                Else
                                    If netAmount > 0 Then
                                        patPerc = (rowCopay + deductAmount) / netAmount * 100
                                    Else
                                        patPerc = 0
                                    End If
                                End If
                                ' The tax split is the same as in the radio-button branch,
                                ' repeated for each checked grid row.
                                If hdnMHCGST.Value <> "N" Then
                                    taxAmount = Val(IIf(CType(RptRegistration.Items(i).FindControl("hidTaxamt"), HtmlControls.HtmlInputHidden).Value = "", "0", CType(RptRegistration.Items(i).FindControl("hidTaxamt"), HtmlControls.HtmlInputHidden).Value))
                                    salePerc = Convert.ToDecimal(IIf(CType(RptRegistration.Items(i).FindControl("hidSalesperc"), HtmlControls.HtmlInputHidden).Value = "", "0", CType(RptRegistration.Items(i).FindControl("hidSalesperc"), HtmlControls.HtmlInputHidden).Value))

                                    If chkInsurance.Checked Then
                                        coTax = (taxAmount * patPerc) / 100
                                        patTax = taxAmount - coTax
                                    Else
                                        If cmbPaymentType.SelectedValue = "R" Then
                                            patTax = CDec(FormatNumber(taxAmount, decimalCount, , , TriState.False).ToString())
                                            coTax = 0
                                        Else
                                            patTax = 0
                                            coTax = CDec(FormatNumber(taxAmount, decimalCount, , , TriState.False).ToString())
                                        End If
                                    End If
                                Else
                                    patTax = CDec(FormatNumber(taxAmount, decimalCount, , , TriState.False).ToString)
                                    coTax = 0

                                End If
                                totalCoTax = totalCoTax + coTax
                            End If

                        Next
                    End If
                End If
            Next
        End If

        ' The same rounded total goes to all four fields. Example: deducts 50, copays 90 and coTax
        ' 14 give 154.
        txtcashPOP.Value = FormatNumber(copayCompany + copayPatient + totalCoTax, decimalCount, , , TriState.False)
        txtpatpayPOP.Value = FormatNumber(copayCompany + copayPatient + totalCoTax, decimalCount, , , TriState.False)
        txttotalsettle.Value = FormatNumber(copayCompany + copayPatient + totalCoTax, decimalCount, , , TriState.False)
        txtcashsettle.Value = FormatNumber(copayCompany + copayPatient + totalCoTax, decimalCount, , , TriState.False)
    End Sub
#End Region

End Class
