Imports System.Net
Imports System.Text
Imports System.Text.RegularExpressions
Imports System.Web

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' A browser for the started site (README): keeps the session cookie, signs in, and posts the page's server controls
''' back as its script does (__EVENTTARGET with the form's rendered fields).
''' </summary>
Public Class Site
    Public Shared ReadOnly Root As String = If(Environment.GetEnvironmentVariable("SITE_URL"), "http://127.0.0.1:8080")
    Public Const Page As String = "/OP/Registration.aspx"
    Private ReadOnly _cookies As New CookieContainer
    Public Property Html As String = ""

    Public Function Request(ByVal path As String, Optional ByVal form As String = Nothing, Optional ByVal contentType As String = "application/x-www-form-urlencoded") As HttpWebResponse
        Dim web As HttpWebRequest = CType(WebRequest.Create(Root & path), HttpWebRequest)
        web.CookieContainer = _cookies
        If form IsNot Nothing Then
            web.Method = "POST"
            web.ContentType = contentType
            Dim body() As Byte = Encoding.UTF8.GetBytes(form)
            web.GetRequestStream().Write(body, 0, body.Length)
        End If
        Dim response As HttpWebResponse
        Try
            response = CType(web.GetResponse(), HttpWebResponse)
        Catch ex As WebException When ex.Response IsNot Nothing
            response = CType(ex.Response, HttpWebResponse)
        End Try
        Using reader As New IO.StreamReader(response.GetResponseStream())
            Html = reader.ReadToEnd()
        End Using
        Return response
    End Function

    Public Shared Function SignedIn() As Site
        Dim site As New Site
        site.Request("/SignIn.ashx?ReturnUrl=" & HttpUtility.UrlEncode(Page), "user=admin&password=admin")
        Return site
    End Function

    ''' <summary>The form's fields as the page rendered them: inputs with their values, the selected options.</summary>
    Public Function Fields() As Dictionary(Of String, String)
        Dim result As New Dictionary(Of String, String)
        For Each input As Match In Regex.Matches(Html, "<input\b[^>]*>", RegexOptions.IgnoreCase)
            Dim name = Attribute(input.Value, "name"), type = Attribute(input.Value, "type")
            If name Is Nothing OrElse type = "submit" OrElse type = "button" OrElse type = "image" OrElse type = "file" Then Continue For
            If (type = "checkbox" OrElse type = "radio") AndAlso Not Regex.IsMatch(input.Value, "\bchecked\b") Then Continue For
            result(name) = If(Attribute(input.Value, "value"), If(type = "checkbox", "on", ""))
        Next
        For Each sel As Match In Regex.Matches(Html, "<select\b[^>]*>(.*?)</select>", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
            Dim name = Attribute(sel.Value, "name")
            Dim chosen = Regex.Match(sel.Groups(1).Value, "<option\b[^>]*selected[^>]*>")
            If Not chosen.Success Then chosen = Regex.Match(sel.Groups(1).Value, "<option\b[^>]*>")
            If name IsNot Nothing AndAlso chosen.Success Then result(name) = Attribute(chosen.Value, "value")
        Next
        Return result
    End Function

    ''' <summary>Posts the control back with the rendered fields, changed by the given values.</summary>
    Public Function PostBack(ByVal target As String, Optional ByVal values As Dictionary(Of String, String) = Nothing) As String
        Dim form = Fields()
        form("__EVENTTARGET") = target
        form("__EVENTARGUMENT") = ""
        If values IsNot Nothing Then
            For Each pair In values
                form(pair.Key) = pair.Value
            Next
        End If
        Request(Page, String.Join("&", form.Select(Function(f) HttpUtility.UrlEncode(f.Key) & "=" & HttpUtility.UrlEncode(f.Value))))
        Return Html
    End Function

    Private Shared Function Attribute(ByVal tag As String, ByVal name As String) As String
        Dim m = Regex.Match(tag, "\b" & name & "\s*=\s*""([^""]*)""", RegexOptions.IgnoreCase)
        Return If(m.Success, HttpUtility.HtmlDecode(m.Groups(1).Value), Nothing)
    End Function
End Class

''' <summary>What the job tests post and read: form values given in pairs, a new patient's details, and the messages the page reported through ShowError.</summary>
Public Module PageForm
    Public Function Values(ByVal ParamArray pairs() As String) As Dictionary(Of String, String)
        Dim result As New Dictionary(Of String, String)
        For i As Integer = 0 To pairs.Length - 1 Step 2
            result(pairs(i)) = pairs(i + 1)
        Next
        Return result
    End Function

    ''' <summary>A new patient's details; the first name is made unique so the page's duplicate-patient prompt stays out of the way.</summary>
    Public Function Patient(ByVal firstName As String) As Dictionary(Of String, String)
        If firstName <> "" Then firstName &= " " & Guid.NewGuid().ToString("N").Substring(0, 8).ToUpperInvariant()
        Return Values("cmbtitle", "1", "txtFirstName", firstName, "txtSurname", "AHMED", "cmbGender", "M", "txtDOB", "01/02/1990", "txtAgeYears", "35",
                      "txtAgeMonths", "10", "txtAgeDays", "14", "txtAddress1", "AL BARSHA", "txtMobile", "0501112233", "cmbPatientType", "G", "txtEmail", "amal.test@example.com")
    End Function

    Public Function Messages(ByVal browser As Site) As String
        Return String.Join(" ", Regex.Matches(browser.Html, "ShowError\('\w+', ?'([^']*)'\)").Cast(Of Match)().Select(Function(m) m.Groups(1).Value))
    End Function
End Module
