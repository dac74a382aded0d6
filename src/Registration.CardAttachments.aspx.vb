Imports System.Data
Imports System.Web
Imports System.IO
Imports System.Web.UI
Imports System.Net
Imports System.Web.UI.WebControls
Imports System.Web.Script.Services
Imports System.Web.Services
Imports Cylaza.Mediware.CAS.SqlDataLayer
Imports System.Text
Imports System.Collections.Generic
Imports System.Collections
Imports Cylaza.Mediware.CAS.Domain
Imports Cylaza.Mediware.CAS.Core
Imports System.Configuration

Partial Public Class Registration
    Inherits System.Web.UI.Page
    Implements System.Web.SessionState.IRequiresSessionState

    ''' <summary>
    ''' Registration page code that fills the last-fee and advance-booking panels, serves two page
    ''' methods for client-side calls, and takes policy-card and ID-card uploads. The server-side
    ''' loaders read data through RegistrationBLL and bind it to a repeater or grid. When nothing
    ''' comes back, they hide the panel by client script. AttachCard and AttachIDCard check the
    ''' file's suffix against the comma list in ViewState("sFileTypes") and then call FileUpload or
    ''' FileUploadID. Those make sure the patient's FTP folder exists using the hospital FTP
    ''' settings, then save the file under Documents\Temp with a timestamp suffix and record its
    ''' path and name in hidden fields. Both attach methods re-enable #btnRegistration whatever the
    ''' outcome.
    ''' </summary>
    Private Sub GetLastFeeDetails()
        Try
            Dim dtLastfee As New DataTable
            Dim dtRegDet As New DataTable
            Dim objRegBLL As New RegistrationBLL
            ' Defaulting to "0" makes the CInt below yield 0 when there is no registration row or
            ' opn_lastvisit is blank; a non-numeric value makes CInt throw, and the Catch only
            ' logs it.
            Dim strLastVisit As String = "0"
            Dim dtLastVisit As DateTime
            Dim datLastFee As DateTime
            dtRegDet = objRegBLL.GetPatientRegistrationDetails()
            If dtRegDet.Rows.Count > 0 Then
                strLastVisit = IIf(dtRegDet.Rows(0).Item("opn_lastvisit").ToString <> "", dtRegDet.Rows(0).Item("opn_lastvisit").ToString, "0")
            End If
            ' txtRegDate is parsed in day/month/year form, and the same date is the reference for
            ' both the last-fee date lookup and the fee query.
            _genfun.ConvertToDate(txtRegDate.Value, dtLastVisit, "dd/MM/yyyy")
            ' GetLastFeedate takes the registration date and the opn_lastvisit number; its result
            ' feeds the fee query on the next line, so the two calls must run in this order.
            datLastFee = objRegBLL.GetLastFeedate(dtLastVisit, CInt(strLastVisit))
            dtLastfee = objRegBLL.GetLatFeeDetails(dtLastVisit, datLastFee, txtPatientID.Value, Session("HoCode"))
            ' A Nothing table and an empty one are handled alike: the repeater is rebound to
            ' Nothing so rows from an earlier bind are cleared, and the client script hides
            ' #divLastFee.
            If Not dtLastfee Is Nothing AndAlso dtLastfee.Rows.Count > 0 Then
                rptLastFee.DataSource = dtLastfee
                rptLastFee.DataBind()
            Else
                rptLastFee.DataSource = Nothing
                rptLastFee.DataBind()
                _genfun.RunScript(Me, "  $('#divLastFee').css('display', 'none');", True)
            End If
        Catch ex As Exception
            ' Failures are only logged; the page keeps rendering with whatever rptLastFee held
            ' before.
            _genfun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub
    Private Sub GetAppointmentDetails()
        Try
            Dim dt As New DataTable
            Dim objRegBLL As New RegistrationBLL
            Dim dtadvPat As New DataTable
            Dim objD As New DoctorBLL
            Dim objl As New DropDownList
            Dim dtSelected As DateTime
            _genfun.ConvertToDate(txtRegDate.Value, dtSelected, "dd/MM/yyyy")
            ' hfmenu picks the query: "V" lists advance bookings for the date and "R" uses the
            ' new-patient variant. Any other value leaves dt as the empty table created above, so
            ' the grid is cleared and #divPendingAdvance is hidden.
            If hfmenu.Value = "V" Then
                dt = objRegBLL.GetAdvanceBookedPatientList(dtSelected, Session("HoCode"), "", "", "")
            ElseIf hfmenu.Value = "R" Then
                dt = objRegBLL.GetAdvanceBookedPatientListNewPatient(dtSelected, Session("HoCode"), "")
            End If
            If Not dt Is Nothing AndAlso dt.Rows.Count > 0 Then
                grdproced.DataSource = dt
                grdproced.DataBind()
            Else
                grdproced.DataSource = Nothing
                grdproced.DataBind()
                _genfun.RunScript(Me, "  $('#divPendingAdvance').css('display', 'none');", True)
            End If
        Catch ex As Exception
            _genfun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub
    ''' <summary>
    ''' Copies name, address and mobile from the first row only; extra rows are ignored and an empty
    ''' table leaves the fields untouched. The title attributes mirror the values so the full text
    ''' shows as a tooltip.
    ''' </summary>
    Private Sub GetAdvanceBookedPatients(ByVal advbookpatient As DataTable)
        Try
            If advbookpatient.Rows.Count > 0 Then
                txtFirstName.Value = advbookpatient.Rows(0).Item("PTC_NAME").ToString
                txtFirstName.Attributes.Add("title", advbookpatient.Rows(0).Item("PTC_NAME").ToString)
                ' DBNull columns become "" before ToString. PTC_NAME is not checked this way, but
                ' DBNull's ToString also yields an empty string.
                txtAddress1.Value = IIf(IsDBNull(advbookpatient.Rows(0).Item("PTC_ADD1")), "", advbookpatient.Rows(0).Item("PTC_ADD1")).ToString
                txtAddress1.Attributes.Add("title", IIf(IsDBNull(advbookpatient.Rows(0).Item("PTC_ADD1")), "", advbookpatient.Rows(0).Item("PTC_ADD1")).ToString)
                txtMobile.Value = IIf(IsDBNull(advbookpatient.Rows(0).Item("PTC_CONTACT")), "", advbookpatient.Rows(0).Item("PTC_CONTACT")).ToString
            End If
        Catch ex As Exception
            _genfun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub

    ''' <summary>
    ''' Page method called from client script with a string dictionary that needs the srvDesc and
    ''' blCheck keys. A missing key makes the indexer throw KeyNotFoundException, which the Catch
    ''' turns into the same "Patient not found" reply as an empty result. On success the reply holds
    ''' success and Detail, the latter a ready HTML table.
    ''' </summary>
    <WebMethod()> _
    Public Shared Function LoadService(ByVal paramData As Dictionary(Of String, String)) As Dictionary(Of String, String)
        Dim Dic As New Dictionary(Of String, String)
        Dim objbill As RegistrationBLL
        Dim strbuild As New StringBuilder
        Dim dtservice As New DataTable
        Dim _genfun As New GenFunction
        Try
            If Not IsNothing(paramData("srvDesc")) Then

                objbill = New RegistrationBLL
                ' Single quotes are stripped and whitespace trimmed from the search text before it
                ' reaches GetServiceWisePatient; the session's hospital code scopes the search.
                dtservice = objbill.GetServiceWisePatient(paramData("srvDesc").Trim.Replace("'", ""), HttpContext.Current.Session("hocode"), paramData("blCheck"))
                If dtservice.Rows.Count > 0 Then
                    strbuild.AppendLine("<table id='gvService' border='0' cellspacing='0' cellpadding='4' class='CommonTable dataTable' style = 'margin-left: 0px; width:100%;'><thead> ")
                    strbuild.AppendLine("<tr role='row'><th class='TAL W2'>Sl#</th><th class='TAL' style='width:10%'>Service #</th><th class='TAL' style='width:10%'>Patient ID</th><th class='TAL' style='width:15%'>Date</th><th class='TAL' style='width:50%'>Patient Name</th><th class='TAL' style='width:13%'>Gender</th></thead><tbody>")
                    ' Each result row becomes one table row numbered from 1. Database text passes
                    ' through HtmlEncode, so markup characters in names or addresses render as
                    ' text. The hidden inputs carry the address lines, pin, phone and patient
                    ' number inside the name cell.
                    For i As Integer = 0 To dtservice.Rows.Count - 1
                        strbuild.AppendLine("<tr><td>" & (i + 1).ToString & "</td>")
                        strbuild.AppendLine("<td class='TAL'>" & HttpUtility.HtmlEncode(dtservice.Rows(i).Item("PTC_SERVNO").ToString) & "</td>")
                        strbuild.AppendLine("<td class='TAL'>" & HttpUtility.HtmlEncode(dtservice.Rows(i).Item("PT_NO").ToString) & "</td>")
                        ' The date cell is produced by GetDateString as dd/MM/yyyy text rather
                        ' than encoded.
                        strbuild.AppendLine("<td class='TAL'>" & _genfun.GetDateString(dtservice.Rows(i).Item("PTD_DATE"), "dd/MM/yyyy") & "</td>")
                        ' Dots are removed from the salutation alias and one is added back with a
                        ' space, so "Mr." and "Mr" both render as "Mr. " before the name.
                        strbuild.AppendLine("<td class='TAL'>" & HttpUtility.HtmlEncode(dtservice.Rows(i).Item("SAC_ALIAS").ToString.Replace(".", "") & ". " & dtservice.Rows(i).Item("PTC_PTNAME").ToString))
                        strbuild.AppendLine("<input type='hidden' id='hdnadd1' runat='server' value ='" & HttpUtility.HtmlEncode(dtservice.Rows(i).Item("PTC_LOADD1").ToString) & "' />")
                        strbuild.AppendLine("<input type='hidden' id='hdnadd2' runat='server' value ='" & HttpUtility.HtmlEncode(dtservice.Rows(i).Item("PTC_LOADD2").ToString) & "' />")
                        strbuild.AppendLine("<input type='hidden' id='hdnadd3' runat='server' value ='" & HttpUtility.HtmlEncode(dtservice.Rows(i).Item("PTC_LOADD3").ToString) & "' />")
                        strbuild.AppendLine("<input type='hidden' id='hdnadd4' runat='server' value ='" & HttpUtility.HtmlEncode(dtservice.Rows(i).Item("PTC_LOADD4").ToString) & "' />")
                        strbuild.AppendLine("<input type='hidden' id='hdpin' runat='server' value ='" & HttpUtility.HtmlEncode(dtservice.Rows(i).Item("PTC_LOPIN").ToString) & "' />")
                        strbuild.AppendLine("<input type='hidden' id='hdphone' runat='server' value ='" & HttpUtility.HtmlEncode(dtservice.Rows(i).Item("PTC_LOPHONE").ToString) & "' />")
                        strbuild.AppendLine("<input type='hidden' id='hdPtn' runat='server' value ='" & HttpUtility.HtmlEncode(dtservice.Rows(i).Item("PT_NO").ToString) & "' /></td>")
                        strbuild.AppendLine("<td class='TAL W10'>" & HttpUtility.HtmlEncode(dtservice.Rows(i).Item("PTC_SEX").ToString) & "</td></tr>")
                    Next
                    strbuild.AppendLine("</tbody></table>")
                    ' Adding the Boolean True to a String dictionary stores "True". Failure
                    ' replies put a message in success instead, so the client must tell the two
                    ' apart by value.
                    Dic.Add("success", True)
                    Dic.Add("Detail", strbuild.ToString)
                Else
                    Dic.Add("success", "Patient not found")
                End If
            Else
                Dic.Add("success", "Patient not found")
            End If
            Return Dic
        Catch ex As Exception
            Dic.Add("success", "Patient not found")
            _genfun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
            Return Dic
        End Try
    End Function
    ''' <summary>
    ''' Validates the file posted in FileUpload1 and stages it through FileUpload. Returns True only
    ''' when a file was present, its name ends with a configured type and FileUpload succeeded.
    ''' Messages reach the user by script or through spfile.
    ''' </summary>
    Function AttachCard() As Boolean
        Dim objD As New PhyFileBLL
        Dim dtupadte As New DataTable
        Dim dbFunction As ClassDbFunctions
        Dim sourcesFolder As String = Server.MapPath(".")
        ' The staging folder is a Documents\Temp folder beside the page's folder; it is created on
        ' demand so SaveAs in FileUpload does not fail on a missing directory.
        If Not Directory.Exists(Server.MapPath(".") & "\..\Documents\Temp\") Then
            Directory.CreateDirectory(Server.MapPath(".") & "\..\Documents\Temp\")
        End If

        Dim sFilePath As String = Server.MapPath(".") & "\..\Documents\Temp\"
        Dim FtpFilePath As String
        Dim url_key As String = ""
        ' PatientFileFolder sets the FTP prefix: an absent setting gives "PatientDocs/", an empty
        ' one gives no prefix, and any other value gets a trailing slash. So "Files" yields
        ' "Files/" and FtpFilePath "Files/P1/PolicyCards" for patient P1.
        url_key = System.Configuration.ConfigurationManager.AppSettings("PatientFileFolder")
        If IsNothing(url_key) Then
            url_key = "PatientDocs/"
        ElseIf String.IsNullOrEmpty(url_key) Then
            url_key = ""
        Else
            url_key = url_key & "/"
        End If
        Dim fileTypes() As String
        Dim notAllowedFileTypes As IEnumerable(Of String)
        FtpFilePath = url_key + txtPatientID.Value + "/PolicyCards"
        dbFunction = New ClassDbFunctions

        Try
            Try
                If FileUpload1.HasFile Then
                    If FileUpload1.HasFile Then
                        Dim fname As String = FileUpload1.FileName
                        ' sFileTypes must already be in ViewState; if it is absent, ToString
                        ' throws and the Catch reports "Failed to upload attachment." The list is
                        ' split on commas without trimming, so each entry must match the name's
                        ' end exactly apart from case.
                        fileTypes = Me.ViewState("sFileTypes").ToString.Split(",")
                        ' This holds the configured types the file name ends with; for "Card.PDF"
                        ' and ".pdf,.jpg" it yields ".pdf". When nothing matches, FirstOrDefault
                        ' returns Nothing, which VB string comparison treats as equal to "", so
                        ' the file is refused.
                        notAllowedFileTypes = fileTypes.Where(Function(f) fname.ToLower.EndsWith(f.ToLower)).Select(Function(f) f)
                        If notAllowedFileTypes.FirstOrDefault = "" Then
                            Me.RunScript("ShowError('Warning','Uploaded file type is not allowed');", False)
                            Return False
                        End If
                    Else
                        Return False
                    End If
                    ' The fourth argument is the patient folder that FileUpload hands to
                    ' FolderCreate, to be created first when the PolicyCards folder cannot be made
                    ' because its parent is missing.
                    If FileUpload(FileUpload1.FileName, sFilePath, FtpFilePath, url_key + "/" + txtPatientID.Value + "/") Then
                        spfile.InnerText = ""
                    Else

                        If FileUpload1.FileName <> "" Then
                            spfile.InnerText = "File Cannot be Uploaded."
                        Else
                            spfile.InnerText = "Please Attach a File."
                        End If
                        Return False
                    End If

                Else
                    FileUpload1.Focus()
                    Me.RunScript("ShowError('Warning','File cannot be blank');", False)
                    Return False
                End If
                Return True
            Catch ex As Exception
                Dim _genfun As GenFunction
                _genfun = New GenFunction
                _genfun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
                Me.RunScript("ShowError('Error','Failed to upload attachment.');", False)
                Return False
            End Try
        Finally
            ' Runs on every exit, including each Return and the Catch, so the registration button
            ' is re-enabled whether or not the upload worked.
            Me.RunScript("$('#btnRegistration').removeAttr('disabled');", False)
        End Try

    End Function
    ''' <summary>
    ''' Ensures the FTP folder exists, then saves the posted file into the local staging folder
    ''' under a timestamped name and updates the attachment preview. Returns False when FolderCreate
    ''' returns False or when an exception is caught and logged.
    ''' </summary>
    Private Function FileUpload(ByVal FileName As String, ByVal sFilePath As String, ByVal folderName As String, ByVal patientfolder As String) As Boolean
        Dim objInsurBLL As New InsuranceBLL
        Dim objInsurDTO As New InsuranceDto
        Dim dbFunction As New ClassDbFunctions
        Try
            Dim objSettings As New SettingsBLL
            Dim objHospitalSettingsDto As New HospitalSettingsDto
            ' FTP user, password and root path are read from the hospital settings on each call.
            objHospitalSettingsDto = objSettings.GetHospitalSettings()
            Dim words() As String = New String(2) {}
            If FolderCreate(folderName, objHospitalSettingsDto.FtpUserName, objHospitalSettingsDto.FtpPassword, objHospitalSettingsDto.FtpImagePath, patientfolder) Then
                ' Splits at the last dot, so "scan.v2.pdf" gives "scan.v2" and "pdf"; a dot at
                ' index 0, as in ".pdf", is not split.
                Dim FileExtensio As Integer = FileName.LastIndexOf(".")
                If FileExtensio > 0 Then
                    words(0) = FileName.Substring(0, FileExtensio)
                    words(1) = FileName.Substring(FileExtensio + 1)
                End If

                ' The stamp is day, month, year, 12-hour hour, minute and second digits, so
                ' "scan.pdf" becomes "scan_" plus fourteen digits plus ".pdf".
                Dim strFileWithDateTime As String = words(0) + "_" + DateTime.Now.ToString("ddMMyyyyhhmmss")
                If words.Length > 1 Then
                    strFileWithDateTime = strFileWithDateTime + "." + words(1)
                End If
                ' hdnSourse keeps the full staged path and hdnFileName the bare name, so later
                ' postbacks can find the file; lblFileName links to the same file through the
                ' site-relative Documents/Temp URL.
                FileUpload1.SaveAs(sFilePath + strFileWithDateTime)
                Me.hdnSourse.Value = sFilePath + strFileWithDateTime
                Me.hdnFileName.Value = strFileWithDateTime
                imgAttach.Visible = True
                imgRemove.Visible = True
                Dim extension As String = strFileWithDateTime
                ' The icon follows the final suffix, case-sensitively: .doc, .docx and .odt show
                ' the Word icon, .pdf shows the PDF icon, and anything else shows the image icon.
                If extension.EndsWith(".doc") Or extension.EndsWith(".docx") Or extension.EndsWith(".odt") Then
                    imgAttach.ImageUrl = "~/img/word32.png"
                ElseIf extension.EndsWith(".pdf") Then
                    imgAttach.ImageUrl = "~/img/PDF32.png"
                Else
                    imgAttach.ImageUrl = "~/img/image32.png"
                End If
                lblFileName.Text = strFileWithDateTime
                lblFileName.NavigateUrl = "~/Documents/Temp/" + strFileWithDateTime

            Else
                Return False
            End If
        Catch ex As Exception
            Dim _genfun As GenFunction
            _genfun = New GenFunction
            _genfun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
            Return False
        End Try
        Return True
    End Function
    ''' <summary>
    ''' Issues an FTP MKD for ftpPath/folder_name. Every path that does not throw ends in True, so
    ''' callers cannot learn from the result whether the folder was made; only non-WebException
    ''' errors escape.
    ''' </summary>
    Private Function FolderCreate(ByVal folder_name As String, ByVal userName As String, ByVal pass As String, ByVal ftpPath As String, ByVal patientfolder As String) As Boolean
        Try
            Dim ftpRequest As FtpWebRequest = FtpWebRequest.Create(ftpPath + "/" + folder_name)
            ftpRequest.Credentials = New NetworkCredential(userName, pass)
            ftpRequest.Method = WebRequestMethods.Ftp.MakeDirectory
            ftpRequest.KeepAlive = False
            Dim ftpResponse As FtpWebResponse = ftpRequest.GetResponse()
            ftpResponse.Close()
        Catch ex As WebException
            Dim response As FtpWebResponse = ex.Response
            ' A 550 reply covers both an existing folder and a missing parent, so the reply text
            ' is searched for the Windows and Unix missing-path messages to tell them apart.
            If response IsNot Nothing AndAlso response.StatusCode = FtpStatusCode.ActionNotTakenFileUnavailable Then
                response.Close()
                'a missing patient folder is created first, then the folder again; neither retries its parent.
                If folder_name <> patientfolder AndAlso (InStr(response.StatusDescription, "The system cannot find the path specified", CompareMethod.Binary) > 0 OrElse InStr(response.StatusDescription, "No such file or directory", CompareMethod.Binary) > 0) Then
                    ' The retry receives folder_name as its own patientfolder, so the guard's
                    ' first test is false there and a second 550 simply returns True; the result
                    ' of creating the patient folder is not checked.
                    FolderCreate(patientfolder, userName, pass, ftpPath, patientfolder)
                    Return FolderCreate(folder_name, userName, pass, ftpPath, folder_name)
                End If
                Return True
                'return true, directory may already exist. Not a problem.
            Else
                ' Other FTP failures are logged and fall through to Return True.
                If response IsNot Nothing Then response.Close()
                Dim _genfun As GenFunction
                _genfun = New GenFunction
                _genfun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
            End If
        End Try
        Return True
    End Function
    ''' <summary>
    ''' Sends a local file to the full FTP URL in FtpFileName in passive binary mode, reading it
    ''' wholly into memory first so ContentLength can be set. Returns True on success and False on a
    ''' 550 reply; any other WebException is logged and rethrown.
    ''' </summary>
    Private Function UploadFile(ByVal SourceFile As String, ByVal FtpFileName As String, ByVal ftpUserName As String, ByVal ftpPassword As String) As Boolean
        Try
            Dim request As FtpWebRequest = WebRequest.Create(FtpFileName)
            request.Method = WebRequestMethods.Ftp.UploadFile
            request.Credentials = New Net.NetworkCredential(ftpUserName, ftpPassword)
            request.UsePassive = True
            request.UseBinary = True
            request.KeepAlive = False

            Dim FileInBytes As Byte()
            Using filestream As New IO.FileStream(SourceFile, FileMode.Open)
                ' The buffer is sized from the stream length, and an empty file gives ReDim an
                ' upper bound of -1, which is an empty array. A file of 2 GB or more overflows
                ' CInt and throws OverflowException, which is not a WebException and so escapes.
                ReDim FileInBytes(CInt(filestream.Length) - 1)
                filestream.Read(FileInBytes, 0, CInt(filestream.Length))
                filestream.Flush()
                filestream.Close()
            End Using
            request.ContentLength = FileInBytes.Length
            Dim stream As System.IO.Stream = request.GetRequestStream()
            stream.Write(FileInBytes, 0, FileInBytes.Length)
            stream.Close()
            Dim response As FtpWebResponse = request.GetResponse()
            response.Close()
            Return True
        Catch ex As WebException
            Dim response As FtpWebResponse = ex.Response
            If response IsNot Nothing AndAlso response.StatusCode = FtpStatusCode.ActionNotTakenFileUnavailable Then
                response.Close()
                Return False
                'return false, the file was not uploaded.
            Else
                If response IsNot Nothing Then response.Close()
                Dim _genfun As GenFunction
                _genfun = New GenFunction
                _genfun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
                Throw
            End If
        End Try
    End Function
    ''' <summary>
    ''' Binds the linked patients for ptno to rptlinkedpatient; both branches bind the same table,
    ''' so an empty result clears rows from an earlier bind. With no Try, a failure in
    ''' GetLinkedPatient reaches the caller.
    ''' </summary>
    Private Sub linkedPatient(ByVal ptno As String)
        Dim dtlinked As New DataTable
        Dim objPtn As New RegistrationBLL
        dtlinked = objPtn.GetLinkedPatient(ptno)
        If dtlinked.Rows.Count > 0 Then
            rptlinkedpatient.DataSource = dtlinked
            rptlinkedpatient.DataBind()
        Else
            rptlinkedpatient.DataSource = dtlinked
            rptlinkedpatient.DataBind()

        End If

    End Sub

    ''' <summary>
    ''' Page method returning the settings' flags for consult fee, admission fee, advance booking,
    ''' special fee and token entry, each as the column's text. No settings row gives an empty
    ''' dictionary and an exception gives Nothing, so the client must handle both.
    ''' </summary>
    <WebMethod()> _
    Public Shared Function Enableediting(ByVal paramData As Dictionary(Of String, String)) As Dictionary(Of String, String)
        Dim Dic As New Dictionary(Of String, String)
        Dim _genfun As New GenFunction
        Try
            Dim objCheck As New RegistrationBLL
            Dim dtcheck As DataTable
            dtcheck = objCheck.GetPatientRegistrationDetails
            If dtcheck.Rows.Count > 0 Then
                Dic.Add("consult", dtcheck.Rows(0).Item("OPC_MODIFYCONSULT").ToString)
                Dic.Add("Regamnt", dtcheck.Rows(0).Item("OPC_MODIFYADMFEES").ToString)
                Dic.Add("advbook", dtcheck.Rows(0).Item("OPC_MODIFYADVBOOK").ToString)
                Dic.Add("spclfee", dtcheck.Rows(0).Item("OPC_MODIFYSPLFEE").ToString)
                Dic.Add("token", dtcheck.Rows(0).Item("OPC_TOKENENTRY").ToString)
            End If
            Return Dic
        Catch ex As Exception
            _genfun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
            Return Nothing
        End Try
    End Function


    ''' <summary>
    ''' Counterpart of AttachCard where the caller supplies the file name and the FileUpload
    ''' control, and the target folder is IDCards. Validation, messages and the re-enable in Finally
    ''' work as in AttachCard, except that a blank name does not move focus.
    ''' </summary>
    Function AttachIDCard(ByVal fname As String, ByVal fup As System.Web.UI.WebControls.FileUpload) As Boolean
        Dim objD As New PhyFileBLL
        Dim dtupadte As New DataTable
        Dim dbFunction As ClassDbFunctions
        If Not Directory.Exists(Server.MapPath(".") & "\..\Documents\Temp\") Then
            Directory.CreateDirectory(Server.MapPath(".") & "\..\Documents\Temp\")
        End If

        Dim sFilePath As String = Server.MapPath(".") & "\..\Documents\Temp\"
        Dim FtpFilePath As String
        Dim url_key As String
        url_key = System.Configuration.ConfigurationManager.AppSettings("PatientFileFolder")
        If IsNothing(url_key) Then
            url_key = "PatientDocs/"
        ElseIf String.IsNullOrEmpty(url_key) Then
            url_key = ""
        Else
            url_key = url_key & "/"
        End If
        Dim fileTypes() As String
        Dim notAllowedFileTypes As IEnumerable(Of String)
        ' This path ends in a slash, unlike the PolicyCards one; the patient folder passed below
        ' is prefix plus ID plus slash, for example "PatientDocs/P1/".
        FtpFilePath = url_key + txtPatientID.Value + "/IDCards/"
        dbFunction = New ClassDbFunctions

        Try
            Try
                If fname <> "" Then
                    If fname <> "" Then
                        Dim FileName As String = fname
                        fileTypes = Me.ViewState("sFileTypes").ToString.Split(",")
                        notAllowedFileTypes = fileTypes.Where(Function(f) FileName.ToLower.EndsWith(f.ToLower)).Select(Function(f) f)
                        If notAllowedFileTypes.FirstOrDefault = "" Then
                            Me.RunScript("ShowError('Warning','Uploaded file type is not allowed');", False)
                            Return False
                        End If
                    Else
                        Return False
                    End If
                    If FileUploadID(fname, sFilePath, FtpFilePath, url_key + txtPatientID.Value + "/", fup) Then
                        spfile.InnerText = ""
                    Else

                        If fname <> "" Then
                            spfile.InnerText = "File Cannot be Uploaded."
                        Else
                            spfile.InnerText = "Please Attach a File."
                        End If
                        Return False
                    End If

                Else
                    Me.RunScript("ShowError('Warning','File cannot be blank');", False)
                    Return False
                End If
                Return True
            Catch ex As Exception
                Dim _genfun As GenFunction
                _genfun = New GenFunction
                _genfun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
                Me.RunScript("ShowError('Error','Failed to upload attachment.');", False)
                Return False
            End Try
        Finally
            Me.RunScript("$('#btnRegistration').removeAttr('disabled');", False)
        End Try

    End Function
    ''' <summary>
    ''' Same staging as FileUpload but for the passed control: it calls FolderCreateID, saves
    ''' through fup and writes hdnSourseIDCard and hdnFileNameIDCard, leaving the preview image and
    ''' link untouched.
    ''' </summary>
    Private Function FileUploadID(ByVal FileName As String, ByVal sFilePath As String, ByVal folderName As String, ByVal patientfolder As String, ByVal fup As System.Web.UI.WebControls.FileUpload) As Boolean
        Dim objInsurBLL As New InsuranceBLL
        Dim objInsurDTO As New InsuranceDto
        Dim dbFunction As New ClassDbFunctions
        Try
            Dim objSettings As New SettingsBLL
            Dim objHospitalSettingsDto As New HospitalSettingsDto
            objHospitalSettingsDto = objSettings.GetHospitalSettings()
            Dim words() As String = New String(2) {}
            If FolderCreateID(folderName, objHospitalSettingsDto.FtpUserName, objHospitalSettingsDto.FtpPassword, objHospitalSettingsDto.FtpImagePath, patientfolder) Then
                Dim FileExtensio As Integer = FileName.LastIndexOf(".")
                If FileExtensio > 0 Then
                    words(0) = FileName.Substring(0, FileExtensio)
                    words(1) = FileName.Substring(FileExtensio + 1)
                End If
                Dim Filename1 As String = words(0)

                ' Only spaces are removed, even when the test matched on an underscore: "my
                ' id_card" becomes "myid_card", and its underscore stays before the timestamp's
                ' own underscore.
                If Filename1.Contains(" ") Or Filename1.Contains("_") Then
                    Dim Filename2 As String = Filename1.Replace(" ", "")
                    words(0) = Filename2
                End If

                Dim strFileWithDateTime As String = words(0) + "_" + DateTime.Now.ToString("ddMMyyyyhhmmss")
                If words.Length > 1 Then
                    strFileWithDateTime = strFileWithDateTime + "." + words(1)
                End If
                fup.SaveAs(sFilePath + strFileWithDateTime)
                Me.hdnSourseIDCard.Value = sFilePath + strFileWithDateTime
                Me.hdnFileNameIDCard.Value = strFileWithDateTime

            Else
                Return False
            End If
        Catch ex As Exception
            Dim _genfun As GenFunction
            _genfun = New GenFunction
            _genfun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
            Return False
        End Try
        Return True
    End Function

End Class
