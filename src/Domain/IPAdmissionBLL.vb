Namespace Cylaza.Mediware.CAS.Domain
    Public Class IPAdmissionBLL
        ''' <summary>The salutation given to a newborn in the hospital.</summary>
        Public Function GetBabySalutation(ByVal hospitalCode As String) As DataTable
            Return New ClassDbFunctions().GetDataTable("SELECT ipc_newborn_sacode FROM hospitalsettings WHERE mh_code = @p0", hospitalCode)
        End Function
    End Class
End Namespace
