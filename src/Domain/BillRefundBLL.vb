Namespace Cylaza.Mediware.CAS.Domain
    Public Class BillRefundBLL
        ''' <summary>The database server's date as dd/MM/yyyy.</summary>
        Public Function GetDate() As String
            ' The query has no FROM, so it yields one row, and the date comes from the database
            ' server's clock, not the web host's.
            Return New ClassDbFunctions().ExecuteScalar("SELECT to_char(localtimestamp, 'DD/MM/YYYY')").ToString()
        End Function
    End Class
End Namespace
