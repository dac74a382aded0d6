''' <summary>The application's settings object; the page constructs it where settings are read.</summary>
Public Class AppSettings
End Class
