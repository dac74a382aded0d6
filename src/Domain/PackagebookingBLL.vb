Namespace Cylaza.Mediware.CAS.Domain
    Public Class PackagebookingBLL
        ''' <summary>A member of a portal package booking, with the department of the doctor chosen for it.</summary>
        Public Function get_portalpatients(ByVal bookingSlNo As String, ByVal memberSlNo As String, ByVal doctorCode As String) As DataTable
            Return New ClassDbFunctions().GetDataTable("SELECT b.*, d.dp_code, p.dpc_desc FROM portalpackagebooking b " &
                "LEFT JOIN doctor d ON d.do_code = @p2 LEFT JOIN department p ON p.dp_code = d.dp_code " &
                "WHERE b.pun_slno = @p0 AND b.ppn_memberslno = @p1", bookingSlNo, memberSlNo, doctorCode)
        End Function
    End Class
End Namespace
