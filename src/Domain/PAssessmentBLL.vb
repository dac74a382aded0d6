Namespace Cylaza.Mediware.CAS.Domain
    Public Class PAssessmentBLL
        ''' <summary>
        ''' The patient's insurances (of one insurance company when given). condition is the caller's SQL fragment
        ''' ("AND ..."); it sees the policies as PATINSURANCE and today's date as SYSDATE.
        ''' </summary>
        Public Function GetInsurenceDetails(ByVal patientNo As String, ByVal condition As String, ByVal insuranceCode As String) As DataTable
            Return New ClassDbFunctions().GetDataTable("SELECT ins_slno, ins_slno AS insuranceserialno, insurancename, policyname, " &
                "ins_policyno AS policynumber, schemename AS schemediscription, to_char(ind_pto, 'DD/MM/YYYY') AS ind_pto, in_code, " &
                "tpaname AS tpa_name, tp_code, sc_code AS schemecode FROM patinsurancedetails patinsurance, (SELECT current_date AS sysdate) today " &
                "WHERE pt_no = @p0 AND (COALESCE(@p1, '') = '' OR in_code = @p1) " & condition & " ORDER BY patinsurance.ind_pto DESC",
                patientNo, insuranceCode)
        End Function
    End Class
End Namespace
