' Part of the Registration page that decides whether a patient owes a registration renewal fee and
' how much, and whether a doctor is off consulting today. Both functions read fee and schedule
' rows through the business layer and log any exception through _genfun, returning False.
' GetRegistrationorRenewal writes its results into hidden and text controls on the page: amount,
' discount, discount percent and the two scheme codes. It then hands off to GetAmount. The patient
' ID, patient type, scheme code and registration date fields must already be filled before it
' runs.
Imports System.Web.Services
Imports Cylaza.Mediware.CAS.Domain
Imports System.IO
Imports Cylaza.Mediware.CAS.DataTypes
Imports System.Web
Imports System.Web.UI.WebControls
Imports System.Web.HttpServerUtility
Imports System.Web.UI.Page
Imports System.Web.UI
Imports System.Drawing
Imports System.Web.Mail
Imports Cylaza.Mediware.CAS.BillingCore
Imports System.Resources
Imports System
Imports Cylaza.Mediware.CAS.Domain.Repositories

Partial Class Registration
    Inherits System.Web.UI.Page
#Region " Global Declarations "

#End Region

#Region "Get Non Consulting Days"

    ''' <summary>
    ''' Returns True only when today's weekday matches one of the doctor's non-consulting days for
    ''' the given hospital code. Any lookup or parse failure yields False.
    ''' </summary>
    Private Function GetNonConsultingDays(ByVal docode As String, ByVal hocode As String) As Boolean
        Dim dtDays As New DataTable
        Dim NonConDays As String = ""
        Dim strDoc() As String
        Dim CurrentDate As String
        Dim strTrySplit As String
        Try
            dtDays = New RegistrationBLL().GetDoctorFeeForRenewal(docode, hocode)
            If dtDays.Rows.Count > 0 Then
                ' DOC_NONCON holds day tokens separated by single spaces.
                strDoc = dtDays.Rows(0).Item("DOC_NONCON").ToString.Split(" ")
                ' The first three letters of the day name are compared without regard to case. For
                ' example, "Monday" gives "Mon", which matches a DOC_NONCON of "SUN MON". A value
                ' shorter than three characters throws, and the catch returns False.
                CurrentDate = dtDays.Rows(0).Item("currentday").ToString.Substring(0, 3)
                For Each strTrySplit In strDoc
                    If strTrySplit.ToUpper = CurrentDate.ToUpper Then
                        NonConDays = strTrySplit
                        Exit For
                    Else
                        NonConDays = Nothing
                    End If
                Next
            End If
            ' A VB string compared with Nothing is compared as empty, so this is true only when a
            ' matching token was kept.
            If NonConDays <> Nothing Then
                Return True
            End If
            Return False
        Catch ex As Exception
            _genfun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod.Name.ToString() & " , " & "Exception: " & ex.Message & " Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl, ex)
            Return False
        End Try
    End Function
#End Region

    ''' <summary>
    ''' Works out the renewal amount for the patient and the given doctor and stores it in
    ''' txtRegRenewalAmt. Returns False only when the doctor lacks a renewal period or an exception
    ''' occurs.
    ''' </summary>
    Private Function GetRegistrationorRenewal(ByVal docode As String) As Boolean
        Dim docfee As Integer
        Dim decRenewalFee As Decimal
        Dim dt As New DataTable
        Dim dtfeedetails As New DataTable
        Dim registrationPeriod As Decimal
        Dim registrationdate As Date
        Dim isvalid As Boolean
        Dim registrationOPphysfee As Decimal
        Dim OPIPCount As Integer
        Dim bidoctorwiseregren As String
        Dim dtopfee As New DataTable()
        Dim dtpatientdetails As New DataTable()
        registrationOPphysfee = 0
        OPIPCount = 0
        docfee = 0
        isvalid = False
        ' The amount starts at "0", so any path below that sets nothing leaves no charge.
        Me.txtRegRenewalAmt.Value = "0"
        Dim docregfee As Integer
        docregfee = 0
        Dim decRegistrationFee As Decimal = 0
        Dim decRenewalPeriod As Decimal = 0
        Dim strRenewalTime As String = ""
        Dim renewaltype As String = ""
        Try
            Dim registration As DataTable
            registration = _registrationBLL.GetPatientRegistrationDetails()
            If registration.Rows.Count > 0 Then
                ' This code is used later as a key for the scheme lookup.
                ren_pd_code = registration.Rows(0)("REN_PD_CODE").ToString()
            End If
            Dim clientdt As Date
            Dim strdate As New BillRefundBLL()
            Dim strcdt1 As String = strdate.GetDate()
            ' The server date is parsed as dd/MM/yyyy. It is used only for the doctor-wise count
            ' and fee calls; the patient-level checks use the web server's clock instead.
            _genfun.ConvertToDate(strcdt1, clientdt, "dd/MM/yyyy")

            dtfeedetails = New RegistrationBLL().GetDoctorFeeForRenewal(docode, Session("HoCode"))
            ' Returns a count for this patient, doctor and date; a non-zero value below means no
            ' renewal fee is charged.
            docfee = New RegistrationBLL().Getactfeedetailscount(txtPatientID.Value, docode, Session("HoCode"), clientdt)
            dtopfee = New RegistrationBLL().GetOPFeeDetails(Session("HoCode"))
            dtpatientdetails = New RegistrationBLL().GetPatientRegistrationDetails()
            If dtfeedetails.Rows.Count > 0 Then
                ' An empty DON_RENFEE is treated as 0 so Convert.ToDecimal does not throw. The
                ' doctor fee is kept only when non-zero.
                If Convert.ToDecimal(IIf(Not dtfeedetails.Rows(0).Item("DON_RENFEE").ToString() = "", dtfeedetails.Rows(0).Item("DON_RENFEE").ToString(), "0")) <> 0 Then
                    decRegistrationFee = Convert.ToDecimal(IIf(Not dtfeedetails.Rows(0).Item("DON_RENFEE").ToString() = "", dtfeedetails.Rows(0).Item("DON_RENFEE").ToString(), "0"))
                End If
                decRenewalPeriod = Convert.ToDecimal(dtfeedetails.Rows(0).Item("DON_REGRENPERIOD").ToString())
                strRenewalTime = dtfeedetails.Rows(0).Item("DOC_REGRENPRDTYPE").ToString()
            End If
            If dtopfee.Rows.Count > 0 Then
                If Convert.ToDecimal(IIf(Not dtopfee.Rows(0).Item("OPN_RENFEE").ToString = "", dtopfee.Rows(0).Item("OPN_RENFEE").ToString(), "0")) <> 0 Then
                    registrationOPphysfee = Convert.ToDecimal(IIf(Not dtopfee.Rows(0).Item("OPN_RENFEE").ToString = "", dtopfee.Rows(0).Item("OPN_RENFEE").ToString(), "0"))
                End If
                bidoctorwiseregren = dtopfee.Rows(0).Item("mhc_docwiseregren").ToString()
            End If
            If dtpatientdetails.Rows.Count > 0 Then
                registrationPeriod = Convert.ToDecimal(dtpatientdetails.Rows(0).Item("OPN_RENPRD").ToString())
                renewaltype = dtpatientdetails.Rows(0).Item("OPC_RENTYPE").ToString()
            End If

            ' A doctor fee wins over the hospital OP fee. For example, DON_RENFEE "" and
            ' OPN_RENFEE 50 give 50.
            If decRegistrationFee <> 0 Then
                decRenewalFee = decRegistrationFee
            Else
                decRenewalFee = registrationOPphysfee
            End If
            ' The mhc_docwiseregren flag decides whether renewal is tracked per doctor ("Y") or
            ' per patient (anything else, including empty).
            If bidoctorwiseregren = "Y" Then
                Me.disperreg.Value = 0
                ' A doctor-wise renewal needs both a period type and a non-zero period. Without
                ' them, the user is warned and nothing further is set. An empty docode skips this
                ' check.
                If strRenewalTime = "" And docode <> "" Then
                    RunScript("ShowError('Warning','No registration renewal period set for doctor.contact administrator.');", False)
                    Return False
                ElseIf decRenewalPeriod = 0 And docode <> "" Then
                    RunScript("ShowError('Warning','No registration renewal period set for doctor.contact administrator.');", False)
                    Return False
                End If
                If dtfeedetails.Rows.Count > 0 Then
                    Dim Renfee As Double
                    ' A positive computed fee is charged as is. Otherwise the doctor or OP fee is
                    ' charged only when the count above is zero.
                    Renfee = New RegistrationBLL().RegistrationRenewalFee(txtPatientID.Value, docode, clientdt, hdnschemecode.Value, cmbPatientType.SelectedValue, Session("HoCode"))
                    If Renfee > 0 Then
                        Me.txtRegRenewalAmt.Value = Renfee
                    ElseIf docfee = 0 Then
                        Me.txtRegRenewalAmt.Value = decRenewalFee
                    Else
                        ' Zero is formatted with decimalCount decimals and no leading zero option,
                        ' to match the page's amount display.
                        Me.txtRegRenewalAmt.Value = FormatNumber(0, Convert.ToInt32(decimalCount), , , TriState.False)
                    End If
                Else
                    If docfee = 0 Then
                        Me.txtRegRenewalAmt.Value = decRenewalFee
                    Else
                        Me.txtRegRenewalAmt.Value = FormatNumber(0, Convert.ToInt32(decimalCount), , , TriState.False)
                    End If
                End If
            Else
                Me.disperreg.Value = 0
                ' With no patient-level renewal period, the amount stays "0".
                If registrationPeriod > 0 Then
                    _genfun.ConvertToDate(Me.hdnRenRegdate.Value, registrationdate, "dd/MM/yyyy")
                    ' Checks the patient's registration date from hdnRenRegdate against today
                    ' using the period and its type. True means the renewal is due, so the fee is
                    ' charged.
                    isvalid = New RegistrationBLL().GettingRenewalDate(registrationdate, System.DateTime.Now.Date, registrationPeriod, renewaltype)
                    If isvalid Then
                        Me.txtRegRenewalAmt.Value = decRenewalFee
                    Else
                        Me.txtRegRenewalAmt.Value = FormatNumber(0, Convert.ToInt32(decimalCount), , , TriState.False)
                    End If
                End If
            End If

            Dim dtschemeoperate As New DataTable()
            ' Scheme rates only override the amount in patient-level mode with a positive period.
            ' In doctor-wise mode, a scheme row changes nothing here.
            If Me.hdnschemecode.Value <> "" Then
                dtschemeoperate = New RegistrationBLL().GetRegOrRenewalFromScheme(hdnschemecode.Value, ren_pd_code, Session("HoCode"))
                If dtschemeoperate.Rows.Count > 0 Then
                    If bidoctorwiseregren <> "Y" Then
                        If registrationPeriod > 0 Then
                            _genfun.ConvertToDate(Me.hdnRenRegdate.Value, registrationdate, "dd/MM/yyyy")
                            isvalid = New RegistrationBLL().GettingRenewalDate(registrationdate, System.DateTime.Now.Date, registrationPeriod, renewaltype)
                            If isvalid Then
                                If Convert.ToDecimal(IIf(Not dtschemeoperate.Rows(0).Item("Oprate").ToString() = "", dtschemeoperate.Rows(0).Item("Oprate").ToString(), "0")) <> 0 Then
                                    Me.txtRegRenewalAmt.Value = Convert.ToDecimal(IIf(Not dtschemeoperate.Rows(0).Item("Oprate").ToString() = "", dtschemeoperate.Rows(0).Item("Oprate").ToString(), "0"))
                                    ' Discount is Oprate times Discountper over 100. For example,
                                    ' an Oprate of 200 and a Discountper of 10 give txtregdisc 20
                                    ' and disperreg 10.
                                    Me.txtregdisc.Value = (Convert.ToDecimal(IIf(Not dtschemeoperate.Rows(0).Item("Oprate").ToString() = "", dtschemeoperate.Rows(0).Item("Oprate").ToString(), "0")) * Convert.ToDecimal(IIf(Not dtschemeoperate.Rows(0).Item("Discountper").ToString() = "", dtschemeoperate.Rows(0).Item("Discountper").ToString(), "0"))) / 100
                                    Me.disperreg.Value = Convert.ToDecimal(IIf(Not dtschemeoperate.Rows(0).Item("Discountper").ToString() = "", dtschemeoperate.Rows(0).Item("Discountper").ToString(), "0"))
                                    Me.hidDacode.Value = IIf(IsDBNull(dtschemeoperate.Rows(0).Item("Scc_Dacode")), "", dtschemeoperate.Rows(0).Item("Scc_Dacode").ToString())
                                    Me.hidDccode.Value = IIf(IsDBNull(dtschemeoperate.Rows(0).Item("Scc_Dccode")), "", dtschemeoperate.Rows(0).Item("Scc_Dccode").ToString())
                                End If
                            Else
                                ' When the renewal is not due under the scheme, the amount,
                                ' discount, percent and both scheme codes are all cleared.
                                Me.txtRegRenewalAmt.Value = FormatNumber(0, Convert.ToInt32(decimalCount), , , TriState.False)
                                Me.txtregdisc.Value = FormatNumber(0, Convert.ToInt32(decimalCount), , , TriState.False)
                                Me.disperreg.Value = FormatNumber(0, Convert.ToInt32(decimalCount), , , TriState.False)
                                Me.hidDacode.Value = ""
                                Me.hidDccode.Value = ""
                            End If
                        End If
                    End If
                Else
                    ' With no scheme rate row, the scheme's doctor fee is read into
                    ' decRegistrationFee.
                    dt = New RegistrationBLL().GetDoctorFeeForRenewalFromScheme(hdnschemecode.Value, docode, Session("HoCode"))
                    If dt.Rows.Count > 0 Then
                        If Convert.ToDecimal(IIf(Not dt.Rows(0).Item("DON_RENFEE").ToString() = "", dt.Rows(0).Item("DON_RENFEE").ToString(), "0")) <> 0 Then
                            decRegistrationFee = Convert.ToDecimal(IIf(Not dt.Rows(0).Item("DON_RENFEE").ToString() = "", dt.Rows(0).Item("DON_RENFEE").ToString(), "0"))
                        End If
                    End If
                End If
            End If

            ' Runs on every successful path, including when no fee applies, so the page totals
            ' reflect the values set above.
            GetAmount()
            Return True
        Catch ex As Exception
            _genfun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod.Name.ToString() & " , " & "Exception: " & ex.Message & " Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl, ex)
            Return False
        End Try
    End Function

End Class
