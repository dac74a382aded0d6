Imports Cylaza.Mediware.CAS.Core

Namespace Cylaza.Mediware.CAS.Domain
    Public Class HospitalBLL
        Public Function Retrieve(ByVal criteria As Criteria) As List(Of HospitalDto)
            ' Each multihospital row matching the criteria becomes a DTO carrying only
            ' mhn_decimal, kept in mh_code order.
            Return New MultiHospitalBLL().RetrieveAsDt(criteria).Rows.Cast(Of DataRow)().Select(Function(row) New HospitalDto With {.HospitalDecimal = CInt(row("mhn_decimal"))}).ToList()
        End Function
    End Class
End Namespace
