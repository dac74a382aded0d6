Imports System.Data
Imports System.Data.SqlClient
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls
Imports System.Drawing
Imports Microsoft.VisualBasic
Imports System.Web.Mail
Imports Cylaza.Mediware.CAS.Domain
Imports Cylaza.Mediware.CAS.Core

Partial Public Class Registration
    Inherits System.Web.UI.Page
    Implements System.Web.SessionState.IRequiresSessionState

#Region "GetActualCredit"
    ''' <summary>
    ''' Returns the amount of this registration's fees that goes on credit rather than being
    ''' collected. It covers the registration or renewal fee, the MLC fee, and, for each doctor row,
    ''' the consultation, advance and special fees. An insured consultation counts after its
    ''' deductible and co-pay are taken off, and most amounts are added only when GetExcludedStatus
    ''' for their category code gives "N".
    ''' </summary>
    Private Function GetActualCredit() As Double

        ' Starts at 0, so when no branch applies the method returns 0.
        Dim BalanceCredit As Double = 0
        Dim ExcludedStatus As String
        ' Set once any insurance grid row is selected. It is never reset, but the grid is the same
        ' for every doctor row.
        Dim chkexlu As Boolean = False
        Dim dt As DataTable
        ' Category code of the fee being priced. It comes from the registration details when
        ' hidNewIns is "Y", and from the matching hf...pdcode hidden field otherwise.
        Dim PdCode As String
        ' VB's And binds tighter than Or, so this reads as R, or O with insurance ticked. Every
        ' other payment type goes to the Else branch, which prices only the registration or
        ' renewal fee.
        If cmbPaymentType.SelectedValue = "R" Or cmbPaymentType.SelectedValue = "O" And chkInsurance.Checked Then

            ' Supplies one category code per fee kind; these are used only when hidNewIns is "Y".
            dt = _registrationBLL.GetPatientRegistrationDetails()
            If dt.Rows.Count > 0 Then

                ' These codes are kept on the page. If no row comes back, they keep whatever
                ' values they held before.
                reg_pd_code = dt.Rows(0)("REG_PD_CODE").ToString()
                con_pd_code = dt.Rows(0)("CON_PD_CODE").ToString()
                ren_pd_code = dt.Rows(0)("REN_PD_CODE").ToString()
                adv_pd_code = dt.Rows(0)("ADV_PD_CODE").ToString()
                mlc_pd_code = dt.Rows(0)("MLC_PD_CODE").ToString()
                spl_pd_code = dt.Rows(0)("SPL_PD_CODE").ToString()
            End If

            ' With an empty repeater nothing inside is priced, including the registration and MLC
            ' fees, so the result is 0.
            If RptRegistration.Items.Count > 0 Then
                With RptRegistration

                    ' hfmenu "R" prices txtRegRenewalAmt under the registration category; any
                    ' other menu prices the same field under the renewal category.
                    If hfmenu.Value = "R" Then
                        ' An empty field counts as 0. Any non-zero amount, even a negative one,
                        ' enters this block.
                        If Convert.ToDouble(IIf(txtRegRenewalAmt.Value <> "", txtRegRenewalAmt.Value, "0")) <> 0 Then
                            If hidNewIns.Value = "Y" Then
                                PdCode = reg_pd_code
                            Else
                                PdCode = hfregpdcode.Value
                            End If
                            Dim RegFee As Double = 0
                            Dim Disval As Double = 0
                            Dim NetVal As Double = 0

                            ' Example: a fee of 100 with a discount of 10 adds 90 when not
                            ' excluded.
                            RegFee = Convert.ToDouble(Convert.ToDecimal(IIf(txtRegRenewalAmt.Value = "", "0", txtRegRenewalAmt.Value)))
                            Disval = Convert.ToDouble(Convert.ToDecimal(IIf(txtregdisc.Value = "", "0", txtregdisc.Value)))


                            ' A fee of 0 or less adds nothing, even when a discount is entered.
                            If RegFee > 0 Then
                                '=======================Net Value================================================
                                NetVal = RegFee - Disval
                                '================================================================================
                            Else
                                NetVal = 0
                            End If

                            ' Only a status of exactly "N" adds the amount; any other value leaves
                            ' it off the credit.
                            ExcludedStatus = GetExcludedStatus(PdCode)
                            If ExcludedStatus = "N" Then
                                BalanceCredit = BalanceCredit + NetVal
                            End If
                        End If

                    Else
                        ' Same pricing as the registration case, but under the renewal category
                        ' code.
                        If Convert.ToDouble(IIf(txtRegRenewalAmt.Value <> "", txtRegRenewalAmt.Value, "0")) <> 0 Then
                            If hidNewIns.Value = "Y" Then
                                PdCode = ren_pd_code
                            Else
                                PdCode = hfrenpdcode.Value
                            End If
                            Dim RegFee As Double = 0
                            Dim Disval As Double = 0
                            Dim NetVal As Double = 0

                            RegFee = Convert.ToDouble(Convert.ToDecimal(IIf(txtRegRenewalAmt.Value = "", "0", txtRegRenewalAmt.Value)))
                            Disval = Convert.ToDouble(Convert.ToDecimal(IIf(txtregdisc.Value = "", "0", txtregdisc.Value)))


                            If RegFee > 0 Then
                                '=========================Net Value==============================================
                                NetVal = RegFee - Disval
                                '================================================================================
                            Else
                                NetVal = 0
                            End If

                            ExcludedStatus = GetExcludedStatus(PdCode)
                            If ExcludedStatus = "N" Then
                                BalanceCredit = BalanceCredit + NetVal
                            End If
                        End If
                    End If

                    ' The MLC fee is priced only when the MLC box is ticked.
                    If chkMLCForPatient.Checked Then
                        If hidNewIns.Value = "Y" Then
                            PdCode = mlc_pd_code
                        Else
                            PdCode = hfmlcpdcode.Value
                        End If
                        Dim MLCFee As Double = 0
                        Dim Disval As Double = 0
                        Dim NetVal As Double = 0

                        ' The MLC fee never takes a discount, so its net equals the fee.
                        MLCFee = Convert.ToDouble(Convert.ToDecimal(IIf(txtMLCAmount.Value = "", "0", txtMLCAmount.Value)))
                        Disval = 0

                        If MLCFee > 0 Then
                            '=========================Net Value==============================================
                            NetVal = MLCFee - Disval
                            '================================================================================
                        Else
                            NetVal = 0
                        End If

                        '9. Get The Excluded Status based on PD_CODE
                        ExcludedStatus = GetExcludedStatus(PdCode)

                        If ExcludedStatus = "N" Then
                            BalanceCredit = BalanceCredit + NetVal
                        End If

                    End If

                    ' Each repeater item is one doctor row. Its consultation, advance and special
                    ' fees are priced separately, each with its own category code.
                    For i As Integer = 0 To RptRegistration.Items.Count - 1
                        '=========================For Fee Value============================================
                        If Val(CType(.Items(i).FindControl("hidConsultFee"), System.Web.UI.HtmlControls.HtmlInputHidden).Value) > 0 Then
                            If hidNewIns.Value = "Y" Then
                                PdCode = con_pd_code
                            Else
                                PdCode = hfconpdcode.Value()
                            End If
                            Dim ConsultFee As Double = 0
                            Dim Disval As Double = 0
                            Dim NetVal As Double = 0
                            Dim CoPayValue As Decimal = 0
                            Dim Dedval As Decimal = 0
                            Dim DedPer As Decimal
                            Dim CoPerPer As Decimal = 0
                            ' An empty hidConsultFee counts as 0. hidconsultfeedis, read next, is
                            ' the flat discount that every mode starts from.
                            ConsultFee = Convert.ToDouble(Convert.ToDecimal(IIf(CType(.Items(i).FindControl("hidConsultFee"), System.Web.UI.HtmlControls.HtmlInputHidden).Value = "", "0", CType(.Items(i).FindControl("hidConsultFee"), System.Web.UI.HtmlControls.HtmlInputHidden).Value)))
                            Disval = Convert.ToDouble(Convert.ToDecimal(IIf(CType(.Items(i).FindControl("hidconsultfeedis"), System.Web.UI.HtmlControls.HtmlInputHidden).Value = "", "0", CType(.Items(i).FindControl("hidconsultfeedis"), System.Web.UI.HtmlControls.HtmlInputHidden).Value)))

                            ' New registrations (menu "R" and not coming from VU or RU) use the
                            ' insurance checkbox and co-pay radios. All other cases use the
                            ' selected rows of grdInsurance.
                            If hfmenu.Value = "R" And hdupdfrom.Value <> "VU" And hdupdfrom.Value <> "RU" Then
                                ' Ticked: the consultation is split three ways, into deductible,
                                ' co-pay and the insurer's credit. Unticked: the whole net goes on
                                ' credit.
                                If chkInsurance.Checked Then

                                    '=======================Insurance Checkobox Checked Case==============================
                                    '=======================Get The Value=================================================
                                    CoPerPer = GetCoperBasedOnCategory(PdCode)
                                    ' Gross mode computes the deductible and co-pay on the fee
                                    ' before discount. Example: fee 500, discount 50, fixed
                                    ' deductible 100 and co-pay 20% give co-pay (500 − 100) × 20%
                                    ' = 80 and credit 450 − 180 = 270.
                                    If rdoCoPayGross.Checked = True Then
                                        '1. Gross  
                                        '2. Copay
                                        Disval = Convert.ToDouble(Convert.ToDecimal(IIf(CType(.Items(i).FindControl("hidconsultfeedis"), System.Web.UI.HtmlControls.HtmlInputHidden).Value = "", "0", CType(.Items(i).FindControl("hidconsultfeedis"), System.Web.UI.HtmlControls.HtmlInputHidden).Value)))
                                        NetVal = ConsultFee - Disval
                                        If CoPerPer = 0 Then
                                            CoPerPer = Val(txtCoPayPer.Value)
                                        End If
                                        '3. Deductible
                                        DedPer = Val(txtDeductConsultPer.Value)
                                        ' A fixed deductible is used only when it is below the
                                        ' fee. An amount equal to or above the fee becomes 0,
                                        ' which lets the percentage apply instead.
                                        If Val(txtDedAmtConsult.Value) < ConsultFee Then
                                            Dedval = Val(txtDedAmtConsult.Value)
                                        Else
                                            Dedval = 0
                                        End If

                                        ' Example: a fixed 600 on a fee of 500 becomes 0, and
                                        ' DedPer 10 then gives 50.
                                        If Dedval = 0 And DedPer <> 0 Then
                                            Dedval = ConsultFee * (DedPer / 100)
                                        End If

                                        ' No co-pay is taken when the deductible uses up the whole
                                        ' fee.
                                        If CoPerPer > 0 And ConsultFee > 0 And ConsultFee - Dedval > 0 Then
                                            CoPayValue = (ConsultFee - Dedval) * (CoPerPer / 100)
                                        End If

                                        '7. Get The Excluded Status based on PD_CODE

                                        ExcludedStatus = GetExcludedStatus(PdCode)

                                        If ExcludedStatus = "N" Then
                                            ' Credit is the net after discount minus what the
                                            ' patient pays as deductible and co-pay.
                                            BalanceCredit = BalanceCredit + (NetVal - (Dedval + CoPayValue))
                                        End If

                                    ElseIf rdoCoPayNet.Checked = True Then
                                        ' 2. Net
                                        Disval = Convert.ToDouble(Convert.ToDecimal(IIf(CType(.Items(i).FindControl("hidconsultfeedis"), System.Web.UI.HtmlControls.HtmlInputHidden).Value = "", "0", CType(.Items(i).FindControl("hidconsultfeedis"), System.Web.UI.HtmlControls.HtmlInputHidden).Value)))
                                        ' Net mode computes the deductible and co-pay on the fee
                                        ' after discount. With the same numbers the co-pay is (450
                                        ' − 100) × 20% = 70, so the credit is 450 − 170 = 280.
                                        If ConsultFee > 0 Then
                                            '=========================Net Value==============================================
                                            NetVal = ConsultFee - Disval
                                        Else
                                            NetVal = 0
                                        End If


                                        If CoPerPer = 0 Then
                                            CoPerPer = Val(txtCoPayPer.Value)
                                        End If
                                        '3. Deductible
                                        DedPer = Val(txtDeductConsultPer.Value)
                                        ' Here the fixed deductible is compared with the net, not
                                        ' the gross, and any percentage also applies to the net,
                                        ' e.g. 10% of 450 = 45.
                                        If Val(txtDedAmtConsult.Value) < NetVal Then
                                            Dedval = Val(txtDedAmtConsult.Value)
                                        Else
                                            Dedval = 0
                                        End If

                                        If Dedval = 0 And DedPer <> 0 Then
                                            Dedval = NetVal * (DedPer / 100)
                                        End If

                                        ' The co-pay needs a positive net left after the
                                        ' deductible; otherwise it stays 0.
                                        If CoPerPer > 0 And NetVal > 0 And NetVal - Dedval > 0 Then
                                            CoPayValue = (NetVal - Dedval) * (CoPerPer / 100)
                                        End If

                                        '7. Get The Excluded Status based on PD_CODE

                                        ExcludedStatus = GetExcludedStatus(PdCode)

                                        ' Same credit rule as gross mode, but every part is based
                                        ' on the net.
                                        If ExcludedStatus = "N" Then
                                            BalanceCredit = BalanceCredit + (NetVal - (Dedval + CoPayValue))

                                        End If
                                    ElseIf rdoDisAftCopay.Checked = True Then
                                        ' 2. Charge minus Copay then Discount
                                        Dim Tot1 As Double = ConsultFee
                                        '=======================Get The Value=================================================
                                        '======================= 1. Copay (FlatRate)=============================
                                        If CoPerPer = 0 Then
                                            ' In this mode the co-pay and deductible are computed
                                            ' on the gross first, and the discount comes after
                                            ' them.
                                            CoPerPer = Val(txtCoPayPer.Value)
                                        End If
                                        '3. Deductible
                                        DedPer = Val(txtDeductConsultPer.Value)
                                        ' Same rule as gross mode: a fixed deductible at or above
                                        ' the fee becomes 0.
                                        If Val(txtDedAmtConsult.Value) < ConsultFee Then
                                            Dedval = Val(txtDedAmtConsult.Value)
                                        Else
                                            Dedval = 0
                                        End If

                                        If Dedval = 0 And DedPer <> 0 Then
                                            Dedval = ConsultFee * (DedPer / 100)
                                        End If

                                        If CoPerPer > 0 And ConsultFee > 0 And ConsultFee - Dedval > 0 Then
                                            CoPayValue = (ConsultFee - Dedval) * (CoPerPer / 100)
                                        End If

                                        '======================= 2. Discount======================================
                                        Dim copverlpdcode As Decimal
                                        Dim copverPer As Decimal
                                        Dim copverlpdcode1 As Decimal
                                        ' What remains after co-pay and deductible, e.g. 500 − (80
                                        ' + 100) = 320. A percentage discount is taken from this
                                        ' amount.
                                        copverlpdcode = Tot1 - (CoPayValue + Dedval)
                                        ' hidconsultfeedisp holds a discount percentage. When it
                                        ' is empty it counts as 0, and the flat discount is used
                                        ' instead.
                                        copverlpdcode1 = Convert.ToDecimal(IIf(CType(.Items(i).FindControl("hidconsultfeedisp"), System.Web.UI.HtmlControls.HtmlInputHidden).Value = "", "0", CType(.Items(i).FindControl("hidconsultfeedisp"), System.Web.UI.HtmlControls.HtmlInputHidden).Value))
                                        copverPer = Convert.ToDecimal(IIf(CType(.Items(i).FindControl("hidconsultfeedis"), System.Web.UI.HtmlControls.HtmlInputHidden).Value = "", "0", CType(.Items(i).FindControl("hidconsultfeedis"), System.Web.UI.HtmlControls.HtmlInputHidden).Value))
                                        ' With no percentage the flat discount applies, e.g. 500 −
                                        ' 50 = 450, giving a credit of 270.
                                        If copverlpdcode1 = 0 Then
                                            Disval = Convert.ToDouble(Convert.ToDecimal(IIf(CType(.Items(i).FindControl("hidconsultfeedis"), System.Web.UI.HtmlControls.HtmlInputHidden).Value = "", "0", CType(.Items(i).FindControl("hidconsultfeedis"), System.Web.UI.HtmlControls.HtmlInputHidden).Value)))
                                            If ConsultFee > 0 Then
                                                '=========================Net Value==============================================
                                                NetVal = ConsultFee - Disval
                                                '================================================================================
                                            Else
                                                NetVal = 0
                                            End If
                                        ElseIf copverlpdcode1 > 0 Then
                                            ' Example: 10% of 320 = 32, so the net is 468 and the
                                            ' credit is 468 − 180 = 288.
                                            Disval = (copverlpdcode * (copverlpdcode1 / 100))
                                            If ConsultFee > 0 Then
                                                '=========================Net Value==============================================
                                                NetVal = ConsultFee - Disval
                                                '================================================================================
                                            Else
                                                NetVal = 0
                                            End If
                                        End If
                                        '7. Get The Excluded Status based on PD_CODE

                                        ExcludedStatus = GetExcludedStatus(PdCode)

                                        ' The credit subtracts the same deductible and co-pay as
                                        ' gross mode, but the net here carries the later discount.
                                        If ExcludedStatus = "N" Then
                                            BalanceCredit = BalanceCredit + (NetVal - (Dedval + CoPayValue))
                                        End If
                                    End If
                                Else
                                    '=======================Insurance Checkobox UnChecked Case==============================
                                    '=======================Get Net Value===================================================

                                    If ConsultFee > 0 Then
                                        '=========================Net Value==============================================
                                        NetVal = ConsultFee - Disval
                                        '================================================================================
                                    Else
                                        NetVal = 0
                                    End If

                                    ' Without insurance the whole net is credited, and no
                                    ' excluded-status check is made.
                                    BalanceCredit = BalanceCredit + NetVal
                                End If
                            Else
                                '=========================================================================================
                                For grdRow As Integer = 0 To grdInsurance.Rows.Count - 1
                                    ' Every selected policy row adds its own share of this same
                                    ' consultation fee.
                                    Dim blnSelected As Boolean = CType(grdInsurance.Rows(grdRow).FindControl("chkSelect"), CheckBox).Checked

                                    If blnSelected Then
                                        Dim DedAmt As Decimal = 0
                                        Dim CoPayVal As Decimal = 0
                                        Dim StrCaseType As String

                                        ' Once set, this stops the fallback below from crediting
                                        ' the full net.
                                        chkexlu = True
                                        ' As in the other path, the category percentage wins, and
                                        ' 0 falls back to the row's hidCopayper.
                                        CoPerPer = GetCoperBasedOnCategory(PdCode)

                                        ' The deductible percentage and fixed amount come from the
                                        ' selected policy row, not from the page's text boxes.
                                        DedPer = Val(CType(grdInsurance.Rows(grdRow).FindControl("hidDeductper"), System.Web.UI.HtmlControls.HtmlInputHidden).Value)
                                        DedAmt = Val(CType(grdInsurance.Rows(grdRow).FindControl("hidDeductAmt"), System.Web.UI.HtmlControls.HtmlInputHidden).Value)


                                        If CoPerPer = 0 Then
                                            CoPerPer = CType(grdInsurance.Rows(grdRow).FindControl("hidCopayper"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                                        End If

                                        ' hidBased picks the basis: "N" for net, "G" for gross,
                                        ' and "D" for discount after co-pay. Any other value adds
                                        ' nothing for this row but still sets chkexlu.
                                        StrCaseType = CType(grdInsurance.Rows(grdRow).FindControl("hidBased"), System.Web.UI.HtmlControls.HtmlInputHidden).Value

                                        ' Net basis: the deductible and co-pay are computed on the
                                        ' fee after discount.
                                        If StrCaseType = "N" Then

                                            Disval = Convert.ToDouble(Convert.ToDecimal(IIf(CType(.Items(i).FindControl("hidconsultfeedis"), System.Web.UI.HtmlControls.HtmlInputHidden).Value = "", "0", CType(.Items(i).FindControl("hidconsultfeedis"), System.Web.UI.HtmlControls.HtmlInputHidden).Value)))
                                            If ConsultFee > 0 Then
                                                '=========================Net Value==============================================
                                                NetVal = ConsultFee - Disval
                                                '================================================================================
                                            Else
                                                NetVal = 0
                                            End If

                                            ' Uses a strict >, so a fixed deductible equal to the
                                            ' net is kept. For example, 450 on a net of 450 leaves
                                            ' no co-pay and a credit of 0.
                                            If DedAmt > NetVal Then
                                                DedAmt = 0
                                            End If

                                            If DedAmt = 0 And DedPer <> 0 Then
                                                ' The percentage applies only when no fixed amount
                                                ' survives, e.g. 10% of 450 = 45.
                                                DedAmt = NetVal * (DedPer / 100)
                                            End If

                                            ' The co-pay applies only to what the deductible
                                            ' leaves, e.g. (450 − 100) × 20% = 70.
                                            If CoPerPer > 0 And NetVal > 0 And NetVal - DedAmt > 0 Then
                                                CoPayVal = (NetVal - DedAmt) * (CoPerPer / 100)
                                            End If

                                            ExcludedStatus = GetExcludedStatus(PdCode)

                                            If ExcludedStatus = "N" Then
                                                ' Example: 450 − (100 + 70) = 280 goes on credit,
                                                ' the same as the Net mode above.
                                                BalanceCredit = BalanceCredit + (NetVal - (DedAmt + CoPayVal))
                                            End If
                                        ElseIf StrCaseType = "G" Then
                                            ' Gross basis: the deductible and co-pay are computed
                                            ' on the fee before discount, and the credit is still
                                            ' the discounted net minus both.
                                            Disval = Convert.ToDouble(Convert.ToDecimal(IIf(CType(.Items(i).FindControl("hidconsultfeedis"), System.Web.UI.HtmlControls.HtmlInputHidden).Value = "", "0", CType(.Items(i).FindControl("hidconsultfeedis"), System.Web.UI.HtmlControls.HtmlInputHidden).Value)))
                                            NetVal = ConsultFee - Disval

                                            ' A fixed deductible larger than the fee becomes 0,
                                            ' while one equal to the fee is kept.
                                            If DedAmt > ConsultFee Then
                                                DedAmt = 0
                                            End If

                                            If DedAmt = 0 And DedPer <> 0 Then
                                                DedAmt = ConsultFee * (DedPer / 100)
                                            End If


                                            If CoPerPer > 0 And ConsultFee > 0 And ConsultFee - DedAmt > 0 Then
                                                ' Example: (500 − 100) × 20% = 80, so the credit is
                                                ' 450 − 180 = 270.
                                                CoPayVal = (ConsultFee - DedAmt) * (CoPerPer / 100)
                                            End If

                                            ExcludedStatus = GetExcludedStatus(PdCode)

                                            If ExcludedStatus = "N" Then
                                                BalanceCredit = BalanceCredit + (NetVal - (DedAmt + CoPayVal))
                                            End If

                                        ElseIf StrCaseType = "D" Then
                                            ' Discount-after-co-pay basis, with the same ordering
                                            ' as the rdoDisAftCopay mode above.
                                            If DedAmt > ConsultFee Then
                                                DedAmt = 0
                                            End If
                                            If DedAmt = 0 And DedPer <> 0 Then
                                                DedAmt = ConsultFee * (DedPer / 100)
                                            End If

                                            If CoPerPer > 0 And ConsultFee > 0 And ConsultFee - DedAmt > 0 Then
                                                CoPayVal = (ConsultFee - DedAmt) * (CoPerPer / 100)
                                            End If


                                            ' The fee left after deductible and co-pay, e.g. 500 −
                                            ' 180 = 320. A percentage discount is taken from this
                                            ' amount.
                                            Dim copverlpdcode As Decimal = ConsultFee - (DedAmt + CoPayVal)

                                            ' Percentage discount for the row. When empty it
                                            ' counts as 0, and the flat discount is used.
                                            Dim copverlpdcode1 As Decimal = Convert.ToDecimal(IIf(CType(.Items(i).FindControl("hidconsultfeedisp"), System.Web.UI.HtmlControls.HtmlInputHidden).Value = "", "0", CType(.Items(i).FindControl("hidconsultfeedisp"), System.Web.UI.HtmlControls.HtmlInputHidden).Value))
                                            Dim copverPer As Decimal = Convert.ToDecimal(IIf(CType(.Items(i).FindControl("hidconsultfeedis"), System.Web.UI.HtmlControls.HtmlInputHidden).Value = "", "0", CType(.Items(i).FindControl("hidconsultfeedis"), System.Web.UI.HtmlControls.HtmlInputHidden).Value))

                                            ' With no percentage the flat discount applies, e.g. a
                                            ' net of 450 and a credit of 270.
                                            If copverlpdcode1 = 0 Then

                                                Disval = Convert.ToDouble(Convert.ToDecimal(IIf(CType(.Items(i).FindControl("hidconsultfeedis"), System.Web.UI.HtmlControls.HtmlInputHidden).Value = "", "0", CType(.Items(i).FindControl("hidconsultfeedis"), System.Web.UI.HtmlControls.HtmlInputHidden).Value)))
                                                If ConsultFee > 0 Then
                                                    NetVal = ConsultFee - Disval
                                                Else
                                                    NetVal = 0
                                                End If

                                                ExcludedStatus = GetExcludedStatus(PdCode)
                                                If ExcludedStatus = "N" Then
                                                    BalanceCredit = BalanceCredit + (NetVal - (DedAmt + CoPayVal))
                                                End If


                                            ElseIf copverlpdcode1 > 0 Then
                                                ' Example: 10% of 320 = 32, so the net is 468 and
                                                ' the credit is 288.
                                                Disval = copverlpdcode * (copverlpdcode1 / 100)

                                                If ConsultFee > 0 Then
                                                    NetVal = ConsultFee - Disval
                                                Else
                                                    NetVal = 0
                                                End If
                                                ExcludedStatus = GetExcludedStatus(PdCode)
                                                If ExcludedStatus = "N" Then
                                                    BalanceCredit = BalanceCredit + (NetVal - (DedAmt + CoPayVal))
                                                End If
                                            End If

                                        End If

                                    End If
                                Next

                                ' With no grid rows, or none selected, the whole net is credited
                                ' without an excluded-status check. Disval here still holds the
                                ' flat discount read earlier.
                                If grdInsurance.Rows.Count = 0 Or chkexlu = False Then

                                    If ConsultFee > 0 Then
                                        '=========================Net Value==============================================
                                        NetVal = ConsultFee - Disval
                                        '================================================================================
                                    Else
                                        NetVal = 0
                                    End If

                                    BalanceCredit = BalanceCredit + NetVal

                                End If
                            End If
                        End If
                        '----------------------Advance Fee---------------------------------------------------------
                        If Convert.ToDecimal(CType(.Items(i).FindControl("hidAdvFee"), System.Web.UI.HtmlControls.HtmlInputHidden).Value) > 0 Then
                            If hidNewIns.Value = "Y" Then
                                PdCode = adv_pd_code
                            Else
                                PdCode = hfadvpdcode.Value()
                            End If
                            Dim NetVal As Double = 0

                            ' Advance net is the fee minus its own discount, with no deductible or
                            ' co-pay; an empty discount counts as 0.
                            NetVal = Convert.ToDecimal(IIf(CType(.Items(i).FindControl("hidAdvFee"), System.Web.UI.HtmlControls.HtmlInputHidden).Value = "", "0", CType(.Items(i).FindControl("hidAdvFee"), System.Web.UI.HtmlControls.HtmlInputHidden).Value)) - Convert.ToDecimal(IIf(CType(.Items(i).FindControl("hidrptadvfeedis"), System.Web.UI.HtmlControls.HtmlInputHidden).Value = "", "0", CType(.Items(i).FindControl("hidrptadvfeedis"), System.Web.UI.HtmlControls.HtmlInputHidden).Value))

                            ' Uses the advance category code chosen just above.
                            ExcludedStatus = GetExcludedStatus(PdCode)

                            If ExcludedStatus = "N" Then
                                BalanceCredit = BalanceCredit + NetVal
                            End If

                        End If
                        '----------------------Special Fee---------------------------------------------------------
                        If Convert.ToDecimal(CType(.Items(i).FindControl("hidSpecialFee"), System.Web.UI.HtmlControls.HtmlInputHidden).Value) > 0 Then
                            If hidNewIns.Value = "Y" Then
                                PdCode = spl_pd_code
                            Else
                                PdCode = hfsplpdcode.Value()
                            End If

                            ' Special net is the fee minus hidrptsplfeedis, where an empty
                            ' discount counts as 0.
                            Dim NetVal As Double = 0

                            '=========================Get Special Fee=========================================
                            NetVal = Convert.ToDecimal(CType(.Items(i).FindControl("hidSpecialFee"), System.Web.UI.HtmlControls.HtmlInputHidden).Value) - Convert.ToDecimal(IIf(CType(.Items(i).FindControl("hidrptsplfeedis"), System.Web.UI.HtmlControls.HtmlInputHidden).Value = "", "0", CType(.Items(i).FindControl("hidrptsplfeedis"), System.Web.UI.HtmlControls.HtmlInputHidden).Value))
                            '=================================================================================

                            ExcludedStatus = GetExcludedStatus(PdCode)

                            If ExcludedStatus = "N" Then
                                BalanceCredit = BalanceCredit + NetVal
                            End If

                        End If
                    Next
                End With
            End If

            '=================== To avoid the MLC PayTypeinsertion===================================================
        Else
            ' All other payment types price only the registration or renewal fee. No doctor rows
            ' or MLC are included, and the repeater may be empty.
            If hfmenu.Value = "R" Then
                If Convert.ToDouble(IIf(txtRegRenewalAmt.Value <> "", txtRegRenewalAmt.Value, "0")) <> 0 Then
                    If hidNewIns.Value = "Y" Then
                        PdCode = reg_pd_code
                    Else
                        PdCode = hfregpdcode.Value
                    End If
                    Dim RegFee As Double = 0
                    Dim Disval As Double = 0
                    Dim NetVal As Double = 0

                    RegFee = Convert.ToDouble(Convert.ToDecimal(IIf(txtRegRenewalAmt.Value = "", "0", txtRegRenewalAmt.Value)))
                    ' FormatNumber rounds the discount to decimalCount places, e.g. 10.456 becomes
                    ' 10.46 at 2 places. TriState.False drops digit grouping, so the text converts
                    ' back to Double.
                    Disval = FormatNumber(Convert.ToDecimal(IIf(txtregdisc.Value = "", "0", txtregdisc.Value)), decimalCount, , , TriState.False)


                    If RegFee > 0 Then
                        '=========================Net Value==============================================
                        NetVal = RegFee - Disval
                        '================================================================================
                    Else
                        NetVal = 0
                    End If

                    ' As above, only "N" puts the amount on credit.
                    ExcludedStatus = GetExcludedStatus(PdCode)
                    If ExcludedStatus = "N" Then
                        BalanceCredit = BalanceCredit + NetVal
                    End If
                End If
            Else
                ' Renewal counterpart of the case above: the same field and rounding, but under
                ' the renewal category code.
                If Convert.ToDouble(IIf(txtRegRenewalAmt.Value <> "", txtRegRenewalAmt.Value, "0")) <> 0 Then
                    If hidNewIns.Value = "Y" Then
                        PdCode = ren_pd_code
                    Else
                        PdCode = hfrenpdcode.Value
                    End If
                    Dim RegFee As Double = 0
                    Dim Disval As Double = 0
                    Dim NetVal As Double = 0

                    RegFee = Convert.ToDouble(Convert.ToDecimal(IIf(txtRegRenewalAmt.Value = "", "0", txtRegRenewalAmt.Value)))
                    ' The discount is rounded here too, unlike the R/O-with-insurance branch,
                    ' which uses the raw discount.
                    Disval = FormatNumber(Convert.ToDecimal(IIf(txtregdisc.Value = "", "0", txtregdisc.Value)), decimalCount, , , TriState.False)


                    If RegFee > 0 Then
                        '=========================Net Value==============================================
                        NetVal = RegFee - Disval
                        '================================================================================
                    Else
                        NetVal = 0
                    End If

                    ExcludedStatus = GetExcludedStatus(PdCode)
                    If ExcludedStatus = "N" Then
                        BalanceCredit = BalanceCredit + NetVal
                    End If
                End If
            End If
        End If
        ' Decimal amounts were added into a Double along the way, so the result is returned as
        ' Double without further rounding.
        Dim FinalVal As Double = 0
        FinalVal = BalanceCredit
        Return FinalVal
    End Function
#End Region

End Class
