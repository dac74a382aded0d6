Namespace Cylaza.Mediware.CAS.Domain
    Public Class BillingBLL
        Private ReadOnly db As New ClassDbFunctions

        ''' <summary>The working bill date of a counter; today when the counter has none set.</summary>
        Public Function Billing_GetBillDate(ByVal ouCode As String, ByVal mhCode As String) As DataTable
            Return db.GetDataTable("select ou_code, coalesce(oud_billdate, localtimestamp::date) as billdate from opcounter where ou_code = @p0 and mh_code = @p1", ouCode, mhCode)
        End Function

        ''' <summary>"0" when the user has a shift open today; otherwise the message to show.</summary>
        Public Function CheckUserShift(ByVal now As DateTime, ByVal userCode As String, ByVal mhCode As String) As String
            Dim opened = db.ExecuteScalar("select min(ushd_open) from usershift where us_code = @p0 and mh_code = @p1 and ushd_close is null and ushd_open <= @p2", userCode, mhCode, now)
            If opened Is Nothing Then Return "No cash shift is open for the user. Open a shift before billing."
            If CDate(opened).Date < now.Date Then Return "The cash shift opened on " & CDate(opened).ToString("dd/MM/yyyy") & " is not closed. Close it and open a new shift."
            Return "0"
        End Function
    End Class
End Namespace
