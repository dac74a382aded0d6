' Works out the registration or renewal charge on the registration page. It draws on patient-type
' fee rules, an optional scheme, the selected doctor's fees and the general outpatient fee table.
' Patient-type flags are read into page-level fields first. A doctor code is then taken from the
' repeater rows, or from the repeater footer when there are no rows, and the same cascade of fee
' sources is walked for that code. The amount, any scheme discount and its percentage, and the
' scheme's two codes are written into page controls, then tax is recalculated and dependent client
' fields are refreshed.
#Region "Imports"

Imports System.Data.SqlClient

Imports Cylaza.Mediware.CAS.Domain
Imports Cylaza.Mediware.CAS.Core.BaseDTO
Imports Cylaza.Mediware.CAS.Core.DocumentStudioDTO
Imports System.Web.Services
Imports System.Web.Script.Services
Imports System.Web
Imports System.IO
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.Page

Imports System.Math
Imports Microsoft.Reporting.WebForms
Imports System.Drawing.Printing
Imports System.Security

#End Region

Partial Public Class Registration
    Inherits System.Web.UI.Page

#Region "Controls"

#End Region

#Region "Variables"


#End Region

    ''' <summary>
    ''' Returns True when hfmenu is "R", the result of GetRegistrationorRenewal for any other menu
    ''' value, and False when any step throws. Its real output is the set of page controls it fills,
    ''' so callers should read txtRegRenewalAmt, txtregdisc and disperreg afterwards rather than
    ''' rely on the return value.
    ''' </summary>
    Private Function GetRegistrationorRenewalchrg() As Boolean
        Dim dt_DoctorFeeForRenewal As New DataTable
        Dim dt_dateForRenewal As New DataTable
        Dim dtdisc As New DataTable
        Dim dt_OpFeeNew As New DataTable
        Dim dtpatreg As New DataTable
        Dim oflag As Boolean
        Dim feenum As Integer
        Dim i As Integer
        Dim doCode As String = ""
        Try
            ' The discount amount and percent are cleared up front so a scheme left over from an
            ' earlier call cannot keep its discount when no scheme rate applies now.
            ' txtRegRenewalAmt is not cleared, so if no branch below assigns it, the previous
            ' amount stays.
            txtregdisc.Value = 0.0
            disperreg.Value = 0.0


            Call GetPatientTypeDetails(pattype)

            Dim strPatType As String = ""
            ' Only the first row is read. If the table is empty, reg_pd_code keeps whatever value
            ' it already held, and that value is later passed to the scheme rate lookup.
            Dim dt_PatRegNo As DataTable = _registrationBLL.GetPatientRegistrationDetails()
            If dt_PatRegNo.Rows.Count > 0 Then
                reg_pd_code = dt_PatRegNo.Rows(0)("REG_PD_CODE").ToString
            End If
            Dim dt_feeType As New DataTable
            ' The fee rules depend on the patient type currently selected in the combo box. If no
            ' row comes back, ptc_feetype and ptc_addregfee keep their earlier values, so the
            ' branch taken below can depend on a previous selection.
            dt_feeType = _registrationBLL.CheckPatientFee(cmbPatientType.SelectedValue)

            If dt_feeType.Rows.Count > 0 Then
                ptc_feetype = dt_feeType.Rows(0)("ptc_feetype").ToString
                ptc_addregfee = dt_feeType.Rows(0)("ptc_addregfee").ToString
            End If
            ' Every pass re-fetches the doctor, OP fee and registration tables and overwrites
            ' txtRegRenewalAmt, so with several rows only the outcome of the last pass remains.
            For i = 0 To RptRegistration.Items.Count - 1

                dt_DoctorFeeForRenewal = New RegistrationBLL().GetDoctorFeeForRenewal(CType(RptRegistration.Items(0).FindControl("hidDoCode"), HtmlInputHidden).Value, Session("HoCode"))
                doCode = CType(RptRegistration.Items(0).FindControl("hidDoCode"), HtmlInputHidden).Value
                dt_OpFeeNew = New RegistrationBLL().GetOPFeeDetails(Session("HoCode"))
                dtpatreg = New RegistrationBLL().GetPatientRegistrationDetails()

                ' Only menu "R" computes the charge here. Any other value hands the doctor code to
                ' GetRegistrationorRenewal and takes its result as the return flag.
                If hfmenu.Value = "R" Then
                    ' Fee type "P" adds a gate: when ptc_addregfee is "N" the charge is zero.
                    ' Otherwise it follows the same scheme-then-doctor-then-OP order as the other
                    ' fee types.
                    If (ptc_feetype = "P") Then


                        If ptc_addregfee = "N" Then
                            ' Zero is formatted with decimalCount digits after the point and no
                            ' leading zero forcing, so with decimalCount 2 the field shows "0.00".
                            txtRegRenewalAmt.Value = FormatNumber(0, Convert.ToInt32(decimalCount), , , TriState.False)

                        Else
                            ' A non-empty scheme code makes the scheme tables the first source.
                            ' The doctor's own fee and the OP fee are used only when no scheme
                            ' code is set.
                            If hdnschemecode.Value <> "" Then
                                dtdisc = New RegistrationBLL().GetRegOrRenewalFromScheme(hdnschemecode.Value, reg_pd_code, Session("HoCode"))

                                If dtdisc.Rows.Count > 0 Then
                                    ' Each IIf turns an empty string into "0" before conversion,
                                    ' and a DBNull cell's ToString is empty, so a null rate counts
                                    ' as zero. A non-numeric string makes Convert.ToDecimal throw,
                                    ' which the Catch turns into a False return.
                                    If Convert.ToDecimal(IIf(dtdisc.Rows(0)("Oprate").ToString <> "", dtdisc.Rows(0)("Oprate").ToString, "0")) <> 0 Then
                                        txtRegRenewalAmt.Value = Convert.ToDecimal(IIf(dtdisc.Rows(0)("Oprate").ToString <> "", dtdisc.Rows(0)("Oprate").ToString, "0"))
                                        ' The discount is the rate times the percentage over 100.
                                        ' For example, an Oprate of 500 with a Discountper of 10
                                        ' gives 500 × 10 / 100 = 50.
                                        txtregdisc.Value = (Convert.ToDecimal(IIf(dtdisc.Rows(0)("Oprate").ToString <> "", dtdisc.Rows(0)("Oprate").ToString, "0")) * Convert.ToDecimal(IIf(dtdisc.Rows(0)("Discountper").ToString <> "", dtdisc.Rows(0)("Discountper").ToString, "0"))) / 100
                                        disperreg.Value = Convert.ToDecimal(IIf(dtdisc.Rows(0)("Discountper").ToString <> "", dtdisc.Rows(0)("Discountper").ToString, "0"))
                                        ' IIf evaluates both arms, which is harmless here because
                                        ' ToString on a DBNull cell returns an empty string rather
                                        ' than throwing. A null code is stored as "".
                                        hidDacode.Value = IIf(IsDBNull(dtdisc.Rows(0)("Scc_Dacode")) = True, "", dtdisc.Rows(0)("Scc_Dacode").ToString)
                                        hidDccode.Value = IIf(IsDBNull(dtdisc.Rows(0)("Scc_Dccode")) = True, "", dtdisc.Rows(0)("Scc_Dccode").ToString)
                                    End If
                                Else
                                    ' This runs only when the scheme has no rate row at all. The
                                    ' doctor's scheme renewal fee DON_RENFEE is then used, and
                                    ' only if it is non-zero; a zero leaves the amount untouched.
                                    dt_dateForRenewal = New RegistrationBLL().GetDoctorFeeForRenewalFromScheme(hdnschemecode.Value, doCode, Session("HoCode"))
                                    If dt_dateForRenewal.Rows.Count > 0 Then
                                        If Convert.ToDecimal(IIf(dt_dateForRenewal.Rows(0)("DON_RENFEE").ToString <> "", dt_dateForRenewal.Rows(0)("DON_RENFEE").ToString, "0")) <> 0 Then
                                            txtRegRenewalAmt.Value = Convert.ToDecimal(IIf(dt_dateForRenewal.Rows(0)("DON_RENFEE").ToString <> "", dt_dateForRenewal.Rows(0)("DON_RENFEE").ToString, "0"))
                                        End If
                                    End If
                                End If

                            Else
                                ' The doctor's registration fee wins when it is non-zero.
                                ' Otherwise, or when the doctor has no row, the outpatient table's
                                ' opn_regfee is used if that table has a row.
                                If dt_DoctorFeeForRenewal.Rows.Count > 0 Then
                                    If Convert.ToDecimal(IIf(dt_DoctorFeeForRenewal.Rows(0)("doctor_regfee").ToString <> "", dt_DoctorFeeForRenewal.Rows(0)("doctor_regfee").ToString, "0")) <> 0 Then
                                        ' The raw cell text is stored as-is, while the scheme
                                        ' branches store a converted Decimal, so the field's text
                                        ' format can differ by source.
                                        txtRegRenewalAmt.Value = dt_DoctorFeeForRenewal.Rows(0)("doctor_regfee").ToString
                                    ElseIf dt_OpFeeNew.Rows.Count > 0 Then
                                        txtRegRenewalAmt.Value = dt_OpFeeNew.Rows(0)("opn_regfee").ToString
                                    End If
                                ElseIf dt_OpFeeNew.Rows.Count > 0 Then
                                    txtRegRenewalAmt.Value = dt_OpFeeNew.Rows(0)("opn_regfee").ToString
                                End If
                            End If

                        End If
                    Else
                        ' For fee types other than "P" there is no ptc_addregfee gate, so a charge
                        ' is always looked up.
                        If hdnschemecode.Value <> "" Then
                            dtdisc = New RegistrationBLL().GetRegOrRenewalFromScheme(hdnschemecode.Value, reg_pd_code, Session("HoCode"))

                            If dtdisc.Rows.Count > 0 Then
                                If Convert.ToDecimal(IIf(dtdisc.Rows(0)("Oprate").ToString <> "", dtdisc.Rows(0)("Oprate").ToString, "0")) <> 0 Then
                                    txtRegRenewalAmt.Value = Convert.ToDecimal(IIf(dtdisc.Rows(0)("Oprate").ToString <> "", dtdisc.Rows(0)("Oprate").ToString, "0"))
                                    txtregdisc.Value = (Convert.ToDecimal(IIf(dtdisc.Rows(0)("Oprate").ToString <> "", dtdisc.Rows(0)("Oprate").ToString, "0")) * Convert.ToDecimal(IIf(dtdisc.Rows(0)("Discountper").ToString <> "", dtdisc.Rows(0)("Discountper").ToString, "0"))) / 100
                                    disperreg.Value = Convert.ToDecimal(IIf(dtdisc.Rows(0)("Discountper").ToString <> "", dtdisc.Rows(0)("Discountper").ToString, "0"))
                                    hidDacode.Value = IIf(IsDBNull(dtdisc.Rows(0)("Scc_Dacode")) = True, "", dtdisc.Rows(0)("Scc_Dacode").ToString)
                                    hidDccode.Value = IIf(IsDBNull(dtdisc.Rows(0)("Scc_Dccode")) = True, "", dtdisc.Rows(0)("Scc_Dccode").ToString)

                                End If
                            Else
                                dt_dateForRenewal = New RegistrationBLL().GetDoctorFeeForRenewalFromScheme(hdnschemecode.Value, doCode, Session("HoCode"))
                                If dt_dateForRenewal.Rows.Count > 0 Then
                                    If Convert.ToDecimal(IIf(dt_dateForRenewal.Rows(0)("DON_RENFEE").ToString <> "", dt_dateForRenewal.Rows(0)("DON_RENFEE").ToString, "0")) <> 0 Then
                                        txtRegRenewalAmt.Value = Convert.ToDecimal(IIf(dt_dateForRenewal.Rows(0)("DON_RENFEE").ToString <> "", dt_dateForRenewal.Rows(0)("DON_RENFEE").ToString, "0"))
                                    End If
                                Else
                                    ' This fallback applies only when the scheme has neither a
                                    ' rate row nor a doctor renewal row. If the doctor table is
                                    ' also empty, the amount is left unchanged.
                                    If dt_DoctorFeeForRenewal.Rows.Count > 0 Then
                                        If Convert.ToDecimal(IIf(dt_DoctorFeeForRenewal.Rows(0)("doctor_regfee").ToString <> "", dt_DoctorFeeForRenewal.Rows(0)("doctor_regfee").ToString, "0")) <> 0 Then
                                            txtRegRenewalAmt.Value = dt_DoctorFeeForRenewal.Rows(0)("doctor_regfee").ToString
                                        ElseIf dt_OpFeeNew.Rows.Count > 0 Then
                                            txtRegRenewalAmt.Value = dt_OpFeeNew.Rows(0)("opn_regfee").ToString
                                        End If

                                    End If
                                End If
                            End If


                        Else

                            If dt_DoctorFeeForRenewal.Rows.Count > 0 Then
                                If Convert.ToDecimal(IIf(dt_DoctorFeeForRenewal.Rows(0)("doctor_regfee").ToString <> "", dt_DoctorFeeForRenewal.Rows(0)("doctor_regfee").ToString, "0")) <> 0 Then
                                    txtRegRenewalAmt.Value = dt_DoctorFeeForRenewal.Rows(0)("doctor_regfee").ToString
                                ElseIf dt_OpFeeNew.Rows.Count > 0 Then
                                    txtRegRenewalAmt.Value = dt_OpFeeNew.Rows(0)("opn_regfee").ToString
                                End If

                            ElseIf dt_OpFeeNew.Rows.Count > 0 Then
                                txtRegRenewalAmt.Value = dt_OpFeeNew.Rows(0)("opn_regfee").ToString
                            End If


                        End If
                    End If


                    ' And binds tighter than AndAlso, so this reads as (amount > 0 And booking
                    ' set) AndAlso count > 0. CheckFeeFromOnineAppointment is therefore called
                    ' only when there is a positive amount and a booking serial. Val reads the
                    ' leading number of the text, so "150.00" gives 150 and an empty field gives
                    ' 0.
                    If Val(txtRegRenewalAmt.Value) > 0 And hdnbkslno.Value <> "" AndAlso _registrationBLL.CheckFeeFromOnineAppointment(Session("HoCode"), hdnbkslno.Value, "RG") > 0 Then
                        ' A count above zero from the "RG" check makes the charge zero, so the fee
                        ' is not charged a second time.
                        txtRegRenewalAmt.Value = "0.00"
                    End If
                    oflag = True

                Else

                    oflag = GetRegistrationorRenewal(doCode)

                End If
            Next


            ' With no data rows the loop above did nothing, so the doctor code comes from a hidden
            ' field in the footer instead.
            If RptRegistration.Items.Count = 0 Then

                ' This takes the repeater's last child control and then that control's first
                ' child. If the repeater has no child controls, the index is -1 and the exception
                ' ends in the Catch.
                Dim f As Control = RptRegistration.Controls(RptRegistration.Controls.Count - 1).Controls(0)

                ' From here the cascade mirrors the row path with a few differences. When the
                ' scheme has no rate row, a zero or missing DON_RENFEE falls back to opn_regfee.
                ' This path also skips the online-appointment zeroing.
                dt_DoctorFeeForRenewal = New RegistrationBLL().GetDoctorFeeForRenewal(CType(f.FindControl("hidFootDoCode"), HtmlInputHidden).Value, Session("HoCode"))
                doCode = CType(f.FindControl("hidFootDoCode"), HtmlInputHidden).Value
                dt_OpFeeNew = New RegistrationBLL().GetOPFeeDetails(Session("HoCode"))
                dtpatreg = New RegistrationBLL().GetPatientRegistrationDetails()

                If hfmenu.Value = "R" Then
                    If (ptc_feetype = "P") Then

                        If ptc_addregfee = "N" Then
                            txtRegRenewalAmt.Value = FormatNumber(0, Convert.ToInt32(decimalCount), , , TriState.False)
                        Else

                            If hdnschemecode.Value <> "" Then
                                dtdisc = New RegistrationBLL().GetRegOrRenewalFromScheme(hdnschemecode.Value, reg_pd_code, Session("HoCode"))
                                If dtdisc.Rows.Count > 0 Then
                                    If Convert.ToDecimal(IIf(dtdisc.Rows(0)("Oprate").ToString <> "", dtdisc.Rows(0)("Oprate").ToString, "0")) <> 0 Then
                                        txtRegRenewalAmt.Value = Convert.ToDecimal(IIf(dtdisc.Rows(0)("Oprate").ToString <> "", dtdisc.Rows(0)("Oprate").ToString, "0"))
                                        txtregdisc.Value = (Convert.ToDecimal(IIf(dtdisc.Rows(0)("Oprate").ToString <> "", dtdisc.Rows(0)("Oprate").ToString, "0")) * Convert.ToDecimal(IIf(dtdisc.Rows(0)("Discountper").ToString <> "", dtdisc.Rows(0)("Discountper").ToString, "0"))) / 100
                                        disperreg.Value = Convert.ToDecimal(IIf(dtdisc.Rows(0)("Discountper").ToString <> "", dtdisc.Rows(0)("Discountper").ToString, "0"))
                                        hidDacode.Value = IIf(IsDBNull(dtdisc.Rows(0)("Scc_Dacode")) = True, "", dtdisc.Rows(0)("Scc_Dacode").ToString)
                                        hidDccode.Value = IIf(IsDBNull(dtdisc.Rows(0)("Scc_Dccode")) = True, "", dtdisc.Rows(0)("Scc_Dccode").ToString)

                                    End If
                                Else
                                    dt_dateForRenewal = New RegistrationBLL().GetDoctorFeeForRenewalFromScheme(hdnschemecode.Value, doCode, Session("HoCode"))
                                    If dt_dateForRenewal.Rows.Count > 0 Then
                                        If Convert.ToDecimal(IIf(dt_dateForRenewal.Rows(0)("DON_RENFEE").ToString <> "", dt_dateForRenewal.Rows(0)("DON_RENFEE").ToString, "0")) <> 0 Then
                                            txtRegRenewalAmt.Value = Convert.ToDecimal(IIf(dt_dateForRenewal.Rows(0)("DON_RENFEE").ToString <> "", dt_dateForRenewal.Rows(0)("DON_RENFEE").ToString, "0"))
                                        ElseIf dt_OpFeeNew.Rows.Count > 0 Then
                                            txtRegRenewalAmt.Value = dt_OpFeeNew.Rows(0)("opn_regfee").ToString
                                        End If
                                    ElseIf dt_OpFeeNew.Rows.Count > 0 Then
                                        txtRegRenewalAmt.Value = dt_OpFeeNew.Rows(0)("opn_regfee").ToString
                                    End If
                                End If

                            Else

                                If dt_DoctorFeeForRenewal.Rows.Count > 0 Then
                                    If Convert.ToDecimal(IIf(dt_DoctorFeeForRenewal.Rows(0)("doctor_regfee").ToString <> "", dt_DoctorFeeForRenewal.Rows(0)("doctor_regfee").ToString, "0")) <> 0 Then
                                        txtRegRenewalAmt.Value = dt_DoctorFeeForRenewal.Rows(0)("doctor_regfee").ToString
                                    ElseIf dt_OpFeeNew.Rows.Count > 0 Then
                                        txtRegRenewalAmt.Value = dt_OpFeeNew.Rows(0)("opn_regfee").ToString
                                    End If
                                ElseIf dt_OpFeeNew.Rows.Count > 0 Then
                                    txtRegRenewalAmt.Value = dt_OpFeeNew.Rows(0)("opn_regfee").ToString
                                End If

                            End If
                        End If
                    Else
                        If hdnschemecode.Value <> "" Then
                            dtdisc = New RegistrationBLL().GetRegOrRenewalFromScheme(hdnschemecode.Value, reg_pd_code, Session("HoCode"))
                            If dtdisc.Rows.Count > 0 Then
                                If Convert.ToDecimal(IIf(dtdisc.Rows(0)("Oprate").ToString <> "", dtdisc.Rows(0)("Oprate").ToString, "0")) <> 0 Then
                                    txtRegRenewalAmt.Value = Convert.ToDecimal(IIf(dtdisc.Rows(0)("Oprate").ToString <> "", dtdisc.Rows(0)("Oprate").ToString, "0"))
                                    txtregdisc.Value = (Convert.ToDecimal(IIf(dtdisc.Rows(0)("Oprate").ToString <> "", dtdisc.Rows(0)("Oprate").ToString, "0")) * Convert.ToDecimal(IIf(dtdisc.Rows(0)("Discountper").ToString <> "", dtdisc.Rows(0)("Discountper").ToString, "0"))) / 100
                                    disperreg.Value = Convert.ToDecimal(IIf(dtdisc.Rows(0)("Discountper").ToString <> "", dtdisc.Rows(0)("Discountper").ToString, "0"))
                                    hidDacode.Value = IIf(IsDBNull(dtdisc.Rows(0)("Scc_Dacode")) = True, "", dtdisc.Rows(0)("Scc_Dacode").ToString)
                                    hidDccode.Value = IIf(IsDBNull(dtdisc.Rows(0)("Scc_Dccode")) = True, "", dtdisc.Rows(0)("Scc_Dccode").ToString)

                                End If
                            Else
                                dt_dateForRenewal = New RegistrationBLL().GetDoctorFeeForRenewalFromScheme(hdnschemecode.Value, doCode, Session("HoCode"))
                                If dt_dateForRenewal.Rows.Count > 0 Then
                                    If Convert.ToDecimal(IIf(dt_dateForRenewal.Rows(0)("DON_RENFEE").ToString <> "", dt_dateForRenewal.Rows(0)("DON_RENFEE").ToString, "0")) <> 0 Then
                                        txtRegRenewalAmt.Value = Convert.ToDecimal(IIf(dt_dateForRenewal.Rows(0)("DON_RENFEE").ToString <> "", dt_dateForRenewal.Rows(0)("DON_RENFEE").ToString, "0"))
                                    ElseIf feenum <> 0 AndAlso dt_OpFeeNew.Rows.Count > 0 Then
                                        txtRegRenewalAmt.Value = dt_OpFeeNew.Rows(0)("opn_regfee").ToString
                                    End If
                                ElseIf dt_OpFeeNew.Rows.Count > 0 Then
                                    txtRegRenewalAmt.Value = dt_OpFeeNew.Rows(0)("opn_regfee").ToString
                                End If
                            End If

                        Else

                            If dt_DoctorFeeForRenewal.Rows.Count > 0 Then
                                If Convert.ToDecimal(IIf(dt_DoctorFeeForRenewal.Rows(0)("doctor_regfee").ToString <> "", dt_DoctorFeeForRenewal.Rows(0)("doctor_regfee").ToString, "0")) <> 0 Then
                                    txtRegRenewalAmt.Value = dt_DoctorFeeForRenewal.Rows(0)("doctor_regfee").ToString
                                ElseIf dt_OpFeeNew.Rows.Count > 0 Then
                                    txtRegRenewalAmt.Value = dt_OpFeeNew.Rows(0)("opn_regfee").ToString
                                End If

                            ElseIf dt_OpFeeNew.Rows.Count > 0 Then
                                txtRegRenewalAmt.Value = dt_OpFeeNew.Rows(0)("opn_regfee").ToString
                            End If


                        End If
                    End If


                    oflag = True

                Else

                    ' The doctor code is read from the footer again here, rather than from doCode,
                    ' and is passed on the same way as in the row path.
                    oflag = GetRegistrationorRenewal(CType(f.FindControl("hidFootDoCode"), HtmlInputHidden).Value)

                End If
                f = Nothing
            End If
            ' Tax runs only after the amount and discount fields hold their final values for this
            ' call, since it is computed from them.
            Call RegRenewalTaxCalculation()
            ' Firing the client keyup on the amount box lets browser-side handlers recompute the
            ' fields that depend on it. The true argument is passed through to RunScript.
            _genfun.RunScript(Me, "$('#txtRegRenewalAmt').keyup();", True)
            Return oflag

        Catch ex As Exception
            ' The log entry records the method name, the exception message and the requested URL.
            ' Any controls already updated before the failure keep their new values.
            _genfun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
            Return False

        End Try

    End Function

End Class
