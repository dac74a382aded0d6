Imports Cylaza.Mediware.CAS.Domain
Imports Cylaza.Mediware.CAS.Core

Partial Class Registration
    Inherits System.Web.UI.Page
    Implements System.Web.SessionState.IRequiresSessionState

#Region "Function for getting Patient Details based on search value"
    ''' <summary>
    ''' Finds the receipt for the patient in txtPatientID, then copies its first detail row into the
    ''' visit and receipt objects and into hidden fields. Only row 0 of any result is used. One Try
    ''' covers the whole method, so an exception stops the copy partway through and leaves both
    ''' objects half filled, with only a log entry to show for it.
    ''' </summary>
    Private Sub SetValues(_visitDto As VisitDto, _receiptDTO As ReceiptDTO)

        Try
            Dim MasterDataTable As New DataTable
            Dim _GenFunction As New GenFunction
            Dim _RegBll As New RegistrationBLL
            Dim Doctors As DataTable
            Dim receiptds As New DataTable
            Dim RceSLNOUNIQ As String = ""
            Dim dt As DataTable
            ' If a lookup below returns no rows, vsc_sl_no keeps the value it held before this
            ' call.
            If hfmenu.Value = "R" Then
                ' For menu "R", a non-empty hidden visit serial is used as it is. The full copy
                ' below writes VisitmastSlNo into hdnvisitslno, so a later call on the same page
                ' skips the lookup by patient key.
                If hdnvisitslno.Value = "" Then
                    ' The visit serial is looked up by patient ID and the hidden hospital code.
                    ' The full copy can overwrite that hospital code, so a later call may search a
                    ' different hospital than the first one did.
                    dt = _RegBll.GetVisitSerialNoFromVisitKey(txtPatientID.Value, hfmhcode.Value)
                    If dt.Rows.Count > 0 Then
                        vsc_sl_no = dt.Rows(0)("VSC_SLNO").ToString
                    End If
                Else
                    ' The hidden value is taken as it is, without trimming or checking that it
                    ' belongs to the patient in txtPatientID.
                    vsc_sl_no = hdnvisitslno.Value
                End If


            ElseIf hfmenu.Value = "V" Then
                ' The "insert" mode asks the renewal lookup, which also takes the operating-unit
                ' code. Any other search mode takes the visit number already held in hfvisitno.
                If hidSearchValues.Value = "insert" Then
                    ' The dt variable is shared with the "R" lookup. Only one of the two lookups
                    ' runs on a given call, so they never overwrite each other.
                    dt = _RegBll.GetReceiptNoFromMastForRenewal(txtPatientID.Value, hfmhcode.Value, hfoucode.Value)
                    If dt.Rows.Count > 0 Then
                        vsc_sl_no = dt.Rows(0)("VSC_SLNO").ToString
                    End If
                Else
                    ' Unlike the "insert" case, this copies hfvisitno even when it is empty. That
                    ' empty value is then passed to the renewal-update lookup.
                    vsc_sl_no = hfvisitno.Value
                End If
            End If
            ' Only the "V" case without "insert" uses the renewal-update lookup. Every other
            ' combination, including any other menu value, uses GetReceiptSerialNo.
            If hfmenu.Value = "V" And hidSearchValues.Value <> "insert" Then
                ' The visit serial chosen above goes in as the fourth key. An empty or stale value
                ' still reaches this query, and the row it returns corrects vsc_sl_no.
                MasterDataTable = _RegBll.GetReceiptSerialNoForRenewalUpdate(txtPatientID.Value, hfmhcode.Value, hfoucode.Value, vsc_sl_no)

            Else
                ' The non-renewal lookup takes the same four keys. When hfmenu is neither "R" nor
                ' "V", vsc_sl_no keeps whatever the page held before this call.
                MasterDataTable = _RegBll.GetReceiptSerialNo(txtPatientID.Value, hfmhcode.Value, hfoucode.Value, vsc_sl_no)
            End If
            ' When no master row is found, the fallback runs only if no visit serial is known at
            ' all. A visit serial that finds nothing leaves receiptds empty, and nothing further
            ' is copied.
            If MasterDataTable.Rows.Count > 0 Then
                ' Visit serial and receipt serial are both taken from the same row, so the detail
                ' query gets a matching pair even when vsc_sl_no was empty or stale.
                rpc_sl_no = MasterDataTable.Rows(0)("RPC_SLNO").ToString
                vsc_sl_no = MasterDataTable.Rows(0)("VSC_SLNO").ToString
                ' The unique visit serial is kept apart from vsc_sl_no because only it is passed
                ' to the doctor lookup below. It stays "" when the receipt comes from the
                ' hidden-field fallback.
                RceSLNOUNIQ = MasterDataTable.Rows(0)("VSC_SLNOUNIQ").ToString
                ' The detail query takes the receipt serial and visit serial from the same master
                ' row. Every field copied below comes from row 0 of this result.
                receiptds = _RegBll.OPReceiptMastDetail(rpc_sl_no, vsc_sl_no)
                If (receiptds.Rows.Count > 0) Then
                    ' The receipt number is set here in both the master and fallback paths, before
                    ' the branch choice below. It is set even when the branch later throws.
                    _receiptDTO.rp_no = receiptds.Rows(0)("RP_NO").ToString
                    ' A null date gives "" and leaves Rpd_Date at whatever it held before.
                    If (receiptds.Rows(0)("RPD_DATE").ToString <> "") Then
                        ' The raw column value is assigned without going through a string, so
                        ' Rpd_Date takes the database value as stored.
                        _receiptDTO.Rpd_Date = receiptds.Rows(0)("RPD_DATE")
                    End If
                End If
            ElseIf vsc_sl_no = "" AndAlso hdnrpcslno.Value <> "" Then
                rpc_sl_no = hdnrpcslno.Value
                ' The detail query gets an empty visit serial here, so the receipt serial alone
                ' picks the row.
                receiptds = _RegBll.OPReceiptMastDetail(rpc_sl_no, "")
                If (receiptds.Rows.Count > 0) Then
                    _receiptDTO.rp_no = receiptds.Rows(0)("RP_NO").ToString
                    If (receiptds.Rows(0)("RPD_DATE").ToString <> "") Then
                        _receiptDTO.Rpd_Date = receiptds.Rows(0)("RPD_DATE")
                    End If
                End If
            End If
            ' Reached through either the master path or the fallback. receiptds is still the empty
            ' table created at the top when neither path loaded a receipt.
            If (receiptds.Rows.Count > 0) Then
                ' In the fallback path RceSLNOUNIQ is still "", so this lookup gets an empty visit
                ' key with the hidden hospital code.
                Doctors = _RegBll.GetVisitDoctors(RceSLNOUNIQ, hfmhcode.Value)

                ' The chart type is set only when a visit serial is known, so the receipt-only
                ' fallback leaves the selection as it was.
                If vsc_sl_no <> "" Then
                    cmbChartFor.SelectedValue = receiptds.Rows(0)("vsc_Type").ToString().Trim
                End If
                ' The scheme code goes into the hidden field before the branch choice. Both
                ' branches write the same SC_CODE value into it again.
                hidSchemeCode.Value = receiptds.Rows(0)("SC_CODE").ToString().Trim
            End If


            If (receiptds.Rows.Count > 0) Then
                ' Or evaluates both sides. The full copy runs for "R" or for any page other than
                ' opvisitentry. The other branch runs only for a non-"R" menu on opvisitentry.
                If (hfmenu.Value = "R" Or hfpagename.Value <> "opvisitentry") Then

                    ' The receipt serial is taken from the detail row, not from rpc_sl_no. The two
                    ' match unless the detail query returns a different receipt.
                    _receiptDTO.Rpc_SlNo = receiptds.Rows(0)("RPC_SLNO").ToString().Trim
                    _visitDto.rpc_sLno = receiptds.Rows(0)("RPC_SLNO").ToString().Trim
                    _receiptDTO.Rpc_Cacr = receiptds.Rows(0)("RPC_CACR").ToString().Trim
                    _receiptDTO.Cn_Code = receiptds.Rows(0)("CN_CODE").ToString().Trim
                    _visitDto.cn_Code = receiptds.Rows(0)("CN_CODE").ToString().Trim
                    _receiptDTO.Pt_No = receiptds.Rows(0)("patientno").ToString().Trim
                    ' Storing the receipt serial lets a later call use the fallback path when no
                    ' visit serial is known. Only this branch writes it.
                    hdnrpcslno.Value = _receiptDTO.Rpc_SlNo
                    ' hfPatientID receives the receipt's patient number, which may differ from the
                    ' ID typed in txtPatientID.
                    hfPatientID.Value = _receiptDTO.Pt_No
                    _receiptDTO.firstname = receiptds.Rows(0)("PTC_NAME").ToString().Trim
                    _receiptDTO.Cu_Code = receiptds.Rows(0)("CU_CODE").ToString().Trim
                    ' A null amount column becomes "" through ToString, and Convert.ToDecimal("")
                    ' throws. Every field after this point is then left unset, and the error is
                    ' only logged. The string round trip uses the current culture both ways, so
                    ' "1250.50" comes back as 1250.50.
                    _receiptDTO.Rpn_GroAmt = Convert.ToDecimal(receiptds.Rows(0)("togrossamt").ToString())
                    ' Each total below follows the same rule as the gross amount. A null column
                    ' stops the copy at that line, and every later assignment is left unset.
                    _receiptDTO.Rpn_DisAmt = Convert.ToDecimal(receiptds.Rows(0)("totdiscamt").ToString())
                    _receiptDTO.Rpn_NetAmt = Convert.ToDecimal(receiptds.Rows(0)("totnetamount").ToString())
                    _receiptDTO.Rpn_Refund = Convert.ToDecimal(receiptds.Rows(0)("totrefund").ToString())
                    _receiptDTO.Rpn_Collected = Convert.ToDecimal(receiptds.Rows(0)("totcollected").ToString())
                    _receiptDTO.Rpn_AdjPaid = Convert.ToDecimal(receiptds.Rows(0)("totadjpaid").ToString())
                    _receiptDTO.Rpn_AdjReceived = Convert.ToDecimal(receiptds.Rows(0)("totadjreceived").ToString())
                    _receiptDTO.Rpn_Balance = Convert.ToDecimal(receiptds.Rows(0)("balance").ToString())
                    _receiptDTO.Rpn_OutStand = Convert.ToDecimal(receiptds.Rows(0)("totoutstanding").ToString())
                    _receiptDTO.UserCode = receiptds.Rows(0)("uscode").ToString().Trim
                    ' The user and bill codes are mirrored into hidden fields so they survive the
                    ' postback. Both branches do this.
                    hfuserCode.Value = _receiptDTO.UserCode
                    _receiptDTO.Bl_Code = receiptds.Rows(0)("BL_CODE").ToString().Trim
                    hfBLCode.Value = _receiptDTO.Bl_Code
                    _receiptDTO.Rpc_Patient = receiptds.Rows(0)("RPC_PATIENT").ToString().Trim
                    _receiptDTO.Rpc_FinYear = receiptds.Rows(0)("RPC_FINYEAR").ToString().Trim
                    _receiptDTO.Rpc_Type = receiptds.Rows(0)("RPC_TYPE").ToString().Trim
                    _receiptDTO.Rpc_CollPrint = receiptds.Rows(0)("RPC_COLLPRINT").ToString().Trim
                    _receiptDTO.Rpc_CashType = receiptds.Rows(0)("RPC_CASHTYPE").ToString().Trim
                    _receiptDTO.Rpc_Name = receiptds.Rows(0)("RPC_NAME").ToString().Trim
                    _receiptDTO.Rpc_AccNo = receiptds.Rows(0)("RPC_ACCNO").ToString().Trim
                    ' The cheque date is copied only when it is not null. A null value leaves
                    ' Rpd_ChqDate with the value the caller's object already held.
                    If receiptds.Rows(0)("Rpd_ChqDate").ToString <> "" Then
                        _receiptDTO.Rpd_ChqDate = receiptds.Rows(0)("Rpd_ChqDate")
                    End If
                    _receiptDTO.Rpc_No = receiptds.Rows(0)("RPC_NO").ToString().Trim
                    _receiptDTO.Vsc_SlNo = receiptds.Rows(0)("VSC_SLNOUNIQ").ToString().Trim
                    ' The visit-master serial goes to both the visit object and hdnvisitslno. A
                    ' later "R" call then takes it from the hidden field instead of looking it up.
                    _visitDto.VisitSlNo = receiptds.Rows(0)("VisitmastSlNo").ToString().Trim
                    hdnvisitslno.Value = receiptds.Rows(0)("VisitmastSlNo").ToString().Trim
                    _receiptDTO.Sa_Code = receiptds.Rows(0)("SA_CODE").ToString().Trim
                    _receiptDTO.Ins_SlNo = receiptds.Rows(0)("INS_SLNO").ToString().Trim
                    _visitDto.InsuranceNo = receiptds.Rows(0)("INS_SLNO").ToString().Trim
                    hidInsSlNo.Value = _visitDto.InsuranceNo
                    ' The class-level insurance object also receives the serial, so code outside
                    ' this method sees the same value.
                    _insuranceDto.InsuranceSerialNo = receiptds.Rows(0)("INS_SLNO").ToString().Trim
                    ' The deduction and co-payment totals are copied only in this branch. The
                    ' other branch leaves them at the caller's values.
                    _receiptDTO.Rpn_TotDeduct = Convert.ToDecimal(receiptds.Rows(0)("TOTDEDUCT").ToString())
                    _receiptDTO.Rpn_TotCoPayment = Convert.ToDecimal(receiptds.Rows(0)("RPN_TOTCOPAYMENT").ToString())
                    _receiptDTO.Rpn_PtPayable = Convert.ToDecimal(receiptds.Rows(0)("RPN_PTPAYABLE").ToString())
                    _receiptDTO.Rpn_Credit = Convert.ToDecimal(receiptds.Rows(0)("RPN_CREDIT").ToString())
                    _receiptDTO.Rpn_Cash = Convert.ToDecimal(receiptds.Rows(0)("RPN_CASH").ToString())
                    _receiptDTO.Rpn_Cheque = Convert.ToDecimal(receiptds.Rows(0)("RPN_CHEQUE").ToString())
                    _receiptDTO.Rpn_Card = Convert.ToDecimal(receiptds.Rows(0)("RPN_CARD").ToString())
                    _receiptDTO.Rpc_EmpCode = receiptds.Rows(0)("RPC_EMPCODE").ToString().Trim
                    _receiptDTO.Cmt_Code = receiptds.Rows(0)("CMT_CODE").ToString().Trim
                    _receiptDTO.Rpc_CardNo = receiptds.Rows(0)("RPC_CARDNO").ToString().Trim
                    _receiptDTO.Rpc_CardName = receiptds.Rows(0)("RPC_CARDNAME").ToString().Trim
                    _receiptDTO.Rpc_Ent = receiptds.Rows(0)("RPC_ENT").ToString().Trim
                    _receiptDTO.Cmt_Code = receiptds.Rows(0)("CMT_CODE").ToString().Trim
                    If receiptds.Rows(0)("RPD_EXPDATE").ToString <> "" Then
                        _receiptDTO.Rpd_ExpiryDate = receiptds.Rows(0)("RPD_EXPDATE")
                    End If
                    _receiptDTO.Mh_Code = receiptds.Rows(0)("MH_CODE").ToString().Trim
                    _visitDto.mh_Code = receiptds.Rows(0)("MH_CODE").ToString().Trim
                    ' The receipt's hospital code replaces hfmhcode. Later calls pass this hidden
                    ' value to the serial lookups, so the page follows the receipt's hospital from
                    ' here on.
                    hfmhcode.Value = receiptds.Rows(0)("MH_CODE").ToString().Trim
                    _receiptDTO.Do_Code = receiptds.Rows(0)("DO_CODE").ToString().Trim
                    _visitDto.Old_Docode = receiptds.Rows(0)("DO_CODE").ToString().Trim
                    ' HospitalCode and mh_Code get the same MH_CODE, so the visit object carries
                    ' one hospital code under two properties.
                    _visitDto.HospitalCode = receiptds.Rows(0)("MH_CODE").ToString().Trim
                    _visitDto.mh_Code = receiptds.Rows(0)("MH_CODE").ToString().Trim
                    hfmhcode.Value = _receiptDTO.Mh_Code
                    _receiptDTO.Rpc_Machine = receiptds.Rows(0)("RPC_MACHINE").ToString().Trim
                    _receiptDTO.Rpc_OsUser = receiptds.Rows(0)("RPC_OSUSER").ToString().Trim
                    _receiptDTO.Rpc_InHouse = receiptds.Rows(0)("RPC_INHOUSE").ToString().Trim
                    _receiptDTO.Rpc_OpdCode = receiptds.Rows(0)("RPC_OPDCODE").ToString().Trim
                    _receiptDTO.Rpc_CardAppCode = receiptds.Rows(0)("RPC_CARDAPPCODE").ToString().Trim
                    _receiptDTO.Rpc_CcAuthCode = receiptds.Rows(0)("RPC_CCAUTHCODE").ToString().Trim
                    ' The column is read under the name RPN_COLLEDCASH. The query must return a
                    ' column with exactly that name, or the read throws.
                    _receiptDTO.Rpn_CollectedCash = Convert.ToDecimal(receiptds.Rows(0)("RPN_COLLEDCASH").ToString())
                    _receiptDTO.Rpn_BalanceCashReturn = Convert.ToDecimal(receiptds.Rows(0)("RPN_BALANCECASHRETURN").ToString())
                    _receiptDTO.Rpc_CanRemark = receiptds.Rows(0)("RPC_CANREMARKS").ToString().Trim
                    _receiptDTO.Sc_Code = receiptds.Rows(0)("SC_CODE").ToString().Trim
                    ' IIf evaluates both arguments; a null scheme name is shown as an empty
                    ' string.
                    txtScheme.Value = IIf(IsDBNull(receiptds.Rows(0)("SCHEMENAME")) = True, "", receiptds.Rows(0)("SCHEMENAME"))
                    ' Both hidden scheme-code writes store the same trimmed SC_CODE, so the field
                    ' ends up with the receipt's scheme code.
                    hidSchemeCode.Value = receiptds.Rows(0)("SC_CODE").ToString().Trim

                    _visitDto.VisitNo = receiptds.Rows(0)("VS_NO").ToString().Trim
                    If receiptds.Rows(0)("VSD_DATE").ToString <> "" Then
                        ' The date is stored through ToString, so its text follows the current
                        ' culture's date format. A null date leaves VisitDate unchanged.
                        _visitDto.VisitDate = receiptds.Rows(0)("VSD_DATE").ToString()
                    End If
                    _visitDto.VisitSlNo = receiptds.Rows(0)("VisitmastSlNo").ToString.Trim()
                    _visitDto.VisitSlNoUnique = receiptds.Rows(0)("VSC_SLNOUNIQ").ToString.Trim()
                    hdnvisitslnouniq.Value = receiptds.Rows(0)("VSC_SLNOUNIQ").ToString().Trim
                    ' In this branch the chart type comes from the row. The other branch later
                    ' replaces it with the drop-down selection.
                    _visitDto.vsc_Type = receiptds.Rows(0)("VSC_TYPE").ToString().Trim()
                    ' These visit flags come from the page controls, not from the receipt row.
                    _visitDto.EmergencyVisit = chkEmergency.Checked
                    _visitDto.MLC = chkMLCForPatient.Checked
                    ' PatientNo keeps the typed ID in this branch. Only the other branch replaces
                    ' it with the receipt's patient number.
                    _visitDto.PatientNo = txtPatientID.Value

                    _visitDto.doc_ConType = receiptds.Rows(0)("DOC_CONTYPE").ToString().Trim()
                    _visitDto.vsc_Ind = receiptds.Rows(0)("VSC_IND").ToString().Trim
                    ' A null order leaves vsn_Order unchanged. Val reads only the leading number,
                    ' for example "12" gives 12.
                    If IsDBNull(receiptds.Rows(0)("VSN_ORDER")) Then
                    Else
                        _visitDto.vsn_Order = Val(receiptds.Rows(0)("VSN_ORDER"))
                    End If
                    _visitDto.vsc_AdvbkFee = receiptds.Rows(0)("VSC_ADVBKFEE").ToString().Trim()
                    _visitDto.vsc_Entry = receiptds.Rows(0)("VSC_ENTRY").ToString().Trim
                    _visitDto.vsc_First = receiptds.Rows(0)("VSC_FIRST").ToString().Trim()
                    _visitDto.priority = receiptds.Rows(0)("PRIORITY").ToString().Trim()
                    ' rpc_sLno is written again with the same RPC_SLNO value it received at the
                    ' start of this branch.
                    _visitDto.rpc_sLno = receiptds.Rows(0)("RPC_SLNO").ToString().Trim()
                    _visitDto.vsc_FinYear = receiptds.Rows(0)("RPC_FINYEAR").ToString().Trim()
                    _visitDto.vsc_Patient = receiptds.Rows(0)("VSC_PATIENT").ToString().Trim()
                    _visitDto.vsc_confeeRenewd = receiptds.Rows(0)("VSC_CONFEE_RENEWED").ToString().Trim()
                    ' A booking serial links the visit to an appointment, which is looked up by
                    ' that serial and the session's hospital code. It is not looked up by
                    ' hfmhcode. If no appointment is found, telecons keeps its previous value.
                    If receiptds.Rows(0)("BK_SLNO").ToString() <> "" Then
                        _visitDto.App_BkSlno = receiptds.Rows(0)("BK_SLNO").ToString().Trim()
                        _visitDto.App_BkSlno = receiptds.Rows(0)("BK_SLNO").ToString().Trim()
                        ' The criteria hold two conditions: booking serial, joined by "And", and
                        ' local hospital code, with an empty connector that ends the list.
                        Dim _criteria As New Criteria
                        _criteria.Clear()
                        _criteria.Add("ApBk_SLNO", "=", receiptds.Rows(0)("BK_SLNO").ToString().Trim(), "And")
                        ' The hospital code comes from session state. A missing session entry
                        ' passes Nothing as the value.
                        _criteria.Add("ApBk_LocalHospitalCode", "=", Session("HoCode"), "")
                        ' A new appointment business object is created for each lookup. Only row 0
                        ' of its result is read.
                        Dim appointmentDetdatatable As DataTable = New AppointmentBLL().RetrieveAsDt(_criteria)
                        If appointmentDetdatatable.Rows.Count > 0 Then
                            ' telecons stores the teleconsult flag as text, with no trim.
                            _visitDto.telecons = appointmentDetdatatable.Rows(0)("ADC_TELECONSULT").ToString()
                        End If
                    End If
                    _visitDto.vsc_RoomCode = receiptds.Rows(0)("VSC_ROOMCODE").ToString().Trim()
                    ' Reaching this line means RPN_CARD has already been converted to a decimal
                    ' above, so its text is not empty here.
                    If receiptds.Rows(0)("RPN_CARD").ToString() <> "" Then
                        ' FormatNumber rounds to two decimals and groups digits by the current
                        ' culture, so 1500 becomes "1,500.00" under a culture that uses commas.
                        _receiptDTO.CardAmt = FormatNumber(receiptds.Rows(0)("RPN_CARD").ToString(), 2)
                    End If
                Else
                    ' This branch runs only for a non-"R" menu on opvisitentry. It skips the
                    ' gross, discount, net, refund, collected, adjustment, balance, outstanding,
                    ' deduction, co-payment and payable totals. It also never writes hdnrpcslno,
                    ' hfPatientID or hdnvisitslno.
                    _receiptDTO.Rpc_SlNo = receiptds.Rows(0)("RPC_SLNO").ToString().Trim
                    _visitDto.rpc_sLno = receiptds.Rows(0)("RPC_SLNO").ToString().Trim
                    _visitDto.rpc_sLno = receiptds.Rows(0)("RPC_SLNO").ToString().Trim
                    _receiptDTO.Rpc_Cacr = receiptds.Rows(0)("RPC_CACR").ToString().Trim
                    _receiptDTO.Cn_Code = receiptds.Rows(0)("CN_CODE").ToString().Trim
                    _visitDto.cn_Code = receiptds.Rows(0)("CN_CODE").ToString().Trim
                    _receiptDTO.Pt_No = receiptds.Rows(0)("patientno").ToString().Trim
                    _receiptDTO.firstname = receiptds.Rows(0)("PTC_NAME").ToString().Trim
                    _receiptDTO.Cu_Code = receiptds.Rows(0)("CU_CODE").ToString().Trim
                    _receiptDTO.UserCode = receiptds.Rows(0)("uscode").ToString().Trim
                    hfuserCode.Value = _receiptDTO.UserCode
                    _receiptDTO.Bl_Code = receiptds.Rows(0)("BL_CODE").ToString().Trim
                    hfBLCode.Value = _receiptDTO.Bl_Code
                    _receiptDTO.Rpc_Patient = receiptds.Rows(0)("RPC_PATIENT").ToString().Trim
                    _receiptDTO.Rpc_FinYear = receiptds.Rows(0)("RPC_FINYEAR").ToString().Trim
                    _receiptDTO.Rpc_Type = receiptds.Rows(0)("RPC_TYPE").ToString().Trim
                    _receiptDTO.Rpc_CollPrint = receiptds.Rows(0)("RPC_COLLPRINT").ToString().Trim
                    _receiptDTO.Rpc_CashType = receiptds.Rows(0)("RPC_CASHTYPE").ToString().Trim
                    _receiptDTO.Rpc_Name = receiptds.Rows(0)("RPC_NAME").ToString().Trim
                    _receiptDTO.Rpc_AccNo = receiptds.Rows(0)("RPC_ACCNO").ToString().Trim
                    If receiptds.Rows(0)("Rpd_ChqDate").ToString <> "" Then
                        _receiptDTO.Rpd_ChqDate = receiptds.Rows(0)("Rpd_ChqDate")
                    End If
                    _receiptDTO.Rpc_No = receiptds.Rows(0)("RPC_NO").ToString().Trim
                    _visitDto.rpc_sLno = receiptds.Rows(0)("RPC_NO").ToString().Trim
                    _receiptDTO.Vsc_SlNo = receiptds.Rows(0)("VSC_SLNOUNIQ").ToString().Trim
                    ' VisitSlNo is set from the row, but hdnvisitslno is not. A later "R" call
                    ' from this page still runs the serial lookup.
                    _visitDto.VisitSlNo = receiptds.Rows(0)("VisitmastSlNo").ToString().Trim
                    _receiptDTO.Sa_Code = receiptds.Rows(0)("SA_CODE").ToString().Trim
                    _receiptDTO.Ins_SlNo = receiptds.Rows(0)("INS_SLNO").ToString().Trim
                    _visitDto.InsuranceNo = receiptds.Rows(0)("INS_SLNO").ToString().Trim
                    hidInsSlNo.Value = _visitDto.InsuranceNo
                    _insuranceDto.InsuranceSerialNo = receiptds.Rows(0)("INS_SLNO").ToString().Trim
                    ' The payment split is converted the same way as the other branch's amounts. A
                    ' null column ends the copy here.
                    _receiptDTO.Rpn_Credit = Convert.ToDecimal(receiptds.Rows(0)("RPN_CREDIT").ToString())
                    _receiptDTO.Rpn_Cash = Convert.ToDecimal(receiptds.Rows(0)("RPN_CASH").ToString())
                    _receiptDTO.Rpn_Cheque = Convert.ToDecimal(receiptds.Rows(0)("RPN_CHEQUE").ToString())
                    _receiptDTO.Rpn_Card = Convert.ToDecimal(receiptds.Rows(0)("RPN_CARD").ToString())
                    _receiptDTO.Rpc_EmpCode = receiptds.Rows(0)("RPC_EMPCODE").ToString().Trim
                    _receiptDTO.Cmt_Code = receiptds.Rows(0)("CMT_CODE").ToString().Trim
                    _receiptDTO.Rpc_CardNo = receiptds.Rows(0)("RPC_CARDNO").ToString().Trim
                    _receiptDTO.Rpc_CardName = receiptds.Rows(0)("RPC_CARDNAME").ToString().Trim
                    _receiptDTO.Rpc_Ent = receiptds.Rows(0)("RPC_ENT").ToString().Trim
                    _receiptDTO.Cmt_Code = receiptds.Rows(0)("CMT_CODE").ToString().Trim
                    If receiptds.Rows(0)("RPD_EXPDATE").ToString <> "" Then
                        _receiptDTO.Rpd_ExpiryDate = receiptds.Rows(0)("RPD_EXPDATE")
                    End If
                    _receiptDTO.Mh_Code = receiptds.Rows(0)("MH_CODE").ToString().Trim
                    _visitDto.mh_Code = receiptds.Rows(0)("MH_CODE").ToString().Trim
                    ' As in the other branch, hfmhcode takes the receipt's hospital code. The
                    ' writes at the end of this branch read it back.
                    hfmhcode.Value = receiptds.Rows(0)("MH_CODE").ToString().Trim
                    _receiptDTO.Do_Code = receiptds.Rows(0)("DO_CODE").ToString().Trim
                    _visitDto.Old_Docode = receiptds.Rows(0)("DO_CODE").ToString().Trim
                    _visitDto.HospitalCode = receiptds.Rows(0)("MH_CODE").ToString().Trim
                    _visitDto.mh_Code = receiptds.Rows(0)("MH_CODE").ToString().Trim
                    hfmhcode.Value = _receiptDTO.Mh_Code
                    _receiptDTO.Rpc_Machine = receiptds.Rows(0)("RPC_MACHINE").ToString().Trim
                    _receiptDTO.Rpc_OsUser = receiptds.Rows(0)("RPC_OSUSER").ToString().Trim
                    _receiptDTO.Rpc_InHouse = receiptds.Rows(0)("RPC_INHOUSE").ToString().Trim
                    _receiptDTO.Rpc_OpdCode = receiptds.Rows(0)("RPC_OPDCODE").ToString().Trim
                    _receiptDTO.Rpc_CardAppCode = receiptds.Rows(0)("RPC_CARDAPPCODE").ToString().Trim
                    _receiptDTO.Rpc_CcAuthCode = receiptds.Rows(0)("RPC_CCAUTHCODE").ToString().Trim
                    _receiptDTO.Rpn_CollectedCash = Convert.ToDecimal(receiptds.Rows(0)("RPN_COLLEDCASH").ToString())
                    _receiptDTO.Rpn_BalanceCashReturn = Convert.ToDecimal(receiptds.Rows(0)("RPN_BALANCECASHRETURN").ToString())
                    _receiptDTO.Rpc_CanRemark = receiptds.Rows(0)("RPC_CANREMARKS").ToString().Trim
                    _receiptDTO.Sc_Code = receiptds.Rows(0)("SC_CODE").ToString().Trim
                    hidSchemeCode.Value = receiptds.Rows(0)("SC_CODE").ToString().Trim
                    ' A null scheme name is shown as empty text, as in the full copy.
                    txtScheme.Value = IIf(IsDBNull(receiptds.Rows(0)("SCHEMENAME")) = True, "", receiptds.Rows(0)("SCHEMENAME"))
                    hidSchemeCode.Value = receiptds.Rows(0)("SC_CODE").ToString().Trim
                    _visitDto.VisitNo = receiptds.Rows(0)("VS_NO").ToString().Trim
                    ' The date column is assigned as it is, with no null check and no string
                    ' conversion. This differs from the other branch.
                    _visitDto.VisitDate = receiptds.Rows(0)("VSD_DATE")
                    _visitDto.VisitSlNoUnique = receiptds.Rows(0)("VSC_SLNOUNIQ").ToString().Trim
                    hdnvisitslnouniq.Value = receiptds.Rows(0)("VSC_SLNOUNIQ").ToString().Trim
                    _visitDto.vsc_Type = receiptds.Rows(0)("VSC_TYPE").ToString().Trim()
                    _visitDto.EmergencyVisit = chkEmergency.Checked
                    _visitDto.MLC = chkMLCForPatient.Checked
                    _visitDto.PatientNo = txtPatientID.Value
                    _visitDto.doc_ConType = receiptds.Rows(0)("DOC_CONTYPE").ToString().Trim()
                    _visitDto.vsc_Ind = receiptds.Rows(0)("VSC_IND").ToString().Trim
                    ' Unlike the other branch, which uses Val and skips nulls, this assigns the
                    ' trimmed text. A null order gives "".
                    _visitDto.vsn_Order = receiptds.Rows(0)("VSN_ORDER").ToString().Trim
                    _visitDto.vsc_AdvbkFee = receiptds.Rows(0)("VSC_ADVBKFEE").ToString().Trim()
                    _visitDto.vsc_Entry = receiptds.Rows(0)("VSC_ENTRY").ToString().Trim
                    _visitDto.vsc_First = receiptds.Rows(0)("VSC_FIRST").ToString().Trim()
                    _visitDto.priority = receiptds.Rows(0)("PRIORITY").ToString().Trim()
                    ' This later write decides the final value of _visitDto.rpc_sLno, so the
                    ' RPC_NO value assigned earlier in this branch does not survive.
                    _visitDto.rpc_sLno = receiptds.Rows(0)("RPC_SLNO").ToString().Trim()
                    _visitDto.vsc_FinYear = receiptds.Rows(0)("RPC_FINYEAR").ToString().Trim()
                    _visitDto.vsc_Patient = receiptds.Rows(0)("VSC_PATIENT").ToString().Trim()
                    _visitDto.vsc_confeeRenewd = receiptds.Rows(0)("VSC_CONFEE_RENEWED").ToString().Trim()
                    If receiptds.Rows(0)("BK_SLNO").ToString() <> "" Then
                        ' The booking serial is set once here. The appointment lookup that follows
                        ' matches the one in the other branch.
                        _visitDto.App_BkSlno = receiptds.Rows(0)("BK_SLNO").ToString().Trim()
                        Dim _criteria As New Criteria
                        _criteria.Clear()
                        _criteria.Add("ApBk_SLNO", "=", receiptds.Rows(0)("BK_SLNO").ToString().Trim(), "And")
                        _criteria.Add("ApBk_LocalHospitalCode", "=", Session("HoCode"), "")
                        Dim appointmentDetdatatable As DataTable = New AppointmentBLL().RetrieveAsDt(_criteria)
                        If appointmentDetdatatable.Rows.Count > 0 Then
                            _visitDto.telecons = appointmentDetdatatable.Rows(0)("ADC_TELECONSULT").ToString()
                        End If
                    End If
                    _visitDto.vsc_RoomCode = receiptds.Rows(0)("VSC_ROOMCODE").ToString().Trim()
                    If receiptds.Rows(0)("RPN_CARD").ToString() <> "" Then
                        ' Two decimals are used, as in the other branch, so a card amount of 75
                        ' gives "75.00".
                        _receiptDTO.CardAmt = FormatNumber(receiptds.Rows(0)("RPN_CARD").ToString(), 2)
                    End If
                    ' These page values must stay after the row copy above, because they overwrite
                    ' what was just read. Chart type, payment type, scheme code and hospital code
                    ' come from the page or the insurance object, not from the receipt row.
                    _visitDto.vsc_Type = cmbChartFor.SelectedValue
                    ' The payment type shown in the drop-down replaces the RPC_CACR value read
                    ' from the row.
                    _receiptDTO.Rpc_Cacr = cmbPaymentType.SelectedValue
                    ' hfmhcode was set to the receipt's MH_CODE above, so this and the three
                    ' writes at the end all store the same hospital code.
                    _visitDto.mh_Code = _receiptDTO.Mh_Code
                    ' The class-level patient object is filled here and in the following lines, in
                    ' this branch only.
                    _patientDto.PtNo = txtPatientID.Value
                    ' The receipt's SC_CODE read above is replaced here by the insurance object's
                    ' scheme code.
                    _receiptDTO.Sc_Code = _insuranceDto.SchemeCode
                    ' The visit's scheme code comes from hdnschemecode, a different hidden field
                    ' from hidSchemeCode, which was just set from the receipt.
                    _visitDto.SchemeCode = hdnschemecode.Value
                    ' The receipt's patient number replaces the text-box value set above for
                    ' PatientNo.
                    _visitDto.PatientNo = _receiptDTO.Pt_No
                    ' An empty renewal amount becomes "0", so ptnRegFee is "0.00". For example
                    ' "300" becomes "300.00", with digit grouping by the current culture.
                    _patientDto.ptnRegFee = FormatNumber(IIf(txtRegRenewalAmt.Value = "", "0", txtRegRenewalAmt.Value), 2)
                    ' Rpn_Collected is never loaded from the row in this branch, so this takes
                    ' whatever value the caller's receipt object already held.
                    _patientDto.ptnTotal = _receiptDTO.Rpn_Collected
                    ' These three writes repeat the hospital code already in hfmhcode. Each object
                    ' ends with the receipt's MH_CODE.
                    _visitDto.HospitalCode = hfmhcode.Value
                    _visitDto.mh_Code = hfmhcode.Value
                    _receiptDTO.Mh_Code = hfmhcode.Value

                End If

            End If

        Catch ex As Exception
            ' The exception is not rethrown, so callers cannot tell a failed load from an empty
            ' one. The log records the method name, the message and the raw request URL.
            _genfun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")

        End Try

    End Sub
#End Region

End Class
