Imports System.Data
Imports Cylaza.Mediware.CAS.SqlDataLayer
Imports Cylaza.Mediware.CAS.Domain
Imports System.Globalization
Partial Class Registration
    Inherits System.Web.UI.Page
    ''' <summary>
    ''' Handles the four commands of the doctor grid: AddRow, EditRow, DeleteRow and ClearTxt. The
    ''' repeater is given no stored data source between posts. AddRow, DeleteRow, and EditRow when
    ''' hidSelToken is set therefore first rebuild a DataTable from each item's hidden fields,
    ''' change that table, and rebind it. The entry fields are read from the repeater's last item,
    ''' the one holding trFooter. After the Select, a shared tail refreshes credit, totals, rights
    ''' and browser scripts. Every Return or Exit Sub inside a case skips that tail.
    ''' </summary>
    Protected Sub RptRegistration_ItemCommand(source As Object, e As System.Web.UI.WebControls.RepeaterCommandEventArgs) Handles RptRegistration.ItemCommand
        ' The table is built fresh on every request. Its column names are the keys each case
        ' writes to, so writing a name that is not added below throws, and the handler ends in the
        ' Catch without rebinding.
        Dim dt As New DataTable
        Try
            ' Holds the Val of the last amount read. At the end of AddRow it holds the footer
            ' amount, which decides whether the fee recheck script is sent.
            Dim amtVal As Double = 0
            ' Running serial for the rows copied into dt, so the kept rows are renumbered 1, 2, 3
            ' with no gaps, for example after a delete.
            Dim Slno As Int32 = 0
            ' Item serial of the last row copied. A new AddRow row takes this value plus one.
            ' Example: grid rows with ItemSlno 1, 2 and 4, in that order, give the new row 5,
            ' because the value comes from the last row read and not from a maximum.
            Dim Itemslno As Integer = 0
            Dim objDoc As GenFunction = New GenFunction()
            Dim dr As DataRow
            ' The columns mirror the hidden fields of each grid item. The Con, Adv and Spl
            ' discount columns and code columns hold one set per fee type. DisPerc and DisAmount
            ' are filled from the same fields as the consult discount.
            dt.Columns.Add("Slno")
            dt.Columns.Add("Department")
            dt.Columns.Add("Dpcode")
            dt.Columns.Add("Doctor")
            dt.Columns.Add("DoCode")
            dt.Columns.Add("Session")
            dt.Columns.Add("SessionCode")
            dt.Columns.Add("ConsultingRoom")
            dt.Columns.Add("ConRoomCode")
            dt.Columns.Add("TimeOrToken")
            dt.Columns.Add("ConsultFee")
            dt.Columns.Add("AdvFee")
            dt.Columns.Add("SpecialFee")
            dt.Columns.Add("Amount")
            dt.Columns.Add("DisPerc")
            dt.Columns.Add("DisAmount")
            dt.Columns.Add("pd_code")
            dt.Columns.Add("Removed")
            dt.Columns.Add("Saved")
            dt.Columns.Add("Edited")
            dt.Columns.Add("ItemSlno")
            dt.Columns.Add("Token")
            dt.Columns.Add("dacode")
            dt.Columns.Add("dccode")
            dt.Columns.Add("deduct")
            dt.Columns.Add("copayper")
            dt.Columns.Add("copay")
            dt.Columns.Add("AdvDisAmount")
            dt.Columns.Add("AdvDisPerc")
            dt.Columns.Add("SplDisAmount")
            dt.Columns.Add("SplDisPerc")
            dt.Columns.Add("ConDisAmount")
            dt.Columns.Add("ConDisPerc")
            dt.Columns.Add("rgdacode")
            dt.Columns.Add("rgdccode")
            dt.Columns.Add("advdacode")
            dt.Columns.Add("advdccode")
            dt.Columns.Add("spldacode")
            dt.Columns.Add("spldccode")
            dt.Columns.Add("condacode")
            dt.Columns.Add("condccode")
            dt.Columns.Add("VstFees")
            dt.Columns.Add("Tax")
            dt.Columns.Add("TaxCode")
            dt.Columns.Add("TaxSalePer")
            dt.Columns.Add("Sgstper")
            dt.Columns.Add("TaxAmt")
            dt.Columns.Add("ChTax")
            dt.Columns.Add("CrTax")
            dt.Columns.Add("AdvTaxAmt")
            dt.Columns.Add("SplTaxAmt")
            dt.Columns.Add("VSC_CONFEE_RENEWED")
            ' Passed at the end to BlockEditing and DisableOnEditing. In update modes EditRow and
            ' DeleteRow fill it from CheckVisitDoctorChange, and EditRow sets it to "A" for
            ' appointment bookings.
            Dim errID As String = ""
            ' Encoded once and reused wherever the menu value is placed inside a script string in
            ' this handler.
            Dim menuArg As String = HttpUtility.JavaScriptStringEncode(hfmenu.Value)
            ' A command name not listed in the cases changes nothing in the grid and goes straight
            ' to the shared tail.
            Select Case e.CommandName
                Case "AddRow"
                    Dim namesp As String
                    ' A doctor with no consulting days only gets a warning. The add is not
                    ' stopped, and the checks below still run.
                    If (GetNonConsultingDays(hfDoCode.Value, hfmhcode.Value)) Then
                        objDoc.RunScript(Me, "Tabsetting();SetToken();ShowMandatory('" + menuArg + "');", False)
                        objDoc.RunScript(Me, "ShowError('Warning','Doctor has no consulting days');", False)
                    End If
                    ' Both branches check doctor, schedule, session, consult fee and amount in
                    ' that order, and stop at the first failure. They differ only in the scripts
                    ' sent. When compulsory visit is "Y", a failed schedule check re-sends the tab
                    ' and mandatory-field script; the other branch returns without sending it.
                    If hdncomplsryvisit.Value = "Y" Then
                        ' The entry row is the repeater's last item. FindControl on its first
                        ' child reaches the footer's inputs.
                        Dim cntAdd As System.Web.UI.Control = RptRegistration.Controls(RptRegistration.Controls.Count - 1).Controls(0)

                        ' A doctor counts as chosen only when both the typed name and the hidden
                        ' code are filled. Or evaluates both sides, so both controls must exist in
                        ' the footer or the cast fails.
                        If CType(cntAdd.FindControl("txtDoctor"), System.Web.UI.HtmlControls.HtmlInputText).Value = "" Or CType(cntAdd.FindControl("hidFootDoCode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value = "" Then
                            objDoc.RunScript(Me, "ShowError('Warning','Select doctor');", False)
                            objDoc.RunScript(Me, "Tabsetting();SetToken();ShowMandatory('" + menuArg + "');", False)
                            CType(cntAdd.FindControl("txtDoctor"), System.Web.UI.HtmlControls.HtmlInputText).Focus()
                            ' Returning here skips the shared tail, so LoadRights, the credit
                            ' refresh and DisableOnEditing do not run for this post. The same
                            ' holds for every Return in these checks.
                            Return
                        End If
                        If CheckDoctorSchedule("C") = False Then
                            objDoc.RunScript(Me, "Tabsetting();SetToken();ShowMandatory('" + menuArg + "');", False)
                            Return
                        End If
                        If CType(cntAdd.FindControl("txtSession"), System.Web.UI.HtmlControls.HtmlInputText).Value = "" Or CType(cntAdd.FindControl("hidFootSession"), System.Web.UI.HtmlControls.HtmlInputHidden).Value = "" Then
                            objDoc.RunScript(Me, "ShowError('Warning','Select session');", False)
                            CType(cntAdd.FindControl("txtSession"), System.Web.UI.HtmlControls.HtmlInputText).Focus()
                            objDoc.RunScript(Me, "Tabsetting();SetToken();ShowMandatory('" + menuArg + "');", False)
                            Return
                        End If
                        ' Only an empty fee is rejected. A value of "0" passes this check.
                        If CType(cntAdd.FindControl("txtConsultFee"), System.Web.UI.HtmlControls.HtmlInputText).Value = "" Then
                            objDoc.RunScript(Me, "ShowError('Warning','Enter consulting Fee');", False)
                            CType(cntAdd.FindControl("txtConsultFee"), System.Web.UI.HtmlControls.HtmlInputText).Focus()
                            objDoc.RunScript(Me, "Tabsetting();SetToken();ShowMandatory('" + menuArg + "');", False)
                            Return
                        End If
                        If CType(cntAdd.FindControl("txtAmount"), System.Web.UI.HtmlControls.HtmlInputText).Value = "" Then
                            objDoc.RunScript(Me, "ShowError('Warning','Amount can not be blank');", False)
                            CType(cntAdd.FindControl("txtAmount"), System.Web.UI.HtmlControls.HtmlInputText).Focus()
                            objDoc.RunScript(Me, "Tabsetting();SetToken();ShowMandatory('" + menuArg + "');", False)
                            Return
                        End If
                        cntAdd = Nothing
                    Else

                        ' Same fields and order as the compulsory-visit branch, read from the same
                        ' footer item.
                        Dim cntAdd As System.Web.UI.Control = RptRegistration.Controls(RptRegistration.Controls.Count - 1).Controls(0)
                        If CType(cntAdd.FindControl("txtDoctor"), System.Web.UI.HtmlControls.HtmlInputText).Value = "" Or CType(cntAdd.FindControl("hidFootDoCode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value = "" Then
                            objDoc.RunScript(Me, "ShowError('Warning','Select doctor');", False)
                            CType(cntAdd.FindControl("txtDoctor"), System.Web.UI.HtmlControls.HtmlInputText).Focus()
                            objDoc.RunScript(Me, "Tabsetting();SetToken();ShowMandatory('" + menuArg + "');", False)
                            Return
                        End If
                        If CheckDoctorSchedule("C") = False Then
                            Return

                        End If
                        If CType(cntAdd.FindControl("txtSession"), System.Web.UI.HtmlControls.HtmlInputText).Value = "" Or CType(cntAdd.FindControl("hidFootSession"), System.Web.UI.HtmlControls.HtmlInputHidden).Value = "" Then
                            objDoc.RunScript(Me, "ShowError('Warning','Select session');", False)
                            CType(cntAdd.FindControl("txtSession"), System.Web.UI.HtmlControls.HtmlInputText).Focus()
                            objDoc.RunScript(Me, "Tabsetting();SetToken();ShowMandatory('" + menuArg + "');", False)
                            Return
                        End If

                        If CType(cntAdd.FindControl("txtConsultFee"), System.Web.UI.HtmlControls.HtmlInputText).Value = "" Then
                            objDoc.RunScript(Me, "ShowError('Warning','Enter consulting Fee');", False)
                            CType(cntAdd.FindControl("txtConsultFee"), System.Web.UI.HtmlControls.HtmlInputText).Focus()
                            objDoc.RunScript(Me, "Tabsetting();SetToken();ShowMandatory('" + menuArg + "');", False)
                            Return
                        End If
                        If CType(cntAdd.FindControl("txtAmount"), System.Web.UI.HtmlControls.HtmlInputText).Value = "" Then
                            objDoc.RunScript(Me, "ShowError('Warning','Amount can not be blank');", False)
                            CType(cntAdd.FindControl("txtAmount"), System.Web.UI.HtmlControls.HtmlInputText).Focus()
                            objDoc.RunScript(Me, "Tabsetting();SetToken();ShowMandatory('" + menuArg + "');", False)
                            Return
                        End If
                        cntAdd = Nothing
                    End If
                    Dim headoc As String = ""
                    Dim headsesn As String = ""
                    ' The footer's doctor and session codes are read once, so each grid row can be
                    ' compared with them in the loop.
                    Dim contheadr As System.Web.UI.Control = RptRegistration.Controls(RptRegistration.Controls.Count - 1).Controls(0)
                    headoc = CType(contheadr.FindControl("hidFootDoCode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                    headsesn = CType(contheadr.FindControl("hidFootSession"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                    contheadr = Nothing
                    Dim rptitem As System.Web.UI.WebControls.Repeater = RptRegistration

                    dt.Clear()
                    ' Copies every grid row into dt, and aborts on the first duplicate it meets.
                    For i As Int32 = 0 To RptRegistration.Items.Count - 1
                        Dim doctor As String
                        Dim docsesn As String
                        doctor = CType(RptRegistration.Items(i).FindControl("hidDoCode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                        docsesn = CType(RptRegistration.Items(i).FindControl("hidSessionCode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value

                        ' A row is a duplicate when it has the footer's doctor and the footer's
                        ' session and is not the row being edited (hidEditd "1"). Example: footer
                        ' D1/S1 against a row D1/S1 with hidEditd "0" stops the add. A row D1/S2
                        ' is copied, and that doctor is then caught by the serial and doctor test
                        ' after the loop.
                        If (headoc <> CType(rptitem.Items(i).FindControl("hidDoCode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value) Or (headsesn <> CType(rptitem.Items(i).FindControl("hidSessionCode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value) Or CType(Me.RptRegistration.Items(i).FindControl("hidEditd"), System.Web.UI.HtmlControls.HtmlInputHidden).Value = "1" Then
                            dr = dt.NewRow()
                            Slno += 1
                            dr("Slno") = Slno
                            dr("Department") = CType(rptitem.Items(i).FindControl("hiddepartment"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            dr("Dpcode") = CType(rptitem.Items(i).FindControl("hiddpcode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            dr("Doctor") = CType(rptitem.Items(i).FindControl("hidDoctor"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            dr("DoCode") = CType(rptitem.Items(i).FindControl("hidDoCode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            dr("Session") = CType(rptitem.Items(i).FindControl("hidSession"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            dr("SessionCode") = CType(rptitem.Items(i).FindControl("hidSessionCode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            dr("ConsultingRoom") = CType(rptitem.Items(i).FindControl("hidConsultingRoom"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            dr("ConRoomCode") = CType(rptitem.Items(i).FindControl("hidConRoomCode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value

                            ' An empty time or token calls GenerateToken with the page-level
                            ' doctor, session and hfmhcode fields, not with this row's codes. The
                            ' result goes to the token field, and this row's TimeOrToken is still
                            ' taken from its hidden field below.
                            If (CType(rptitem.Items(i).FindControl("hidTimeOrToken"), System.Web.UI.HtmlControls.HtmlInputHidden).Value = "") Then
                                Dim dtNow As DateTime
                                Dim res As Boolean
                                ' Convert.ToDateTime parses with the current culture. Formatting
                                ' as dd/MM/yyyy and parsing that text back drops the time of day,
                                ' so GenerateToken receives only the date; a 14:30 value becomes
                                ' midnight of the same day.
                                dtNow = Convert.ToDateTime(hfDocDate.Value)
                                res = DateTime.TryParseExact(dtNow.ToString("dd/MM/yyyy", CultureInfo.InvariantCulture), "dd/MM/yyyy", CultureInfo.InvariantCulture, DateTimeStyles.AdjustToUniversal, dtNow)
                                token = GenerateToken(dtNow, hfDoCode.Value, hfSessionCode.Value, hfmhcode.Value)
                            End If

                            dr("TimeOrToken") = CType(rptitem.Items(i).FindControl("hidTimeOrToken"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            dr("Token") = CType(rptitem.Items(i).FindControl("hidToken"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            dr("ConsultFee") = CType(rptitem.Items(i).FindControl("hidConsultFee"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            dr("ConDisPerc") = CType(rptitem.Items(i).FindControl("hidDisPerc"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            dr("ConDisAmount") = CType(rptitem.Items(i).FindControl("hidDisAmt"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            dr("AdvFee") = CType(rptitem.Items(i).FindControl("hidAdvFee"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            dr("AdvDisPerc") = CType(rptitem.Items(i).FindControl("hidrptadvfeedisp"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            dr("AdvDisAmount") = CType(rptitem.Items(i).FindControl("hidrptadvfeedis"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            dr("SpecialFee") = CType(rptitem.Items(i).FindControl("hidSpecialFee"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            dr("SplDisPerc") = CType(rptitem.Items(i).FindControl("hidrptsplfeedisp"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            dr("SplDisAmount") = CType(rptitem.Items(i).FindControl("hidrptsplfeedis"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            dr("Amount") = CType(rptitem.Items(i).FindControl("hidAmount"), System.Web.UI.HtmlControls.HtmlInputHidden).Value

                            amtVal = Val(CType(rptitem.Items(i).FindControl("hidAmount"), System.Web.UI.HtmlControls.HtmlInputHidden).Value)
                            Dim temp As Double = Val(CType(rptitem.Items(i).FindControl("hidAmount"), System.Web.UI.HtmlControls.HtmlInputHidden).Value)
                            dr("DisPerc") = CType(rptitem.Items(i).FindControl("hidDisPerc"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            dr("DisAmount") = CType(rptitem.Items(i).FindControl("hidDisAmt"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            dr("pd_code") = CType(rptitem.Items(i).FindControl("hidpd_code"), System.Web.UI.HtmlControls.HtmlInputHidden).Value

                            ' The Saved, Removed and Edited flags and the item serial travel with
                            ' each row, so later commands read them back from the rebound items.
                            dr("Saved") = CType(rptitem.Items(i).FindControl("hidSavd"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            dr("Removed") = CType(rptitem.Items(i).FindControl("hidRemovd"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            dr("Edited") = CType(rptitem.Items(i).FindControl("hidEditd"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            dr("ItemSlno") = CType(rptitem.Items(i).FindControl("hidItemSlno"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            dr("rgdacode") = CType(rptitem.Items(i).FindControl("hiddacode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            dr("rgdccode") = CType(rptitem.Items(i).FindControl("hiddccode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            dr("advdacode") = CType(rptitem.Items(i).FindControl("hidadvdacode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            dr("advdccode") = CType(rptitem.Items(i).FindControl("hidadvdccode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            dr("spldacode") = CType(rptitem.Items(i).FindControl("hidspldacode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            dr("spldccode") = CType(rptitem.Items(i).FindControl("hidspldccode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            dr("condacode") = CType(rptitem.Items(i).FindControl("hidconsdacode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            dr("condccode") = CType(rptitem.Items(i).FindControl("hidconsdccode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value

                            ' Val of an empty or non-numeric fee is 0, so such rows get "N". Only
                            ' rows with a positive consult fee keep their stored fee flag.
                            If Val(dr("ConsultFee")) > 0 Then
                                dr("VstFees") = CType(rptitem.Items(i).FindControl("hidFeesFlag"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            Else
                                dr("VstFees") = "N"
                            End If
                            ' lblTax is a server Label read through Text, while lblTaxAmt is an
                            ' input read through Value. Each CType must match the control type in
                            ' the template or the cast throws.
                            dr("Tax") = CType(rptitem.Items(i).FindControl("lblTax"), System.Web.UI.WebControls.Label).Text
                            dr("TaxCode") = CType(rptitem.Items(i).FindControl("hidTaxCode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            dr("TaxSalePer") = CType(rptitem.Items(i).FindControl("hidSalesperc"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            dr("Sgstper") = CType(rptitem.Items(i).FindControl("hidSgstper"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            dr("TaxAmt") = CType(rptitem.Items(i).FindControl("lblTaxAmt"), System.Web.UI.HtmlControls.HtmlInputText).Value
                            dr("ChTax") = CType(rptitem.Items(i).FindControl("hidChTax"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            dr("CrTax") = CType(rptitem.Items(i).FindControl("hidCrTax"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            dr("AdvTaxAmt") = CType(rptitem.Items(i).FindControl("hidAdvTaxAmount"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            dr("SplTaxAmt") = CType(rptitem.Items(i).FindControl("hidSplTaxAmount"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            dr("VSC_CONFEE_RENEWED") = CType(rptitem.Items(i).FindControl("hidFirstConFeeType"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            'Previous Itemslno
                            Itemslno = Val(dr("ItemSlno"))
                            dt.Rows.Add(dr)
                        Else
                            'Duplicate
                            objDoc.RunScript(Me, "ShowError('Warning','Duplicate doctor');", False)
                            objDoc.RunScript(Me, "Tabsetting();SetToken();ShowMandatory('" + menuArg + "');", False)
                            Dim cntFocus As System.Web.UI.Control = RptRegistration.Controls(RptRegistration.Controls.Count - 1).Controls(0)
                            CType(cntFocus.FindControl("txtDoctor"), System.Web.UI.HtmlControls.HtmlInputText).Focus()
                            cntFocus = Nothing
                            Exit Sub

                        End If


                    Next
                    rptitem = Nothing

                    Dim cntHead As System.Web.UI.Control = RptRegistration.Controls(RptRegistration.Controls.Count - 1).Controls(0)
                    ' Chooses one of three outcomes. If the footer's item serial matches a row,
                    ' that row is overwritten in place, which is the path after EditRow.
                    ' Otherwise, if no row has the footer's doctor code, a new row is made.
                    ' Otherwise the doctor is already in the grid, for example under another
                    ' session, and the add is refused. Example: footer serial 3 with row 3 present
                    ' updates row 3; a serial not in the grid with doctor D2 absent adds a row.
                    If dt.Select("ItemSlno='" & CType(cntHead.FindControl("hidFootItemSlno"), System.Web.UI.HtmlControls.HtmlInputHidden).Value & "'").Count <> 0 Then
                        namesp = ""
                        dr = dt.Select("ItemSlno='" & CType(cntHead.FindControl("hidFootItemSlno"), System.Web.UI.HtmlControls.HtmlInputHidden).Value & "'").FirstOrDefault
                        ' The row returned by Select already belongs to dt, so the assignments
                        ' below change it in place. Setting Edited to 1 also keeps the
                        ' registration charge from being recalculated further down.
                        dr("Edited") = 1
                    ElseIf dt.Select("DoCode='" & CType(cntHead.FindControl("hidFootDoCode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value & "'").Count = 0 Then
                        ' A new row starts unsaved, not removed and not edited, and takes the next
                        ' item serial. Example: after rows with serials 1 and 2, two rows were
                        ' copied, so the new row gets Slno 3 and ItemSlno 3.
                        dr = dt.NewRow
                        Slno += 1
                        dr("SlNo") = Slno
                        dr("Saved") = 0
                        dr("Removed") = 0
                        dr("Edited") = 0
                        dr("ItemSlno") = Itemslno + 1
                    Else
                        objDoc.RunScript(Me, "ShowError('Warning','Doctor already added');", False)
                        CType(cntHead.FindControl("txtDoctor"), System.Web.UI.HtmlControls.HtmlInputText).Focus()
                        objDoc.RunScript(Me, "Tabsetting();SetToken();ShowMandatory('" + menuArg + "');", False)
                        ' Like the duplicate path, this exit leaves the grid unbound and skips the
                        ' shared tail.
                        Exit Sub

                    End If
                    ' From here the same footer values fill both an edited row and a new one.
                    dr("Department") = CType(cntHead.FindControl("txtdepartment"), System.Web.UI.HtmlControls.HtmlInputText).Value
                    dr("Dpcode") = CType(cntHead.FindControl("hdndpcode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                    dr("Doctor") = CType(cntHead.FindControl("txtDoctor"), System.Web.UI.HtmlControls.HtmlInputText).Value
                    dr("DoCode") = CType(cntHead.FindControl("hidFootDoCode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                    dr("Session") = CType(cntHead.FindControl("txtSession"), System.Web.UI.HtmlControls.HtmlInputText).Value
                    dr("SessionCode") = CType(cntHead.FindControl("hidFootSession"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                    dr("ConsultingRoom") = CType(cntHead.FindControl("txtConsultingRoom"), System.Web.UI.HtmlControls.HtmlInputText).Value
                    dr("ConRoomCode") = CType(cntHead.FindControl("hidFootConRoomCode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                    ' Same token generation as for grid rows, again from the page-level fields.
                    ' TimeOrToken and Token are then taken from the footer inputs as they are.
                    If (CType(cntHead.FindControl("txtTimeOrToken"), System.Web.UI.HtmlControls.HtmlInputText).Value = "") Then
                        Dim dtNow As DateTime
                        Dim res As Boolean
                        dtNow = Convert.ToDateTime(hfDocDate.Value)
                        res = DateTime.TryParseExact(dtNow.ToString("dd/MM/yyyy", CultureInfo.InvariantCulture), "dd/MM/yyyy", CultureInfo.InvariantCulture, DateTimeStyles.AdjustToUniversal, dtNow)
                        token = GenerateToken(dtNow, hfDoCode.Value, hfSessionCode.Value, hfmhcode.Value)
                    End If

                    dr("TimeOrToken") = CType(cntHead.FindControl("txtTimeOrToken"), System.Web.UI.HtmlControls.HtmlInputText).Value
                    dr("Token") = CType(cntHead.FindControl("hidFoottoken"), System.Web.UI.HtmlControls.HtmlInputHidden).Value

                    ' Converting the footer fee text to Double throws for text that is not a
                    ' number. The handler then ends in the Catch before anything is rebound. The
                    ' amount conversion below does the same.
                    Dim tempc As Double = CType(cntHead.FindControl("txtConsultFee"), System.Web.UI.HtmlControls.HtmlInputText).Value
                    dr("ConsultFee") = CType(cntHead.FindControl("txtConsultFee"), System.Web.UI.HtmlControls.HtmlInputText).Value
                    dr("AdvFee") = CType(cntHead.FindControl("txtAdvFee"), System.Web.UI.HtmlControls.HtmlInputText).Value
                    dr("SpecialFee") = CType(cntHead.FindControl("txtSpecialFee"), System.Web.UI.HtmlControls.HtmlInputText).Value
                    dr("Amount") = CType(cntHead.FindControl("txtAmount"), System.Web.UI.HtmlControls.HtmlInputText).Value
                    amtVal = Val(CType(cntHead.FindControl("txtAmount"), System.Web.UI.HtmlControls.HtmlInputText).Value)
                    Dim tempAmt As Double = CType(cntHead.FindControl("txtAmount"), System.Web.UI.HtmlControls.HtmlInputText).Value
                    ' The footer's single discount pair fills both the consult discount columns
                    ' and the general discount columns. The advance and special discount columns
                    ' are not set here, so an edited row keeps the values copied from the grid and
                    ' a new row leaves them empty.
                    dr("ConDisPerc") = CType(cntHead.FindControl("hidFootDisPerc"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                    dr("ConDisAmount") = CType(cntHead.FindControl("hidFootDisAmt"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                    dr("DisPerc") = CType(cntHead.FindControl("hidFootDisPerc"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                    dr("DisAmount") = CType(cntHead.FindControl("hidFootDisAmt"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                    dr("pd_code") = CType(cntHead.FindControl("hidfootpd_code"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                    dr("rgdacode") = CType(cntHead.FindControl("hidFootregdacode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                    dr("rgdccode") = CType(cntHead.FindControl("hidFootregdccode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                    dr("advdacode") = CType(cntHead.FindControl("hidFootadvdacode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                    dr("advdccode") = CType(cntHead.FindControl("hidFootadvdccode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                    dr("spldacode") = CType(cntHead.FindControl("hidFootspldacode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                    dr("spldccode") = CType(cntHead.FindControl("hidFootspldccode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                    dr("condacode") = CType(cntHead.FindControl("hidFootcondacode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                    dr("condccode") = CType(cntHead.FindControl("hidFootcondccode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                    ' A footer row gets "Y" whenever its consult fee is positive, whereas grid
                    ' rows copy their stored fee flag.
                    If Val(dr("ConsultFee")) > 0 Then
                        dr("VstFees") = "Y"
                    Else
                        dr("VstFees") = "N"
                    End If

                    dr("Tax") = CType(cntHead.FindControl("txtFootTax"), System.Web.UI.HtmlControls.HtmlInputText).Value
                    dr("TaxCode") = CType(cntHead.FindControl("hidFootTxcode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                    dr("TaxSalePer") = CType(cntHead.FindControl("hidFootTaxper"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                    dr("Sgstper") = CType(cntHead.FindControl("hidFootTaxsplitper"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                    dr("TaxAmt") = CType(cntHead.FindControl("txtFootTaxAmt"), System.Web.UI.HtmlControls.HtmlInputText).Value
                    dr("ChTax") = CType(cntHead.FindControl("hidFootTaxCh"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                    dr("CrTax") = CType(cntHead.FindControl("hidFootTaxCr"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                    dr("AdvTaxAmt") = CType(cntHead.FindControl("hidFootAdvTaxAmt"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                    dr("SplTaxAmt") = CType(cntHead.FindControl("hidFootSplTaxAmt"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                    dr("VSC_CONFEE_RENEWED") = CType(cntHead.FindControl("hidFootFirstConFeeType"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                    ' Adds the row only when no row has the doctor code kept in hdfFootDoctor.
                    ' EditRow sets that field to the edited row's doctor, so a row changed in
                    ' place is found and not added a second time; Rows.Add throws for a row that
                    ' is already in the table.
                    If dt.Select("DoCode='" & CType(cntHead.FindControl("hdfFootDoctor"), System.Web.UI.HtmlControls.HtmlInputHidden).Value & "'").Count() = 0 Then
                        dt.Rows.Add(dr)
                    End If
                    cntHead = Nothing
                    ' AcceptChanges marks every row unchanged before dt becomes the data source.
                    ' DataBind then recreates all items and the footer from dt.
                    dt.AcceptChanges()
                    RptRegistration.DataSource = dt
                    RptRegistration.DataBind()
                    ViewState("Added") = "Y"

                    ' Edited is 0 only for a newly created row. Registration or renewal charges
                    ' are therefore recalculated when a doctor is added, not when an existing row
                    ' is updated.
                    If dr("Edited") = 0 Then
                        GetRegistrationorRenewalchrg()
                    End If
                    ' After DataBind the footer is a new control, so it is looked up again. Hiding
                    ' trFooter closes the entry row until EditRow shows it again.
                    CType(RptRegistration.Controls(RptRegistration.Controls.Count - 1).FindControl("trFooter"), System.Web.UI.HtmlControls.HtmlTableRow).Visible = False
                    ' Bookings that come from an appointment, through the From query value or a
                    ' booking serial, move focus to the patient fields: the patient id for menu
                    ' "V" and the title otherwise. Other entries put focus back on the doctor box
                    ' for the next row.
                    If Request("From") = "Appointment" Or Request("From") = "Appm" Or hdnbkslno.Value.Trim <> "" Then
                        If hfmenu.Value = "V" Then
                            txtPatientID.Focus()
                        Else
                            cmbtitle.Focus()

                        End If

                    Else
                        RptRegistration.Controls(RptRegistration.Controls.Count - 1).Controls(0).FindControl("txtDoctor").Focus()
                    End If
                    ' amtVal holds the footer amount here. A zero amount with FeeRecheck "Y" in
                    ' the query clicks txtschemval in the browser and hides divDictionary.
                    If amtVal = 0 And Request("FeeRecheck") = "Y" Then
                        RunScript("$('#txtschemval').click();$('#divDictionary').hide();", True)
                    End If

                ' Loads one grid row into the footer for editing. When hidSelToken is set, the
                ' grid is first rebuilt and rebound from its own hidden fields, with no duplicate
                ' check. The row whose item serial equals the command argument is then copied into
                ' the footer, marked as edited and highlighted.
                Case "EditRow"
                    If hidSelToken.Value <> "" Then

                        Dim rptitem As System.Web.UI.WebControls.Repeater = RptRegistration
                        dt.Clear()
                        For i As Int32 = 0 To RptRegistration.Items.Count - 1
                            dr = dt.NewRow()
                            Slno += 1
                            dr("Slno") = Slno

                            dr("Department") = CType(rptitem.Items(i).FindControl("hiddepartment"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            dr("Dpcode") = CType(rptitem.Items(i).FindControl("hiddpcode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            dr("Doctor") = CType(rptitem.Items(i).FindControl("hidDoctor"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            dr("DoCode") = CType(rptitem.Items(i).FindControl("hidDoCode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            dr("Session") = CType(rptitem.Items(i).FindControl("hidSession"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            dr("SessionCode") = CType(rptitem.Items(i).FindControl("hidSessionCode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            dr("ConsultingRoom") = CType(rptitem.Items(i).FindControl("hidConsultingRoom"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            dr("ConRoomCode") = CType(rptitem.Items(i).FindControl("hidConRoomCode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value

                            If (CType(rptitem.Items(i).FindControl("hidTimeOrToken"), System.Web.UI.HtmlControls.HtmlInputHidden).Value = "") Then
                                Dim dtNow As DateTime
                                Dim res As Boolean
                                dtNow = Convert.ToDateTime(hfDocDate.Value)
                                res = DateTime.TryParseExact(dtNow.ToString("dd/MM/yyyy", CultureInfo.InvariantCulture), "dd/MM/yyyy", CultureInfo.InvariantCulture, DateTimeStyles.AdjustToUniversal, dtNow)
                                token = GenerateToken(dtNow, hfDoCode.Value, hfSessionCode.Value, hfmhcode.Value)
                            End If

                            dr("TimeOrToken") = CType(rptitem.Items(i).FindControl("hidTimeOrToken"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            dr("Token") = CType(rptitem.Items(i).FindControl("hidToken"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            dr("ConsultFee") = CType(rptitem.Items(i).FindControl("hidConsultFee"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            dr("ConDisPerc") = CType(rptitem.Items(i).FindControl("hidDisPerc"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            dr("ConDisAmount") = CType(rptitem.Items(i).FindControl("hidDisAmt"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            dr("AdvFee") = CType(rptitem.Items(i).FindControl("hidAdvFee"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            dr("AdvDisPerc") = CType(rptitem.Items(i).FindControl("hidrptadvfeedisp"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            dr("AdvDisAmount") = CType(rptitem.Items(i).FindControl("hidrptadvfeedis"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            dr("SpecialFee") = CType(rptitem.Items(i).FindControl("hidSpecialFee"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            dr("SplDisPerc") = CType(rptitem.Items(i).FindControl("hidrptsplfeedisp"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            dr("SplDisAmount") = CType(rptitem.Items(i).FindControl("hidrptsplfeedis"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            dr("Amount") = CType(rptitem.Items(i).FindControl("hidAmount"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            Dim temp As Double = Val(CType(rptitem.Items(i).FindControl("hidAmount"), System.Web.UI.HtmlControls.HtmlInputHidden).Value)
                            dr("DisPerc") = CType(rptitem.Items(i).FindControl("hidDisPerc"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            dr("DisAmount") = CType(rptitem.Items(i).FindControl("hidDisAmt"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            dr("pd_code") = CType(rptitem.Items(i).FindControl("hidpd_code"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            dr("Saved") = CType(rptitem.Items(i).FindControl("hidSavd"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            dr("Removed") = CType(rptitem.Items(i).FindControl("hidRemovd"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            dr("Edited") = CType(rptitem.Items(i).FindControl("hidEditd"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            dr("ItemSlno") = CType(rptitem.Items(i).FindControl("hidItemSlno"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            dr("rgdacode") = CType(rptitem.Items(i).FindControl("hiddacode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            dr("rgdccode") = CType(rptitem.Items(i).FindControl("hiddccode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            dr("advdacode") = CType(rptitem.Items(i).FindControl("hidadvdacode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            dr("advdccode") = CType(rptitem.Items(i).FindControl("hidadvdccode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            dr("spldacode") = CType(rptitem.Items(i).FindControl("hidspldacode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            dr("spldccode") = CType(rptitem.Items(i).FindControl("hidspldccode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            dr("condacode") = CType(rptitem.Items(i).FindControl("hidconsdacode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            dr("condccode") = CType(rptitem.Items(i).FindControl("hidconsdccode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            ' Unlike AddRow, the fee flag is copied as stored, without checking
                            ' the consult fee.
                            dr("VstFees") = CType(rptitem.Items(i).FindControl("hidFeesFlag"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            dr("Tax") = CType(rptitem.Items(i).FindControl("lblTax"), System.Web.UI.WebControls.Label).Text
                            dr("TaxCode") = CType(rptitem.Items(i).FindControl("hidTaxCode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            dr("TaxSalePer") = CType(rptitem.Items(i).FindControl("hidSalesperc"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            dr("Sgstper") = CType(rptitem.Items(i).FindControl("hidSgstper"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            dr("TaxAmt") = CType(rptitem.Items(i).FindControl("lblTaxAmt"), System.Web.UI.HtmlControls.HtmlInputText).Value
                            dr("ChTax") = CType(rptitem.Items(i).FindControl("hidChTax"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            dr("CrTax") = CType(rptitem.Items(i).FindControl("hidCrTax"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            dr("AdvTaxAmt") = CType(rptitem.Items(i).FindControl("hidAdvTaxAmount"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            dr("SplTaxAmt") = CType(rptitem.Items(i).FindControl("hidSplTaxAmount"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            dr("VSC_CONFEE_RENEWED") = CType(rptitem.Items(i).FindControl("hidFirstConFeeType"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            'Previous Itemslno
                            Itemslno = dr("ItemSlno")
                            dt.Rows.Add(dr)
                        Next
                        rptitem = Nothing
                        ' Rebinding replaces the items and the footer, so the loop below reads the
                        ' rebuilt controls.
                        RptRegistration.DataSource = dt
                        RptRegistration.DataBind()
                    End If
                    Dim rptitemchk As System.Web.UI.WebControls.Repeater = RptRegistration
                    dt.Clear()
                    For i As Int32 = 0 To RptRegistration.Items.Count - 1
                        ' CommandArgument carries the item serial of the clicked row, and only the
                        ' matching row is loaded. With no match the footer keeps its values but is
                        ' still shown below.
                        If e.CommandArgument = CType(rptitemchk.Items(i).FindControl("hidItemSlno"), System.Web.UI.HtmlControls.HtmlInputHidden).Value Then
                            Dim cntEdit As System.Web.UI.Control = RptRegistration.Controls(RptRegistration.Controls.Count - 1).Controls(0)
                            CType(cntEdit.FindControl("txtdepartment"), System.Web.UI.HtmlControls.HtmlInputText).Value = CType(RptRegistration.Items(i).FindControl("hiddepartment"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            CType(cntEdit.FindControl("hdndpcode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value = CType(RptRegistration.Items(i).FindControl("hiddpcode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            ' In update modes RU and VU, CheckVisitDoctorChange is called with the
                            ' visit and this row's doctor code. Its answer stays in errID for
                            ' BlockEditing and DisableOnEditing in the tail.
                            If hdupdfrom.Value = "RU" Or hdupdfrom.Value = "VU" Then
                                Dim objReg As New RegistrationBLL
                                errID = objReg.CheckVisitDoctorChange(hdnvisitslno.Value, CType(RptRegistration.Items(i).FindControl("hidDoCode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value)
                            End If
                            CType(cntEdit.FindControl("txtDoctor"), System.Web.UI.HtmlControls.HtmlInputText).Value = CType(RptRegistration.Items(i).FindControl("hidDoctor"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            CType(cntEdit.FindControl("hidFootDoCode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value = CType(RptRegistration.Items(i).FindControl("hidDoCode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            ' hdfFootDoctor keeps the doctor being edited, so AddRow can tell that
                            ' this row is already in the table and does not add it again.
                            CType(cntEdit.FindControl("hdfFootDoctor"), System.Web.UI.HtmlControls.HtmlInputHidden).Value = CType(RptRegistration.Items(i).FindControl("hidDoCode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value

                            CType(cntEdit.FindControl("txtSession"), System.Web.UI.HtmlControls.HtmlInputText).Value = CType(RptRegistration.Items(i).FindControl("hidSession"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            CType(cntEdit.FindControl("hidFootSession"), System.Web.UI.HtmlControls.HtmlInputHidden).Value = CType(RptRegistration.Items(i).FindControl("hidSessionCode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            CType(cntEdit.FindControl("hdffootSessionCode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value = CType(RptRegistration.Items(i).FindControl("hidSessionCode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            CType(cntEdit.FindControl("txtConsultingRoom"), System.Web.UI.HtmlControls.HtmlInputText).Value = CType(RptRegistration.Items(i).FindControl("hidConsultingRoom"), System.Web.UI.HtmlControls.HtmlInputHidden).Value

                            CType(cntEdit.FindControl("txtTimeOrToken"), System.Web.UI.HtmlControls.HtmlInputText).Value = CType(RptRegistration.Items(i).FindControl("hidTimeOrToken"), System.Web.UI.HtmlControls.HtmlInputHidden).Value

                            CType(cntEdit.FindControl("hidFoottoken"), System.Web.UI.HtmlControls.HtmlInputHidden).Value = CType(RptRegistration.Items(i).FindControl("hidToken"), System.Web.UI.HtmlControls.HtmlInputHidden).Value

                            ' Empty fee fields are first filled with a formatted 0 in the grid
                            ' item itself, so the footer never receives an empty fee. Advance and
                            ' special fees are reformatted to decimalCount places without
                            ' grouping; with decimalCount 2, "1500" becomes "1500.00". The consult
                            ' fee and the amount are copied as stored.
                            If (String.IsNullOrEmpty(CType(RptRegistration.Items(i).FindControl("hidConsultFee"), System.Web.UI.HtmlControls.HtmlInputHidden).Value)) Then
                                CType(RptRegistration.Items(i).FindControl("hidConsultFee"), System.Web.UI.HtmlControls.HtmlInputHidden).Value = FormatNumber(0, Convert.ToInt32(decimalCount), TriState.UseDefault, TriState.UseDefault, TriState.False)
                            End If
                            CType(cntEdit.FindControl("txtConsultFee"), System.Web.UI.HtmlControls.HtmlInputText).Value = CType(RptRegistration.Items(i).FindControl("hidConsultFee"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            If (String.IsNullOrEmpty(CType(RptRegistration.Items(i).FindControl("hidAdvFee"), System.Web.UI.HtmlControls.HtmlInputHidden).Value)) Then
                                CType(RptRegistration.Items(i).FindControl("hidAdvFee"), System.Web.UI.HtmlControls.HtmlInputHidden).Value = FormatNumber(0, Convert.ToInt32(decimalCount), TriState.UseDefault, TriState.UseDefault, TriState.False)
                            End If
                            CType(cntEdit.FindControl("txtAdvFee"), System.Web.UI.HtmlControls.HtmlInputText).Value = FormatNumber(CType(RptRegistration.Items(i).FindControl("hidAdvFee"), System.Web.UI.HtmlControls.HtmlInputHidden).Value, Convert.ToInt32(decimalCount), TriState.UseDefault, TriState.UseDefault, TriState.False)
                            If (String.IsNullOrEmpty(CType(RptRegistration.Items(i).FindControl("hidSpecialFee"), System.Web.UI.HtmlControls.HtmlInputHidden).Value)) Then
                                CType(RptRegistration.Items(i).FindControl("hidSpecialFee"), System.Web.UI.HtmlControls.HtmlInputHidden).Value = FormatNumber(0, Convert.ToInt32(decimalCount), TriState.UseDefault, TriState.UseDefault, TriState.False)
                            End If
                            CType(cntEdit.FindControl("txtSpecialFee"), System.Web.UI.HtmlControls.HtmlInputText).Value = FormatNumber(CType(RptRegistration.Items(i).FindControl("hidSpecialFee"), System.Web.UI.HtmlControls.HtmlInputHidden).Value, Convert.ToInt32(decimalCount), TriState.UseDefault, TriState.UseDefault, TriState.False)
                            If (String.IsNullOrEmpty(CType(RptRegistration.Items(i).FindControl("hidAmount"), System.Web.UI.HtmlControls.HtmlInputHidden).Value)) Then
                                CType(RptRegistration.Items(i).FindControl("hidAmount"), System.Web.UI.HtmlControls.HtmlInputHidden).Value = FormatNumber(0, Convert.ToInt32(decimalCount), TriState.UseDefault, TriState.UseDefault, TriState.False)
                            End If
                            CType(cntEdit.FindControl("txtAmount"), System.Web.UI.HtmlControls.HtmlInputText).Value = CType(RptRegistration.Items(i).FindControl("hidAmount"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            Dim DisPerc As String = CType(RptRegistration.Items(i).FindControl("hidDisPerc"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            ' Discounts go into the footer's hidden fields with the same
                            ' formatting, and an empty value becomes a formatted 0.
                            If (String.IsNullOrEmpty(CType(RptRegistration.Items(i).FindControl("hidDisPerc"), System.Web.UI.HtmlControls.HtmlInputHidden).Value)) Then
                                CType(cntEdit.FindControl("hidFootDisPerc"), System.Web.UI.HtmlControls.HtmlInputHidden).Value = FormatNumber(0, Convert.ToInt32(decimalCount), TriState.UseDefault, TriState.UseDefault, TriState.False)
                            Else
                                CType(cntEdit.FindControl("hidFootDisPerc"), System.Web.UI.HtmlControls.HtmlInputHidden).Value = FormatNumber(CType(RptRegistration.Items(i).FindControl("hidDisPerc"), System.Web.UI.HtmlControls.HtmlInputHidden).Value, Convert.ToInt32(decimalCount), TriState.UseDefault, TriState.UseDefault, TriState.False)
                            End If
                            If (String.IsNullOrEmpty(CType(RptRegistration.Items(i).FindControl("hidDisAmt"), System.Web.UI.HtmlControls.HtmlInputHidden).Value)) Then
                                CType(cntEdit.FindControl("hidFootDisAmt"), System.Web.UI.HtmlControls.HtmlInputHidden).Value = FormatNumber(0, Convert.ToInt32(decimalCount), TriState.UseDefault, TriState.UseDefault, TriState.False)
                            Else
                                CType(cntEdit.FindControl("hidFootDisAmt"), System.Web.UI.HtmlControls.HtmlInputHidden).Value = FormatNumber(CType(RptRegistration.Items(i).FindControl("hidDisAmt"), System.Web.UI.HtmlControls.HtmlInputHidden).Value, Convert.ToInt32(decimalCount), TriState.UseDefault, TriState.UseDefault, TriState.False)
                            End If
                            CType(cntEdit.FindControl("hidFootregdacode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value = CType(RptRegistration.Items(i).FindControl("hiddacode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            CType(cntEdit.FindControl("hidFootregdccode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value = CType(RptRegistration.Items(i).FindControl("hiddccode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            CType(cntEdit.FindControl("hidFootadvdacode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value = CType(RptRegistration.Items(i).FindControl("hidadvdacode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            CType(cntEdit.FindControl("hidFootadvdccode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value = CType(RptRegistration.Items(i).FindControl("hidadvdccode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            CType(cntEdit.FindControl("hidFootspldacode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value = CType(RptRegistration.Items(i).FindControl("hidspldacode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            CType(cntEdit.FindControl("hidFootspldccode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value = CType(RptRegistration.Items(i).FindControl("hidspldccode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            CType(cntEdit.FindControl("hidFootcondacode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value = CType(RptRegistration.Items(i).FindControl("hidconsdacode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            CType(cntEdit.FindControl("hidFootcondccode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value = CType(RptRegistration.Items(i).FindControl("hidconsdccode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            CType(cntEdit.FindControl("hidFooterFeesFlag"), System.Web.UI.HtmlControls.HtmlInputHidden).Value = CType(RptRegistration.Items(i).FindControl("hidFeesFlag"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            CType(cntEdit.FindControl("hidFootFirstConFeeType"), System.Web.UI.HtmlControls.HtmlInputHidden).Value = CType(RptRegistration.Items(i).FindControl("hidFirstConFeeType"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            CType(cntEdit.FindControl("hidfootpd_code"), System.Web.UI.HtmlControls.HtmlInputHidden).Value = CType(RptRegistration.Items(i).FindControl("hidpd_code"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            ' The footer's item serial is what AddRow matches to overwrite this
                            ' row instead of adding a new one.
                            CType(cntEdit.FindControl("hidFootItemSlno"), System.Web.UI.HtmlControls.HtmlInputHidden).Value = CType(RptRegistration.Items(i).FindControl("hidItemSlno"), System.Web.UI.HtmlControls.HtmlInputHidden).Value

                            CType(cntEdit.FindControl("txtFootTax"), System.Web.UI.HtmlControls.HtmlInputText).Value = CType(RptRegistration.Items(i).FindControl("lblTax"), System.Web.UI.WebControls.Label).Text
                            CType(cntEdit.FindControl("hidFootTxcode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value = CType(RptRegistration.Items(i).FindControl("hidTaxCode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            CType(cntEdit.FindControl("hidFootTaxper"), System.Web.UI.HtmlControls.HtmlInputHidden).Value = CType(RptRegistration.Items(i).FindControl("hidSalesperc"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            CType(cntEdit.FindControl("hidFootTaxsplitper"), System.Web.UI.HtmlControls.HtmlInputHidden).Value = CType(RptRegistration.Items(i).FindControl("hidSgstper"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            CType(cntEdit.FindControl("txtFootTaxAmt"), System.Web.UI.HtmlControls.HtmlInputText).Value = CType(RptRegistration.Items(i).FindControl("lblTaxAmt"), System.Web.UI.HtmlControls.HtmlInputText).Value
                            CType(cntEdit.FindControl("hidFootTaxCh"), System.Web.UI.HtmlControls.HtmlInputHidden).Value = CType(RptRegistration.Items(i).FindControl("hidChTax"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            CType(cntEdit.FindControl("hidFootTaxCr"), System.Web.UI.HtmlControls.HtmlInputHidden).Value = CType(RptRegistration.Items(i).FindControl("hidCrTax"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            CType(cntEdit.FindControl("hidFootAdvTaxAmt"), System.Web.UI.HtmlControls.HtmlInputHidden).Value = CType(RptRegistration.Items(i).FindControl("hidAdvTaxAmount"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            CType(cntEdit.FindControl("hidFootSplTaxAmt"), System.Web.UI.HtmlControls.HtmlInputHidden).Value = CType(RptRegistration.Items(i).FindControl("hidSplTaxAmount"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            ' Marking the grid item as edited exempts it from AddRow's duplicate
                            ' check, so saving the same doctor and session back is allowed.
                            CType(RptRegistration.Items(i).FindControl("hidEditd"), System.Web.UI.HtmlControls.HtmlInputHidden).Value = "1"

                            ' Only rows that have a doctor code are highlighted.
                            Dim rwSelRow As System.Web.UI.HtmlControls.HtmlTableRow = RptRegistration.Items(i).FindControl("rwSeleceted")
                            If CType(RptRegistration.Items(i).FindControl("hidDoCode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value <> "" Then
                                rwSelRow.Style(HtmlTextWriterStyle.BackgroundColor) = "#FFCBA4"
                            End If
                            CType(cntEdit.FindControl("txtdepartment"), System.Web.UI.HtmlControls.HtmlInputText).Focus()
                            cntEdit = Nothing
                        End If
                    Next
                    rptitemchk = Nothing
                    ' The footer entry row is shown again for editing, found through the
                    ' repeater's last item.
                    CType(RptRegistration.Controls(RptRegistration.Controls.Count - 1).FindControl("trFooter"), System.Web.UI.HtmlControls.HtmlTableRow).Visible = True
                    ' For appointment bookings errID is forced to "A", replacing any
                    ' CheckVisitDoctorChange result.
                    If Request("From") = "Appointment" Or Request("From") = "Appm" Or hdnbkslno.Value.Trim <> "" Then
                        errID = "A"
                    End If
                ' Rebuilds the grid without the clicked row. A saved clicked row (hidSavd "1") is
                ' kept, with Removed set to 1. Example: with row 1 saved and row 2 not, deleting
                ' row 2 drops it, while deleting row 1 keeps it flagged as removed. In both cases
                ' drcode ends as the clicked row's doctor code, or empty if no row matched.
                Case "DeleteRow"
                    Dim rptitemdel As System.Web.UI.WebControls.Repeater
                    rptitemdel = RptRegistration
                    Dim drcode As String
                    Dim dtItmSlNo As String
                    Dim savd As String
                    drcode = ""
                    dt.Clear()
                    For i As Int32 = 0 To RptRegistration.Items.Count - 1
                        dtItmSlNo = CType(rptitemdel.Items(i).FindControl("hidItemSlno"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                        savd = CType(rptitemdel.Items(i).FindControl("hidSavd"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                        ' Keeps every row other than the clicked one, and also the clicked one
                        ' when it is saved.
                        If (e.CommandArgument <> CType(rptitemdel.Items(i).FindControl("hidItemSlno"), System.Web.UI.HtmlControls.HtmlInputHidden).Value) Or (CType(rptitemdel.Items(i).FindControl("hidSavd"), System.Web.UI.HtmlControls.HtmlInputHidden).Value = "1") Then
                            dr = dt.NewRow()
                            Slno += 1
                            dr("Slno") = Slno
                            dr("Department") = CType(rptitemdel.Items(i).FindControl("hiddepartment"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            dr("Dpcode") = CType(rptitemdel.Items(i).FindControl("hiddpcode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            dr("Doctor") = CType(rptitemdel.Items(i).FindControl("hidDoctor"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            dr("DoCode") = CType(rptitemdel.Items(i).FindControl("hidDoCode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            dr("Session") = CType(rptitemdel.Items(i).FindControl("hidSession"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            dr("SessionCode") = CType(rptitemdel.Items(i).FindControl("hidSessionCode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            dr("ConsultingRoom") = CType(rptitemdel.Items(i).FindControl("hidConsultingRoom"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            dr("ConRoomCode") = CType(rptitemdel.Items(i).FindControl("hidConRoomCode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            dr("TimeOrToken") = CType(rptitemdel.Items(i).FindControl("hidTimeOrToken"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            ' Fees are reformatted to decimalCount places on the way through.
                            ' FormatNumber throws on an empty fee, which ends the handler in the
                            ' Catch with the grid as it was.
                            dr("ConsultFee") = FormatNumber(CType(rptitemdel.Items(i).FindControl("hidConsultFee"), System.Web.UI.HtmlControls.HtmlInputHidden).Value, Convert.ToInt32(decimalCount), TriState.UseDefault, TriState.UseDefault, TriState.False)
                            dr("AdvFee") = FormatNumber(CType(rptitemdel.Items(i).FindControl("hidAdvFee"), System.Web.UI.HtmlControls.HtmlInputHidden).Value, Convert.ToInt32(decimalCount), TriState.UseDefault, TriState.UseDefault, TriState.False)
                            dr("SpecialFee") = FormatNumber(CType(rptitemdel.Items(i).FindControl("hidSpecialFee"), System.Web.UI.HtmlControls.HtmlInputHidden).Value, Convert.ToInt32(decimalCount), TriState.UseDefault, TriState.UseDefault, TriState.False)
                            dr("Amount") = CType(rptitemdel.Items(i).FindControl("hidAmount"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            dr("pd_code") = CType(rptitemdel.Items(i).FindControl("hidpd_code"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            dr("Saved") = CType(rptitemdel.Items(i).FindControl("hidSavd"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            dr("Edited") = CType(rptitemdel.Items(i).FindControl("hidEditd"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            dr("Token") = CType(rptitemdel.Items(i).FindControl("hidToken"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            dr("ConDisPerc") = CType(rptitemdel.Items(i).FindControl("hidDisPerc"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            dr("ConDisAmount") = CType(rptitemdel.Items(i).FindControl("hidDisAmt"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            dr("AdvDisPerc") = CType(rptitemdel.Items(i).FindControl("hidrptadvfeedisp"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            dr("AdvDisAmount") = CType(rptitemdel.Items(i).FindControl("hidrptadvfeedis"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            dr("SplDisPerc") = CType(rptitemdel.Items(i).FindControl("hidrptsplfeedisp"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            dr("SplDisAmount") = CType(rptitemdel.Items(i).FindControl("hidrptsplfeedis"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            dr("DisPerc") = CType(rptitemdel.Items(i).FindControl("hidDisPerc"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            dr("DisAmount") = CType(rptitemdel.Items(i).FindControl("hidDisAmt"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            dr("rgdacode") = CType(rptitemdel.Items(i).FindControl("hiddacode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            dr("rgdccode") = CType(rptitemdel.Items(i).FindControl("hiddccode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            dr("advdacode") = CType(rptitemdel.Items(i).FindControl("hidadvdacode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            dr("advdccode") = CType(rptitemdel.Items(i).FindControl("hidadvdccode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            dr("spldacode") = CType(rptitemdel.Items(i).FindControl("hidspldacode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            dr("spldccode") = CType(rptitemdel.Items(i).FindControl("hidspldccode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            dr("condacode") = CType(rptitemdel.Items(i).FindControl("hidconsdacode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            dr("condccode") = CType(rptitemdel.Items(i).FindControl("hidconsdccode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            dr("VstFees") = CType(rptitemdel.Items(i).FindControl("hidFeesFlag"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            dr("Tax") = CType(rptitemdel.Items(i).FindControl("lblTax"), System.Web.UI.WebControls.Label).Text
                            dr("TaxCode") = CType(rptitemdel.Items(i).FindControl("hidTaxCode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            dr("TaxSalePer") = CType(rptitemdel.Items(i).FindControl("hidSalesperc"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            dr("Sgstper") = CType(rptitemdel.Items(i).FindControl("hidSgstper"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            dr("TaxAmt") = CType(rptitemdel.Items(i).FindControl("lblTaxAmt"), System.Web.UI.HtmlControls.HtmlInputText).Value
                            dr("ChTax") = CType(rptitemdel.Items(i).FindControl("hidChTax"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            dr("CrTax") = CType(rptitemdel.Items(i).FindControl("hidCrTax"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            dr("AdvTaxAmt") = CType(rptitemdel.Items(i).FindControl("hidAdvTaxAmount"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            dr("SplTaxAmt") = CType(rptitemdel.Items(i).FindControl("hidSplTaxAmount"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            dr("VSC_CONFEE_RENEWED") = CType(rptitemdel.Items(i).FindControl("hidFirstConFeeType"), System.Web.UI.HtmlControls.HtmlInputHidden).Value

                            Dim itmslno As String = CType(rptitemdel.Items(i).FindControl("hidItemSlno"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            Dim svdhid As String = CType(rptitemdel.Items(i).FindControl("hidSavd"), System.Web.UI.HtmlControls.HtmlInputHidden).Value

                            ' Only the clicked saved row is flagged as removed. Every other kept
                            ' row carries its existing removed flag.
                            If ((e.CommandArgument = CType(rptitemdel.Items(i).FindControl("hidItemSlno"), System.Web.UI.HtmlControls.HtmlInputHidden).Value) And (CType(rptitemdel.Items(i).FindControl("hidSavd"), System.Web.UI.HtmlControls.HtmlInputHidden).Value = "1")) Then
                                dr("Removed") = 1
                                drcode = CType(rptitemdel.Items(i).FindControl("hidDoCode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            Else
                                dr("Removed") = CType(rptitemdel.Items(i).FindControl("hidRemovd"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            End If
                            dr("ItemSlno") = CType(rptitemdel.Items(i).FindControl("hidItemSlno"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            Itemslno = dr("ItemSlno")
                            dt.Rows.Add(dr)
                        Else
                            drcode = CType(rptitemdel.Items(i).FindControl("hidDoCode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                        End If

                    Next

                    ' In update modes the removal is checked against the stored visit. Any answer
                    ' other than "P" shows a warning, passes the code to BlockEditing and returns
                    ' before the rebind, so the grid keeps the row and the shared tail is skipped.
                    If hdupdfrom.Value = "RU" Or hdupdfrom.Value = "VU" Then
                        Dim objReg As New RegistrationBLL
                        errID = objReg.CheckVisitDoctorChange(hdnvisitslno.Value, drcode)
                        If errID <> "P" Then
                            objDoc.RunScript(Me, "ShowError('Warning','Cannot remove doctor');BlockEditing('" + errID + "');", False)
                            objDoc.RunScript(Me, "Tabsetting();SetToken();ShowMandatory('" + menuArg + "');", False)
                            Return
                        End If
                    End If
                    ' On success the table is rebound, focus returns to the doctor box, and the
                    ' registration or renewal charge is recalculated.
                    dt.AcceptChanges()
                    RptRegistration.DataSource = dt
                    RptRegistration.DataBind()
                    RptRegistration.Controls(RptRegistration.Controls.Count - 1).Controls(0).FindControl("txtDoctor").Focus()

                    rptitemdel = Nothing
                    GetRegistrationorRenewalchrg()
                ' Clears the footer's visible inputs and resets its fees, amount and tax amount to
                ' a formatted 0. The footer's hidden doctor, session and item-serial codes keep
                ' their values.
                Case "ClearTxt"
                    Dim cntClear As System.Web.UI.Control = RptRegistration.Controls(RptRegistration.Controls.Count - 1).Controls(0)
                    CType(cntClear.FindControl("txtdepartment"), System.Web.UI.HtmlControls.HtmlInputText).Value = ""
                    CType(cntClear.FindControl("hdndpcode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value = ""
                    CType(cntClear.FindControl("txtDoctor"), System.Web.UI.HtmlControls.HtmlInputText).Value = ""
                    CType(cntClear.FindControl("txtSession"), System.Web.UI.HtmlControls.HtmlInputText).Value = ""
                    CType(cntClear.FindControl("txtConsultingRoom"), System.Web.UI.HtmlControls.HtmlInputText).Value = ""
                    CType(cntClear.FindControl("txtTimeOrToken"), System.Web.UI.HtmlControls.HtmlInputText).Value = ""
                    CType(cntClear.FindControl("txtConsultFee"), System.Web.UI.HtmlControls.HtmlInputText).Value = FormatNumber(0, Convert.ToInt32(decimalCount), TriState.UseDefault, TriState.UseDefault, TriState.False)
                    CType(cntClear.FindControl("txtAdvFee"), System.Web.UI.HtmlControls.HtmlInputText).Value = FormatNumber(0, Convert.ToInt32(decimalCount), TriState.UseDefault, TriState.UseDefault, TriState.False)
                    CType(cntClear.FindControl("txtSpecialFee"), System.Web.UI.HtmlControls.HtmlInputText).Value = FormatNumber(0, Convert.ToInt32(decimalCount), TriState.UseDefault, TriState.UseDefault, TriState.False)
                    CType(cntClear.FindControl("hidFootSplTaxAmt"), System.Web.UI.HtmlControls.HtmlInputHidden).Value = FormatNumber(0, Convert.ToInt32(decimalCount), TriState.UseDefault, TriState.UseDefault, TriState.False)
                    CType(cntClear.FindControl("txtAmount"), System.Web.UI.HtmlControls.HtmlInputText).Value = FormatNumber(0, Convert.ToInt32(decimalCount), TriState.UseDefault, TriState.UseDefault, TriState.False)
                    CType(cntClear.FindControl("txtFootTax"), System.Web.UI.HtmlControls.HtmlInputText).Value = ""
                    CType(cntClear.FindControl("txtFootTaxAmt"), System.Web.UI.HtmlControls.HtmlInputText).Value = FormatNumber(0, Convert.ToInt32(decimalCount), TriState.UseDefault, TriState.UseDefault, TriState.False)
                    cntClear = Nothing
                    ' Highlights are removed from every row. The footer is hidden only when the
                    ' grid has rows, so an empty grid keeps its entry row visible.
                    If RptRegistration.Items.Count > 0 Then
                        For j As Int32 = 0 To RptRegistration.Items.Count - 1
                            Dim rwSelRow As System.Web.UI.HtmlControls.HtmlTableRow = RptRegistration.Items(j).FindControl("rwSeleceted")
                            rwSelRow.Style(HtmlTextWriterStyle.BackgroundColor) = ""
                        Next
                        CType(RptRegistration.Controls(RptRegistration.Controls.Count - 1).FindControl("trFooter"), System.Web.UI.HtmlControls.HtmlTableRow).Visible = False
                    End If
                    ' The Then part is empty: in update modes RU and VU, clearing does not
                    ' recalculate the registration or renewal charge.
                    If hdupdfrom.Value = "RU" Or hdupdfrom.Value = "VU" Then
                    Else
                        GetRegistrationorRenewalchrg()
                    End If

            End Select
            ' Shared tail for every command that did not return early. hidActCredit takes the
            ' value from GetActualCredit, and then totals and rights are refreshed.
            hidActCredit.Value = GetActualCredit()
            GetAmount()
            LoadRights()

            ' calculate() runs only when all of these hold: payment type is "C", no update mode is
            ' set, hdnopccashcollect is not "Y", and the payable total is above zero; an empty
            ' hidTotPayable counts as 0. Example: a payable of "250.00" on a cash visit sends the
            ' script, while "0" or an empty value does not.
            If cmbPaymentType.SelectedValue = "C" And hdupdfrom.Value = "" And hdnopccashcollect.Value <> "Y" And Convert.ToDecimal(IIf(hidTotPayable.Value = "", "0", hidTotPayable.Value)) > 0 Then
                objDoc.RunScript(Me, "calculate();", False)
            End If

            ' BlockEditing receives errID here as well, so an update-mode or appointment result
            ' from EditRow or DeleteRow reaches the browser.
            objDoc.RunScript(Me, "Tabsetting();SetToken();SetDateFormat();ShowMandatory('" + menuArg + "');BlockEditing('" + errID + "');", False)
            ' The referral doctor box is enabled only for a cross consultation that is both
            ' checked and visible. Otherwise its value is emptied and the box is disabled, and
            ' menu "R" below disables it in every case.
            If chkcrosscnsltn.Checked = True And chkcrosscnsltn.Visible = True Then
                RunScript("$('#cmbrefdoctor').removeAttr('disabled');", True)
            Else
                cmbrefdoctor.Value = ""
                RunScript("$('#cmbrefdoctor').attr('disabled','disabled');", True)
            End If
            ' Menu "R" hides the search, edit and message controls, and any other menu shows them.
            If hfmenu.Value = "R" Then
                objDoc.RunScript(Me, " $('#cmbrefdoctor').attr('disabled', 'disabled');", True)
                objDoc.RunScript(Me, " $('#srchregbtn').css('visibility','hidden'); $('#pateditbtn').css('visibility','hidden'); $('#lblmsgsearch').css('visibility','hidden'); ", True)
            Else
                objDoc.RunScript(Me, " $('#srchregbtn').css('visibility','visible'); $('#pateditbtn').css('visibility','visible'); $('#lblmsgsearch').css('visibility','visible');", True)
            End If
            ' DisableOnEditing runs last with errID, after all the scripts above have been queued.
            DisableOnEditing(errID)
        Catch ex As Exception
            ' Failures are only written to the log, and the user sees no message. Tail scripts
            ' that come after the failing step are not sent.
            Dim objFun As GenFunction = New GenFunction()
            Dim trace = New StackTrace(ex, True)
            objFun.AddToLogFile("Method : " + Reflection.MethodBase.GetCurrentMethod().Name + " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub
End Class
