Namespace Cylaza.Mediware.CAS.Domain
    Public Class AppsettingsBLL
        ''' <summary>The file types a patient document may have, comma separated; "" when not set.</summary>
        Public Function GetDocumentFileTypes() As String
            Return Convert.ToString(New ClassDbFunctions().ExecuteScalar("SELECT ap_value FROM appsettings WHERE ap_key = 'DOCUMENTFILETYPES'"))
        End Function
    End Class
End Namespace
