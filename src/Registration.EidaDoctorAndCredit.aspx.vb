Imports Cylaza.Mediware.CAS.Core
Imports Cylaza.Mediware.CAS.Domain
Imports System.Data
Imports System.Collections.Generic
Imports System.Linq
Imports System.Net
Imports System.Text
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls
Imports System.Web.Services
Imports System.Web.Script.Serialization
Imports System.Xml
Imports System.Data.OleDb
Imports System.IO

Partial Class Registration
    Inherits System.Web.UI.Page
    Implements System.Web.SessionState.IRequiresSessionState

#Region "Declare WebControls"

#End Region

    ''' <summary>
    ''' Creates the FTP directory ftpPath/folder_name and reports success as True. A 550 reply
    ''' counts as the directory already existing, unless its text says the path was not found; then
    ''' patientfolder is created first and folder_name is retried. Each recursive call passes its
    ''' own folder name as patientfolder, so inner calls cannot recurse again. Example: folder_name
    ''' "P1/Doc" with patientfolder "P1" absent gets 550 path-not-found, so "P1" is made, then
    ''' "P1/Doc".
    ''' </summary>
    Private Function FolderCreateID(ByVal folder_name As String, ByVal userName As String, ByVal pass As String, ByVal ftpPath As String, ByVal patientfolder As String) As Boolean
        Try

            Dim request As FtpWebRequest = CType(WebRequest.Create(ftpPath & "/" & folder_name), FtpWebRequest)

            request.Credentials = New NetworkCredential(userName, pass)
            request.Method = WebRequestMethods.Ftp.MakeDirectory
            ' With KeepAlive off, the control connection closes after this command, so each
            ' recursive retry below opens its own connection.
            request.KeepAlive = False
            Dim Res As FtpWebResponse = CType(request.GetResponse(), FtpWebResponse)
            Res.Close()
        Catch ex As System.Net.WebException
            Dim _genfun As GenFunction
            ' The server reply, if any, travels on the exception. It is Nothing for failures such
            ' as connection errors, where no FTP status came back.
            Dim Res As FtpWebResponse = CType(ex.Response, FtpWebResponse)

            If Res IsNot Nothing Then Res.Close()
            If Res IsNot Nothing AndAlso Res.StatusCode = FtpStatusCode.ActionNotTakenFileUnavailable Then
                ' The two missing-path wordings are matched case-sensitively. Any other 550 text
                ' falls to the Else and counts as success.
                If folder_name <> patientfolder AndAlso (InStr(Res.StatusDescription, "The system cannot find the path specified", CompareMethod.Binary) > 0 OrElse InStr(Res.StatusDescription, "No such file or directory", CompareMethod.Binary) > 0) Then
                    If Me.FolderCreateID(patientfolder, userName, pass, ftpPath, patientfolder) Then
                        If Me.FolderCreateID(folder_name, userName, pass, ftpPath, folder_name) Then
                            Return True
                        End If
                    Else
                        Return True
                    End If
                Else
                    Return True
                End If
            End If
            ' Failures other than the handled 550 cases are logged. Only a WebException with no
            ' server response returns False; one that carries a response goes on to the final
            ' Return True.
            If Res IsNot Nothing Then Res.Close()
            _genfun = New GenFunction
            _genfun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & Web.HttpContext.Current.Request.RawUrl, ex, "", "")
            If Res Is Nothing Then Return False
        End Try

        Return True
    End Function

    ''' <summary>
    ''' Prefills the entry row from the pending visit requisition identified by vsreqslno. Cross
    ''' consultation is ticked even when no requisition row is found.
    ''' </summary>
    Private Sub GetVisitrequistion(ByVal vsreqslno As String)
        Dim _registrationBLL As New RegistrationBLL
        Dim dt As DataTable
        dt = _registrationBLL.GetPendingvistRequisition(vsreqslno)
        chkcrosscnsltn.Checked = True
        If dt.Rows.Count > 0 Then
            Dim ctrl As Control

            ' The last control in the repeater's collection is the row after all items. Its first
            ' child holds the entry inputs, so FindControl there reaches the doctor, department
            ' and session fields.
            ctrl = RptRegistration.Controls(RptRegistration.Controls.Count - 1).Controls(0)

            CType(ctrl.FindControl("txtDoctor"), HtmlInputText).Value = dt.Rows(0).Item("DOC_NAME").ToString()
            ' The doctor code goes into two hidden fields. CheckDoctorSchedule reads
            ' hidFootDoCode, so both must stay in step.
            CType(ctrl.FindControl("hdfFootDoctor"), HtmlInputHidden).Value = dt.Rows(0).Item("do_code").ToString()
            CType(ctrl.FindControl("hidFootDoCode"), HtmlInputHidden).Value = dt.Rows(0).Item("do_code").ToString()
            CType(ctrl.FindControl("txtdepartment"), HtmlInputText).Value = dt.Rows(0).Item("DPC_DESC").ToString()
            CType(ctrl.FindControl("hdndpcode"), HtmlInputHidden).Value = dt.Rows(0).Item("DP_CODE").ToString()
            ' The session is cleared and focused so the user picks a session for the prefilled
            ' doctor.
            CType(ctrl.FindControl("txtSession"), HtmlInputText).Value = ""
            CType(ctrl.FindControl("txtSession"), HtmlInputText).Focus()
            ctrl = Nothing
        End If

    End Sub

    ''' <summary>
    ''' Fills the entry row with the department, time or token, matching session and doctor for
    ''' doCode, taking the Time or Token query-string value. An empty doctor table or an absent
    ''' query value throws inside the Try and is only logged, which can leave the row partly filled.
    ''' </summary>
    Private Sub LoadDoctorDetails(ByVal doCode As String)

        Try
            Dim dt As New DataTable
            dt = _registrationBLL.GetDoctorDetails(doCode)
            Dim tempTime As String
            ' hdntimeortoken "T" selects time-based appointments; any other value is treated as
            ' token-based.
            If hdntimeortoken.Value = "T" Then
                tempTime = Request("Time")
            Else
                tempTime = Request("Token")
            End If
            Dim dtSessions As New DataTable
            Dim _curControl As Control
            _curControl = RptRegistration.Controls(RptRegistration.Controls.Count - 1).Controls(0)
            CType(_curControl.FindControl("txtdepartment"), HtmlInputText).Value = dt.Rows(0).Item("DPC_DESC").ToString()
            CType(_curControl.FindControl("hdndpcode"), HtmlInputHidden).Value = dt.Rows(0).Item("DP_CODE").ToString()
            CType(_curControl.FindControl("txtTimeOrToken"), HtmlInputText).Value = tempTime.ToString()
            ' In token mode the session lookup is narrowed by the session code in hfSessionCode.
            ' In time mode it uses the time alone.
            If hdntimeortoken.Value = "T" Then
                dtSessions = _registrationBLL.GetSessionForAppointment(tempTime.ToString(), "")
            Else
                dtSessions = _registrationBLL.GetSessionForAppointment(tempTime.ToString(), hfSessionCode.Value)
            End If

            ' When no session matches, the session fields keep their earlier values.
            If dtSessions.Rows.Count > 0 Then
                CType(_curControl.FindControl("txtSession"), HtmlInputText).Value = dtSessions.Rows(0).Item("Csc_Desc").ToString()
                CType(_curControl.FindControl("hidFootSession"), HtmlInputHidden).Value = dtSessions.Rows(0).Item("Cs_Code").ToString()
                CType(_curControl.FindControl("hdffootSessionCode"), HtmlInputHidden).Value = dtSessions.Rows(0).Item("Cs_Code").ToString()
            End If


            CType(_curControl.FindControl("txtDoctor"), HtmlInputText).Value = dt.Rows(0).Item("DOC_NAME").ToString()
            CType(_curControl.FindControl("hidFootDoCode"), HtmlInputHidden).Value = dt.Rows(0).Item("DO_CODE").ToString()

            CType(_curControl.FindControl("hdfFootDoctor"), HtmlInputHidden).Value = dt.Rows(0).Item("DO_CODE").ToString()
            _curControl = Nothing
        Catch ex As Exception
            _genfun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & Web.HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub

    ''' <summary>
    ''' Returns False and shows a warning when a doctor has no schedule for the date, hospital and
    ''' counter held in hfDocDate, hfmhcode and hfopdcCode. Mode "C" checks the doctor in the entry
    ''' row, and "S" checks each repeater item; any other mode passes. The check runs only for
    ''' appointment requests or when a booking number is present, and only under time-based
    ''' appointment mode.
    ''' </summary>
    Private Function CheckDoctorSchedule(ByVal mode As String) As Boolean
        Dim _settings As New HospitalSettingsDto
        Dim _settingsBLL As New SettingsBLL
        _settings = _settingsBLL.GetHospitalSettings
        ' mode is common for common consultaion time validation
        ' mode is singlle for single consulatation time caht
        If (Request("From") = "Appointment" Or Request("From") = "Appm") Or hdnbkslno.Value.Trim <> "" Then
            If mode = "C" Then
                Dim _curControl As Control
                _curControl = RptRegistration.Controls(RptRegistration.Controls.Count - 1).Controls(0)

                ' An empty doctor code in the entry row skips the lookup, so mode "C" passes when
                ' no doctor is chosen.
                If CType(_curControl.FindControl("hidFootDoCode"), HtmlInputHidden).Value <> "" Then
                    Dim _doCODE As String = CType(_curControl.FindControl("hidFootDoCode"), HtmlInputHidden).Value
                    Dim _registrationBLLS As New RegistrationBLL
                    Dim _result As Integer
                    If _settings.AppointmentMode = HospitalSettingsDto.AppointmentModes.Time Then
                        ' CDate parses hfDocDate with the current culture. A result of 0 is read
                        ' as no schedule.
                        _result = _registrationBLLS.GetDoctorScheduleTimeBased(CDate(hfDocDate.Value), hfmhcode.Value, hfopdcCode.Value, _doCODE)
                        If _result = 0 Then
                            _genfun.RunScript(Me, "ShowError('Warning','No schedule for doctor');", False)
                            Return False
                        End If
                    End If
                End If
                _curControl = Nothing
            ElseIf mode = "S" Then
                Dim i As Integer
                With RptRegistration
                    ' The loop stops at the first doctor without a schedule, so later items are
                    ' not checked and only one warning appears.
                    For i = 0 To RptRegistration.Items.Count - 1
                        Dim _doCODE As String = CType(.Items(i).FindControl("hidDoCode"), HtmlInputHidden).Value
                        Dim _registrationBLLS As New RegistrationBLL
                        Dim _result As Integer
                        If _settings.AppointmentMode = HospitalSettingsDto.AppointmentModes.Time Then
                            _result = _registrationBLLS.GetDoctorScheduleTimeBased(CDate(hfDocDate.Value), hfmhcode.Value, hfopdcCode.Value, _doCODE)
                            If _result = 0 Then
                                _genfun.RunScript(Me, "ShowError('Warning','No schedule for doctor');", False)
                                Return False
                            End If
                        End If
                    Next
                End With
            End If
        End If
        Return True
    End Function

#Region "EIDA Reader Interface"

    ''' <summary>
    ''' Page method called from script to read card data exported to a temporary XML file. The file
    ''' is EID_ plus the filename parameter, under Documents\Temp beside the application folder.
    ''' Returns eight node values joined by "#", or an empty string on any failure.
    ''' </summary>
    <WebMethod()>
    Public Shared Function EIDAInterface(ByVal paramData As Dictionary(Of String, String)) As String

        Dim dataStr As String

        Try


            Dim XMLDoc As XmlDocument = New XmlDocument()
            ' Clearing the resolver stops Load from fetching external DTDs or entities referenced
            ' by the file.
            XMLDoc.XmlResolver = Nothing

            Dim baseFolder As String = System.IO.Path.GetFullPath(HttpContext.Current.Server.MapPath("..") & "\Documents\Temp\")
            ' GetFullPath resolves any ".." in the supplied filename before the prefix test. A
            ' name that climbs out of the Temp folder therefore yields a path outside baseFolder
            ' and an empty result.
            Dim path As String = System.IO.Path.GetFullPath(baseFolder & "EID_" & paramData("filename") & ".xml")
            If Not path.StartsWith(baseFolder, StringComparison.OrdinalIgnoreCase) Then
                Return ""
            End If
            XMLDoc.Load(path)

            ' Takes child nodes 1 through 7 and 9 of the root element EmiratesID, skipping 0 and
            ' 8. A root with fewer than ten children raises, and the Catch returns "".
            dataStr = XMLDoc.Item("EmiratesID").ChildNodes(1).InnerText + "#" + XMLDoc.Item("EmiratesID").ChildNodes(2).InnerText + "#" + XMLDoc.Item("EmiratesID").ChildNodes(3).InnerText + "#" + XMLDoc.Item("EmiratesID").ChildNodes(4).InnerText + "#" + XMLDoc.Item("EmiratesID").ChildNodes(5).InnerText + "#" + XMLDoc.Item("EmiratesID").ChildNodes(6).InnerText + "#" + XMLDoc.Item("EmiratesID").ChildNodes(7).InnerText + "#" + XMLDoc.Item("EmiratesID").ChildNodes(9).InnerText


        Catch ex As Exception
            dataStr = ""
        End Try

        Return dataStr


    End Function

    ''' <summary>
    ''' Uploads the local file FileName to the FTP folder sFtpPath under a new name, then deletes
    ''' the local file. Returns False only when an exception occurs, including a rethrown upload
    ''' failure; in that case the local file is not deleted.
    ''' </summary>
    Private Function FileUploadEIDA(ByVal FtpUserName As String, ByVal FtpPassword As String, ByVal FileName As String, ByVal sFilePath As String, ByVal sFtpPath As String) As Boolean

        Try
            Dim str() As String = FileName.Split(".")
            ' The name is the patient ID, an underscore and a timestamp to the second, with a
            ' 12-hour hour field. Example: patient "P100" and "scan.jpg" give "P100_" plus the
            ' timestamp plus ".jpg".
            Dim name As String = txtPatientID.Value + "_" + Date.Now.ToString("ddMMyyyyhhmmss")

            ' Only the piece after the first dot is kept, so "a.b.jpg" ends in ".b". A name
            ' without a dot gets no extension.
            If str.Length > 1 Then
                name = name + "." + str(1)
            End If
            ' The generated name is kept in ViewState so a later postback can refer to the
            ' uploaded file.
            ViewState("SaveFileName") = name
            If FolderCreateEIDA(sFtpPath, FtpUserName, FtpPassword) Then
                ' sFtpPath is joined directly to the name, so it needs its trailing slash.
                UploadFileEIDA(FileName, sFtpPath + name, FtpUserName, FtpPassword)
            End If

            ' Deletion runs whether or not the folder step allowed the upload.
            File.Delete(FileName)

        Catch ex As Exception
            Dim _genfun As GenFunction
            _genfun = New GenFunction
            _genfun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & Web.HttpContext.Current.Request.RawUrl, ex, "", "")
            Return False
        End Try
        Return True


    End Function


    ''' <summary>
    ''' Creates the directory at ftpPath. Every path through this method returns True: a 550 reply
    ''' is taken as the directory already existing, and other failures are only logged.
    ''' </summary>
    Private Function FolderCreateEIDA(ByVal ftpPath As String, ByVal userName As String, ByVal pass As String) As Boolean
        Try
            Dim request As FtpWebRequest = CType(WebRequest.Create(ftpPath), FtpWebRequest)
            request.Credentials = New NetworkCredential(userName, pass)
            request.Method = WebRequestMethods.Ftp.MakeDirectory
            request.KeepAlive = False
            Dim Res As FtpWebResponse = CType(request.GetResponse(), FtpWebResponse)
            Res.Close()
        Catch ex As System.Net.WebException
            Dim _genfun As GenFunction
            Dim Res As FtpWebResponse = CType(ex.Response, FtpWebResponse)
            If Res IsNot Nothing AndAlso Res.StatusCode = FtpStatusCode.ActionNotTakenFileUnavailable Then
                Res.Close()
                Return True
            End If
            If Res IsNot Nothing Then Res.Close()
            _genfun = New GenFunction
            _genfun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & Web.HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
        Return True

    End Function

    ''' <summary>
    ''' Sends SourceFile to FtpFileName in binary passive mode as one write of the whole file, read
    ''' into memory first. A WebException is logged and rethrown, so FileUploadEIDA's handler turns
    ''' it into False. File read errors propagate without being logged here.
    ''' </summary>
    Private Function UploadFileEIDA(ByVal SourceFile As String, ByVal FtpFileName As String, ByVal ftpUserName As String, ByVal ftpPassword As String) As Boolean

        Try
            Dim request As FtpWebRequest = CType(WebRequest.Create(FtpFileName), FtpWebRequest)
            request.Method = WebRequestMethods.Ftp.UploadFile
            request.Credentials = New NetworkCredential(ftpUserName, ftpPassword)
            request.UsePassive = True
            request.UseBinary = True
            request.KeepAlive = False

            Dim fileContents() As Byte
            Using sourceStream As FileStream = New FileStream(SourceFile, FileMode.Open)
                ' ReDim to Length - 1 gives exactly Length bytes, because VB array bounds are
                ' inclusive.
                ReDim fileContents(CInt(sourceStream.Length) - 1)
                sourceStream.Read(fileContents, 0, sourceStream.Length)
                sourceStream.Flush()
                sourceStream.Close()
            End Using
            ' ContentLength is set before GetRequestStream, which starts the transfer.
            request.ContentLength = fileContents.Length
            Using requestStream As Stream = request.GetRequestStream()
                requestStream.Write(fileContents, 0, fileContents.Length)
                requestStream.Close()
            End Using
            Dim response As FtpWebResponse = CType(request.GetResponse(), FtpWebResponse)
            response.Close()
            Return True
        Catch ex As WebException

            Dim response As FtpWebResponse = CType(ex.Response, FtpWebResponse)
            Dim _genfun As GenFunction
            _genfun = New GenFunction
            _genfun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & Web.HttpContext.Current.Request.RawUrl, ex, "", "")
            Throw
        End Try

    End Function

    ''' <summary>
    ''' Deletes ftpUrl/FileName and returns True only for a FileActionOK reply. Any exception,
    ''' including one for a missing file, gives False.
    ''' </summary>
    Private Function DeleteFtpFileEIDA(ByVal ftpUrl As String, ByVal UserName As String, ByVal Password As String, ByVal FileName As String) As Boolean
        Try
            Dim request As FtpWebRequest = CType(WebRequest.Create(ftpUrl & "/" & FileName), FtpWebRequest)
            request.Method = WebRequestMethods.Ftp.DeleteFile
            request.Credentials = New NetworkCredential(UserName, Password)
            Dim Res As FtpWebResponse = CType(request.GetResponse(), FtpWebResponse)
            Res.Close()
            ' File is deleted 
            If Res.StatusCode = FtpStatusCode.FileActionOK Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function

#End Region

    ''' <summary>
    ''' Page method that returns an HTML table of the patient's pending visits, with serial number,
    ''' date, visit number, doctor and fee. When rows exist, "success" is "True" and "Detail" holds
    ''' the markup; with no rows, "success" carries a message instead. A missing "ptno" key throws
    ''' from the indexer, so the Catch answers with the doctor-details message.
    ''' </summary>
    <WebMethod()>
    Public Shared Function GetPendingVisitDetails(ByVal paramData As Dictionary(Of String, String)) As Dictionary(Of String, String)
        Dim _genFun As GenFunction
        Dim _OPBillBLL As New OPBillBLL
        Dim _codDtls As New Dictionary(Of String, String)
        Dim sb As New StringBuilder
        Dim date_value As New DateTime
        Dim tempDate As String

        Dim dt As New DataTable
        _genFun = New GenFunction
        Try
            If Not IsNothing(paramData("ptno")) Then
                Dim _registrationBLL As New RegistrationBLL
                dt = _registrationBLL.GetPendingVisitDetails(paramData("ptno").ToString())
                If dt.Rows.Count > 0 Then
                    sb.AppendLine("<table id='tblVisit' border='0' cellspacing='0' cellpadding='4' class='CommonTable dataTable' style = 'margin-left: 0px; width:100%;'><thead> ")
                    sb.AppendLine("<tr role='row'> <th class='TAL W2'>Sl#</th><th class='TAL W2'>Visit Date</th><th class='TAL W2'>Visit No</th>")
                    sb.AppendLine("<th class='TAL W2'>Doctor</th>")

                    sb.AppendLine("<th class='TAL W2'>Fees</th></thead><tbody>")


                    For i As Integer = 0 To dt.Rows.Count - 1
                        sb.AppendLine("<tr><td class='TAL W2'>" & (i + 1).ToString & "</td>")
                        ' DBNull dates become "" so the row still gets a date cell.
                        tempDate = CType(IIf(IsDBNull(dt.Rows(i).Item("Vsd_Date")) = True, "", dt.Rows(i).Item("Vsd_Date")), String)
                        If tempDate <> "" Then
                            ' ConvertToDate's result is not used. The cell text comes from
                            ' GetDateString applied to the raw column value.
                            _genFun.ConvertToDate(tempDate, date_value, "dd/MM/yyyy")
                            sb.AppendLine("<td class='TAL W2'>" & _genFun.GetDateString(dt.Rows(i).Item("Vsd_Date"), "dd/MM/yyyy") & "</td>")
                        Else
                            ' The doubled quote inside the literal writes one double-quote
                            ' character into the cell.
                            sb.AppendLine("<td class='TAL W2'>""</td>")
                        End If


                        sb.AppendLine("<td class='TAL W2'>" & IIf(dt.Rows(i).Item("Vs_No").ToString <> "", dt.Rows(i).Item("Vs_No").ToString, "") & "</td>")


                        sb.AppendLine("<td class='TAL W2'>" & IIf(dt.Rows(i).Item("Doctor").ToString <> "", dt.Rows(i).Item("Doctor").ToString, "") & "</td>")


                        sb.AppendLine("<td class='TAL W2'>" & IIf(dt.Rows(i).Item("Fees").ToString <> "", dt.Rows(i).Item("Fees").ToString, "") & "</td>")

                    Next

                    ' Under VB's implicit conversion, the Boolean True is stored as the string
                    ' "True".
                    _codDtls.Add("success", True)
                    _codDtls.Add("Detail", sb.ToString)

                Else
                    _codDtls.Add("success", "No pending visit details found..")
                End If
            Else
                _codDtls.Add("success", "No pending visit details found..")
            End If

            Return _codDtls

        Catch ex As Exception
            _codDtls.Add("success", "No Doctor details found..")

            _genFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & Web.HttpContext.Current.Request.RawUrl, ex, "", "")
            Return _codDtls
        End Try
    End Function

#Region "Credit Limit Checking"

    ''' <summary>
    ''' Page method that asks OPBillBLL whether a customer credit amount fits its limit on the visit
    ''' date. Both success and failure answer "success" = "True". The caller tells them apart by
    ''' "msg", which holds either the business result or the exception text.
    ''' </summary>
    <WebMethod()>
    Public Shared Function CustomerCreditLimitChecking(ByVal paramData As Dictionary(Of String, String)) As Dictionary(Of String, String)
        Dim _codDtls As New Dictionary(Of String, String)
        Dim _OPBillBLL As New OPBillBLL
        Dim date_value As New DateTime
        Dim Message As String = ""
        Dim _genFun As New GenFunction
        ' The date and amount are parsed before the Try. A missing key or an unparsable amount
        ' therefore leaves the method as an exception rather than a msg entry.
        _genFun.ConvertToDate(paramData("visitdate"), date_value, "dd/MM/yyyy")
        Dim CuCode As String = paramData("cucode")
        Dim Clamount As Double = Convert.ToDouble(paramData("cramount"))
        Try
            Dim Result As String = _OPBillBLL.CustomerCreditLimitChecking(CuCode, date_value, Clamount)
            _codDtls.Add("success", "True")
            _codDtls.Add("msg", Result)
            Return _codDtls
        Catch ex As Exception
            _genFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & Web.HttpContext.Current.Request.RawUrl, ex, "", "")
            _codDtls.Add("success", "True")
            _codDtls.Add("msg", ex.Message)
            Return _codDtls
        End Try
    End Function

    ''' <summary>
    ''' Checks the limit per patient rather than per customer and also passes the previously used
    ''' amount Prvcramount. Its parsing and reply shape match CustomerCreditLimitChecking.
    ''' </summary>
    <WebMethod()>
    Public Shared Function PatientCreditLimitChecking(ByVal paramData As Dictionary(Of String, String)) As Dictionary(Of String, String)
        Dim _codDtls As New Dictionary(Of String, String)
        Dim _OPBillBLL As New OPBillBLL
        Dim date_value As New DateTime
        Dim Message As String = ""
        Dim _genFun As New GenFunction
        Dim PtNo As String = paramData("ptno")
        _genFun.ConvertToDate(paramData("visitdate"), date_value, "dd/MM/yyyy")
        Dim CuCode As String = paramData("cucode")
        Dim Clamount As Double = Convert.ToDouble(paramData("cramount"))
        Dim PrvClamount As Double = Convert.ToDouble(paramData("Prvcramount"))
        Try
            Dim Result As String = _OPBillBLL.PatientCreditLimitChecking(PtNo, CuCode, date_value, Clamount, PrvClamount)
            _codDtls.Add("success", "True")
            _codDtls.Add("msg", Result)
            Return _codDtls
        Catch ex As Exception
            _genFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & Web.HttpContext.Current.Request.RawUrl, ex, "", "")
            _codDtls.Add("success", "True")
            _codDtls.Add("msg", ex.Message)
            Return _codDtls
        End Try
    End Function

#End Region

End Class
