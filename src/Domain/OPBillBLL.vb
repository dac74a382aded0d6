Namespace Cylaza.Mediware.CAS.Domain
    ''' <summary>OP billing lookups. A String argument named condition is an SQL condition the page appends (" and ECC_ER='Y' "), or "".</summary>
    Public Class OPBillBLL
        ''' <summary>
        ''' One database helper per instance, shared by every lookup here.
        ''' </summary>
        Private ReadOnly db As New ClassDbFunctions

        ''' <summary>"N" within the limit (or none); "Y,action,message" past it, action B blocks and W warns.</summary>
        Public Function CustomerCreditLimitChecking(ByVal cuCode As String, ByVal billDate As DateTime, ByVal amount As Double) As String
            ' owed sums the outstanding of the customer's non-cancelled receipts dated up to the
            ' end of billDate (< date + 1). An unknown customer gives no row, so LimitResult
            ' answers N.
            Return LimitResult(db.GetDataTable("select c.cuc_name as name, c.cun_limit as creditlimit, c.cuc_blacklisted, c.cuc_limitaction," &
                " (select coalesce(sum(r.rpn_outstand), 0) from receiptmast r where r.cu_code = c.cu_code and r.rpc_cancel = 'N' and r.rpd_date < @p1::date + 1) as owed" &
                " from customer c where c.cu_code = @p0", cuCode, billDate), amount)
        End Function

        ''' <summary>As CustomerCreditLimitChecking, against the patient's limit under the customer valid on the date; previous is this bill's amount already counted.</summary>
        Public Function PatientCreditLimitChecking(ByVal ptNo As String, ByVal cuCode As String, ByVal billDate As DateTime, ByVal amount As Double, ByVal previous As Double) As String
            ' Only the limit row whose period covers billDate counts, and owed sums that period's
            ' outstanding in the limit's hospital. amount - previous adds only the change: a bill
            ' saved at 300 and now 500 adds 200.
            Return LimitResult(db.GetDataTable("select l.pt_no as name, l.pcn_limit as creditlimit, c.cuc_blacklisted, c.cuc_limitaction," &
                " (select coalesce(sum(r.rpn_outstand), 0) from receiptmast r where r.pt_no = l.pt_no and r.cu_code = l.cu_code and r.mh_code = l.mh_code" &
                " and r.rpc_cancel = 'N' and r.rpd_date >= l.pcd_fromdate::date and r.rpd_date < l.pcd_todate::date + 1) as owed" &
                " from patientcreditlimit l join customer c on c.cu_code = l.cu_code where l.pt_no = @p0 and l.cu_code = @p1" &
                " and @p2::date between l.pcd_fromdate::date and l.pcd_todate::date", ptNo, cuCode, billDate), amount - previous)
        End Function

        ''' <summary>
        ''' Reads the first row only, and blacklisting is decided before any amount check.
        ''' </summary>
        Private Shared Function LimitResult(ByVal dt As DataTable, ByVal amount As Double) As String
            If dt.Rows.Count = 0 Then Return "N"
            Dim row = dt.Rows(0)
            If row("cuc_blacklisted").ToString() = "Y" Then Return "Y,B,Customer is blacklisted"
            ' Example: limit 1000, owed 900 and amount 150 give 1050, which is over the limit, so
            ' the result is Y, the stored action and a message quoting 1000.00 and 1050.00.
            Dim owed As Double = Convert.ToDouble(row("owed")) + amount, limit As Double = Convert.ToDouble(row("creditlimit"))
            ' A limit of 0 means no limit, and reaching the limit exactly still passes.
            If limit = 0 OrElse owed <= limit Then Return "N"
            Return "Y," & row("cuc_limitaction").ToString() & ",Credit limit of " & row("name").ToString() & " is " & limit.ToString("0.00") & " and the credit due would be " & owed.ToString("0.00")
        End Function

        Public Function DueAlertParameter() As String
            ' Reads the first opparameter row by mh_code, not the caller's hospital; N when the
            ' query yields Nothing.
            Return If(db.ExecuteScalar("select opc_duealert from opparameter order by mh_code limit 1"), "N").ToString()
        End Function

        Public Function GetOpcreditCollectionFlag() As String
            ' Same first-row rule as DueAlertParameter, with N as the default.
            Return If(db.ExecuteScalar("select opc_creditcollection from opparameter order by mh_code limit 1"), "N").ToString()
        End Function

        Public Function GetStaffcreditcustomer() As DataTable
            ' The left join keeps the parameter row even when the staff credit customer code
            ' matches no customer; cuc_name is then null.
            Return db.GetDataTable("select o.opc_payroll, o.opc_staffcrcocode, c.cuc_name, o.opn_netdecround from opparameter o left join customer c on c.cu_code = o.opc_staffcrcocode" &
                " order by o.mh_code limit 1")
        End Function

        ''' <summary>The counter where lab and service requests are billed (OPC_BILLCOUNTER).</summary>
        Public Function GetLabOutlet(ByVal mhCode As String) As DataTable
            ' Unlike the flags above, this one is read per hospital; no row when the hospital has
            ' no opparameter row.
            Return db.GetDataTable("select opc_billcounter from opparameter where mh_code = @p0", mhCode)
        End Function

        ''' <summary>Service requests of the patient up to the date still to be billed at the counter; column 5 is the department.</summary>
        Public Function GetPendingRequestDetails(ByVal ptNo As String, ByVal reqDate As DateTime, ByVal ouCode As String, ByVal doCode As String, ByVal dpCode As String, ByVal reqType As String) As DataTable
            ' An empty doCode or dpCode drops that filter. Only status P requests of the given
            ' type count, through the end of reqDate. The department is the request's own, else
            ' the procedure's.
            Return db.GetDataTable("select r.sr_slno, r.srd_date, r.pd_code, p.pdc_desc, d.doc_name, dp.dpc_desc from servicerequest r join proceduremast p on p.pd_code = r.pd_code" &
                " left join doctor d on d.do_code = r.do_code left join department dp on dp.dp_code = coalesce(r.dp_code, p.dp_code) where r.pt_no = @p0 and r.srd_date < @p1::date + 1" &
                " and r.ou_code = @p2 and (@p3 = '' or r.do_code = @p3) and (@p4 = '' or r.dp_code = @p4) and r.src_type = @p5 and r.src_status = 'P' order by r.srd_date",
                ptNo, reqDate, ouCode, doCode, dpCode, reqType)
        End Function

        ''' <summary>What the patient still owes on OP receipts of the hospital.</summary>
        Public Function GetDueAmount(ByVal ptNo As String, ByVal mhCode As String) As Double
            ' coalesce turns "no open receipt" into 0, so the conversion gets a number.
            Return Convert.ToDouble(db.ExecuteScalar("select coalesce(sum(rpn_balance), 0) from receiptmast where pt_no = @p0 and mh_code = @p1 and rpc_cancel = 'N'", ptNo, mhCode))
        End Function

        Public Function GetCurrencyNotation() As String
            ' Uses the first base currency row; empty text when there is none.
            Return If(db.ExecuteScalar("select crc_notation from currency where crc_base = 'Y' limit 1"), "").ToString()
        End Function

        ''' <summary>Patient advances: those the receipt settled (Settled), else those with a balance left (all if includeSettled); Date.MinValue leaves a date open.</summary>
        Public Function GetAdvance(ByVal ptNo As String, ByVal mhCode As String, ByVal advType As String, ByVal rpcSlNo As String, ByVal fromDate As DateTime,
                                   ByVal arNo As String, ByVal includeSettled As Boolean, ByVal toDate As DateTime) As DataTable
            ' rpcSlNo is matched as text against the settlement's receipt. With no receipt, the
            ' query returns advances with a balance left, or all of them when includeSettled is
            ' set. With a receipt, it returns only the advances that receipt settled. balance adds
            ' back this receipt's own settlement, so editing the receipt can reuse that amount.
            ' Example: amount 1000 and settled 600, of which 400 is this receipt's, give balance
            ' 800 and settled 400.
            Return db.GetDataTable("select a.ar_no, a.ar_slno, a.ard_date, a.arc_description, a.arn_amount, a.arn_settledamt," &
                " a.arn_amount - a.arn_settledamt + coalesce(s.asn_amount, 0) as balance, coalesce(s.asn_amount, 0) as settled" &
                " from advancereceipt a left join advancesettle s on s.ar_slno = a.ar_slno and s.rpc_slno::text = @p3" &
                " where a.pt_no = @p0 and a.mh_code = @p1 and a.arc_type = @p2 and a.arc_cancel = 'N' and (@p5 = '' or a.ar_no = @p5) and a.ard_date between @p4 and @p7" &
                " and case when @p3 = '' then @p6 or a.arn_amount > a.arn_settledamt else s.ar_slno is not null end order by a.ard_date, a.ar_slno",
                ptNo, mhCode, advType, rpcSlNo, fromDate, arNo, includeSettled, If(toDate = Date.MinValue, Date.MaxValue, toDate))
        End Function

        Public Function GetCategoryCode(ByVal pdCode As String) As String
            ' Empty text when the procedure is unknown.
            Return If(db.ExecuteScalar("select pc_code from proceduremast where pd_code = @p0", pdCode), "").ToString()
        End Function

        ''' <summary>Y/N: the procedure's category is outside the limit of the patient's insurance; Nothing when the insurance has no such category.</summary>
        Public Function GetExcludedCategoryStatus(ByVal insSlNo As String, ByVal pdCode As String) As String
            ' Joins through the procedure's category; when several rows match, the first one
            ' returned decides.
            Return db.ExecuteScalar("select i.inc_excludelimit from insurancecategory i join proceduremast p on p.pc_code = i.pc_code where i.ins_slno = @p0 and p.pd_code = @p1", insSlNo, pdCode)
        End Function

        ''' <summary>OP co-pay percent of the procedure's category under the patient's insurance.</summary>
        Public Function GetCoperBasedOnCategory(ByVal insSlNo As String, ByVal pdCode As String) As Double
            ' 0 when the category has no insurance row.
            Return Convert.ToDouble(If(db.ExecuteScalar("select i.ins_opcopayper from insurancecategory i join proceduremast p on p.pc_code = i.pc_code" &
                " where i.ins_slno = @p0 and p.pd_code = @p1", insSlNo, pdCode), 0))
        End Function

        ''' <summary>The scheme's rate of a procedure with its discount authority and category.</summary>
        Public Function GetSchemeRate(ByVal scCode As String, ByVal pdCode As String, ByVal mhCode As String) As DataTable
            ' No row when the scheme has no rate for the procedure in the hospital.
            Return db.GetDataTable("select sc_code, pd_code, scn_rate, scn_disper, scc_dacode, scc_dccode from schemerate where sc_code = @p0 and pd_code = @p1 and mh_code = @p2", scCode, pdCode, mhCode)
        End Function

        Public Function GetRPDiscountAuthority(ByVal condition As String) As DataTable
            ' The condition follows "where true", so it must start with "and".
            Return db.GetDataTable("select da_code, dac_desc from discountauthority where true " & condition & " order by dac_desc")
        End Function

        Public Function GetRPDiscountCategory(ByVal condition As String) As DataTable
            ' Same pattern as GetRPDiscountAuthority, over discount categories.
            Return db.GetDataTable("select dc_code, dcc_desc from discountcategory where true " & condition & " order by dcc_desc")
        End Function

        Public Function GetVisaStat(ByVal condition As String) As DataTable
            ' Same pattern, over visa statuses ordered by description.
            Return db.GetDataTable("select vt_code, vtc_desc from visastatus where true " & condition & " order by vtc_desc")
        End Function

        ''' <summary>Countries of residence.</summary>
        Public Function GetCOR(ByVal condition As String) As DataTable
            ' ncc_desc is aliased as ncc_country, the name callers read; sorting still uses
            ' ncc_desc.
            Return db.GetDataTable("select nc_code, ncc_desc as ncc_country from nationality where true " & condition & " order by ncc_desc")
        End Function

        Public Function GetEnctrStrtType(ByVal condition As String) As DataTable
            ' Keeps only start encounter types (ecc_start Y). The condition follows that test, so
            ' it must begin with "and".
            Return db.GetDataTable("select ec_code, ecc_desc from encountertype where ecc_start = 'Y' " & condition & " order by ec_code")
        End Function

        Public Function GetEnctrtype(ByVal condition As String) As DataTable
            ' The complement of GetEnctrStrtType: encounter types with ecc_start N, ordered by
            ' code.
            Return db.GetDataTable("select ec_code, ecc_desc from encountertype where ecc_start = 'N' " & condition & " order by ec_code")
        End Function
    End Class
End Namespace
