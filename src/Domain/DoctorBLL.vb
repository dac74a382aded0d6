Namespace Cylaza.Mediware.CAS.Domain
    ''' <summary>
    ''' Holds no state beyond its database helper; each method runs one query and returns what it
    ''' gives.
    ''' </summary>
    Public Class DoctorBLL
        ''' <summary>
        ''' One ClassDbFunctions per instance, used by all four lookups.
        ''' </summary>
        Private ReadOnly db As New ClassDbFunctions

        ''' <summary>LeaveStatus 'Y' when the doctor is on leave on the date, for all sessions or the given one.</summary>
        Public Function CheckDoctorLeave(ByVal leaveDate As DateTime, ByVal doCode As String, ByVal csCode As String, ByVal mhCode As String) As DataTable
            ' The bare SELECT around EXISTS always yields exactly one row. A leave row with a null
            ' session code covers every session. Dates are cut to days, so both the from day and
            ' the to day count as leave.
            Return db.GetDataTable("select case when exists (select 1 from doctorleave where mh_code = @p3 and do_code = @p1 and (cs_code is null or cs_code = @p2)" &
                " and @p0::date between dld_fromdate::date and dld_todate::date) then 'Y' else 'N' end as leavestatus", leaveDate, doCode, csCode, mhCode)
        End Function

        ''' <summary>ConsultFee "fee,disc %,fee slno,valid days,renewed,pd code,kind"; kind N first visit, F free follow-up within the valid days, V renewed after.</summary>
        Public Function GetDoctorFee(ByVal ptNo As String, ByVal doCode As String, ByVal vscSlNo As String, ByVal feeDate As DateTime, ByVal scCode As String,
                                     ByVal ptCode As String, ByVal mhCode As String, ByVal visitType As String, ByVal crossConsult As String) As DataTable
            ' The fee row for the patient's type wins over the general one, because pt_code null
            ' sorts last; no fee row gives an empty table. The fee is 0 for a nil-fee visit type,
            ' and the cross fee (else the normal fee) when crossConsult is Y. lastpaid is the
            ' latest non-cancelled paid visit with the doctor up to feeDate, other than this
            ' visit. Example: paid on the 1st with 7 valid days. On the 8th, 1 + 7 >= 8 gives F
            ' and a fee of 0; on the 9th it gives V, renewed Y.
            Return db.GetDataTable("select concat_ws(',', case when kind = 'F' then 0 else fee end, disper, df_slno, dfn_validdays, case when kind = 'V' then 'Y' else 'N' end," &
                " coalesce(pd_code, ''), kind) as consultfee from (select f.df_slno, f.dfn_validdays, f.pd_code, coalesce(s.scn_disper, f.dfn_disper) as disper," &
                " case when vt.vsc_nilfee = 'Y' then 0 when @p8 = 'Y' then coalesce(f.dfn_crossfee, f.dfn_fee) else f.dfn_fee end as fee," &
                " case when l.lastpaid is null then 'N' when l.lastpaid::date + f.dfn_validdays >= @p3::date then 'F' else 'V' end as kind" &
                " from doctorfee f left join visittype vt on vt.vsc_type = @p7 left join schemerate s on s.mh_code = f.mh_code and s.sc_code = @p4 and s.pd_code = f.pd_code" &
                " cross join lateral (select max(v.vsd_date) as lastpaid from opvisit v where v.pt_no = @p0 and v.do_code = f.do_code and v.mh_code = f.mh_code" &
                " and v.vsc_cancel = 'N' and v.vsc_fees = 'Y' and v.vsn_fee > 0 and v.vsd_date < @p3::date + 1 and v.vsc_slno is distinct from @p2) l" &
                " where f.mh_code = @p6 and f.do_code = @p1 and (f.pt_code = @p5 or f.pt_code is null) order by f.pt_code is null limit 1) x",
                ptNo, doCode, vscSlNo, feeDate, scCode, ptCode, mhCode, visitType, crossConsult)
        End Function

        ''' <summary>The doctor's special fee under the scheme, else his general one ('' scheme); 0 when none.</summary>
        Public Function GetSpecialFeeForDoctors(ByVal doCode As String, ByVal mhCode As String, ByVal scCode As String) As Decimal
            ' Descending order puts the scheme's own row ahead of the general one, so the scheme's
            ' row wins when both exist.
            Return Convert.ToDecimal(If(db.ExecuteScalar("select dsn_fee from doctorspecialfee where mh_code = @p1 and do_code = @p0 and sc_code in (@p2, '')" &
                " order by sc_code desc limit 1", doCode, mhCode, scCode), 0D))
        End Function

        Public Function GetTaxSettingsForDoctor(ByVal doCode As String, ByVal mhCode As String) As DataTable
            ' Inner join: a doctor whose tax code has no taxmaster row gives an empty table.
            Return db.GetDataTable("select d.do_code, d.doc_taxcode, d.don_taxsplitper, t.txc_desc, t.txn_salper from doctor d join taxmaster t on t.txc_code = d.doc_taxcode" &
                " where d.do_code = @p0 and d.mh_code = @p1", doCode, mhCode)
        End Function
    End Class
End Namespace
