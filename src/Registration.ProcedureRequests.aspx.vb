' Server-side handlers for the Registration page: one fills the photo and nationality fields from
' an EIDA read, one adjusts the registration list as it binds, and one runs an editable
' procedure-request grid. The grid keeps no state of its own between postbacks. Each command
' rebuilds the shared _DtData table from the controls of the rendered repeater items, changes it,
' and rebinds. The repeater's footer row is the single entry form for both new and edited rows.
' EditRow copies a row into the footer and stores its serial in hidFootItemSlno; the next AddRow
' reads that serial to decide between updating and inserting. Every handler catches its
' exceptions, logs them through _genfun and returns without rethrowing.
Imports System.Web
Imports System.Security.Cryptography
Imports System.IO
Imports System.Data
Imports System.Data.Sql
Imports System.Data.SqlClient
Imports System.Linq
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports Cylaza.Mediware.CAS.SqlDataLayer

Partial Class Registration

    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Shows the image at the path posted in hidEIDAimgpath, then turns the raw nationality text
    ''' into a display name plus a code. txtNationality holds the lookup key on entry and the
    ''' display text afterwards, and hidNationality receives the matching code.
    ''' </summary>
    Protected Sub btEIDAimg_ServerClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles btEIDAimg.ServerClick
        Try
            imgPhoto.Src = hidEIDAimgpath.Value

            Dim _NationalityDetails As Cylaza.Mediware.CAS.Domain.RegistrationBLL
            Dim dt As New DataTable
            _NationalityDetails = New Cylaza.Mediware.CAS.Domain.RegistrationBLL
            ' An empty nationality skips the lookup, so both nationality fields keep whatever they
            ' already held.
            If txtNationality.Value <> "" Then
                dt = _NationalityDetails.GetNationalityDetailsForEIDA(txtNationality.Value)
                If dt.Rows.Count > 0 Then
                    ' Only the first returned row is used. A DBNull column becomes an empty string
                    ' rather than raising an error.
                    txtNationality.Value = IIf(IsDBNull(dt.Rows(0).Item("Ncc_Nation")), "", dt.Rows(0).Item("Ncc_Nation").ToString())
                    hidNationality.Value = IIf(IsDBNull(dt.Rows(0).Item("Nc_Code")), "", dt.Rows(0).Item("Nc_Code").ToString())
                End If
            End If
            ' Runs whether or not the lookup matched, so the page's editing lock is reapplied on
            ' every photo click.
            DisableOnEditing("")
        Catch ex As Exception
            ' The exception is logged with the method name and raw URL, then swallowed, so the
            ' page renders with whatever fields were set before the failure.
            _genfun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub

    ''' <summary>
    ''' Fires once for each item the repeater binds, so both adjustments below are reapplied on
    ''' every call rather than once per bind.
    ''' </summary>
    Protected Sub RptRegistration_ItemDataBound(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.RepeaterItemEventArgs) Handles RptRegistration.ItemDataBound
        Try

            If RptRegistration.Items.Count > 0 Then
                ' Once any data item exists, the trFooter row found under the repeater's last
                ' child control is hidden.
                CType(RptRegistration.Controls(RptRegistration.Controls.Count - 1).FindControl("trFooter"), HtmlControls.HtmlTableRow).Visible = False
            End If

            ' Delete buttons are hidden when the request came from "Appointment" or "Appm", when
            ' hdnbkslno is non-blank, or when hdupdfrom is "RU" or "VU". In all other cases they
            ' stay visible.
            If Request("From") = "Appointment" Or Request("From") = "Appm" Or hdnbkslno.Value.Trim() <> "" Or hdupdfrom.Value = "RU" Or hdupdfrom.Value = "VU" Then
                With RptRegistration
                    For i As Integer = 0 To RptRegistration.Items.Count - 1
                        CType(RptRegistration.Items(i).FindControl("imgDelete"), ImageButton).Visible = False
                    Next
                End With
            End If


        Catch ex As Exception
            _genfun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub

    ''' <summary>
    ''' Dispatches on CommandName: AddRow, EditRow, DeleteRow or ClearTxt. The AddRow validation
    ''' failures exit early, which skips the two script calls at the end of this handler.
    ''' </summary>
    Protected Sub RptProcedReq_ItemCommand(ByVal source As Object, ByVal e As System.Web.UI.WebControls.RepeaterCommandEventArgs) Handles RptProcedReq.ItemCommand
        Try
            Dim _Savd As Boolean = False
            Dim _DtData1 As New DataTable
            Dim _drData As DataRow

            Dim rowId As Integer = 0
            Dim slno As Integer = 0

            ' Declared inside the Try block, so the Catch below cannot see this local and logs
            ' through the class-level _genfun instead.
            Dim _genfun As New GenFunction
            ' Columns are added without a type, so every value is stored as a string. The filter
            ' below therefore compares Removed against the text '0'.
            _DtData.Columns.Add("Slno")
            _DtData.Columns.Add("INS_SLNO")
            _DtData.Columns.Add("Procedure")
            _DtData.Columns.Add("PC_CODE")
            _DtData.Columns.Add("INS_OPCOPAYPER")
            _DtData.Columns.Add("INS_IPCOPAYPER")
            _DtData.Columns.Add("INC_EXCLUDELIMIT")
            _DtData.Columns.Add("Removed")
            _DtData.Columns.Add("Saved")
            _DtData.Columns.Add("Edited")

            Select Case e.CommandName
                Case "AddRow"
                    ''================ Check Blank
                    Dim FooterRow0 As Control = RptProcedReq.Controls(RptProcedReq.Controls.Count - 1).Controls(0)
                    ' Footer validation. A blank procedure name is rejected before the co-pay
                    ' check runs.
                    If CType(FooterRow0.FindControl("TxtProcedurelist"), HtmlControls.HtmlInputText).Value = "" Then
                        _genfun.RunScript(Me, "ShowError('Warning','Procedure name cannot be blank');", False)
                        CType(FooterRow0.FindControl("TxtProcedurelist"), HtmlControls.HtmlInputText).Focus()
                        Exit Sub
                    ElseIf Val(CType(FooterRow0.FindControl("txtOpCopay"), HtmlControls.HtmlInputText).Value) = 0 And Val(CType(FooterRow0.FindControl("txtIpCopay"), HtmlControls.HtmlInputText).Value) = 0 And CType(FooterRow0.FindControl("footerEXCLUDELIMIT"), HtmlControls.HtmlInputCheckBox).Checked = False Then
                        _genfun.RunScript(Me, "ShowError('Warning','Either check exclude credit limit or enter co-pay%');", False)
                        CType(FooterRow0.FindControl("TxtProcedurelist"), HtmlControls.HtmlInputText).Focus()
                        Exit Sub
                    End If


                    With RptProcedReq
                        ' The table is cleared and refilled from the current repeater items, so
                        ' rows already shown survive the rebind.
                        _DtData.Clear()
                        For j As Integer = 0 To RptProcedReq.Items.Count - 1
                            _drData = _DtData.NewRow()
                            ' Serials are renumbered 1..n from the row position.
                            _drData("Slno") = j + 1
                            _drData("Procedure") = CType(.Items(j).FindControl("lblprocedure"), Label).Text
                            _drData("PC_CODE") = CType(.Items(j).FindControl("hidProcdreCode"), HtmlControls.HtmlInputHidden).Value
                            _drData("INS_OPCOPAYPER") = CType(.Items(j).FindControl("lblOpCopay"), Label).Text
                            _drData("INS_IPCOPAYPER") = CType(.Items(j).FindControl("lblIpCopay"), Label).Text
                            _drData("INC_EXCLUDELIMIT") = CType(.Items(j).FindControl("EXCLUDELIMIT"), HtmlControls.HtmlInputCheckBox).Checked
                            _drData("Saved") = CType(.Items(j).FindControl("hidSavd"), HtmlControls.HtmlInputHidden).Value
                            _drData("Removed") = CType(.Items(j).FindControl("hidRemovd"), HtmlControls.HtmlInputHidden).Value
                            _drData("Edited") = CType(.Items(j).FindControl("hidEditd"), HtmlControls.HtmlInputHidden).Value
                            _DtData.Rows.Add(_drData)
                        Next
                    End With
                    Dim FooterRow As Control = RptProcedReq.Controls(RptProcedReq.Controls.Count - 1).Controls(0)
                    Dim hidFootItemSlno As HtmlControls.HtmlInputHidden = FooterRow.FindControl("hidFootItemSlno")
                    Dim hidden1 As String
                    hidden1 = hidFootItemSlno.Value
                    ' A non-blank hidFootItemSlno means the footer holds a row loaded by EditRow.
                    ' A blank value means a new row.
                    Dim iRow As Integer = If(hidden1.Trim().Length > 0, Convert.ToInt32(hidden1), 0)
                    If iRow > 0 Then
                        ' Serial equals position, so an edit of serial 3 rewrites Rows(2) in
                        ' place. An edited row is marked Saved=0, Edited=1; new rows below get
                        ' Saved=1, Edited=0.
                        _DtData.Rows(iRow - 1)("SlNo") = iRow
                        _DtData.Rows(iRow - 1)("Saved") = 0
                        _DtData.Rows(iRow - 1)("Removed") = 0
                        _DtData.Rows(iRow - 1)("Edited") = 1
                        _DtData.Rows(iRow - 1)("Procedure") = CType(FooterRow.FindControl("TxtProcedurelist"), HtmlControls.HtmlInputText).Value
                        _DtData.Rows(iRow - 1)("PC_CODE") = CType(FooterRow.FindControl("hidFootprocedureCode"), HtmlControls.HtmlInputHidden).Value
                        _DtData.Rows(iRow - 1)("INS_OPCOPAYPER") = CType(FooterRow.FindControl("txtOpCopay"), HtmlControls.HtmlInputText).Value
                        _DtData.Rows(iRow - 1)("INS_IPCOPAYPER") = CType(FooterRow.FindControl("txtIPCopay"), HtmlControls.HtmlInputText).Value
                        _DtData.Rows(iRow - 1)("INC_EXCLUDELIMIT") = CType(FooterRow.FindControl("footerEXCLUDELIMIT"), HtmlControls.HtmlInputCheckBox).Checked
                    Else
                        _drData = _DtData.NewRow()
                        ' Duplicate check on procedure code among rows whose Removed is '0'.
                        ' Single quotes are doubled so the code is a valid literal in the
                        ' DataTable filter. For example, an existing row with code P1 and Removed
                        ' "0" blocks another P1, while a row with Removed "1" does not.
                        If _DtData.Select("PC_CODE='" & CType(FooterRow.FindControl("hidFootprocedureCode"), HtmlControls.HtmlInputHidden).Value.Replace("'", "''") & "' and Removed='0'").Count() = 0 Then

                            ' Both branches give serial Rows.Count + 1: 1 for an empty table, 4
                            ' when three rows exist.
                            If _DtData.Rows.Count = 0 Then
                                rowId = rowId + 1
                                _drData("SlNo") = rowId
                                _drData("Saved") = 1
                                _drData("Removed") = 0
                                _drData("Edited") = 0
                            Else
                                rowId = _DtData.Rows.Count + 1
                                _drData("SlNo") = rowId
                                _drData("Saved") = 1
                                _drData("Removed") = 0
                                _drData("Edited") = 0
                            End If

                        Else
                            _genfun.RunScript(Me, "ShowError('Warning','Procedure already added');", False)
                            CType(FooterRow.FindControl("TxtProcedurelist"), HtmlControls.HtmlInputText).Focus()
                            Exit Sub
                        End If

                        _drData("Procedure") = CType(FooterRow.FindControl("TxtProcedurelist"), HtmlControls.HtmlInputText).Value
                        _drData("PC_CODE") = CType(FooterRow.FindControl("hidFootprocedureCode"), HtmlControls.HtmlInputHidden).Value
                        _drData("INS_OPCOPAYPER") = CType(FooterRow.FindControl("txtOpCopay"), HtmlControls.HtmlInputText).Value
                        _drData("INS_IPCOPAYPER") = CType(FooterRow.FindControl("txtIPCopay"), HtmlControls.HtmlInputText).Value
                        _drData("INC_EXCLUDELIMIT") = CType(FooterRow.FindControl("footerEXCLUDELIMIT"), HtmlControls.HtmlInputCheckBox).Checked

                        If _DtData.Select("PC_CODE='" & CType(FooterRow.FindControl("hidFootprocedureCode"), HtmlControls.HtmlInputHidden).Value.Replace("'", "''") & "' and Removed='0'").Count() = 0 Then
                            _DtData.Rows.Add(_drData)
                        End If
                    End If

                    ' Commits the rebuilt rows so the table is bound with no pending row states.
                    _DtData.AcceptChanges()

                    If _Savd = False Then
                        ' Rebinding recreates every item and the footer from _DtData. The client
                        ' script rptCheckbox then runs against the new markup.
                        RptProcedReq.DataSource = _DtData
                        RptProcedReq.DataBind()
                        _genfun.RunScript(Me, "rptCheckbox();", False)
                    Else
                        _genfun.RunScript(Me, "ShowError('Warning','Cannot add new item because its already billed');", False)
                    End If


                Case "EditRow"
                    With RptProcedReq
                        _DtData.Clear()
                        For j As Integer = 0 To RptProcedReq.Items.Count - 1
                            ' The row is matched by comparing the command argument with each
                            ' item's lblslno text. No rebind happens, so the grid stays as
                            ' rendered.
                            If e.CommandArgument = CType(.Items(j).FindControl("lblslno"), Label).Text Then
                                Dim FooterRow As Control = RptProcedReq.Controls(RptProcedReq.Controls.Count - 1).Controls(0)

                                CType(FooterRow.FindControl("TxtProcedurelist"), HtmlControls.HtmlInputText).Value = CType(RptProcedReq.Items(j).FindControl("lblprocedure"), Label).Text
                                CType(FooterRow.FindControl("hidFootprocedureCode"), HtmlControls.HtmlInputHidden).Value = CType(RptProcedReq.Items(j).FindControl("hidProcdreCode"), HtmlControls.HtmlInputHidden).Value
                                CType(FooterRow.FindControl("txtOpCopay"), HtmlControls.HtmlInputText).Value = CType(RptProcedReq.Items(j).FindControl("lblOpCopay"), Label).Text
                                CType(FooterRow.FindControl("txtIpCopay"), HtmlControls.HtmlInputText).Value = CType(RptProcedReq.Items(j).FindControl("lblIpCopay"), Label).Text
                                ' The serial stored here is what makes the next AddRow update this
                                ' row instead of appending a new one.
                                CType(FooterRow.FindControl("hidFootItemSlno"), HtmlControls.HtmlInputHidden).Value = CType(RptProcedReq.Items(j).FindControl("lblslno"), Label).Text
                                CType(FooterRow.FindControl("footerEXCLUDELIMIT"), HtmlControls.HtmlInputCheckBox).Checked = CType(RptProcedReq.Items(j).FindControl("EXCLUDELIMIT"), HtmlControls.HtmlInputCheckBox).Checked
                            End If
                        Next
                    End With
                Case "DeleteRow"
                    With RptProcedReq
                        _DtData.Clear()
                        For j As Integer = 0 To RptProcedReq.Items.Count - 1
                            ' Deleted rows are dropped from the table entirely rather than flagged
                            ' Removed. For example, serials 1,2,3 with 2 deleted become 1,2, and
                            ' the old 3 is renumbered to 2.
                            If e.CommandArgument <> CType(.Items(j).FindControl("lblslno"), Label).Text Then
                                _drData = _DtData.NewRow()
                                ' Kept rows are renumbered 1..n, so an EditRow serial is the row's position.
                                _drData("Slno") = _DtData.Rows.Count + 1
                                _drData("Procedure") = CType(.Items(j).FindControl("lblprocedure"), Label).Text
                                _drData("PC_CODE") = CType(.Items(j).FindControl("hidProcdreCode"), HtmlControls.HtmlInputHidden).Value
                                _drData("INS_OPCOPAYPER") = CType(.Items(j).FindControl("lblOpCopay"), Label).Text
                                _drData("INS_IPCOPAYPER") = CType(.Items(j).FindControl("lblIpCopay"), Label).Text
                                _drData("INC_EXCLUDELIMIT") = CType(.Items(j).FindControl("EXCLUDELIMIT"), HtmlControls.HtmlInputCheckBox).Checked
                                _drData("Saved") = CType(.Items(j).FindControl("hidSavd"), HtmlControls.HtmlInputHidden).Value
                                _drData("Removed") = CType(.Items(j).FindControl("hidRemovd"), HtmlControls.HtmlInputHidden).Value
                                _drData("Edited") = CType(.Items(j).FindControl("hidEditd"), HtmlControls.HtmlInputHidden).Value
                                _DtData.Rows.Add(_drData)
                            End If
                        Next
                        ' Commits the reduced table, rebinds it, then fetches the freshly created
                        ' footer and focuses its procedure box.
                        _DtData.AcceptChanges()
                        RptProcedReq.DataSource = _DtData
                        RptProcedReq.DataBind()
                        Dim FooterRow As Control = RptProcedReq.Controls(RptProcedReq.Controls.Count - 1).Controls(0)
                        CType(FooterRow.FindControl("TxtProcedurelist"), HtmlControls.HtmlInputText).Focus()
                    End With
                Case "ClearTxt"
                    Dim FooterRow As Control = RptProcedReq.Controls(RptProcedReq.Controls.Count - 1).Controls(0)
                    CType(FooterRow.FindControl("TxtProcedurelist"), HtmlControls.HtmlInputText).Value = ""
                    CType(FooterRow.FindControl("txtOpCopay"), HtmlControls.HtmlInputText).Value = ""
                    ' Resets IP co-pay to zero shown with decimalCount decimals and no digit
                    ' grouping. For example, decimalCount "2" gives "0.00", while OP co-pay is
                    ' simply blanked.
                    CType(FooterRow.FindControl("txtIpCopay"), HtmlControls.HtmlInputText).Value = FormatNumber(0, Convert.ToInt32(decimalCount), TriState.UseDefault, TriState.UseDefault, TriState.False)
                    CType(FooterRow.FindControl("footerEXCLUDELIMIT"), HtmlControls.HtmlInputCheckBox).Checked = False
                    ' The procedure code hidden field becomes "0", not blank.
                    CType(FooterRow.FindControl("hidFootprocedureCode"), HtmlControls.HtmlInputHidden).Value = 0
            End Select

            ' Runs after every command that completes, including EditRow and ClearTxt, followed by
            ' the page's editing lock.
            _genfun.RunScript(Me, "DisableOnSaving();", True)
            DisableOnEditing("")
        Catch ex As Exception
            ' Logs and swallows the exception. Any rows added to _DtData before the failure remain
            ' in it, but the repeater is not rebound.
            _genfun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub

End Class
