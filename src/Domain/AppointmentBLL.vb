Namespace Cylaza.Mediware.CAS.Domain
    Public Class AppointmentBLL
        ''' <summary>Appointment bookings matching the criteria (fields are columns of appointmentbooking).</summary>
        Public Function RetrieveAsDt(ByVal criteria As Criteria) As DataTable
            Dim values As New List(Of Object)
            Return New ClassDbFunctions().GetDataTable("SELECT * FROM appointmentbooking" & criteria.ToWhere(values), values.ToArray())
        End Function
    End Class
End Namespace
