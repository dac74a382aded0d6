' Stand-in for the hospital's sign-in service, which is not part of this program: it signs a user of the seed data in
' (users; the first OP counter of the user's hospital) and returns to the page it was sent from.
Imports System.Web
Imports System.Web.SessionState

Public Class SignIn
    Implements IHttpHandler, IRequiresSessionState

    Public ReadOnly Property IsReusable As Boolean Implements IHttpHandler.IsReusable
        Get
            Return True
        End Get
    End Property

    Public Sub ProcessRequest(ByVal context As HttpContext) Implements IHttpHandler.ProcessRequest
        Dim returnUrl As String = If(context.Request("ReturnUrl"), "/OP/Registration.aspx")
        If Not returnUrl.StartsWith("/") OrElse returnUrl.StartsWith("//") Then returnUrl = "/OP/Registration.aspx"
        Dim message As String = ""
        If context.Request.HttpMethod = "POST" Then
            Dim user As DataTable = New ClassDbFunctions().GetDataTable("SELECT u.us_code, u.us_name, u.mh_code, c.ou_code, c.ouc_desc FROM users u LEFT JOIN opcounter c ON c.mh_code = u.mh_code WHERE lower(u.us_name) = lower(@p0) AND u.us_password = @p1 ORDER BY c.ou_code LIMIT 1", context.Request.Form("user"), context.Request.Form("password"))
            If user.Rows.Count > 0 Then
                Dim row As DataRow = user.Rows(0)
                context.Session("UserCode") = row("us_code").ToString()
                context.Session("UserName") = row("us_name").ToString()
                context.Session("HoCode") = row("mh_code").ToString()
                context.Session("OpCounter") = row("ou_code").ToString()
                context.Session("CounterName") = row("ouc_desc").ToString()
                context.Response.Redirect(returnUrl, False)
                Return
            End If
            message = "<p>Wrong user name or password.</p>"
        End If
        context.Response.ContentType = "text/html"
        context.Response.Write("<!DOCTYPE html><html><head><title>Sign in</title></head><body><h1>Sign in</h1>" & message &
            "<form method=""post"" action=""/SignIn.ashx?ReturnUrl=" & HttpUtility.UrlEncode(returnUrl) & """>" &
            "<label>User <input name=""user"" /></label> <label>Password <input name=""password"" type=""password"" /></label> " &
            "<button type=""submit"">Sign in</button></form></body></html>")
    End Sub

End Class
