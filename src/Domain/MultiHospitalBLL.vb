Namespace Cylaza.Mediware.CAS.Domain
    Public Class MultiHospitalBLL
        ''' <summary>Hospitals matching the criteria (fields are columns of multihospital).</summary>
        Public Function RetrieveAsDt(ByVal criteria As Criteria) As DataTable
            Dim values As New List(Of Object)
            Return New ClassDbFunctions().GetDataTable("SELECT * FROM multihospital" & criteria.ToWhere(values) & " ORDER BY mh_code", values.ToArray())
        End Function
    End Class
End Namespace
