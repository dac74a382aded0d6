Imports System.Web
Imports System.IO
Imports System.Web.Services
Imports System.Web.Script.Services
Imports System.Web.Services.Protocols
Imports System.Configuration
Imports System.Data
Imports System.Data.SqlClient


Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.Security
Imports Cylaza.Mediware.CAS.Domain
Imports Cylaza.Mediware.CAS.Core


Partial Class Registration
    Inherits System.Web.UI.Page
#Region "SUB & FUCTIONS"

    ''' <summary>
    ''' Works out consultation, special, advance, registration and MLC tax for one consultation and
    ''' writes the amounts back to page fields. isItem picks the source and the target: "Y" uses
    ''' repeater item i, "D" reads and writes the row passed in _DtRow, and any other value uses the
    ''' repeater footer. Tax is computed only when hdnMHCGST is not "N" and chkTaxReqd is checked.
    ''' Any exception is logged, and the page keeps whatever values were already written.
    ''' </summary>
    Public Sub TaxAmountCalculation(ByVal doCode As String, ByVal disAmt As Decimal, Optional ByVal isItem As String = "", Optional ByVal i As Integer = 0, Optional ByRef _DtRow As DataRow = Nothing, Optional ByRef _DtProList As DataRow = Nothing)
        Try
            Dim _DoctorBLL As New DoctorBLL
            ' SplTaxAmt, MlcTaxAmt and RegTaxAmt first hold the percent read from the hidden
            ' fields, and each is then overwritten with the computed amount, so each one's percent
            ' must be used before its amount is assigned.
            Dim Advamt, Advtaxamt, feeamt, Regfee, MlcFee, Consfee, Splfee, Salesperc, Taxamt, SplTaxAmt, Advtaxper, RegTaxAmt, MlcTaxAmt As Decimal
            Dim DocSettingsDt As DataTable

            If isItem = "Y" Then
                ' Index i must name an existing repeater item, or the exception goes to the catch
                ' and nothing is written.
                Dim item = RptRegistration.Items(i)

                If hdnMHCGST.Value <> "N" And chkTaxReqd.Checked = True Then

                    ' The tax head names are copied into page fields, so later posts see the heads
                    ' used for this item.
                    Taxheadreg.Value = hidRegtxname.Value
                    TaxheadAdv.Value = hidAdvtxname.Value
                    TaxheadSpl.Value = hidSpltxname.Value
                    Taxheadmlc.Value = hidMlctxname.Value
                    TaxheadCons.Value = CType(item.FindControl("hidTaxhead"), HtmlControls.HtmlInputHidden).Value
                    ' Val reads the leading number of each text and gives 0 for blank text, so a
                    ' missing fee simply adds no tax.
                    Consfee = Val(CType(item.FindControl("txtrptconsultfee"), HtmlControls.HtmlGenericControl).InnerText)
                    Splfee = Val(CType(item.FindControl("txtrptsplfee"), HtmlControls.HtmlGenericControl).InnerText)
                    Advamt = Val(CType(item.FindControl("txtrptadvfee"), HtmlControls.HtmlGenericControl).InnerText)
                    Regfee = Val(txtRegRenewalAmt.Value)
                    MlcFee = Val(txtMLCAmount.Value)
                    Salesperc = Val(CType(item.FindControl("hidSalesperc"), HtmlControls.HtmlInputHidden).Value)
                    Advtaxper = Val(hidAdvtaxper.Value)
                    SplTaxAmt = Val(hidSpltaxper.Value)
                    MlcTaxAmt = Val(hidMlctaxper.Value)
                    RegTaxAmt = Val(hidRegtaxper.Value)

                    ' feeamt is the consultation fee after the discount, and it is used only when
                    ' tax is charged on net.
                    feeamt = Consfee - disAmt

                    ' Example with fee 500, discount 50 and rate 18: on net the tax is 450 × 18 /
                    ' 100 = 81, otherwise 500 × 18 / 100 = 90. Registration tax likewise subtracts
                    ' txtregdisc only on net.
                    If hdnTaxOnNet.Value = "Y" Then
                        Taxamt = (feeamt * Salesperc) / 100
                        RegTaxAmt = ((Regfee - Val(txtregdisc.Value)) * RegTaxAmt) / 100
                    Else
                        Taxamt = (Consfee * Salesperc) / 100
                        RegTaxAmt = (Regfee * RegTaxAmt) / 100
                    End If
                    ' Special, advance and MLC tax are always charged on the gross amount,
                    ' whatever hdnTaxOnNet holds.
                    SplTaxAmt = (Splfee * SplTaxAmt) / 100
                    Advtaxamt = (Advamt * Advtaxper) / 100
                    MlcTaxAmt = (MlcFee * MlcTaxAmt) / 100

                    ' Each part is rounded to decimalCount places before summing, with halves
                    ' going away from zero, so 12.345 at two places becomes 12.35 and the total is
                    ' the sum of the rounded parts.
                    Taxamt = Math.Round(Taxamt, Convert.ToInt32(decimalCount), MidpointRounding.AwayFromZero)
                    SplTaxAmt = Math.Round(SplTaxAmt, Convert.ToInt32(decimalCount), MidpointRounding.AwayFromZero)
                    Advtaxamt = Math.Round(Advtaxamt, Convert.ToInt32(decimalCount), MidpointRounding.AwayFromZero)
                    RegTaxAmt = Math.Round(RegTaxAmt, Convert.ToInt32(decimalCount), MidpointRounding.AwayFromZero)
                    MlcTaxAmt = Math.Round(MlcTaxAmt, Convert.ToInt32(decimalCount), MidpointRounding.AwayFromZero)

                    ' The total covers all five parts, including registration and MLC tax, and
                    ' feeds the payable total computed after the branches.
                    lbltotaltax.Value = FormatNumber(Taxamt + SplTaxAmt + Advtaxamt + RegTaxAmt + MlcTaxAmt, Convert.ToInt32(decimalCount), , , TriState.False)

                    ' The item's tax label shows its own tax head, while the amounts go into the
                    ' item's input and hidden fields for the post back.
                    CType(item.FindControl("lblTax"), Label).Text = CType(item.FindControl("hidTaxhead"), HtmlControls.HtmlInputHidden).Value
                    CType(item.FindControl("lblTaxAmt"), HtmlControls.HtmlInputText).Value = FormatNumber(Taxamt, Convert.ToInt32(decimalCount), , , TriState.False)
                    CType(item.FindControl("hidAdvTaxAmount"), HtmlControls.HtmlInputHidden).Value = FormatNumber(Advtaxamt, Convert.ToInt32(decimalCount), , , TriState.False)
                    CType(item.FindControl("hidSplTaxAmount"), HtmlControls.HtmlInputHidden).Value = FormatNumber(SplTaxAmt, Convert.ToInt32(decimalCount), , , TriState.False)
                    hidRegTaxAmount.Value = FormatNumber(RegTaxAmt, Convert.ToInt32(decimalCount), , , TriState.False)
                    hidMlcTaxAmount.Value = FormatNumber(MlcTaxAmt, Convert.ToInt32(decimalCount), , , TriState.False)
                End If
            ElseIf isItem = "D" Then

                If hdnMHCGST.Value <> "N" And chkTaxReqd.Checked = True Then


                    DocSettingsDt = New DataTable
                    ' Session HoCode must be set, or ToString throws and the catch skips every
                    ' later step.
                    DocSettingsDt = _DoctorBLL.GetTaxSettingsForDoctor(doCode, Session("HoCode").ToString())

                    ' With no settings row, the tax head and split percent stay as they were, and
                    ' the rate still comes from the row's TaxSalePer.
                    If DocSettingsDt.Rows.Count > 0 Then
                        TaxheadCons.Value = IIf(DocSettingsDt.Rows(0)("TXC_DESC").ToString() <> "", DocSettingsDt.Rows(0)("TXC_DESC").ToString(), "")
                        ' A split percent of "0" is stored as blank text. _DtRow must be passed in
                        ' this mode, since every read and write below uses it.
                        _DtRow("Sgstper") = IIf(DocSettingsDt.Rows(0)("DON_TAXSPLITPER").ToString() <> "0", DocSettingsDt.Rows(0)("DON_TAXSPLITPER").ToString(), "")
                    End If

                    ' Fees come from the row's text columns instead of from controls, so the
                    ' caller can compute tax before the row is bound.
                    Consfee = Val(_DtRow("ConsultFee"))
                    Splfee = Val(_DtRow("SpecialFee"))
                    Advamt = Val(_DtRow("AdvFee"))
                    Regfee = Val(txtRegRenewalAmt.Value)
                    MlcFee = Val(txtMLCAmount.Value)
                    Salesperc = Val(_DtRow("TaxSalePer"))
                    Advtaxper = Val(hidAdvtaxper.Value)
                    SplTaxAmt = Val(hidSpltaxper.Value)
                    MlcTaxAmt = Val(hidMlctaxper.Value)
                    RegTaxAmt = Val(hidRegtaxper.Value)

                    feeamt = Consfee - disAmt

                    If hdnTaxOnNet.Value = "Y" Then
                        Taxamt = (feeamt * Salesperc) / 100
                        RegTaxAmt = ((Regfee - Val(txtregdisc.Value)) * RegTaxAmt) / 100
                    Else
                        Taxamt = (Consfee * Salesperc) / 100
                        RegTaxAmt = (Regfee * RegTaxAmt) / 100
                    End If
                    SplTaxAmt = (Splfee * SplTaxAmt) / 100
                    Advtaxamt = (Advamt * Advtaxper) / 100
                    MlcTaxAmt = (MlcFee * MlcTaxAmt) / 100

                    Taxamt = Math.Round(Taxamt, Convert.ToInt32(decimalCount), MidpointRounding.AwayFromZero)
                    SplTaxAmt = Math.Round(SplTaxAmt, Convert.ToInt32(decimalCount), MidpointRounding.AwayFromZero)
                    Advtaxamt = Math.Round(Advtaxamt, Convert.ToInt32(decimalCount), MidpointRounding.AwayFromZero)
                    RegTaxAmt = Math.Round(RegTaxAmt, Convert.ToInt32(decimalCount), MidpointRounding.AwayFromZero)
                    MlcTaxAmt = Math.Round(MlcTaxAmt, Convert.ToInt32(decimalCount), MidpointRounding.AwayFromZero)

                    ' In this mode only the row and the registration and MLC hidden fields are
                    ' updated, and lbltotaltax keeps its earlier value.
                    _DtRow("TaxAmt") = FormatNumber(Taxamt, Convert.ToInt32(decimalCount), , , TriState.False)
                    _DtRow("AdvTaxAmt") = FormatNumber(Advtaxamt, Convert.ToInt32(decimalCount), , , TriState.False)
                    _DtRow("SplTaxAmt") = FormatNumber(SplTaxAmt, Convert.ToInt32(decimalCount), , , TriState.False)
                    hidRegTaxAmount.Value = FormatNumber(RegTaxAmt, Convert.ToInt32(decimalCount), , , TriState.False)
                    hidMlcTaxAmount.Value = FormatNumber(MlcTaxAmt, Convert.ToInt32(decimalCount), , , TriState.False)

                End If
            Else
                ' The footer is the last repeater control, and its first child holds the entry
                ' fields.
                Dim item = RptRegistration.Controls(RptRegistration.Controls.Count - 1).Controls(0)

                If hdnMHCGST.Value <> "N" And chkTaxReqd.Checked = True Then


                    DocSettingsDt = New DataTable
                    DocSettingsDt = _DoctorBLL.GetTaxSettingsForDoctor(doCode, Session("HoCode").ToString())

                    If DocSettingsDt.Rows.Count > 0 Then
                        TaxheadCons.Value = IIf(DocSettingsDt.Rows(0)("TXC_DESC").ToString() <> "", DocSettingsDt.Rows(0)("TXC_DESC").ToString(), "")
                        ' The doctor's tax head, code, rate and split percent are copied into the
                        ' footer, and the rate read below comes from that field. With no settings
                        ' row, the footer's existing rate is used.
                        CType(item.FindControl("txtFootTax"), HtmlControls.HtmlInputText).Value = IIf(DocSettingsDt.Rows(0)("TXC_DESC").ToString() <> "", DocSettingsDt.Rows(0)("TXC_DESC").ToString(), "")
                        CType(item.FindControl("hidFootTxcode"), HtmlControls.HtmlInputHidden).Value = IIf(DocSettingsDt.Rows(0)("DOC_TAXCODE").ToString() <> "", DocSettingsDt.Rows(0)("DOC_TAXCODE").ToString(), "")
                        CType(item.FindControl("hidFootTaxper"), HtmlControls.HtmlInputHidden).Value = IIf(DocSettingsDt.Rows(0)("TXN_SALPER").ToString() <> "", DocSettingsDt.Rows(0)("TXN_SALPER").ToString(), "")
                        CType(item.FindControl("hidFootTaxsplitper"), HtmlControls.HtmlInputHidden).Value = IIf(DocSettingsDt.Rows(0)("DON_TAXSPLITPER").ToString() <> "0", DocSettingsDt.Rows(0)("DON_TAXSPLITPER").ToString(), "")
                    End If

                    Consfee = Val(CType(item.FindControl("txtConsultFee"), HtmlControls.HtmlInputText).Value)
                    Splfee = Val(CType(item.FindControl("txtSpecialFee"), HtmlControls.HtmlInputText).Value)
                    Advamt = Val(CType(item.FindControl("txtAdvFee"), HtmlControls.HtmlInputText).Value)
                    Regfee = Val(txtRegRenewalAmt.Value)
                    MlcFee = Val(txtMLCAmount.Value)
                    Salesperc = Val(CType(item.FindControl("hidFootTaxper"), HtmlControls.HtmlInputHidden).Value)
                    Advtaxper = Val(hidAdvtaxper.Value)
                    SplTaxAmt = Val(hidSpltaxper.Value)
                    MlcTaxAmt = Val(hidMlctaxper.Value)
                    RegTaxAmt = Val(hidRegtaxper.Value)

                    feeamt = Consfee - disAmt

                    If hdnTaxOnNet.Value = "Y" Then
                        Taxamt = (feeamt * Salesperc) / 100
                        RegTaxAmt = ((Regfee - Val(txtregdisc.Value)) * RegTaxAmt) / 100
                    Else
                        Taxamt = (Consfee * Salesperc) / 100
                        RegTaxAmt = (Regfee * RegTaxAmt) / 100
                    End If
                    SplTaxAmt = (Splfee * SplTaxAmt) / 100
                    Advtaxamt = (Advamt * Advtaxper) / 100
                    MlcTaxAmt = (MlcFee * MlcTaxAmt) / 100

                    Taxamt = Math.Round(Taxamt, Convert.ToInt32(decimalCount), MidpointRounding.AwayFromZero)
                    SplTaxAmt = Math.Round(SplTaxAmt, Convert.ToInt32(decimalCount), MidpointRounding.AwayFromZero)
                    Advtaxamt = Math.Round(Advtaxamt, Convert.ToInt32(decimalCount), MidpointRounding.AwayFromZero)
                    RegTaxAmt = Math.Round(RegTaxAmt, Convert.ToInt32(decimalCount), MidpointRounding.AwayFromZero)
                    MlcTaxAmt = Math.Round(MlcTaxAmt, Convert.ToInt32(decimalCount), MidpointRounding.AwayFromZero)

                    CType(item.FindControl("txtFootTaxAmt"), HtmlControls.HtmlInputText).Value = FormatNumber(Taxamt, Convert.ToInt32(decimalCount), , , TriState.False)
                    CType(item.FindControl("hidFootAdvTaxAmt"), HtmlControls.HtmlInputHidden).Value = FormatNumber(Advtaxamt, Convert.ToInt32(decimalCount), , , TriState.False)
                    CType(item.FindControl("hidFootSplTaxAmt"), HtmlControls.HtmlInputHidden).Value = FormatNumber(SplTaxAmt, Convert.ToInt32(decimalCount), , , TriState.False)

                    lbltotaltax.Value = FormatNumber(Taxamt + SplTaxAmt + Advtaxamt + RegTaxAmt + MlcTaxAmt, Convert.ToInt32(decimalCount), , , TriState.False)
                    hidRegTaxAmount.Value = FormatNumber(RegTaxAmt, Convert.ToInt32(decimalCount), , , TriState.False)
                    hidMlcTaxAmount.Value = FormatNumber(MlcTaxAmt, Convert.ToInt32(decimalCount), , , TriState.False)


                Else
                    ' With tax off, client script disables the footer tax fields on document ready
                    ' and clears them, setting the amount to 0. Server-side values are not
                    ' changed.
                    _genfun.RunScript(Me, "$(document).ready(function() { $('#RptRegistration_txtFootTax').attr('disabled','disabled');$('#RptRegistration_txtFootTaxAmt').attr('disabled','disabled');});", False)
                    _genfun.RunScript(Me, "$(document).ready(function() { $('#RptRegistration_txtFootTax').val('');$('#RptRegistration_txtFootTaxAmt').val('0')});", False)
                End If
            End If

            ' This runs in every mode, even when tax is off. Example: payable 1000 and tax 90 give
            ' 1090. Blank or non-numeric text in either field throws, and the catch logs it.
            lbltotAmount.Value = FormatNumber(Convert.ToDecimal(lblTotPayable.Value) + Convert.ToDecimal(lbltotaltax.Value), Convert.ToInt32(decimalCount), , , TriState.False)

        Catch ex As Exception
            _genfun.AddToLogFile("Method : " & Reflection.MethodInfo.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub

    ''' <summary>
    ''' Recomputes only the registration tax, for when the registration or renewal amount changes on
    ''' its own. Example: fee 200, discount 20 and rate 18 give 32.40 on net and 36.00 otherwise.
    ''' lbltotaltax and the payable total are not touched.
    ''' </summary>
    Public Sub RegRenewalTaxCalculation()
        If hdnMHCGST.Value <> "N" And chkTaxReqd.Checked = True Then
            Dim Regfee, RegTaxAmt, RegTaxPer As Decimal
            Regfee = Val(txtRegRenewalAmt.Value)
            RegTaxPer = Val(hidRegtaxper.Value)
            If hdnTaxOnNet.Value = "Y" Then
                RegTaxAmt = ((Regfee - Val(txtregdisc.Value)) * RegTaxPer) / 100
            Else
                RegTaxAmt = (Regfee * RegTaxPer) / 100
            End If
            RegTaxAmt = Math.Round(RegTaxAmt, Convert.ToInt32(decimalCount), MidpointRounding.AwayFromZero)
            hidRegTaxAmount.Value = FormatNumber(RegTaxAmt, Convert.ToInt32(decimalCount), , , TriState.False)
        End If
    End Sub

    ''' <summary>
    ''' Fetches the next serial number for the doctor and date only in token mode, when
    ''' hdntimeortoken is "T". An appointment request that carries DoCode but no Bkslno leaves
    ''' hfSerialNo as it is.
    ''' </summary>
    Public Sub GetSerialNo(ByVal doCode As String)
        Try
            Dim _regBLL As New RegistrationBLL
            If hdntimeortoken.Value = "T" Then
                If Request("Bkslno") = "" And Request("From") = "Appointment" And Request("DoCode") <> "" Then
                Else
                    ' hfDocDate must parse as a date, or CDate throws and the failure is only
                    ' logged.
                    hfSerialNo.Value = _regBLL.GetSerialNo(CDate(hfDocDate.Value), hfmhcode.Value, hfopdcCode.Value, doCode)
                End If
            End If
        Catch ex As Exception
            _genfun.AddToLogFile("Method : " & Reflection.MethodInfo.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub


    ''' <summary>
    ''' Returns the doctor's session value for the date, and warns that the special fee applies
    ''' whenever that value is not "N". When CheckTokenorTime gives "T", no lookup is made and the
    ''' empty string is returned.
    ''' </summary>
    Private Function GetDocSessionDetil(ByVal DocCode As String, ByVal SessionCode As String, opddate As DateTime, mhCode As String) As String
        Try
            Dim DocSessionDt As New DataTable
            Dim vCon As String = ""
            Dim sessionVal As String
            sessionVal = New RegistrationBLL().CheckTokenorTime("")
            If sessionVal <> "T" Then
                DocSessionDt = _registrationBLL.GetDoctorSessionDetails(DocCode, SessionCode, opddate, hfmhcode.Value, hidopdocvisit.Value)
                ' The lookup must return a row, or Rows(0) throws and the catch runs.
                vCon = DocSessionDt.Rows(0).Item("DocSessionValue").ToString()
                If vCon <> "N" Then
                    _genfun.RunScript(Me, "ShowError('Warning','Registration already over.Special fees is applicable');", False)
                    Return vCon
                End If
                Return vCon
            End If
            Return vCon
        Catch ex As Exception
            _genfun.AddToLogFile("Method : " & Reflection.MethodInfo.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Stores an uploaded patient ID-card file on the FTP server. The file arrives base64-encoded
    ''' in data, and paramData must carry "filename", "ptno" and "mappath". The result always holds
    ''' a Flag of "Success" or "Failure" and a FileName, which is blank on failure. Any exception,
    ''' including invalid base64 or a missing key, ends in Failure.
    ''' </summary>
    <WebMethod()> _
    Public Shared Function AttachDocument(paramData As Dictionary(Of String, String), data As String) As Dictionary(Of String, String)
        Dim Result As New Dictionary(Of String, String)
        Dim _ClsDbFunction As ClassDbFunctions
        Dim FileName As String
        Dim filename_NoExt, PathToSaveUpload, filename_temp, XmlFilePath, AttFileName, filename_cache As String
        Dim index As Integer
        Dim bytes() As Byte
        Dim strm As MemoryStream
        Try
            Dim _FrontOfficeBLL As New PhyFileBLL
            Dim _GenFun As New GenFunction
            Dim dtLog As New DataTable
            Dim _SettingsBLL As New SettingsBLL
            Dim _HospitalSettingsDto As New HospitalSettingsDto
            _HospitalSettingsDto = _SettingsBLL.GetHospitalSettings()
            Dim XmlArr(2) As String
            bytes = Convert.FromBase64String(data)
            strm = New MemoryStream(bytes, 0, bytes.Length)
            strm.Write(bytes, 0, bytes.Length)
            ' GetFileName keeps only the last segment of the client's name, so folder parts sent
            ' with it never reach the stored name.
            FileName = Path.GetFileName(paramData("filename"))
            ' ptno becomes a folder in the FTP path, so any ".." segment in it ends the call with
            ' Failure.
            If HasParentSegment(paramData("ptno")) Then
                Result.Add("Flag", "Failure")
                Result.Add("FileName", "")
                Return Result
            End If
            ' Both sides end with exactly one separator, so a folder that only shares the root's
            ' prefix does not match. With root C:\site\, mappath C:\site\pages passes while
            ' C:\site2 fails.
            Dim appRoot As String = HttpRuntime.AppDomainAppPath.TrimEnd("\"c, "/"c) & Path.DirectorySeparatorChar
            If Not (Path.GetFullPath(paramData("mappath")).TrimEnd("\"c, "/"c) & Path.DirectorySeparatorChar).StartsWith(appRoot, StringComparison.OrdinalIgnoreCase) Then
                Result.Add("Flag", "Failure")
                Result.Add("FileName", "")
                Return Result
            End If
            ' The temporary folder resolves to Documents\Temp under mappath's parent folder.
            If Not System.IO.Directory.Exists(paramData("mappath") & "\..\Documents\Temp\") Then
                System.IO.Directory.CreateDirectory(paramData("mappath") & "\..\Documents\Temp\")
            End If

            PathToSaveUpload = paramData("mappath") & "\..\Documents\Temp\"

            ' A missing setting gives the default PatientDocs/ folder, an empty one puts patient
            ' folders at the FTP root, and any other value is used as a folder with a slash added.
            AttFileName = System.Configuration.ConfigurationManager.AppSettings("PatientFileFolder")
            If IsNothing(AttFileName) Then
                AttFileName = "PatientDocs/"
            ElseIf String.IsNullOrEmpty(AttFileName) Then
                AttFileName = ""
            Else
                AttFileName = AttFileName & "/"
            End If
            ' Example: with the setting absent and ptno P100, the folder is
            ' PatientDocs/P100/IDCards/.
            XmlFilePath = AttFileName & paramData("ptno") & "/IDCards/"

            _ClsDbFunction = New ClassDbFunctions
            If paramData("filename") <> "" Then
                If (paramData("filename") <> "") Then
                    filename_cache = paramData("filename")
                Else

                    Result.Add("Flag", "Failure")
                    Result.Add("FileName", "")
                    Return Result
                End If
                ' The split is at the last dot, so a.b.pdf gives name a.b and extension pdf. A
                ' name with no dot, or only a leading one, leaves XmlArr(0) empty, so the Contains
                ' call below throws and the catch returns Failure.
                index = FileName.LastIndexOf(".")
                If index > 0 Then
                    XmlArr(0) = FileName.Substring(0, index)
                    XmlArr(1) = FileName.Substring(index + 1)
                End If
                filename_temp = XmlArr(0)

                If (filename_temp.Contains(" ") Or filename_temp.Contains("_")) Then
                    XmlArr(0) = filename_temp.Replace(" ", "")
                End If
                ' A timestamp in ddMMyyyyhhmmss form is appended, so repeated uploads of the same
                ' name become separate files. Here hh is the 12-hour clock.
                filename_NoExt = XmlArr(0) & "_" & Date.Now.ToString("ddMMyyyyhhmmss")
                If XmlArr.Length > 1 Then
                    filename_NoExt = filename_NoExt & "." & XmlArr(1)
                End If
                ' The patient's IDCards folder is created first, and the upload runs only when
                ' that call returns True. FileName in the result is the stamped name, not the
                ' client's.
                If _GenFun.FtpCreateFolder(_HospitalSettingsDto.FtpImagePath, _HospitalSettingsDto.FtpUserName, _HospitalSettingsDto.FtpPassword, XmlFilePath) Then
                    _GenFun.FtpUploadFile(bytes, _HospitalSettingsDto.FtpImagePath & "/" & AttFileName & paramData("ptno") & "/IDCards/" & filename_NoExt, _HospitalSettingsDto.FtpUserName, _HospitalSettingsDto.FtpPassword)
                    Result.Add("Flag", "Success")
                    Result.Add("FileName", filename_NoExt)
                    Return Result
                Else
                    Result.Add("Flag", "Failure")
                    Result.Add("FileName", "")
                    Return Result
                End If
            Else
                Result.Add("Flag", "Failure")
                Result.Add("FileName", "")
                Return Result
            End If
        Catch ex As Exception
            Result.Add("Flag", "Failure")
            Result.Add("FileName", "")
            Return Result
        End Try
    End Function

    ''' <summary>
    ''' Splits on both slash kinds and trims each part, so "12/../x" and "12\ .." are caught while
    ''' "a..b" is not. Nothing counts as having no parent segment.
    ''' </summary>
    Private Shared Function HasParentSegment(ByVal value As String) As Boolean
        If value Is Nothing Then
            Return False
        End If
        For Each segment As String In value.Split(New Char() {"/"c, "\"c})
            If segment.Trim() = ".." Then
                Return True
            End If
        Next
        Return False
    End Function
#End Region
End Class
