' Server-side click handlers for the registration page's insurance, top-up policy, organisation
' credit, scheme consultation and save-visit buttons. Each handler reads hidden fields and
' controls posted by the page and fetches data through the registration or billing business
' objects. It writes the results back into hidden fields, labels and validators. Each handler then
' sends jQuery snippets through _genfun.RunScript to rebuild the client state the postback lost,
' such as the open tab, the popup, the recalculation and button visibility, and finishes with
' LoadRights, calculate() and DisableOnEditing(""). Exceptions are logged with the method name and
' request URL rather than shown to the user.
Imports System.Web.UI.WebControls
Imports System.Web.UI
Imports System.Data.SqlClient
Imports System.Web
Imports System.IO
Imports System.Web.UI.HtmlControls
Imports System.Reflection
Imports System.Web.Script.Serialization
Imports System.Drawing.Color

Partial Class Registration
    Inherits System.Web.UI.Page

#Region " Button Events "

    ''' <summary>
    ''' Loads the selected top-up policy and turns its row into hidden values the client-side
    ''' calculate() reads. It also builds a length rule for the top-up policy number and keeps the
    ''' top-up popup open after the postback.
    ''' </summary>
    Protected Sub btnPolicyDetailstop_ServerClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPolicyDetailstop.ServerClick
        Dim luobjregistration As New Cylaza.Mediware.CAS.Domain.RegistrationBLL
        Dim ldtPolicytop As New DataTable
        ' The TPA checkbox becomes a "Y"/"N" flag passed as the last argument of GetPolicy.
        Dim lstrcopercode As String = ""
        If chkTPAtop.Checked = True Then
            lstrcopercode = "Y"
        Else
            lstrcopercode = "N"
        End If
        Try
            ' With no policy chosen, only these six top-up hidden values are blanked; the others
            ' keep whatever the page posted.
            If hidPolicytop.Value = "" Then
                hidOPMaxLimittop.Value = ""
                hidDedAmtConsulttop.Value = ""
                hidCoPayPertop.Value = ""
                hidCoPayProcPertop.Value = ""
                hidCoPayPerCellingtop.Value = ""
                hidInsTypetop.Value = ""
            Else
                ' The third argument is always empty here, and only the first row of the result is
                ' read.
                ldtPolicytop = luobjregistration.GetPolicy(hidInsurancetop.Value, hidTPACodetop.Value, "", hidPolicytop.Value, lstrcopercode)
                If ldtPolicytop.Rows.Count > 0 Then
                    ' Both co-pay radios are cleared on the client, then exactly one is
                    ' re-checked: Net if it was checked on the server, otherwise Gross is forced
                    ' on.
                    _genfun.RunScript(Me, " $('#rdoCoPayNet').removeAttr('checked');$('#rdoCoPayGross').removeAttr('checked');", True)
                    If rdoCoPayNet.Checked = True Then
                        _genfun.RunScript(Me, " $('#rdoCoPayNet').prop('checked', true);", True)
                    Else
                        rdoCoPayGross.Checked = True
                        _genfun.RunScript(Me, " $('#rdoCoPayGross').prop('checked', true);", True)
                    End If
                    ' The policy-number validator is enabled only when both bounds are non-blank
                    ' and at least one is above zero. A non-numeric bound makes Convert.ToInt32
                    ' throw, which skips the rest of the handler into the catch.
                    If (ldtPolicytop.Rows(0).Item("PolicyNoMax").ToString() <> "" And ldtPolicytop.Rows(0).Item("PolicyNoMin").ToString() <> "") Then
                        ' Example: min 5, max 10 gives ^[a-zA-Z0-9'@&#.\s]{5,10}$, allowing 5 to
                        ' 10 letters, digits, spaces or the listed symbols.
                        If (Convert.ToInt32(ldtPolicytop.Rows(0).Item("PolicyNoMin")) > 0 And Convert.ToInt32(ldtPolicytop.Rows(0).Item("PolicyNoMax")) > 0) Then
                            rgvpolicynotop.Enabled = True
                            rgvpolicynotop.ErrorMessage = "Length of the policy no should be in between " & ldtPolicytop.Rows(0).Item("PolicyNoMin").ToString() & " and " & ldtPolicytop.Rows(0).Item("PolicyNoMax").ToString()
                            rgvpolicynotop.ValidationExpression = "^[a-zA-Z0-9'@&#.\s]{" & ldtPolicytop.Rows(0).Item("PolicyNoMin").ToString() & "," & ldtPolicytop.Rows(0).Item("PolicyNoMax").ToString() & "}$"
                        ElseIf (Convert.ToInt32(ldtPolicytop.Rows(0).Item("PolicyNoMin")) = 0 And Convert.ToInt32(ldtPolicytop.Rows(0).Item("PolicyNoMax")) > 0) Then
                            rgvpolicynotop.Enabled = True
                            rgvpolicynotop.ErrorMessage = "Length of the policy no upto " + ldtPolicytop.Rows(0).Item("PolicyNoMax").ToString()
                            ' Example: min 0, max 12 gives {0,12}, so an empty policy number also
                            ' passes the pattern.
                            rgvpolicynotop.ValidationExpression = "^[a-zA-Z0-9'@&#.\s]{" & 0 & "," & ldtPolicytop.Rows(0).Item("PolicyNoMax").ToString() & "}$"
                        ElseIf (Convert.ToInt32(ldtPolicytop.Rows(0).Item("PolicyNoMin")) > 0 And Convert.ToInt32(ldtPolicytop.Rows(0).Item("PolicyNoMax")) = 0) Then
                            rgvpolicynotop.Enabled = True
                            rgvpolicynotop.ErrorMessage = "Length of the policy no should be " + ldtPolicytop.Rows(0).Item("PolicyNoMin").ToString()
                            ' A maximum of 0 means no upper bound was set, so 25 is used: min 6
                            ' gives {6,25}.
                            rgvpolicynotop.ValidationExpression = "^[a-zA-Z0-9'@&#.\s]{" & ldtPolicytop.Rows(0).Item("PolicyNoMin").ToString() & "," & 25 & "}$"
                        Else
                            rgvpolicynotop.Enabled = False
                        End If
                    Else
                        rgvpolicynotop.Enabled = False
                    End If
                    ' Each column below is copied only when it is not DBNull, so a null column
                    ' leaves the hidden field's earlier value in place.
                    If IsDBNull(ldtPolicytop.Rows(0)("PO_MAXLIMIT")) = False Then
                        hidOPMaxLimittop.Value = ldtPolicytop.Rows(0)("PO_MAXLIMIT")

                    End If
                    If IsDBNull(ldtPolicytop.Rows(0)("PO_CONCOPAYMENTPER")) = False Then
                        hidCoPayPertop.Value = ldtPolicytop.Rows(0)("PO_CONCOPAYMENTPER")

                    End If
                    If IsDBNull(ldtPolicytop.Rows(0)("PO_OPCOPAYMENTPER")) = False Then
                        hidCoPayProcPertop.Value = ldtPolicytop.Rows(0)("PO_OPCOPAYMENTPER")

                    End If
                    If IsDBNull(ldtPolicytop.Rows(0)("PON_MAXCEILING")) = False Then
                        hidCoPayPerCellingtop.Value = ldtPolicytop.Rows(0)("PON_MAXCEILING")

                    End If
                    If IsDBNull(ldtPolicytop.Rows(0)("PO_OPDEDUCTPER")) = False Then
                        hidDeductConsultPertop.Value = ldtPolicytop.Rows(0)("PO_OPDEDUCTPER")

                    End If
                    If IsDBNull(ldtPolicytop.Rows(0)("PO_PRODEDUCTPER")) = False Then
                        hidDeductProcPertop.Value = ldtPolicytop.Rows(0)("PO_PRODEDUCTPER")

                    End If
                    If IsDBNull(ldtPolicytop.Rows(0)("PO_OPDEDUCTAMT")) = False Then
                        hidDedAmtConsulttop.Value = ldtPolicytop.Rows(0)("PO_OPDEDUCTAMT")

                    End If
                    If IsDBNull(ldtPolicytop.Rows(0)("PO_PRODEDUCTAMT")) = False Then
                        hidDedAmtProctop.Value = ldtPolicytop.Rows(0)("PO_PRODEDUCTAMT")

                    End If
                    If IsDBNull(ldtPolicytop.Rows(0)("PO_PHCOPAYMENTPER")) = False Then
                        hidcopaypharperstop.Value = ldtPolicytop.Rows(0)("PO_PHCOPAYMENTPER")

                    End If
                    If IsDBNull(ldtPolicytop.Rows(0)("sc_code").ToString()) = False Then
                        hidSchemeCodetop.Value = ldtPolicytop.Rows(0)("sc_code").ToString()
                        ' Runs only after hidSchemeCodetop has been given the policy's scheme
                        ' code.
                        schemewiseregistrationfee()
                    End If
                    If IsDBNull(ldtPolicytop.Rows(0)("POC_TYPE")) = False Then
                        hidInsTypetop.Value = ldtPolicytop.Rows(0)("POC_TYPE").ToString()

                    End If
                    If IsDBNull(ldtPolicytop.Rows(0)("POC_COPERBASEDON")) = False Then
                        hidCOPERBASEDONtop.Value = ldtPolicytop.Rows(0)("POC_COPERBASEDON").ToString()
                    End If
                    txtPolicytop.Focus()
                End If
            End If
            ' Everything from here runs whether or not a policy row was found; only an exception
            ' skips it.
            LoadRights()
            _genfun.RunScript(Me, "calculate();", False)
            ' The two flags independently reshow the top-up and main policy images that the
            ' postback re-rendered hidden.
            If hidonlvldtop.Value = "Y" Then
                _genfun.RunScript(Me, "$('#imgpolicytop').css('display', 'block');", True)
            End If
            If hidonlvld.Value = "Y" Then
                _genfun.RunScript(Me, "$('#imgpolicy').css('display', 'block');", True)
            End If
            ' Keeps the top-up popup and its panel visible so the user stays in the dialog after
            ' the postback.
            _genfun.RunScript(Me, "$('#popupwindowfortopup').css('display', 'block');", True)
            _genfun.RunScript(Me, "$('#topupDIV').css('display', 'block');", True)
            ' hfmenu is passed through JavaScriptStringEncode so a quote in it cannot end the JS
            ' string literal early.
            _genfun.RunScript(Me, "$('#hdntabid').val('fourth');Tabsetting();SetToken();ShowMandatory('" & HttpUtility.JavaScriptStringEncode(hfmenu.Value) & "');SetDateFormat();", False)
            ' The referral doctor is editable only when cross consultation is both checked and
            ' visible; otherwise its value is cleared as well as disabled.
            If chkcrosscnsltn.Checked = True And chkcrosscnsltn.Visible = True Then
                RunScript("$('#cmbrefdoctor').removeAttr('disabled');", True)
            Else
                cmbrefdoctor.Value = ""
                RunScript("$('#cmbrefdoctor').attr('disabled','disabled');", True)
            End If
            ' This runs after the cross-consultation branch, so in "R" mode the referral doctor
            ' ends up disabled even if it was just enabled. The search, edit and message elements
            ' are hidden in that mode.
            If hfmenu.Value = "R" Then
                _genfun.RunScript(Me, " $('#cmbrefdoctor').attr('disabled', 'disabled');", True)
                _genfun.RunScript(Me, " $('#srchregbtn').css('visibility','hidden'); $('#pateditbtn').css('visibility','hidden'); $('#lblmsgsearch').css('visibility','hidden'); ", True)
            Else
                _genfun.RunScript(Me, " $('#srchregbtn').css('visibility','visible'); $('#pateditbtn').css('visibility','visible'); $('#lblmsgsearch').css('visibility','visible');", True)
            End If
            DisableOnEditing("")
        Catch ex As Exception

            _genfun.AddToLogFile("Method : " + System.Reflection.MethodBase.GetCurrentMethod().Name + " , Exception: " + ex.Message + " Exception Path : " + System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub

    ''' <summary>
    ''' Does no data work; it only restores the client state and rights after the postback.
    ''' </summary>
    Protected Sub btnAddInsu_ServerClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAddInsu.ServerClick

        Try
            LoadRights()
            _genfun.RunScript(Me, "calculate();", False)
            If hfmenu.Value = "R" Then
                _genfun.RunScript(Me, " $('#cmbrefdoctor').attr('disabled', 'disabled');", True)
                _genfun.RunScript(Me, " $('#srchregbtn').css('visibility','hidden'); $('#pateditbtn').css('visibility','hidden'); $('#lblmsgsearch').css('visibility','hidden'); ", True)
            Else
                _genfun.RunScript(Me, " $('#srchregbtn').css('visibility','visible'); $('#pateditbtn').css('visibility','visible'); $('#lblmsgsearch').css('visibility','visible');", True)
            End If
            DisableOnEditing("")
        Catch ex As Exception

            _genfun.AddToLogFile("Method : " + System.Reflection.MethodBase.GetCurrentMethod().Name + " , Exception: " + ex.Message + " Exception Path : " + System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub
    ''' <summary>
    ''' Saves the visit after several gates. Each failing gate exits early, which also skips
    ''' LoadRights and the client-state scripts at the end.
    ''' </summary>
    Protected Sub btnadvsav_ServerClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnadvsav.ServerClick
        Try
            Dim lbnRetVal As Boolean
            'doctor schedule
            If CheckDoctorSchedule("S") = False Then
                Exit Sub
            End If
            'validate user shift
            If hdnUserShift.Value = "Y" And cmbPaymentType.SelectedValue <> "O" And hdnopccashcollect.Value <> "Y" And hidSearchValues.Value <> "update" Then
                Dim strshiftchk As String = ""
                Dim oBillingBLL As New Cylaza.Mediware.CAS.Domain.BillingBLL
                strshiftchk = oBillingBLL.CheckUserShift(DateTime.Now, Session("UserCode"), Session("HoCode"))
                ' CheckUserShift returns "0" when the shift is valid; any other text is the
                ' warning, with single quotes stripped so it fits inside ShowError's quoted
                ' argument.
                If strshiftchk <> "0" Then
                    _genfun.RunScript(Me, "ShowError('Warning','" & strshiftchk.Replace("'", "") & "');", False)
                    Exit Sub
                End If
            End If
            ' A blank bill counter code stops the save before the button is disabled or SaveVisit
            ' runs.
            If hfBLCode.Value.Trim() = "" Then
                _genfun.RunScript(Me, "ShowError('Warning','Bill counter not set in the selected counter');", False)
                Exit Sub
            End If
            ' The registration button is disabled before saving and re-enabled only when SaveVisit
            ' returns False. After a successful save it stays disabled, which blocks a second
            ' submit of the same visit.
            _genfun.RunScript(Me, "$('#btnRegistration').attr('disabled', 'disabled');", False)
            lbnRetVal = SaveVisit()
            If lbnRetVal = False Then
                RunScript("$('#btnRegistration').removeAttr('disabled');", False)
            End If

            LoadRights()
            _genfun.RunScript(Me, "calculate();", False)
            _genfun.RunScript(Me, "SetDateFormat();Tabsetting();SetToken(); ", False)
            If hfmenu.Value = "R" Then
                _genfun.RunScript(Me, " $('#cmbrefdoctor').attr('disabled', 'disabled');", True)
                _genfun.RunScript(Me, " $('#srchregbtn').css('visibility','hidden'); $('#pateditbtn').css('visibility','hidden'); $('#lblmsgsearch').css('visibility','hidden'); ", True)
            Else
                _genfun.RunScript(Me, " $('#srchregbtn').css('visibility','visible'); $('#pateditbtn').css('visibility','visible'); $('#lblmsgsearch').css('visibility','visible');", True)
            End If
            DisableOnEditing("")
        Catch ex As Exception
            _genfun.AddToLogFile("Method : " + System.Reflection.MethodBase.GetCurrentMethod().Name + " , Exception: " + ex.Message + " Exception Path : " + System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub

    ''' <summary>
    ''' Given the selected organisation, sets payment type "R" with the organisation's customer and
    ''' shows customer and patient credit lines in lblcreditlimit. It also stores the remaining
    ''' amounts in hdncreditlimit and hidCrLimit.
    ''' </summary>
    Protected Sub btnorgcredit_ServerClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnorgcredit.ServerClick
        Dim ldtcust As New DataTable
        Dim ldtcredit As New DataTable
        Dim lnclimit As Decimal = 0
        Try
            ' Cleared first, because the patient line below is appended to whatever the customer
            ' step wrote.
            lblcreditlimit.InnerHtml = ""
            ldtcust = New Cylaza.Mediware.CAS.Domain.RegistrationBLL().GetOrganisationCustomer(hidOrganisation.Value, Session("HoCode"))
            ' With no organisation customer, the payment type, customer fields and credit label
            ' are left as they were.
            If ldtcust.Rows.Count > 0 Then
                cmbPaymentType.SelectedValue = "R"
                txtCustomer.Disabled = False
                txtCustomer.Value = ldtcust.Rows(0).Item("CUC_NAME").ToString()
                hidCustCode.Value = ldtcust.Rows(0).Item("cu_code").ToString()

                ldtcredit = New Cylaza.Mediware.CAS.Domain.RegistrationBLL().GetCreditLimit(hidCustCode.Value, Session("HoCode"))
                If ldtcredit.Rows.Count > 0 Then
                    lblcreditlimit.Visible = True
                    If ldtcredit.Rows(0).Item("cuc_blacklisted").ToString() = "Y" Then
                        lblcreditlimit.InnerHtml = "Customer Blacklisted"
                    Else
                        ' Convert.ToDecimal throws on an empty limit, which ends the
                        ' handler in the catch. A zero limit shows no organisation line.
                        If Convert.ToDecimal(ldtcredit.Rows(0).Item("cun_limit").ToString()) <> 0 Then
                            ' Remaining is limit minus amount given, blanks counted as 0. Example:
                            ' limit 50000 and given 12000 store 38000 in hdncreditlimit.
                            lnclimit = Convert.ToDecimal(IIf(ldtcredit.Rows(0).Item("cun_limit").ToString() <> "", ldtcredit.Rows(0).Item("cun_limit").ToString(), 0)) - (IIf(ldtcredit.Rows(0).Item("cun_amtgiven").ToString() <> "", ldtcredit.Rows(0).Item("cun_amtgiven").ToString(), 0))
                            hdncreditlimit.Value = lnclimit
                            ' FormatNumber uses decimalCount places and TriState.False for digit
                            ' grouping, so no thousands separators appear. A negative remaining
                            ' amount is displayed as 0, though the hidden field keeps the negative
                            ' value.
                            lblcreditlimit.InnerHtml = "Customer Credit Limit Rs: " + FormatNumber(IIf(ldtcredit.Rows(0).Item("cun_limit").ToString() <> "", ldtcredit.Rows(0).Item("cun_limit").ToString(), 0), Convert.ToInt32(decimalCount), TriState.UseDefault, TriState.UseDefault, TriState.False) + " Remaining " + FormatNumber(IIf(lnclimit > 0, lnclimit, 0), Convert.ToInt32(decimalCount), TriState.UseDefault, TriState.UseDefault, TriState.False)
                        End If
                    End If
                Else
                    lblcreditlimit.Visible = False

                End If

                ldtcredit.Clear()

                ' The patient's limit is looked up against the same customer code, using the
                ' posted patient ID.
                ldtcredit = New Cylaza.Mediware.CAS.Domain.RegistrationBLL().GetPatientCreditLimit(txtPatientID.Value, hidCustCode.Value, Session("HoCode"))
                If ldtcredit.Rows.Count > 0 Then
                    lblcreditlimit.Visible = True
                    ' As above, a blank CREDIT_LIMIT throws in Convert.ToDecimal and a zero limit
                    ' adds no patient line.
                    If Convert.ToDecimal(ldtcredit.Rows(0).Item("CREDIT_LIMIT").ToString()) <> 0 Then
                        lnclimit = Convert.ToDecimal(IIf(ldtcredit.Rows(0).Item("CREDIT_LIMIT").ToString() <> "", ldtcredit.Rows(0).Item("CREDIT_LIMIT").ToString(), 0)) - (IIf(ldtcredit.Rows(0).Item("CREDIT_GIVEN").ToString() <> "", ldtcredit.Rows(0).Item("CREDIT_GIVEN").ToString(), 0))
                        hidCrLimit.Value = lnclimit
                        ' When a customer line or a "Customer Blacklisted" line already exists,
                        ' the patient line goes after a <br />; otherwise it becomes the only
                        ' text.
                        lblcreditlimit.InnerHtml = If(lblcreditlimit.InnerHtml <> "", lblcreditlimit.InnerHtml + "<br />" + " Patient Credit Limit Rs: " + FormatNumber(IIf(ldtcredit.Rows(0).Item("CREDIT_LIMIT").ToString() <> "", ldtcredit.Rows(0).Item("CREDIT_LIMIT").ToString(), 0), Convert.ToInt32(decimalCount), TriState.UseDefault, TriState.UseDefault, TriState.False) + " Remaining " + FormatNumber(IIf(lnclimit > 0, lnclimit, 0), Convert.ToInt32(decimalCount), TriState.UseDefault, TriState.UseDefault, TriState.False), "Patient Credit Limit Rs: " + FormatNumber(IIf(ldtcredit.Rows(0).Item("CREDIT_LIMIT").ToString() <> "", ldtcredit.Rows(0).Item("CREDIT_LIMIT").ToString(), 0), Convert.ToInt32(decimalCount), TriState.UseDefault, TriState.UseDefault, TriState.False) + " Remaining " + FormatNumber(IIf(lnclimit > 0, lnclimit, 0), Convert.ToInt32(decimalCount), TriState.UseDefault, TriState.UseDefault, TriState.False))
                    End If
                End If

            End If
            LoadRights()
            _genfun.RunScript(Me, "calculate();", False)
            ' Besides the shared setup, this re-applies the 99/99/9999 input mask to .datefortxt
            ' fields after the postback.
            _genfun.RunScript(Me, "SetDateFormat();Tabsetting();SetToken();ShowMandatory('" & HttpUtility.JavaScriptStringEncode(hfmenu.Value) & "');  $('.datefortxt').mask('99/99/9999');", False)
            If chkcrosscnsltn.Checked = True And chkcrosscnsltn.Visible = True Then
                RunScript("$('#cmbrefdoctor').removeAttr('disabled');", True)
            Else
                cmbrefdoctor.Value = ""
                RunScript("$('#cmbrefdoctor').attr('disabled','disabled');", True)
            End If
            If hfmenu.Value = "R" Then
                _genfun.RunScript(Me, " $('#cmbrefdoctor').attr('disabled', 'disabled');", True)
                _genfun.RunScript(Me, " $('#srchregbtn').css('visibility','hidden'); $('#pateditbtn').css('visibility','hidden'); $('#lblmsgsearch').css('visibility','hidden'); ", True)
            Else
                _genfun.RunScript(Me, " $('#srchregbtn').css('visibility','visible'); $('#pateditbtn').css('visibility','visible'); $('#lblmsgsearch').css('visibility','visible');", True)
            End If
            DisableOnEditing("")
            txtOrganisation.Focus()
        Catch ex As Exception

            _genfun.AddToLogFile("Method : " + System.Reflection.MethodBase.GetCurrentMethod().Name + " , Exception: " + ex.Message + " Exception Path : " + System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub

    ''' <summary>
    ''' Sets the payment type from the patient's insurance, then recomputes the scheme-wise
    ''' registration fee and the registration-or-renewal charge for the chosen scheme.
    ''' </summary>
    Protected Sub btnschemecunslt_ServerClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnschemecunslt.ServerClick
        Try

            ' With no insurance number, the payment type is left as posted and only the fee
            ' recalculation below runs.
            If hfInsuranceNo.Value <> "" Then
                Dim ldtinsuranPaytype As New DataTable
                'to get the insurance department paymode based on insurance
                ldtinsuranPaytype = _registrationBLL.GetInsurancePaymentType(txtPatientID.Value, hfInsuranceNo.Value)
                If ldtinsuranPaytype.Rows.Count > 0 Then
                    If ldtinsuranPaytype.Rows(0)("Paytype").ToString() <> "" Then
                        'to set the payment type as insurance department paymode

                        hdnInsDeptpaymode.Value = ldtinsuranPaytype.Rows(0)("Paytype").ToString()
                        ' Both fields get the insurance department's paymode, so hdnInsDeptpaymode
                        ' non-blank marks that the department value was used.
                        cmbPaymentType.SelectedValue = ldtinsuranPaytype.Rows(0)("Paytype").ToString()
                    Else
                        'incase if payment type mode is not configured in ins dept, use the insurance paymode

                        hdnInsDeptpaymode.Value = ""
                        ' hdnInsDeptpaymode is blanked so later code can tell the insurance's own
                        ' paymode was used instead.
                        cmbPaymentType.SelectedValue = hidinspaymode.Value
                    End If
                End If
            End If
            'will get the scheme and physican wise registration fee and new /renewal
            schemewiseregistrationfee()
            ' Both fee calls run before LoadRights and calculate(), so the client recalculates
            ' with the new charges.
            GetRegistrationorRenewalchrg()
            LoadRights()
            _genfun.RunScript(Me, "calculate();", False)
            DisableOnEditing("")
            txtschemval.Focus()
            ' The credit label is hidden for scheme consultation, even if an organisation lookup
            ' filled it earlier.
            lblcreditlimit.Visible = False
            'to enable customer field as schemewise customer will not be there

            If cmbPaymentType.SelectedValue = "R" Then
                ' The customer box is enabled both server-side and through script, and given the
                ' Mandatoryinpage class, so under payment type "R" a customer must be entered by
                ' hand.
                txtCustomer.Disabled = False
                RunScript(" $('#txtCustomer').removeAttr('disabled');$('#txtCustomer').attr('class', 'Mandatoryinpage');", True)
            End If
        Catch ex As Exception

            _genfun.AddToLogFile("Method : " + System.Reflection.MethodBase.GetCurrentMethod().Name + " , Exception: " + ex.Message + " Exception Path : " + System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub


#End Region


End Class
