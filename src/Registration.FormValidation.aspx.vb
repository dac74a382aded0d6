Imports System.Data
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls
Imports Cylaza.Mediware.CAS.Domain
Imports System.IO
Imports System
Imports System.Web
Imports System.Security.Cryptography
Imports System.Web.UI.Page
Imports System.Math
Imports System.String
Imports System.Data.SqlClient
Imports System.Web.Mail
Imports WS = System.Web.Services.WebService
Imports System.Reflection
Imports System.Reflection.MemberInfo
Imports System.Text.RegularExpressions
Partial Class Registration
    Inherits System.Web.UI.Page

#Region "Variable Declarations"

#End Region

    ''' <summary>
    ''' Validates the insurance fields before saving and stops at the first failure. The order is:
    ''' TPA when ticked, insurance, policy, scheme, policy number, valid-from and valid-to dates,
    ''' coverage, then the optional top-up dates. Each failure shows a warning, focuses the field
    ''' and returns False; an exception is logged and also gives False.
    ''' </summary>
    Private Function Validation() As Boolean
        Dim genfunc As New GenFunction
        Dim IValidFrom As DateTime = Nothing
        Dim iValidTo As DateTime = Nothing
        Dim ibValidFrom As DateTime = Nothing
        Dim ibValidTo As DateTime = Nothing
        Try

            If chkTPA.Checked = True Then

                If hidTPACode.Value.Trim.Length = 0 Then
                    RunScript("ShowError('Warning','Please select tpa');")
                    ' Most insurance failures set hdntabid to "fourth"; the policy check leaves it
                    ' unchanged.
                    hdntabid.Value = "fourth"
                    txtTPAINs.Value = ""
                    txtTPAINs.Focus()
                    Return False
                End If

            End If

            If hidInsurance.Value.Trim.Length = 0 Then
                RunScript("ShowError('Warning','Please select insurance');")
                txtInsurance.Value = ""
                hdntabid.Value = "fourth"
                txtInsurance.Focus()
                Return False
            End If

            If hidPolicy.Value.Trim.Length = 0 Then
                RunScript("ShowError('Warning','Please select policy');")
                txtPolicy.Value = ""
                txtPolicy.Focus()
                Return False
            End If

            If hidSchemeCode.Value = "" Then
                RunScript("ShowError('Warning','Scheme not selected');")
                hdntabid.Value = "fourth"
                txtschemval.Focus()
                Return False
            End If

            If txtPolicyNo.Value = "" Then
                RunScript("ShowError('Warning','Enter policy no');")
                hdntabid.Value = "fourth"
                txtPolicyNo.Focus()
                Return False
            End If

            ' Dates must be dd/MM/yyyy. A failed parse clears the field so the user enters it
            ' again.
            If Not genfunc.ConvertToDate(txtInsuValidFrom.Value, IValidFrom, "dd/MM/yyyy") Then
                RunScript("ShowError('Warning','Invalid from date');")
                txtInsuValidFrom.Value = ""
                txtInsuValidFrom.Focus()
                hdntabid.Value = "fourth"
                Return False
            End If

            If Not genfunc.ConvertToDate(txtInsuValidTo.Value, iValidTo, "dd/MM/yyyy") Then
                RunScript("ShowError('Warning','Invalid to date');")
                txtInsuValidTo.Value = ""
                txtInsuValidTo.Focus()
                hdntabid.Value = "fourth"
                Return False
            End If

            ' Coverage fails when the range is reversed, has ended before today, or starts later
            ' than now. Example: valid-from today with valid-to tomorrow passes; valid-to
            ' yesterday fails even when valid-from is earlier.
            If IValidFrom > iValidTo Or iValidTo < Today Or IValidFrom > Now Then
                RunScript("ShowError('Warning','Policy is not covered');")
                hdntabid.Value = "fourth"
                txtInsuValidFrom.Focus()
                Return False
            End If


            ' Top-up dates are optional. Each is parsed only when entered, and the range is
            ' checked only when both are present.
            If txtInsuValidFromtop.Value <> "" Then

                If Not genfunc.ConvertToDate(txtInsuValidFromtop.Value, ibValidFrom, "dd/MM/yyyy") Then
                    RunScript("ShowError('Warning','Invalid from date');")
                    txtInsuValidFromtop.Value = ""
                    txtInsuValidFromtop.Focus()
                    hdntabid.Value = "fourth"
                    Return False
                End If
            End If
            If txtInsuValidTotop.Value <> "" Then
                If Not genfunc.ConvertToDate(txtInsuValidTotop.Value, ibValidTo, "dd/MM/yyyy") Then
                    RunScript("ShowError('Warning','Invalid to date');")
                    txtInsuValidTotop.Value = ""
                    txtInsuValidTotop.Focus()
                    hdntabid.Value = "fourth"
                    Return False
                End If
            End If
            If txtInsuValidFromtop.Value <> "" And txtInsuValidTotop.Value <> "" Then
                ' The top-up range faces the same three coverage tests as the main policy.
                If (ibValidFrom.ToString.Trim.Count > 0 Or ibValidTo.ToString.Trim.Count > 0) And (ibValidFrom > ibValidTo Or ibValidTo < Today Or ibValidFrom > Now) Then
                    RunScript("ShowError('Warning','Topup policy is not covered');")
                    hdntabid.Value = "fourth"
                    txtInsuValidFromtop.Focus()
                    Return False
                End If
            End If


            Return True


        Catch ex As Exception
            _genfun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
            Return False
        End Try
    End Function


    ''' <summary>
    ''' Checks, in order, that the patient number in txtPatientID exists, is not in the death
    ''' register and is not stopped by a block. Each failure shows a warning after the page loads,
    ''' re-enables the patient field and returns False.
    ''' </summary>
    Private Function ValidationForRevisit() As Boolean

        Try


            Dim objBLL As New PatientBLL
            Dim regBLL As New RegistrationBLL
            Dim result As String
            Dim IsValid As Boolean
            Dim dt As DataTable
            result = regBLL.CheckValidOpNumber(txtPatientID.Value)

            ' The existence check answers with a string; "False" and "0" both mean no patient.
            If result = "False" Or result = "0" Then
                RunScript("ShowError('Warning','No such patient.');", True)
                txtPatientID.Focus()
                txtPatientID.Disabled = False
                Return False
            End If


            IsValid = False
            Dim DeathResult As String = ""
            DeathResult = regBLL.CheckDeathOfPatient(txtPatientID.Value, 0)
            If DeathResult <> "0" Then
                RunScript("ShowError('Warning','Already entered in death register. Cannot enter.');", True)
                txtPatientID.Disabled = False
                Return False
            End If


            dt = New DataTable

            Dim PtMessage As String = ""
            Dim strStop As String = ""
            dt = regBLL.CheckBlockPatient(txtPatientID.Value)
            ' A block row whose PTC_STOP is not "Y" lets the revisit through; its message is read
            ' but not shown.
            If dt.Rows.Count > 0 Then
                PtMessage = dt.Rows(0).Item("PtMsg").ToString()
                strStop = dt.Rows(0).Item("PTC_STOP").ToString()
                If strStop = "Y" Then
                    hfblockstatus.Value = "blocked"
                    RunScript("ShowError('Warning','The patient is blocked.');", True)
                    txtPatientID.Disabled = False
                    Return False
                End If
            End If

            Return True

        Catch ex As Exception
            _genfun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
            Return False
        End Try


    End Function

    ''' <summary>
    ''' Runs only for menu "R" when the hospital in hfmhcode has OP fee settings; it fills the
    ''' registration fee and the total labels. Totals add the registration amount to every repeater
    ''' item's hidAmount, subtract txtregdisc, and add the tax in hidRegTaxAmount. Errors are only
    ''' logged.
    ''' </summary>
    Private Sub GetOpFeeDetails()
        Dim ds As DataTable
        Dim regbll As RegistrationBLL
        Dim StrAdvance As String
        Dim regrenewfee As Decimal
        Try
            regbll = New RegistrationBLL
            ds = regbll.GetOPFeeDetails(hfmhcode.Value)
            regrenewfee = 0
            If ds.Rows.Count > 0 Then
                _genfun.ConvertToDate(txtRegDate.Value, billDate, "dd/MM/yyyy")
                ' The bill date is combined with the current time of day to form the moment
                ' checked for an advance booking.
                Dim NewDayDate As DateTime = billDate & " " & TimeOfDay.ToString("h:mm:ss tt")
                StrAdvance = regbll.CheckAdvanceBookingOfPatient(NewDayDate, txtPatientID.Value, hfmhcode.Value)
                If hfmenu.Value = "R" Then
                    ' "N" means no advance booking, so the fees come from the settings row.
                    ' Otherwise the amount is the sum of the regFee and advFee fields as they
                    ' already stand, without reading the row.
                    If StrAdvance = "N" Then
                        If ds.Rows(0).Item("opn_regfee").ToString() <> "" Then
                            regFee = ds.Rows(0).Item("opn_regfee").ToString()
                            txtRegRenewalAmt.Value = regFee
                        End If
                        If ds.Rows(0).Item("opn_advfee").ToString() <> "" Then
                            advFee = ds.Rows(0).Item("opn_advfee").ToString()
                        End If
                        If (ds.Rows(0).Item("OPN_RENFEE").ToString() <> "") Then
                            renewalFee = ds.Rows(0).Item("OPN_RENFEE").ToString()
                        End If
                    Else
                        txtRegRenewalAmt.Value = regFee + advFee
                    End If

                    Dim CountGross As Double
                    GetRegistrationorRenewalchrg()
                    CountGross = 0
                    For i As Integer = 0 To RptRegistration.Items.Count - 1
                        ' An empty hidAmount counts as 0.
                        CountGross = CountGross + Convert.ToDouble(IIf((DirectCast(RptRegistration.Items(i).FindControl("hidAmount"), HtmlInputHidden).Value) = "", "0", (DirectCast(RptRegistration.Items(i).FindControl("hidAmount"), HtmlInputHidden).Value)))
                    Next

                    lbltotaltax.Value = FormatNumber(Val(hidRegTaxAmount.Value), CType(decimalCount, Integer), TriState.UseDefault, TriState.UseDefault, TriState.False)
                    ' Example: registration 50, items 100 and 30, discount 10, tax 6 give
                    ' CountGross 130, payable 170, hidden total 176, gross 180, net 170 and total
                    ' 176. Payable and net exclude tax; hidTotPayable and lbltotAmount include it.
                    lblTotPayable.Value = Convert.ToDouble(Convert.ToDecimal(IIf(txtRegRenewalAmt.Value = "", 0, txtRegRenewalAmt.Value))) + CountGross - Convert.ToDouble(Convert.ToDecimal(IIf(txtregdisc.Value = "", 0, txtregdisc.Value)))
                    hidTotPayable.Value = Convert.ToDouble(Convert.ToDecimal(IIf(txtRegRenewalAmt.Value = "", 0, txtRegRenewalAmt.Value))) + CountGross + Val(hidRegTaxAmount.Value) - Convert.ToDouble(Convert.ToDecimal(IIf(txtregdisc.Value = "", 0, txtregdisc.Value)))
                    lbltotAmount.Value = FormatNumber(Convert.ToDecimal(lblTotPayable.Value) + Convert.ToDecimal(lbltotaltax.Value), CType(decimalCount, Integer), TriState.UseDefault, TriState.UseDefault, TriState.False)

                    lblgrossAmt.Value = FormatNumber(Convert.ToDouble(Convert.ToDecimal(IIf(txtRegRenewalAmt.Value = "", 0, txtRegRenewalAmt.Value))) + CountGross, CType(decimalCount, Integer), TriState.UseDefault, TriState.UseDefault, TriState.False)
                    lbldisAmt.Value = FormatNumber(Convert.ToDecimal(IIf(txtregdisc.Value = "", 0, txtregdisc.Value)), CType(decimalCount, Integer), TriState.UseDefault, TriState.UseDefault, TriState.False)
                    lblnetAmt.Value = FormatNumber(Convert.ToDouble(Convert.ToDecimal(IIf(txtRegRenewalAmt.Value = "", 0, txtRegRenewalAmt.Value))) + CountGross - Convert.ToDouble(Convert.ToDecimal(IIf(txtregdisc.Value = "", 0, txtregdisc.Value))), CType(decimalCount, Integer), TriState.UseDefault, TriState.UseDefault, TriState.False)

                End If
            End If
        Catch ex As Exception
            Dim genFun As New GenFunction
            genFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")

        End Try
    End Sub

    ''' <summary>
    ''' Registers Script to run on the client after this postback. With addScriptTag, the script is
    ''' wrapped in a jQuery document-ready callback so it runs once the page elements exist.
    ''' </summary>
    Private Sub RunScript(ByVal Script As String, Optional ByVal addScriptTag As Boolean = False)
        If addScriptTag Then
            Script = "$(document).ready(function() { " & "  " + Script & "});"
        End If
        ' The key joins a timestamp with a random number, so several scripts registered in the
        ' same second get different keys. ScriptManager skips a block whose type and key are
        ' already registered.
        ScriptManager.RegisterClientScriptBlock(Me, Me.[GetType](), _
               DateTime.Now.ToString("yyyyMMddHHmmss") & Rnd(1500), Script, True)
    End Sub

    ''' <summary>
    ''' Resets the TPA, insurance, policy, scheme, co-pay, deductible and limit fields and sets both
    ''' co-pay options back to net. It also clears the insurance count kept in ViewState. Always
    ''' returns True.
    ''' </summary>
    Public Function ClearInsuranceDetails() As Boolean

        hidSelToken.Value = ""
        chkTPA.Checked = False
        txtTPAINs.Value = String.Empty
        hidTpCode.Value = String.Empty
        txtInsurance.Value = String.Empty
        hidInsurance.Value = String.Empty
        txtInsOrganisation.Value = String.Empty
        hidInsOrganisation.Value = String.Empty
        txtPolicy.Value = String.Empty
        hidPolicy.Value = String.Empty
        txtScheme.Value = String.Empty
        hidSchemeCode.Value = String.Empty
        rdoCoPayNet.Checked = True
        rdoCoPayNetIP.Checked = True
        txtOPMaxLimit.Value = String.Empty
        txtCoPayPerCelling.Value = String.Empty
        txtTPAID.Value = String.Empty
        txtPolicyNo.Value = String.Empty
        txtMemberID.Value = String.Empty
        txtInsurType.Value = String.Empty
        txtInsuValidFrom.Value = String.Empty
        txtInsuValidTo.Value = String.Empty
        txtCoPayPer.Value = String.Empty
        txtCoPayProcPer.Value = String.Empty
        txtDedAmtConsult.Value = String.Empty
        txtDedAmtProc.Value = String.Empty
        txtDeductConsultPer.Value = String.Empty
        txtDeductProcPer.Value = String.Empty
        txtIPMaxLimit.Value = String.Empty
        txtIPCoPayPer.Value = String.Empty
        txtIPCoPayProcPer.Value = String.Empty
        hfInsuranceNo.Value = ""
        ViewState("InsCount") = Nothing

        Return True

    End Function

    Public Function IsEmail(ByVal email As String) As Boolean
        Static rx As Regex = _
                    New Regex("^[_a-z0-9+-]+(\.[_a-z0-9+-]+)*@[a-z0-9-]+(\.[a-z0-9-]+)*(\.[a-z]{2,})$", RegexOptions.IgnoreCase)
        Return rx.IsMatch(email)
    End Function
End Class
