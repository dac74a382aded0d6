Imports System.Globalization
Imports System.IO
Imports System.Net
Imports System.Web
Imports System.Web.UI

''' <summary>
''' The page's shared helpers: client script, the error log, dates, the signed-in session and FTP uploads.
''' </summary>
Public Class GenFunction
    Private Shared ReadOnly LogLock As New Object

    ''' <summary>Registers client script on the page; with addScriptTag it runs once the document is ready.</summary>
    Public Sub RunScript(ByVal page As Page, ByVal script As String, ByVal addScriptTag As Boolean)
        If addScriptTag Then
            script = "$(document).ready(function() { " & script & "});"
        End If
        ScriptManager.RegisterClientScriptBlock(page, page.GetType(), Guid.NewGuid().ToString(), script, True)
    End Sub

    ''' <summary>Appends the message and the exception to Logs/ErrorLog.txt under the application's folder.</summary>
    Public Sub AddToLogFile(ByVal message As String, ByVal ex As Exception, Optional ByVal source As String = "", Optional ByVal detail As String = "")
        Dim folder As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Logs")
        Directory.CreateDirectory(folder)
        SyncLock LogLock
            File.AppendAllText(Path.Combine(folder, "ErrorLog.txt"), DateTime.Now.ToString("dd/MM/yyyy HH:mm:ss") & " " & message & " " & source & " " & detail & vbCrLf & If(ex Is Nothing, "", ex.ToString() & vbCrLf))
        End SyncLock
    End Sub

    ''' <summary>Reads text in the given format into the date; False when it does not fit.</summary>
    Public Function ConvertToDate(ByVal text As String, ByRef value As Date, ByVal format As String) As Boolean
        Return Date.TryParseExact(text, format, CultureInfo.InvariantCulture, DateTimeStyles.None, value)
    End Function

    Public Function GetDateString(ByVal value As Date, ByVal format As String) As String
        Return value.ToString(format, CultureInfo.InvariantCulture)
    End Function

    ''' <summary>Sends a request with no signed-in user to the sign-in, which returns to this page, and ends the request
    ''' without aborting the thread (under Mono an abort that the page catches is at times lost); False then.</summary>
    Public Function CheckSession() As Boolean
        Dim context As HttpContext = HttpContext.Current
        If context.Session("UserCode") IsNot Nothing Then Return True
        context.Response.Redirect("~/SignIn.ashx?ReturnUrl=" & HttpUtility.UrlEncode(context.Request.RawUrl), False)
        context.ApplicationInstance.CompleteRequest()
        Return False
    End Function

    Public Function GetClientIPAddress() As String
        Dim request As HttpRequest = HttpContext.Current.Request
        Return If(request.ServerVariables("HTTP_X_FORWARDED_FOR"), request.UserHostAddress)
    End Function

    ''' <summary>Creates each folder of the path under the FTP root; one that exists already is no failure.</summary>
    Public Function FtpCreateFolder(ByVal ftpPath As String, ByVal userName As String, ByVal password As String, ByVal folderPath As String) As Boolean
        Dim current As String = ftpPath
        For Each folder As String In folderPath.Split(New Char() {"/"c}, StringSplitOptions.RemoveEmptyEntries)
            current = current & "/" & folder
            Dim request As FtpWebRequest = CType(WebRequest.Create(current), FtpWebRequest)
            request.Credentials = New NetworkCredential(userName, password)
            request.Method = WebRequestMethods.Ftp.MakeDirectory
            request.KeepAlive = False
            Try
                request.GetResponse().Close()
            Catch ex As WebException
                Dim response As FtpWebResponse = TryCast(ex.Response, FtpWebResponse)
                If response IsNot Nothing Then response.Close()
                If response Is Nothing OrElse response.StatusCode <> FtpStatusCode.ActionNotTakenFileUnavailable Then
                    AddToLogFile("Method : FtpCreateFolder , Exception: " & ex.Message, ex, "", "")
                    Return False
                End If
            End Try
        Next
        Return True
    End Function

    Public Function FtpUploadFile(ByVal content() As Byte, ByVal ftpFileName As String, ByVal userName As String, ByVal password As String) As Boolean
        Dim request As FtpWebRequest = CType(WebRequest.Create(ftpFileName), FtpWebRequest)
        request.Method = WebRequestMethods.Ftp.UploadFile
        request.Credentials = New NetworkCredential(userName, password)
        request.UseBinary = True
        request.KeepAlive = False
        Using stream As Stream = request.GetRequestStream()
            stream.Write(content, 0, content.Length)
        End Using
        request.GetResponse().Close()
        Return True
    End Function

End Class
