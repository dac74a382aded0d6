' Maintains the Registration page's grid of patient ID cards and handles several smaller postbacks
' on the same page. The repeater rptdocuments shows the saved cards, and its footer row is the
' entry area: a card id box, a card-type dropdown, a file upload and hidden fields that track the
' row being edited. Each grid command rebuilds a DataTable from the values posted in the item
' controls, rebinds the repeater, and refills the footer dropdown with the codes of the cards in
' the grid. An attached file is uploaded to an FTP path made from hospital settings, the
' PatientFileFolder app setting, the patient id and the file name, and only names that pass
' IsPlainPathSegment are used. Most handlers end by re-sending client script for tabs and the
' hfmenu mode, then calling DisableOnEditing, and they log exceptions instead of rethrowing them.
Imports System.Data
Imports System.Data.SqlClient
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls
Imports System.IO
Imports System.Web.UI
Imports System.Linq
Imports System.Drawing
Imports System.Web.HttpContext
Imports System.Web.Script.Services
Imports System.Web
Imports System.Web.Services
Imports System.Configuration
Imports Cylaza.Mediware.CAS.Core
Imports Cylaza.Mediware.CAS.Domain


Partial Class Registration
    Inherits System.Web.UI.Page

#Region "ID Card"
    ''' <summary>
    ''' Runs for every command raised inside rptdocuments. The grid is rebuilt from the posted item
    ''' controls, not from a stored table, so whatever the browser posted back for each row becomes
    ''' the new data.
    ''' </summary>
    Protected Sub rptdocuments_ItemCommand(ByVal source As Object, ByVal e As System.Web.UI.WebControls.RepeaterCommandEventArgs) Handles rptdocuments.ItemCommand

        Try

            Dim newdr As DataRow
            Dim IDproofTable As New DataTable

            '-------Variables only for this function to set/get/use ID card details-----/
            Dim slno As Integer = 1
            Dim cslno As Integer = 0
            Dim GenFun As New GenFunction
            Dim filename As String = ""
            ' Folder segment inserted between the FTP image root and the patient id. A missing
            ' setting gives "PatientDocs/", an empty setting gives "" so files sit directly under
            ' the patient id, and any other value gets a trailing slash, so "Docs" becomes
            ' "Docs/".
            filename = System.Configuration.ConfigurationManager.AppSettings("PatientFileFolder")
            If IsNothing(filename) Then
                filename = "PatientDocs/"
            ElseIf String.IsNullOrEmpty(filename) Then
                filename = ""
            Else
                filename = filename + "/"
            End If


            ' Columns are added by name only, so they are all string columns, and the later Select
            ' filters compare Slno as text, for example Slno='3'.
            IDproofTable.Columns.Add("Slno")
            IDproofTable.Columns.Add("cardID")
            IDproofTable.Columns.Add("cardType")
            IDproofTable.Columns.Add("cardTypecode")
            IDproofTable.Columns.Add("fileName")
            IDproofTable.Columns.Add("filePath")
            IDproofTable.Columns.Add("Edit")

            ' AddRow, EditRow, DeleteRow and ClearTxt change the grid or the footer. Any other
            ' command only refreshes the footer dropdown and counter.
            Select Case e.CommandName
                Case "AddRow"
                    With rptdocuments
                        IDproofTable.Clear()
                        ' Copies each posted item except one whose hidslno equals the footer label
                        ' text, and renumbers the copies from 1. With items 1, 2 and 3 and the
                        ' label at "4", all three are copied.
                        For k As Integer = 0 To rptdocuments.Items.Count - 1
                            newdr = IDproofTable.NewRow()
                            If CType(rptdocuments.Controls(rptdocuments.Controls.Count - 1).Controls(0).FindControl("lblfootslno"), HtmlGenericControl).InnerHtml <>
                                CType(rptdocuments.Items(k).FindControl("hidslno"), HtmlInputHidden).Value Then
                                newdr("Slno") = slno
                                newdr("cardID") = CType(.Items(k).FindControl("txtCardIdItem"), HtmlInputText).Value
                                newdr("cardType") = CType(.Items(k).FindControl("hidcardType"), HtmlInputHidden).Value
                                newdr("cardTypecode") = CType(.Items(k).FindControl("hidcardTypecode"), HtmlInputHidden).Value
                                newdr("fileName") = CType(.Items(k).FindControl("hidrptfileName"), HtmlInputHidden).Value
                                newdr("Edit") = CType(.Items(k).FindControl("hidEdit"), HtmlInputHidden).Value
                                IDproofTable.Rows.Add(newdr)
                                slno = slno + 1
                            End If
                        Next

                        ' The footer template container is the repeater's last child control, and
                        ' the footer inputs are found under its first child.
                        Dim ctrl1 As Control = rptdocuments.Controls(rptdocuments.Controls.Count - 1).Controls(0)

                        ' hidFootItemSlno is filled by EditRow. If a row with that Slno exists, it
                        ' is updated in place and its Edit flag reset to "0". Otherwise a fresh
                        ' row takes the next number.
                        If IDproofTable.Select("Slno='" & CType(ctrl1.FindControl("hidFootItemSlno"), HtmlInputHidden).Value & "'").Count <> 0 Then
                            Dim edit As String = ""
                            newdr = IDproofTable.Select("Slno='" & CType(ctrl1.FindControl("hidFootItemSlno"), HtmlInputHidden).Value & "'").FirstOrDefault()
                            newdr("Edit") = "0"
                            newdr("Slno") = CType(ctrl1.FindControl("hidFootItemSlno"), HtmlInputHidden).Value
                        Else
                            newdr = IDproofTable.NewRow()
                            newdr("Slno") = slno
                        End If
                        ' Card id is checked first and then card type. On failure a warning is
                        ' shown, the footer values are not stored and a fresh row is dropped, but
                        ' the grid is still rebound below.
                        If CType(ctrl1.FindControl("txtCardID"), HtmlInputText).Value <> "" Then
                            If CType(ctrl1.FindControl("dropID"), HtmlSelect).Value <> "" Then
                                newdr("cardID") = CType(ctrl1.FindControl("txtCardID"), HtmlInputText).Value
                                newdr("cardType") = CType(ctrl1.FindControl("dropID"), HtmlSelect).Items(CType(ctrl1.FindControl("dropID"), HtmlSelect).SelectedIndex)
                                newdr("cardTypecode") = CType(ctrl1.FindControl("dropID"), HtmlSelect).Value
                                Dim objhosp As New HospitalSettingsDto
                                ' A posted file's name is remembered in the footer and passed to
                                ' AttachIDCard. The code then reads hdnFileNameIDCard as the
                                ' stored name and hdnSourseIDCard as the upload source.
                                If CType(ctrl1.FindControl("fileup"), FileUpload).HasFile Then
                                    CType(ctrl1.FindControl("hidfootfilename"), HtmlInputHidden).Value = CType(ctrl1.FindControl("fileup"), FileUpload).FileName
                                    AttachIDCard(CType(ctrl1.FindControl("fileup"), FileUpload).FileName, CType(ctrl1.FindControl("fileup"), FileUpload))
                                    ' The patient id and the stored file name are joined into the
                                    ' FTP path, so each must be a single plain segment. If the
                                    ' name fails, it is cleared and a warning is shown, and the
                                    ' row is still saved without a new file. If the name is empty, no
                                    ' upload happens.
                                    If hdnFileNameIDCard.Value <> "" AndAlso IsPlainPathSegment(txtPatientID.Value) AndAlso IsPlainPathSegment(hdnFileNameIDCard.Value) Then
                                        ' Hospital settings are loaded only when a file is really
                                        ' uploaded. Otherwise objhosp stays a new
                                        ' HospitalSettingsDto, and filePath below uses whatever
                                        ' FtpImagePath that new object holds.
                                        Dim settingBLL As New SettingsBLL

                                        objhosp = settingBLL.GetHospitalSettings()
                                        ' With FtpImagePath "root", folder "PatientDocs/", patient
                                        ' "P100" and file "a.jpg", the target is
                                        ' root/PatientDocs/P100/IDCards/a.jpg.
                                        UploadFile(hdnSourseIDCard.Value, objhosp.FtpImagePath & "/" & filename & txtPatientID.Value & "/IDCards/" & hdnFileNameIDCard.Value, objhosp.FtpUserName, objhosp.FtpPassword)
                                    ElseIf hdnFileNameIDCard.Value <> "" Then
                                        hdnFileNameIDCard.Value = ""
                                        GenFun.RunScript(Me, "ShowError('Warning','Invalid file name');", True)
                                    End If
                                End If
                                ' A new row (fileName still DBNull) always gets the name, "" when
                                ' nothing was uploaded. An edited row keeps its earlier file name
                                ' unless a new file came with this postback.
                                If hdnFileNameIDCard.Value <> "" OrElse IsDBNull(newdr("fileName")) Then
                                    newdr("fileName") = hdnFileNameIDCard.Value
                                End If

                                ' The path is rebuilt from the row's file name, so an edited row
                                ' without a new file still points at its earlier file.
                                newdr("filePath") = objhosp.FtpImagePath & "/" & filename & txtPatientID.Value & "/IDCards/" & newdr("fileName").ToString()
                                ' Only a row that is not already in the table is added. An updated
                                ' row is already part of IDproofTable.
                                If IDproofTable.Select("Slno='" & CType(ctrl1.FindControl("hidFootItemSlno"), HtmlInputHidden).Value & "'").Count = 0 Then
                                    IDproofTable.Rows.Add(newdr)
                                End If


                                slno = slno + 1
                            Else
                                GenFun.RunScript(Me, "ShowError('Warning','Select card type');", True)
                            End If
                        Else
                            GenFun.RunScript(Me, "ShowError('Warning','Enter card id number');", True)
                        End If
                        CType(ctrl1.FindControl("lblfootslno"), HtmlGenericControl).InnerHtml = rptdocuments.Items.Count + 1

                        ' AcceptChanges runs before binding so every row is in the unchanged state
                        ' when the repeater reads the table.
                        IDproofTable.AcceptChanges()
                        rptdocuments.DataSource = IDproofTable
                        rptdocuments.DataBind()
                        ' DataBind recreates the footer, so it is looked up again before focus
                        ' moves back to the card id box for the next entry.
                        rptdocuments.Controls(rptdocuments.Controls.Count - 1).Controls(0).FindControl("txtCardID").Focus()
                        For i As Integer = 0 To rptdocuments.Items.Count - 1
                            ' Rows without a stored file name hide their card image.
                            If CType(rptdocuments.Items(i).FindControl("hidrptfileName"), HtmlInputHidden).Value = "" Then
                                CType(rptdocuments.Items(i).FindControl("IDimg"), HtmlImage).Visible = False
                            End If

                        Next

                        ' Set on every AddRow, whether or not the footer input passed the checks
                        ' above.
                        ViewState("Added") = "Y"
                        Dim ctrl As Control = rptdocuments.Controls(rptdocuments.Controls.Count - 1).Controls(0)
                        ' Builds a quoted, comma-separated list of the card type codes now in the
                        ' grid, starting with "' '" so it is never empty, and doubles embedded
                        ' quotes. With codes P and D the result is ' ','P','D'.
                        Dim docidtype As String = "' '"
                        With rptdocuments
                            ' The table is cleared only after binding, so the repeater's items
                            ' already hold their own copies of the values.
                            IDproofTable.Clear()
                            For j As Integer = 0 To rptdocuments.Items.Count - 1
                                docidtype = docidtype & ",'" & CType(.Items(j).FindControl("hidcardTypecode"), HtmlInputHidden).Value.Replace("'", "''") & "'"
                            Next
                        End With

                        ' The codes list is passed as the first argument. The returned table's
                        ' first column feeds the option values and its second column the option
                        ' text.
                        Dim idcardtable As DataTable = _registrationBLL.GetIDproofmaster(docidtype, "")
                        CType(ctrl.FindControl("dropID"), HtmlSelect).DataSource = idcardtable
                        CType(ctrl.FindControl("dropID"), HtmlSelect).DataTextField = idcardtable.Columns(1).ToString
                        CType(ctrl.FindControl("dropID"), HtmlSelect).DataValueField = idcardtable.Columns(0).ToString
                        CType(ctrl.FindControl("dropID"), HtmlSelect).DataBind()


                        CType(ctrl.FindControl("lblfootslno"), HtmlGenericControl).InnerHtml = rptdocuments.Items.Count + 1

                    End With

                ' Loads the chosen row into the footer fields and marks the item with hidEdit "1".
                ' There is no rebind, so the grid keeps the rows as posted.
                Case "EditRow"
                    With rptdocuments
                        IDproofTable.Clear()
                        For k As Integer = 0 To rptdocuments.Items.Count - 1
                            ' CommandArgument carries the row's slno and is compared as text with
                            ' each item's hidslno.
                            If e.CommandArgument = CType(.Items(k).FindControl("hidslno"), HtmlInputHidden).Value Then
                                Dim ctrl As Control = rptdocuments.Controls(rptdocuments.Controls.Count - 1).Controls(0)

                                CType(ctrl.FindControl("lblfootslno"), HtmlGenericControl).InnerHtml = CType(rptdocuments.Items(k).FindControl("hidslno"), HtmlInputHidden).Value
                                CType(ctrl.FindControl("txtCardID"), HtmlInputText).Value = CType(rptdocuments.Items(k).FindControl("txtCardIdItem"), HtmlInputText).Value

                                CType(ctrl.FindControl("hdfFoottxtCardID"), HtmlInputHidden).Value = CType(rptdocuments.Items(k).FindControl("txtCardIdItem"), HtmlInputText).Value
                                CType(ctrl.FindControl("hidfootidtype"), HtmlInputHidden).Value = CType(rptdocuments.Items(k).FindControl("hidcardTypecode"), HtmlInputHidden).Value
                                CType(ctrl.FindControl("hidfootfilename"), HtmlInputHidden).Value = CType(rptdocuments.Items(k).FindControl("hidrptfileName"), HtmlInputHidden).Value
                                ' hidFootItemSlno is what AddRow later uses to find and update
                                ' this same row instead of adding a new one.
                                CType(ctrl.FindControl("hidFootItemSlno"), HtmlInputHidden).Value = CType(rptdocuments.Items(k).FindControl("hidslno"), HtmlInputHidden).Value
                                CType(rptdocuments.Items(k).FindControl("hidEdit"), HtmlInputHidden).Value = "1"
                            End If
                        Next
                        Dim ctrl1 As Control = rptdocuments.Controls(rptdocuments.Controls.Count - 1).Controls(0)
                        Dim docidtype As String = "' '"
                        With rptdocuments
                            IDproofTable.Clear()
                            For j As Integer = 0 To rptdocuments.Items.Count - 1
                                ' The edited row's own code is left out of the list, unlike in the
                                ' other commands, so the footer dropdown is built with that code
                                ' omitted from what is passed.
                                If e.CommandArgument <> CType(.Items(j).FindControl("hidslno"), HtmlInputHidden).Value Then
                                    docidtype = docidtype & ",'" & CType(.Items(j).FindControl("hidcardTypecode"), HtmlInputHidden).Value.Replace("'", "''") & "'"
                                End If
                            Next
                        End With

                        Dim idcardtable As DataTable = _registrationBLL.GetIDproofmaster(docidtype, "")
                        CType(ctrl1.FindControl("dropID"), HtmlSelect).DataSource = idcardtable
                        CType(ctrl1.FindControl("dropID"), HtmlSelect).DataTextField = idcardtable.Columns(1).ToString
                        CType(ctrl1.FindControl("dropID"), HtmlSelect).DataValueField = idcardtable.Columns(0).ToString
                        CType(ctrl1.FindControl("dropID"), HtmlSelect).DataBind()

                        CType(ctrl1.FindControl("lblfootslno"), HtmlGenericControl).InnerHtml = rptdocuments.Items.Count + 1
                    End With

                ' Rebuilds the table without the item whose slno matches the argument and
                ' renumbers the rest. Deleting 2 from 1, 2 and 3 leaves 1 and 2, with the old 3
                ' now numbered 2. Edit flags are cleared on all of them.
                Case "DeleteRow"
                    With rptdocuments
                        Dim sltextbox As String
                        IDproofTable.Clear()
                        For k As Integer = 0 To rptdocuments.Items.Count - 1
                            sltextbox = CType(.Items(k).FindControl("hidslno"), HtmlInputHidden).Value
                            If e.CommandArgument <> CType(.Items(k).FindControl("hidslno"), HtmlInputHidden).Value Then
                                newdr = IDproofTable.NewRow()
                                newdr("Slno") = slno
                                newdr("cardID") = CType(.Items(k).FindControl("txtCardIdItem"), HtmlInputText).Value
                                newdr("cardType") = CType(.Items(k).FindControl("hidcardType"), HtmlInputHidden).Value
                                newdr("cardTypecode") = CType(.Items(k).FindControl("hidcardTypecode"), HtmlInputHidden).Value
                                newdr("fileName") = CType(.Items(k).FindControl("hidrptfileName"), HtmlInputHidden).Value
                                newdr("Edit") = ""
                                IDproofTable.Rows.Add(newdr)
                                slno = slno + 1
                            End If
                        Next
                        IDproofTable.AcceptChanges()
                        rptdocuments.DataSource = IDproofTable

                        rptdocuments.DataBind()

                        ' Rows without a file hide their image, as after AddRow.
                        For l As Integer = 0 To rptdocuments.Items.Count - 1
                            If CType(rptdocuments.Items(l).FindControl("hidrptfileName"), HtmlInputHidden).Value = "" Then
                                CType(rptdocuments.Items(l).FindControl("IDimg"), HtmlImage).Visible = False
                            End If
                        Next
                        Dim ctrl As Control = rptdocuments.Controls(rptdocuments.Controls.Count - 1).Controls(0)

                        Dim docidtype As String = "' '"
                        With rptdocuments
                            IDproofTable.Clear()
                            For j As Integer = 0 To rptdocuments.Items.Count - 1
                                docidtype = docidtype & ",'" & CType(.Items(j).FindControl("hidcardTypecode"), HtmlInputHidden).Value.Replace("'", "''") & "'"
                            Next
                        End With

                        Dim idcardtable As DataTable = _registrationBLL.GetIDproofmaster(docidtype, "")
                        CType(ctrl.FindControl("dropID"), HtmlSelect).DataSource = idcardtable
                        CType(ctrl.FindControl("dropID"), HtmlSelect).DataTextField = idcardtable.Columns(1).ToString
                        CType(ctrl.FindControl("dropID"), HtmlSelect).DataValueField = idcardtable.Columns(0).ToString
                        CType(ctrl.FindControl("dropID"), HtmlSelect).DataBind()

                        CType(ctrl.FindControl("lblfootslno"), HtmlGenericControl).InnerHtml = rptdocuments.Items.Count + 1
                    End With

                ' Resets the footer inputs and the edit markers. With hidFootItemSlno empty, the
                ' next AddRow filter Slno='' matches no numbered row, so a new row is added.
                Case "ClearTxt"
                    Dim ctrl As Control = rptdocuments.Controls(rptdocuments.Controls.Count - 1).Controls(0)

                    CType(ctrl.FindControl("txtCardID"), HtmlInputText).Value = ""
                    CType(ctrl.FindControl("hdfFoottxtCardID"), HtmlInputHidden).Value = ""
                    CType(ctrl.FindControl("hidfootidtype"), HtmlInputHidden).Value = ""
                    CType(ctrl.FindControl("hidfootfilename"), HtmlInputHidden).Value = ""
                    CType(ctrl.FindControl("lblfootslno"), HtmlGenericControl).InnerHtml = rptdocuments.Items.Count + 1
                    CType(ctrl.FindControl("hidFootItemSlno"), HtmlInputHidden).Value = ""
                    Dim docidtype As String = "' '"
                    With rptdocuments
                        IDproofTable.Clear()
                        For j As Integer = 0 To rptdocuments.Items.Count - 1

                            docidtype = docidtype & ",'" & CType(.Items(j).FindControl("hidcardTypecode"), HtmlInputHidden).Value.Replace("'", "''") & "'"

                        Next
                    End With

                    Dim idcardtable As DataTable = _registrationBLL.GetIDproofmaster(docidtype, "")
                    CType(ctrl.FindControl("dropID"), HtmlSelect).DataSource = idcardtable
                    CType(ctrl.FindControl("dropID"), HtmlSelect).DataTextField = idcardtable.Columns(1).ToString
                    CType(ctrl.FindControl("dropID"), HtmlSelect).DataValueField = idcardtable.Columns(0).ToString
                    CType(ctrl.FindControl("dropID"), HtmlSelect).DataBind()

                    CType(ctrl.FindControl("lblfootslno"), HtmlGenericControl).InnerHtml = rptdocuments.Items.Count + 1
                Case Else
                    Dim ctrl As Control = rptdocuments.Controls(rptdocuments.Controls.Count - 1).Controls(0)

                    Dim docidtype As String = "' '"
                    With rptdocuments
                        IDproofTable.Clear()
                        For j As Integer = 0 To rptdocuments.Items.Count - 1

                            docidtype = docidtype & ",'" & CType(.Items(j).FindControl("hidcardTypecode"), HtmlInputHidden).Value.Replace("'", "''") & "'"

                        Next
                    End With

                    Dim idcardtable As DataTable = _registrationBLL.GetIDproofmaster(docidtype, "")
                    CType(ctrl.FindControl("dropID"), HtmlSelect).DataSource = idcardtable
                    CType(ctrl.FindControl("dropID"), HtmlSelect).DataTextField = idcardtable.Columns(1).ToString
                    CType(ctrl.FindControl("dropID"), HtmlSelect).DataValueField = idcardtable.Columns(0).ToString
                    CType(ctrl.FindControl("dropID"), HtmlSelect).DataBind()

                    CType(ctrl.FindControl("lblfootslno"), HtmlGenericControl).InnerHtml = rptdocuments.Items.Count + 1

            End Select

            ' Cleared after every command so the next postback does not reuse this upload's file
            ' name.
            hdnFileNameIDCard.Value = ""
            ' Client setup is re-sent after each postback. hfmenu is JavaScript-encoded because it
            ' is placed inside a quoted script literal.
            GenFun.RunScript(Me, "Tabsetting();SetToken();ShowMandatory('" + HttpUtility.JavaScriptStringEncode(hfmenu.Value) + "');SetDateFormat();", False)

            ' Mode "R" disables the referring-doctor box and hides the search, edit and message
            ' elements. Any other mode shows them again.
            If hfmenu.Value = "R" Then

                GenFun.RunScript(Me, " $('#cmbrefdoctor').attr('disabled', 'disabled');", True)
                GenFun.RunScript(Me, " $('#srchregbtn').css('visibility','hidden'); $('#pateditbtn').css('visibility','hidden'); $('#lblmsgsearch').css('visibility','hidden'); ", True)
            Else
                GenFun.RunScript(Me, " $('#srchregbtn').css('visibility','visible'); $('#pateditbtn').css('visibility','visible'); $('#lblmsgsearch').css('visibility','visible');", True)
            End If
            DisableOnEditing("")
        Catch ex As Exception
            ' The error is logged with the method name and raw URL and not rethrown, so the page
            ' renders with the control state reached before the failure.
            _genfun.AddToLogFile("Method : " + System.Reflection.MethodBase.GetCurrentMethod().Name + " , Exception: " + ex.Message + " Exception Path : " + Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' True only for a non-empty value with no forward or back slash that is not "." or ".." after
    ''' trimming. "P100" passes, while "a/b", " .. " and "" fail. "..." passes, since only the exact
    ''' dot names are refused.
    ''' </summary>
    Private Shared Function IsPlainPathSegment(ByVal value As String) As Boolean
        Return Not String.IsNullOrEmpty(value) AndAlso value.IndexOfAny(New Char() {"/"c, "\"c}) < 0 AndAlso value.Trim() <> "." AndAlso value.Trim() <> ".."
    End Function


    ''' <summary>
    ''' Reloads both encounter dropdowns into the page-level tables. A checked box passes the filter
    ''' fragment " and ECC_ER='Y' " and an unchecked box passes "", giving the full lists.
    ''' </summary>
    Protected Sub chkEmergency_CheckedChanged(sender As Object, e As EventArgs) Handles chkEmergency.CheckedChanged
        Try

            If chkEmergency.Checked = True Then
                ENCTRSRTTYPEDT = objopbill.GetEnctrStrtType(" and ECC_ER='Y' ")
                ENCTRTYPEDT = objopbill.GetEnctrtype(" and ECC_ER='Y' ")
                ' ECC_DESC supplies the option text and EC_CODE the value. A blank option is then
                ' appended and selected, so no encounter type is preselected.
                cmbncntrstrttype.DataSource = ENCTRSRTTYPEDT
                cmbncntrstrttype.DataTextField = ENCTRSRTTYPEDT.Columns("ECC_DESC").ToString()
                cmbncntrstrttype.DataValueField = ENCTRSRTTYPEDT.Columns("EC_CODE").ToString()
                cmbncntrstrttype.DataBind()
                cmbncntrstrttype.Items.Add("")
                cmbncntrstrttype.Value = ""
                cmbncntrtype.DataSource = ENCTRTYPEDT
                cmbncntrtype.DataTextField = ENCTRTYPEDT.Columns("ECC_DESC").ToString()
                cmbncntrtype.DataValueField = ENCTRTYPEDT.Columns("EC_CODE").ToString()
                cmbncntrtype.DataBind()
                cmbncntrtype.Items.Add("")
                cmbncntrtype.Value = ""
            Else
                ENCTRSRTTYPEDT = objopbill.GetEnctrStrtType("")
                ENCTRTYPEDT = objopbill.GetEnctrtype("")
                cmbncntrstrttype.DataSource = ENCTRSRTTYPEDT
                cmbncntrstrttype.DataTextField = ENCTRSRTTYPEDT.Columns("ECC_DESC").ToString()
                cmbncntrstrttype.DataValueField = ENCTRSRTTYPEDT.Columns("EC_CODE").ToString()
                cmbncntrstrttype.DataBind()
                cmbncntrstrttype.Items.Add("")
                cmbncntrstrttype.Value = ""
                cmbncntrtype.DataSource = ENCTRTYPEDT
                cmbncntrtype.DataTextField = ENCTRTYPEDT.Columns("ECC_DESC").ToString()
                cmbncntrtype.DataValueField = ENCTRTYPEDT.Columns("EC_CODE").ToString()
                cmbncntrtype.DataBind()
                cmbncntrtype.Items.Add("")
                cmbncntrtype.Value = ""
            End If

            ' The same mode-dependent visibility script as in the grid handler is re-sent, because
            ' this postback redraws the page.
            If hfmenu.Value = "R" Then

                _genfun.RunScript(Me, " $('#cmbrefdoctor').attr('disabled', 'disabled');", True)
                _genfun.RunScript(Me, " $('#srchregbtn').css('visibility','hidden'); $('#pateditbtn').css('visibility','hidden'); $('#lblmsgsearch').css('visibility','hidden'); ", True)
            Else
                _genfun.RunScript(Me, " $('#srchregbtn').css('visibility','visible'); $('#pateditbtn').css('visibility','visible'); $('#lblmsgsearch').css('visibility','visible');", True)
            End If
            DisableOnEditing("")
        Catch ex As Exception
            _genfun.AddToLogFile("Method : " + System.Reflection.MethodBase.GetCurrentMethod().Name + " , Exception: " + ex.Message + " Exception Path : " + Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub


    ''' <summary>
    ''' Rebinds the insurance grid, then sets hdntabid to 'fourth' before Tabsetting runs, so that
    ''' tab is the one shown.
    ''' </summary>
    Protected Sub btbindinsurancegrid_ServerClick(sender As Object, e As EventArgs) Handles btbindinsurancegrid.ServerClick
        Try

            BindPatientInsurance()

            DisableOnEditing("")

            _genfun.RunScript(Me, "$('#hdntabid').val('fourth');Tabsetting();SetToken();", True)
        Catch ex As Exception
            _genfun.AddToLogFile("Method : " + System.Reflection.MethodBase.GetCurrentMethod().Name + " , Exception: " + ex.Message + " Exception Path : " + Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub

    ''' <summary>
    ''' Works only in mode "V". The patient number from hdServicePtno is copied into hfPatientID
    ''' before the loads that follow, and the service entry fields are cleared afterwards.
    ''' </summary>
    Protected Sub btnServiceLoad_ServerClick(sender As Object, e As EventArgs) Handles btnServiceLoad.ServerClick
        Try
            If hfmenu.Value = "V" Then
                hfPatientID.Value = hdServicePtno.Value
                hfmenu.Value = "V"
                LoadPatient("")
                ' The credit-limit button handler is called directly, with this event's sender and
                ' arguments.
                Call btncreditlmit_ServerClick(sender, e)
                LoadOPVisitDetails()
                txtservic.Text = ""
                txtaddr1.Value = ""
                txtaddr2.Value = ""
                txtaddr3.Value = ""
                txtaddr4.Value = ""
                txtphone.Value = ""
                txtservpin.Value = ""
                txtPtName.Value = ""
            End If

            DisableOnEditing("")

        Catch ex As Exception
            _genfun.AddToLogFile("Method : " + System.Reflection.MethodBase.GetCurrentMethod().Name + " , Exception: " + ex.Message + " Exception Path : " + Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub

    ''' <summary>
    ''' Wired to btnadvncbook.Click. In modes "R" and "V" it loads the appointment details before
    ''' the script that opens the appointments dialog, and in any other mode it does nothing.
    ''' </summary>
    Protected Sub btnadvncbook_ServerClick(sender As Object, e As EventArgs) Handles btnadvncbook.Click
        Try
            If hfmenu.Value = "R" Or hfmenu.Value = "V" Then
                GetAppointmentDetails()
                _genfun.RunScript(Me, "AppointmentsDialogShow();", False)
            End If
        Catch ex As Exception
            _genfun.AddToLogFile("Method : " + System.Reflection.MethodBase.GetCurrentMethod().Name + " , Exception: " + ex.Message + " Exception Path : " + Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub

End Class
