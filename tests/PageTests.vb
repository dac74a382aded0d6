''' <summary>Opening the page over HTTP against the started site.</summary>
Public Class PageTests

    <Fact>
    Public Sub SignedInUserGetsTheRegistrationForm()
        Dim browser = Site.SignedIn()
        Dim response = browser.Request(Site.Page)
        ' Compares the response status with OK; the page must start with the doctype and end with
        ' the closing html tag.
        Assert.Equal(Net.HttpStatusCode.OK, response.StatusCode)
        Assert.StartsWith("<!DOCTYPE html>", browser.Html.TrimStart())
        Assert.Contains("function ShowError(", browser.Html)
        For Each id In {"txtFirstName", "btnreg", "RptRegistration", "__EVENTVALIDATION"}
            Assert.Contains("id=""" & id, browser.Html)
        Next
        ' Checking the closing tag catches a response cut off partway.
        Assert.EndsWith("</html>", browser.Html.TrimEnd())
    End Sub

    <Fact>
    Public Sub RequestWithNoSessionIsSentToSignIn()
        Dim browser As New Site
        ' A new Site carries no sign-in, so the request is redirected, and the redirect is
        ' followed to the sign-in handler.
        Dim response = browser.Request(Site.Page & "?From=Appointment")
        Assert.Equal("/SignIn.ashx", response.ResponseUri.AbsolutePath)
        ' ReturnUrl holds the requested path and query URL-encoded, so sign-in can send the user
        ' back to the same opening.
        Assert.Contains("ReturnUrl=" & Web.HttpUtility.UrlEncode(Site.Page & "?From=Appointment"), response.ResponseUri.Query)
        ' Many at once: each one ends with the redirect.
        Net.ServicePointManager.DefaultConnectionLimit = 16
        Dim statuses = Enumerable.Range(0, 96).AsParallel().WithDegreeOfParallelism(16).Select(
            Function(i)
                Dim web = CType(Net.WebRequest.Create(Site.Root & Site.Page), Net.HttpWebRequest)
                ' Redirects are not followed, so the 302 itself is what gets counted.
                web.AllowAutoRedirect = False
                Try
                    Using answer = CType(web.GetResponse(), Net.HttpWebResponse)
                        Return answer.StatusCode
                    End Using
                Catch ex As Net.WebException When ex.Response IsNot Nothing
                    Return CType(ex.Response, Net.HttpWebResponse).StatusCode
                End Try
            End Function).ToList()
        ' All 96 requests must end with Found (302).
        Assert.All(statuses, Sub(status) Assert.Equal(Net.HttpStatusCode.Found, status))
    End Sub

End Class
