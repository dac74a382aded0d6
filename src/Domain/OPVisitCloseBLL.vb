Namespace Cylaza.Mediware.CAS.Domain
    Public Class OPVisitCloseBLL
        ''' <summary>
        ''' The bills of a visit whose payable is not yet collected, as one row listing their numbers (no row when there
        ''' are none). From "Reg" the visit's own receipt with the doctor is left out.
        ''' </summary>
        Public Function GetOPBills(ByVal visitSlNo As String, ByVal doctorCode As String, ByVal fromModule As String) As DataTable
            Return New ClassDbFunctions().GetDataTable("SELECT string_agg(COALESCE(r.rpc_no, r.rpc_slno::text), ', ' ORDER BY r.rpc_slno) AS ""'OPBILLS'"" " &
                "FROM receiptmast r WHERE r.vsc_slno = @p0 AND r.rpc_cancel = 'N' AND r.rpn_balance > 0 AND (@p2 <> 'Reg' OR r.rpc_slno NOT IN " &
                "(SELECT v.rpc_slno FROM opvisit v WHERE v.vsc_slno = @p0 AND v.do_code = @p1 AND v.rpc_slno IS NOT NULL)) HAVING count(*) > 0",
                visitSlNo, doctorCode, fromModule)
        End Function
    End Class
End Namespace
