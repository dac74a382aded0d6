Namespace Cylaza.Mediware.CAS.Domain
    Public Class CareDeskBLL
        ''' <summary>The consultation status (vsc_status) of a visit with a doctor.</summary>
        Public Function GetVisitStatus(ByVal visitSlNo As String, ByVal doctorCode As String) As DataTable
            Return New ClassDbFunctions().GetDataTable("SELECT vsc_status FROM opvisit WHERE vsc_slno = @p0 AND do_code = @p1", visitSlNo, doctorCode)
        End Function
    End Class
End Namespace
