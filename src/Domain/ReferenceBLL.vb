Namespace Cylaza.Mediware.CAS.Domain
    Public Class ReferenceBLL
        ''' <summary>Pending requests to refer the patient from one doctor (ByDr) to another (ToDr), latest first.</summary>
        Public Function CheckReference(ByVal patientNo As String) As DataTable
            Return New ClassDbFunctions().GetDataTable("SELECT f.doc_name AS bydr, t.doc_name AS todr, r.rfd_date FROM reference r " &
                "JOIN doctor f ON f.do_code = r.rf_fromdocode JOIN doctor t ON t.do_code = r.rf_todocode " &
                "WHERE r.pt_no = @p0 AND r.rfc_status = 'P' ORDER BY r.rfd_date DESC", patientNo)
        End Function
    End Class
End Namespace
