Imports Microsoft.VisualBasic.FileIO.FileSystem
Imports System.IO
Imports System.Web.UI.HtmlControls

Partial Class Registration
    Inherits System.Web.UI.Page


#Region "Investigation Gridview"
    'code for changing amount Txt and calculate the payment and Advance  start 

    Private Sub GetAmount()
        Dim advanceTax As Decimal
        Dim serviceTax As Decimal
        Dim SplTax As Decimal
        Try


            ' Shows the advance already held in hidadvance before any recalculation. Val reads ""
            ' as 0 and always uses "." as the decimal point. FormatNumber is called with
            ' TriState.False for digit grouping, so no thousands separators are written, and Val
            ' and Convert can read the text back on the next pass.
            lblAdvance.InnerText = FormatNumber(Val(hidadvance.Value), decimalCount, , , TriState.False)

            ' "R" takes the branch that discards any advance. Every other menu value, including
            ' the "V" used by the cancellation handler, keeps the advance but caps it at the bill.
            If hfmenu.Value = "R" Then

                Dim i As Integer
                ' Declared as String but built by arithmetic, so the integer 0 becomes "0". Each
                ' addition below converts the text back to a number and stores the result as text
                ' again.
                Dim TotalAmount As String = 0
                Dim Nettotal As String = 0


                For i = 0 To RptRegistration.Items.Count - 1

                    ' Sums every repeater row's hidden amount, treating a blank as "0".
                    ' Non-numeric text throws, and the Catch block then logs it, leaving the
                    ' fields below unchanged.
                    TotalAmount = Val(TotalAmount) + Convert.ToDouble(IIf((CType(RptRegistration.Items(i).FindControl("hidAmount"), HtmlInputHidden).Value = ""), "0", CType(RptRegistration.Items(i).FindControl("hidAmount"), HtmlInputHidden).Value))

                    ' The tax cell is an HtmlInputText, unlike the hidden fields around it. If the
                    ' control in the row is of another type, the CType throws.
                    serviceTax = serviceTax + Convert.ToDouble(IIf((CType(RptRegistration.Items(i).FindControl("lblTaxAmt"), HtmlInputText).Value = ""), "0", CType(RptRegistration.Items(i).FindControl("lblTaxAmt"), HtmlInputText).Value))

                    SplTax = SplTax + Convert.ToDouble(IIf((CType(RptRegistration.Items(i).FindControl("hidSplTaxAmount"), HtmlInputHidden).Value = ""), "0", CType(RptRegistration.Items(i).FindControl("hidSplTaxAmount"), HtmlInputHidden).Value))

                    advanceTax = advanceTax + Convert.ToDouble(IIf((CType(RptRegistration.Items(i).FindControl("hidAdvTaxAmount"), HtmlInputHidden).Value = ""), "0", CType(RptRegistration.Items(i).FindControl("hidAdvTaxAmount"), HtmlInputHidden).Value))


                Next
                ' Total tax is the registration tax, plus the advance, special and service taxes
                ' summed over the rows, plus the MLC tax. For example, 5 + (0) + (1) + 0 + (2 + 3)
                ' = 11.
                lbltotaltax.Value = FormatNumber(Val(hidRegTaxAmount.Value) + Convert.ToDouble(advanceTax) + Convert.ToDouble(SplTax) + Val(hidMlcTaxAmount.Value) + Convert.ToDouble(serviceTax), decimalCount, , , TriState.False)

                'Discount amount
                If isrenewal = True Then
                    ' For a renewal, the net is the row amounts plus the renewal box plus
                    ' renewalFee, minus the discount box. For example, 500 + 100 + 50 - 20 = 630.
                    ' Blank boxes count as zero.
                    Nettotal = Val(TotalAmount) + Convert.ToDouble(Convert.ToDecimal(IIf((CType(txtRegRenewalAmt, HtmlInputText).Value = ""), "0", CType(txtRegRenewalAmt, HtmlInputText).Value))) + Convert.ToDouble(Convert.ToDecimal(renewalFee)) - Convert.ToDouble(Convert.ToDecimal(IIf(txtregdisc.Value = "", "0", txtregdisc.Value)))
                Else
                    Nettotal = Val(TotalAmount) + Convert.ToDouble(Convert.ToDecimal(IIf((CType(txtRegRenewalAmt, HtmlInputText).Value = ""), "0", CType(txtRegRenewalAmt, HtmlInputText).Value))) - Convert.ToDouble(Convert.ToDecimal(IIf(txtregdisc.Value = "", "0", txtregdisc.Value)))
                End If
                'MLC Value Added
                If chkMLCForPatient.Checked = True Then
                    ' The MLC amount is added only while the MLC checkbox is ticked. A blank
                    ' amount adds 0.
                    Nettotal = Val(Nettotal) + Convert.ToDouble(Convert.ToDecimal(IIf(txtMLCAmount.Value <> "", txtMLCAmount.Value, "0")))
                End If

                ' Zeroing both the hidden and the shown advance means the payment split at the end
                ' subtracts nothing for this menu.
                hidadvance.Value = FormatNumber(0, decimalCount, , , TriState.False)
                lblAdvance.InnerText = FormatNumber(0, decimalCount, , , TriState.False)
                ' Stored unformatted, unlike the other totals, because the next lines parse it
                ' back with Convert.ToDecimal.
                lblTotPayable.Value = Val(Nettotal)
                hidTotPayable.Value = Val(Nettotal)
                ' Writes "0" into a blank renewal box so that later postbacks parse it.
                txtRegRenewalAmt.Value = IIf((CType(txtRegRenewalAmt, HtmlInputText).Value = ""), "0", CType(txtRegRenewalAmt, HtmlInputText).Value)


                ' Grand total is payable plus tax, for example 630 + 11 = 641.
                lbltotAmount.Value = FormatNumber(Decimal.Add(Convert.ToDecimal(lblTotPayable.Value), Convert.ToDecimal(lbltotaltax.Value)), decimalCount, , , TriState.False)

                ' Gross adds the discount amount from lbldisAmt back onto the net.
                lblgrossAmt.Value = FormatNumber(CDbl(Nettotal) + Convert.ToDouble(Convert.ToDecimal(IIf(lbldisAmt.Value = "", "0", lbldisAmt.Value))), decimalCount, , , TriState.False)

                lblnetAmt.Value = FormatNumber(Nettotal, decimalCount, , , TriState.False)


            Else

                Dim i As Integer
                Dim TotalAmount As String = 0
                Dim Nettotal As String = 0


                For i = 0 To RptRegistration.Items.Count - 1

                    ' Same summation as the "R" branch, but CDbl parses with the current culture
                    ' and rejects trailing text, where Val does neither.
                    TotalAmount = CDbl(TotalAmount) + Convert.ToDouble(IIf((CType(RptRegistration.Items(i).FindControl("hidAmount"), HtmlInputHidden).Value = ""), "0", CType(RptRegistration.Items(i).FindControl("hidAmount"), HtmlInputHidden).Value))

                    serviceTax = serviceTax + Convert.ToDouble(IIf((CType(RptRegistration.Items(i).FindControl("lblTaxAmt"), HtmlInputText).Value = ""), "0", CType(RptRegistration.Items(i).FindControl("lblTaxAmt"), HtmlInputText).Value))

                    SplTax = SplTax + Convert.ToDouble(IIf((CType(RptRegistration.Items(i).FindControl("hidSplTaxAmount"), HtmlInputHidden).Value = ""), "0", CType(RptRegistration.Items(i).FindControl("hidSplTaxAmount"), HtmlInputHidden).Value))

                    advanceTax = advanceTax + Convert.ToDouble(IIf((CType(RptRegistration.Items(i).FindControl("hidAdvTaxAmount"), HtmlInputHidden).Value = ""), "0", CType(RptRegistration.Items(i).FindControl("hidAdvTaxAmount"), HtmlInputHidden).Value))
                Next
                lbltotaltax.Value = FormatNumber(Val(hidRegTaxAmount.Value) + Convert.ToDouble(advanceTax) + Convert.ToDouble(SplTax) + Val(hidMlcTaxAmount.Value) + Convert.ToDouble(serviceTax), decimalCount, , , TriState.False)

                'Discount amount
                If isrenewal = True Then
                    ' IIf yields the integer 0 here rather than "0". Convert.ToDecimal accepts
                    ' either.
                    Nettotal = CDbl(TotalAmount) + Convert.ToDouble(Convert.ToDecimal(IIf((CType(txtRegRenewalAmt, HtmlInputText).Value = ""), "0", CType(txtRegRenewalAmt, HtmlInputText).Value))) + Convert.ToDouble(Convert.ToDecimal(renewalFee)) - Convert.ToDouble(Convert.ToDecimal(IIf(txtregdisc.Value = "", 0, txtregdisc.Value)))
                Else
                    Nettotal = CDbl(TotalAmount) + Convert.ToDouble(Convert.ToDecimal(IIf((CType(txtRegRenewalAmt, HtmlInputText).Value = ""), "0", CType(txtRegRenewalAmt, HtmlInputText).Value))) - Convert.ToDouble(Convert.ToDecimal(IIf(txtregdisc.Value = "", 0, txtregdisc.Value)))
                End If
                'MLC Value Added
                If chkMLCForPatient.Checked = True Then
                    Nettotal = CDbl(Nettotal) + Convert.ToDouble(Convert.ToDecimal(IIf(txtMLCAmount.Value <> "", txtMLCAmount.Value, "0")))
                End If

                lblTotPayable.Value = Nettotal
                hidTotPayable.Value = Nettotal

                txtRegRenewalAmt.Value = IIf((CType(txtRegRenewalAmt, HtmlInputText).Value = ""), "0", CType(txtRegRenewalAmt, HtmlInputText).Value)

                ' The formatted total is text compared with a Double, so VB converts it to a
                ' number first. When the advance on hand is at least the bill, the advance is cut
                ' down to the bill. For example, a total of 641 with hidadvance 1000 leaves
                ' hidadvance at 641.
                If FormatNumber(Decimal.Add(Convert.ToDecimal(lblTotPayable.Value), Convert.ToDecimal(lbltotaltax.Value)), decimalCount, , , TriState.False) <= Val(hidadvance.Value) Then
                    hidadvance.Value = FormatNumber(Decimal.Add(Convert.ToDecimal(lblTotPayable.Value), Convert.ToDecimal(lbltotaltax.Value)), decimalCount, , , TriState.False)
                Else
                    ' When the advance does not cover the bill, the value shown at the top of the
                    ' method is kept, which is the same hidadvance that was there before.
                    hidadvance.Value = Convert.ToDecimal(IIf(lblAdvance.InnerText <> "", lblAdvance.InnerText, "0"))
                End If


                lblAdvance.InnerText = FormatNumber(Val(hidadvance.Value), decimalCount, , , TriState.False)

                lbltotAmount.Value = FormatNumber(Decimal.Add(Convert.ToDecimal(lblTotPayable.Value), Convert.ToDecimal(lbltotaltax.Value)), decimalCount, , , TriState.False)

                lblgrossAmt.Value = FormatNumber(CDbl(Nettotal) + Convert.ToDouble(Convert.ToDecimal(IIf(lbldisAmt.Value = "", "0", lbldisAmt.Value))), decimalCount, , , TriState.False)

                lblnetAmt.Value = FormatNumber(Nettotal, decimalCount, , , TriState.False)

            End If


            ' Patient share is the grand total minus the advance. For example, 641 - 0 = 641, or
            ' 641 - 641 = 0 when the advance covers everything.
            txtpatpayPOP.Value = CDbl(lbltotAmount.Value) - Convert.ToDouble(Convert.ToDecimal(IIf(lblAdvance.InnerText <> "", lblAdvance.InnerText, "0")))

            ' Cash is prefilled with the full patient share, so any cheque or credit already
            ' entered makes pat smaller than cash.
            txtcashPOP.Value = CDbl(lbltotAmount.Value) - Convert.ToDouble(Convert.ToDecimal(IIf(lblAdvance.InnerText <> "", lblAdvance.InnerText, "0")))
            ' What the patient still owes after cheque and credit. For example, 641 - (100 + 0) =
            ' 541.
            Dim pat As Double = Convert.ToDouble(IIf(txtpatpayPOP.Value <> "", txtpatpayPOP.Value, "0")) - (Convert.ToDouble(IIf(txtcheqPOP.Value <> "", txtcheqPOP.Value, "0")) + Convert.ToDouble(IIf(txtcreditPOP.Value <> "", txtcreditPOP.Value, "0")))
            Dim bala As Double = 0
            ' When the owed amount reaches the cash figure, all the cash settles the bill.
            ' Otherwise only pat is settled and the surplus cash becomes bala. For example, pat
            ' 541 against cash 641 gives a settlement of 541 and a bala of 100.
            If pat >= Convert.ToDouble(IIf(txtcashPOP.Value <> "", txtcashPOP.Value, "0")) Then

                txtcashsettle.Value = FormatNumber(Convert.ToDouble(IIf(txtcashPOP.Value <> "", txtcashPOP.Value, "0")), decimalCount, , , TriState.False)
                bala = pat - Convert.ToDouble(IIf(txtcashPOP.Value <> "", txtcashPOP.Value, "0"))
            Else
                txtcashsettle.Value = FormatNumber(pat, decimalCount, , , TriState.False)
                bala = Convert.ToDouble(IIf(txtcashPOP.Value <> "", txtcashPOP.Value, "0")) - pat
            End If
            ' Everything tendered. In the example, 641 + 100 + 0 = 741.
            Dim totalpaid As Double = Convert.ToDouble(IIf(txtcashPOP.Value <> "", txtcashPOP.Value, "0")) + Convert.ToDouble(IIf(txtcheqPOP.Value <> "", txtcheqPOP.Value, "0")) + Convert.ToDouble(IIf(txtcreditPOP.Value <> "", txtcreditPOP.Value, "0"))

            If bala >= 0 Then
                ' A non-negative bala is change due back. The settled total is the amount tendered
                ' minus that change, for example 741 - 100 = 641.
                txtreturnamt.Value = FormatNumber(bala, decimalCount, , , TriState.False)
                txttotalsettle.Value = FormatNumber(totalpaid - Convert.ToDouble(IIf(txtreturnamt.Value <> "", txtreturnamt.Value, "0")), decimalCount, , , TriState.False)
                lblretnamt.InnerText = "Return Amount"
            Else
                ' A negative bala is labelled as pending, and the whole amount tendered counts as
                ' settled.
                txttotalsettle.Value = FormatNumber(totalpaid, decimalCount, , , TriState.False)
                txtreturnamt.Value = FormatNumber(bala, decimalCount, , , TriState.False)
                lblretnamt.InnerText = "Pending Amount"
            End If


            'For the advance amount information
            If FormatNumber(Decimal.Add(Convert.ToDecimal(lblTotPayable.Value), Convert.ToDecimal(lbltotaltax.Value)), decimalCount, , , TriState.False) <= Val(hidadvance.Value) Then
                ' When the advance covers the bill, the advance grid is loaded, but only if it is
                ' still empty. The early Return skips a reload on repeat calls.
                If grdAdvance.Items.Count > 0 Then
                    Return
                End If
                ' Needs Session("HoCode"). If it is missing, ToString throws and the Catch block
                ' logs it.
                AdvanceView(0, txtPatientID.Value, Session("HoCode").ToString())
            End If
        Catch ex As Exception
            ' Exceptions are logged with the method name, the message and the request URL, and are
            ' not rethrown. Any fields updated before the failure keep their new values.
            Dim objGen As GenFunction = New GenFunction
            objGen.AddToLogFile("Method : " + System.Reflection.MethodBase.GetCurrentMethod().Name + " , Exception: " + ex.Message() + " Exception Path : " + System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub
#End Region


End Class
