Imports System.Web
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls
Imports System.Web.UI
Imports Cylaza.Mediware.CAS.Core
Imports System.Drawing
Imports System
Imports System.IO
Imports System.Configuration
Imports System.Web.UI.Page

Partial Class Registration

    Inherits System.Web.UI.Page
    Implements System.Web.SessionState.IRequiresSessionState


#Region "Events"

    ''' <summary>
    ''' Rebuilds the ID-document repeater from the values posted in its items and footer, choosing
    ''' the action by `from`: "AddRow", "EditRow", "DeleteRow" and "ClearTxt" change the grid or
    ''' footer, and any other value only refreshes the footer. Every branch ends the same way: it
    ''' rebinds the footer's "dropID" list from GetIDproofmaster, using the card type codes found in
    ''' the grid, and sets the footer serial to Items.Count + 1. After the branch, the page scripts
    ''' run again.
    ''' </summary>
    Private Sub AddAttchedDocument(ByVal from As String, ByVal nSlno As Integer)
        Try
            Dim dtAttachItems As New DataTable
            Dim drItmAttach As DataRow
            Dim iItemCount As Integer = 1
            Dim nRptrRow As Integer = 0
            Dim _genfun As New GenFunction
            Dim _strLongMessage As String

            Dim sFoldername As String = ""
            Dim _objSettingsBLL As New Cylaza.Mediware.CAS.Domain.SettingsBLL
            Dim _hospitalSettingsDto As New HospitalSettingsDto

            ' A missing key falls back to "PatientDocs/". An empty value leaves no folder segment
            ' in the path. Any other value gets a trailing slash, so "Docs" becomes "Docs/".
            sFoldername = ConfigurationManager.AppSettings("PatientFileFolder")
            If IsNothing(sFoldername) Then
                sFoldername = "PatientDocs/"
            Else
                If String.IsNullOrEmpty(sFoldername) Then
                    sFoldername = ""
                Else
                    sFoldername = sFoldername + "/"
                End If

            End If

            ' Columns added by name only are String columns, so the Slno filters below compare
            ' against quoted text.
            dtAttachItems.Columns.Add("Slno")
            dtAttachItems.Columns.Add("cardID")
            dtAttachItems.Columns.Add("cardType")
            dtAttachItems.Columns.Add("cardTypecode")
            dtAttachItems.Columns.Add("fileName")
            dtAttachItems.Columns.Add("filePath")
            dtAttachItems.Columns.Add("Edit")


            Select Case from
                Case "AddRow"

                    With rptdocuments
                        dtAttachItems.Clear()
                        ' Copies each posted item into the table, except the item whose serial
                        ' equals the footer label, and renumbers the copies from 1. The footer is
                        ' reached as the first child of the repeater's last control. For example,
                        ' items 1, 2, 3 with a footer label of "2" give rows numbered 1 and 2, and
                        ' iItemCount ends at 3.
                        For nRptrRow = 0 To rptdocuments.Items.Count - 1
                            drItmAttach = dtAttachItems.NewRow
                            If DirectCast(.Controls(rptdocuments.Controls.Count - 1).Controls(0).FindControl("lblfootslno"), HtmlGenericControl).InnerHtml <> DirectCast(rptdocuments.Items(nRptrRow).FindControl("hidslno"), HtmlInputHidden).Value Then
                                drItmAttach.Item("Slno") = iItemCount
                                drItmAttach.Item("cardID") = DirectCast(.Items(nRptrRow).FindControl("txtCardIdItem"), HtmlInputText).Value
                                drItmAttach.Item("cardType") = DirectCast(.Items(nRptrRow).FindControl("hidcardType"), HtmlInputHidden).Value
                                drItmAttach.Item("cardTypecode") = DirectCast(.Items(nRptrRow).FindControl("hidcardTypecode"), HtmlInputHidden).Value
                                drItmAttach.Item("fileName") = DirectCast(.Items(nRptrRow).FindControl("hidrptfileName"), HtmlInputHidden).Value
                                drItmAttach.Item("Edit") = DirectCast(.Items(nRptrRow).FindControl("hidEdit"), HtmlInputHidden).Value
                                dtAttachItems.Rows.Add(drItmAttach)
                                iItemCount = iItemCount + 1
                            End If
                        Next
                    End With

                    ' If hidFootItemSlno, which EditRow sets, names an Slno in the rebuilt table,
                    ' that row is reused and overwritten in place with Edit reset to "0".
                    ' Otherwise a new row is numbered after the copied ones.
                    Dim con As Control = rptdocuments.Controls(rptdocuments.Controls.Count - 1).Controls(0)
                    If dtAttachItems.Select("Slno='" & DirectCast(con.FindControl("hidFootItemSlno"), HtmlInputHidden).Value & "'").Count <> 0 Then
                        _strLongMessage = ""
                        drItmAttach = dtAttachItems.Select("Slno='" & DirectCast(con.FindControl("hidFootItemSlno"), HtmlInputHidden).Value & "'").FirstOrDefault
                        drItmAttach.Item("Edit") = "0"
                        drItmAttach.Item("Slno") = DirectCast(con.FindControl("hidFootItemSlno"), HtmlInputHidden).Value
                    Else
                        drItmAttach = dtAttachItems.NewRow
                        drItmAttach.Item("Slno") = iItemCount
                    End If

                    drItmAttach.Item("cardID") = DirectCast(con.FindControl("txtCardID"), HtmlInputText).Value
                    ' The selected ListItem is stored in a String column, which keeps its text;
                    ' cardTypecode keeps its value.
                    drItmAttach.Item("cardType") = DirectCast(con.FindControl("dropID"), HtmlSelect).Items.Item(DirectCast(con.FindControl("dropID"), HtmlSelect).SelectedIndex)
                    drItmAttach.Item("cardTypecode") = DirectCast(con.FindControl("dropID"), HtmlSelect).Value
                    drItmAttach.Item("fileName") = hdnFileNameIDCard.Value

                    _hospitalSettingsDto = _objSettingsBLL.GetHospitalSettings
                    ' With folder "PatientDocs/", patient "P1" and file "a.jpg", the path is
                    ' WebImagePath + "/PatientDocs/P1/IDCards/a.jpg". An empty folder setting
                    ' gives WebImagePath + "/P1/IDCards/a.jpg".
                    drItmAttach.Item("filePath") = _hospitalSettingsDto.WebImagePath + "/" + sFoldername + txtPatientID.Value + "/IDCards/" & hdnFileNameIDCard.Value

                    ' The row is added only when it is new, because a reused row is already in the
                    ' table.
                    If dtAttachItems.Select("Slno='" & DirectCast(con.FindControl("hidFootItemSlno"), HtmlInputHidden).Value & "'").Count = 0 Then
                        dtAttachItems.Rows.Add(drItmAttach)
                    End If

                    iItemCount = iItemCount + 1
                    DirectCast(con.FindControl("lblfootslno"), HtmlGenericControl).InnerHtml = rptdocuments.Items.Count + 1
                    ' Marks every row unchanged before the table becomes the repeater's data
                    ' source.
                    dtAttachItems.AcceptChanges()

                    rptdocuments.DataSource = dtAttachItems
                    rptdocuments.DataBind()

                    ' DataBind recreates the footer, so the footer is looked up again rather than
                    ' reusing `con`.
                    rptdocuments.Controls(rptdocuments.Controls.Count - 1).Controls(0).FindControl("txtCardID").Focus()

                    With rptdocuments
                        For nRptrRow = 0 To rptdocuments.Items.Count - 1
                            ' Items without a stored file name get no image.
                            If DirectCast(.Items(nRptrRow).FindControl("hidrptfileName"), HtmlInputHidden).Value = "" Then
                                DirectCast(.Items(nRptrRow).FindControl("IDimg"), HtmlImage).Visible = False
                            End If
                        Next
                    End With

                    ' Stored in view state so that it lasts across postbacks; only the AddRow
                    ' branch sets it here.
                    ViewState("Added") = "Y"

                    Dim _oControl As Control = rptdocuments.Controls(rptdocuments.Controls.Count - 1).Controls(0)
                    ' Builds the quoted, comma-separated code list passed to GetIDproofmaster. It
                    ' starts with "' '" so it is never empty, and single quotes in a code are
                    ' doubled. For example, codes P and D give "' ','P','D'".
                    Dim nVal As String = "' '"
                    With rptdocuments
                        ' The table is already bound, so clearing it does not remove the rendered
                        ' items.
                        dtAttachItems.Clear()
                        For nRptrRow = 0 To rptdocuments.Items.Count - 1
                            nVal = nVal + "," + "'" + DirectCast(rptdocuments.Items(nRptrRow).FindControl("hidcardTypecode"), HtmlInputHidden).Value.Replace("'", "''") + "'"
                        Next
                    End With
                    Dim dtID As DataTable
                    dtID = _registrationBLL.GetIDproofmaster(nVal, "")
                    DirectCast(_oControl.FindControl("dropID"), HtmlSelect).DataSource = dtID
                    ' The column order of the returned table matters: column 1 supplies the text
                    ' and column 0 the value.
                    DirectCast(_oControl.FindControl("dropID"), HtmlSelect).DataTextField = dtID.Columns(1).ToString
                    DirectCast(_oControl.FindControl("dropID"), HtmlSelect).DataValueField = dtID.Columns(0).ToString()
                    DirectCast(_oControl.FindControl("dropID"), HtmlSelect).DataBind()

                    DirectCast(_oControl.FindControl("lblfootslno"), HtmlGenericControl).InnerHtml = rptdocuments.Items.Count + 1
                ' Loads the chosen item into the footer inputs. The original card ID, type code,
                ' file name and item serial are kept in hidden fields for the next AddRow. The
                ' Integer-to-String comparison is numeric, and a non-numeric serial throws into
                ' the Catch.
                Case "EditRow"
                    With rptdocuments
                        dtAttachItems.Clear()
                        For nRptrRow = 0 To rptdocuments.Items.Count - 1
                            If nSlno = DirectCast(.Items(nRptrRow).FindControl("hidslno"), HtmlInputHidden).Value Then
                                Dim _oControl As Control = rptdocuments.Controls(rptdocuments.Controls.Count - 1).Controls(0)
                                DirectCast(_oControl.FindControl("lblfootslno"), HtmlGenericControl).InnerHtml = DirectCast(rptdocuments.Items(nRptrRow).FindControl("hidslno"), HtmlInputHidden).Value
                                DirectCast(_oControl.FindControl("txtCardID"), HtmlInputText).Value = DirectCast(rptdocuments.Items(nRptrRow).FindControl("txtCardIdItem"), HtmlInputText).Value
                                DirectCast(_oControl.FindControl("hdfFoottxtCardID"), HtmlInputHidden).Value = DirectCast(rptdocuments.Items(nRptrRow).FindControl("txtCardIdItem"), HtmlInputText).Value
                                DirectCast(_oControl.FindControl("hidfootidtype"), HtmlInputHidden).Value = DirectCast(rptdocuments.Items(nRptrRow).FindControl("hidcardTypecode"), HtmlInputHidden).Value
                                DirectCast(_oControl.FindControl("hidfootfilename"), HtmlInputHidden).Value = DirectCast(rptdocuments.Items(nRptrRow).FindControl("hidrptfileName"), HtmlInputHidden).Value
                                DirectCast(_oControl.FindControl("hidFootItemSlno"), HtmlInputHidden).Value = DirectCast(rptdocuments.Items(nRptrRow).FindControl("hidslno"), HtmlInputHidden).Value
                                ' Marks the item as being edited; AddRow reads hidEdit back into
                                ' the Edit column.
                                DirectCast(rptdocuments.Items(nRptrRow).FindControl("hidEdit"), HtmlInputHidden).Value = "1"
                            End If
                        Next
                    End With

                    Dim _oControl1 As Control = rptdocuments.Controls(rptdocuments.Controls.Count - 1).Controls(0)
                    Dim nVal As String = "' '"
                    With rptdocuments
                        dtAttachItems.Clear()
                        For nRptrRow = 0 To rptdocuments.Items.Count - 1
                            ' The edited item's own type code is left out of the list, unlike the
                            ' other branches.
                            If nSlno <> DirectCast(.Items(nRptrRow).FindControl("hidslno"), HtmlInputHidden).Value Then
                                nVal = nVal + "," + "'" + DirectCast(rptdocuments.Items(nRptrRow).FindControl("hidcardTypecode"), HtmlInputHidden).Value.Replace("'", "''") + "'"
                            End If
                        Next
                    End With


                    Dim dtID As DataTable
                    dtID = _registrationBLL.GetIDproofmaster(nVal, "")
                    DirectCast(_oControl1.FindControl("dropID"), HtmlSelect).DataSource = dtID
                    DirectCast(_oControl1.FindControl("dropID"), HtmlSelect).DataTextField = dtID.Columns(1).ToString
                    DirectCast(_oControl1.FindControl("dropID"), HtmlSelect).DataValueField = dtID.Columns(0).ToString()
                    DirectCast(_oControl1.FindControl("dropID"), HtmlSelect).DataBind()

                    ' The footer label ends up showing the next serial, so the item serial set
                    ' above survives only in hidFootItemSlno.
                    DirectCast(_oControl1.FindControl("lblfootslno"), HtmlGenericControl).InnerHtml = rptdocuments.Items.Count + 1

                ' Drops the item with serial nSlno and renumbers the rest from 1. For example,
                ' deleting 2 from items 1, 2, 3 leaves rows 1 and 2, holding the former items 1
                ' and 3.
                Case "DeleteRow"
                    Dim strfilename As String
                    With rptdocuments
                        dtAttachItems.Clear()
                        For nRptrRow = 0 To rptdocuments.Items.Count - 1
                            strfilename = DirectCast(.Items(nRptrRow).FindControl("hidslno"), HtmlInputHidden).Value
                            If nSlno <> DirectCast(.Items(nRptrRow).FindControl("hidslno"), HtmlInputHidden).Value Then
                                drItmAttach = dtAttachItems.NewRow
                                drItmAttach.Item("Slno") = iItemCount
                                drItmAttach.Item("cardID") = DirectCast(.Items(nRptrRow).FindControl("txtCardIdItem"), HtmlInputText).Value
                                drItmAttach.Item("cardType") = DirectCast(.Items(nRptrRow).FindControl("hidcardType"), HtmlInputHidden).Value
                                drItmAttach.Item("cardTypecode") = DirectCast(.Items(nRptrRow).FindControl("hidcardTypecode"), HtmlInputHidden).Value
                                drItmAttach.Item("fileName") = DirectCast(.Items(nRptrRow).FindControl("hidrptfileName"), HtmlInputHidden).Value
                                ' Edit is cleared on every remaining row, so any pending edit mark
                                ' is lost on delete.
                                drItmAttach.Item("Edit") = ""
                                dtAttachItems.Rows.Add(drItmAttach)
                                iItemCount = iItemCount + 1
                            End If
                        Next

                        dtAttachItems.AcceptChanges()

                        rptdocuments.DataSource = dtAttachItems
                        rptdocuments.DataBind()
                    End With

                    With rptdocuments
                        For nRptrRow = 0 To rptdocuments.Items.Count - 1
                            ' DataBind rebuilds every item, so the hidden images must be set again
                            ' after each rebind.
                            If DirectCast(.Items(nRptrRow).FindControl("hidrptfileName"), HtmlInputHidden).Value = "" Then
                                DirectCast(.Items(nRptrRow).FindControl("IDimg"), HtmlImage).Visible = False
                            End If
                        Next
                    End With

                    Dim _oControl2 As Control = rptdocuments.Controls(rptdocuments.Controls.Count - 1).Controls(0)
                    Dim nVal As String = "' '"
                    With rptdocuments
                        dtAttachItems.Clear()
                        For nRptrRow = 0 To rptdocuments.Items.Count - 1
                            nVal = nVal + "," + "'" + DirectCast(rptdocuments.Items(nRptrRow).FindControl("hidcardTypecode"), HtmlInputHidden).Value.Replace("'", "''") + "'"
                        Next
                    End With
                    Dim dtID As DataTable
                    dtID = _registrationBLL.GetIDproofmaster(nVal, "")
                    DirectCast(_oControl2.FindControl("dropID"), HtmlSelect).DataSource = dtID
                    DirectCast(_oControl2.FindControl("dropID"), HtmlSelect).DataTextField = dtID.Columns(1).ToString
                    DirectCast(_oControl2.FindControl("dropID"), HtmlSelect).DataValueField = dtID.Columns(0).ToString()
                    DirectCast(_oControl2.FindControl("dropID"), HtmlSelect).DataBind()

                    DirectCast(_oControl2.FindControl("lblfootslno"), HtmlGenericControl).InnerHtml = rptdocuments.Items.Count + 1

                ' Empties the footer and its hidden edit state. An empty hidFootItemSlno matches
                ' no numbered row, so the next AddRow appends instead of replacing.
                Case "ClearTxt"
                    Dim _oControl As Control = rptdocuments.Controls(rptdocuments.Controls.Count - 1).Controls(0)
                    DirectCast(_oControl.FindControl("txtCardID"), HtmlInputText).Value = ""
                    DirectCast(_oControl.FindControl("hdfFoottxtCardID"), HtmlInputHidden).Value = ""
                    DirectCast(_oControl.FindControl("hidfootidtype"), HtmlInputHidden).Value = ""
                    DirectCast(_oControl.FindControl("hidfootfilename"), HtmlInputHidden).Value = ""
                    DirectCast(_oControl.FindControl("lblfootslno"), HtmlGenericControl).InnerHtml = rptdocuments.Items.Count + 1
                    DirectCast(_oControl.FindControl("hidFootItemSlno"), HtmlInputHidden).Value = ""

                    Dim _oControl1 As Control = rptdocuments.Controls(rptdocuments.Controls.Count - 1).Controls(0)
                    Dim nVal As String = "' '"
                    With rptdocuments
                        dtAttachItems.Clear()
                        For nRptrRow = 0 To rptdocuments.Items.Count - 1
                            nVal = nVal + "," + "'" + DirectCast(rptdocuments.Items(nRptrRow).FindControl("hidcardTypecode"), HtmlInputHidden).Value.Replace("'", "''") + "'"
                        Next
                    End With
                    Dim dtID As DataTable
                    dtID = _registrationBLL.GetIDproofmaster(nVal, "")
                    DirectCast(_oControl1.FindControl("dropID"), HtmlSelect).DataSource = dtID
                    DirectCast(_oControl1.FindControl("dropID"), HtmlSelect).DataTextField = dtID.Columns(1).ToString
                    DirectCast(_oControl1.FindControl("dropID"), HtmlSelect).DataValueField = dtID.Columns(0).ToString()
                    DirectCast(_oControl1.FindControl("dropID"), HtmlSelect).DataBind()
                    DirectCast(_oControl1.FindControl("lblfootslno"), HtmlGenericControl).InnerHtml = rptdocuments.Items.Count + 1
                ' Any other `from` value changes no grid rows; it only refreshes the ID type list
                ' and the footer serial.
                Case Else
                    Dim _oControl As Control = rptdocuments.Controls(rptdocuments.Controls.Count - 1).Controls(0)
                    Dim nVal As String = "' '"
                    With rptdocuments
                        dtAttachItems.Clear()
                        For nRptrRow = 0 To rptdocuments.Items.Count - 1
                            nVal = nVal + "," + "'" + DirectCast(rptdocuments.Items(nRptrRow).FindControl("hidcardTypecode"), HtmlInputHidden).Value.Replace("'", "''") + "'"
                        Next
                    End With
                    Dim dtID As DataTable
                    dtID = _registrationBLL.GetIDproofmaster(nVal, "")
                    DirectCast(_oControl.FindControl("dropID"), HtmlSelect).DataSource = dtID
                    DirectCast(_oControl.FindControl("dropID"), HtmlSelect).DataTextField = dtID.Columns(1).ToString
                    DirectCast(_oControl.FindControl("dropID"), HtmlSelect).DataValueField = dtID.Columns(0).ToString()
                    DirectCast(_oControl.FindControl("dropID"), HtmlSelect).DataBind()

                    DirectCast(_oControl.FindControl("lblfootslno"), HtmlGenericControl).InnerHtml = rptdocuments.Items.Count + 1
            End Select

            ' Clears the uploaded file name so that a later add does not pick it up again.
            hdnFileNameIDCard.Value = ""
            ' hfmenu is encoded because it is placed inside a single-quoted JavaScript string.
            _genfun.RunScript(Me, "Tabsetting();SetToken();ShowMandatory('" & HttpUtility.JavaScriptStringEncode(hfmenu.Value) & "');SetDateFormat();", False)


            ' Menu "R" disables the referring doctor and hides the search and edit controls; any
            ' other value shows them.
            If hfmenu.Value = "R" Then

                _genfun.RunScript(Me, " $('#cmbrefdoctor').attr('disabled', 'disabled');", True)
                _genfun.RunScript(Me, " $('#srchregbtn').css('visibility','hidden'); $('#pateditbtn').css('visibility','hidden'); $('#lblmsgsearch').css('visibility','hidden'); ", True)
            Else
                _genfun.RunScript(Me, " $('#srchregbtn').css('visibility','visible'); $('#pateditbtn').css('visibility','visible'); $('#lblmsgsearch').css('visibility','visible');", True)
            End If

            ' Runs after every branch, including when the list alone was refreshed.
            DisableOnEditing("")

        Catch ex As Exception
            ' The exception is logged with the method name and the raw URL and then swallowed, so
            ' changes made before the failure stay on the page.
            _genfun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try

    End Sub

    ''' <summary>
    ''' Returns a blocking message or "". The check runs only when a customer code is set, the
    ''' payment type is "R" and the menu is "V".
    ''' </summary>
    Private Function CheckPatientCreditLimit() As String


        Try
            Dim _strPatientIntimation As String
            Dim strCreditCheck() As String

            If hidCustCode.Value <> "" And cmbPaymentType.SelectedValue = "R" And hfmenu.Value = "V" Then
                Dim dtVisitDate As DateTime
                ' The visit date text is parsed as day/month/year.
                _genfun.ConvertToDate(txtRegDate.Value, dtVisitDate, "dd/MM/yyyy")

                Dim _objOpBillBLL As New Cylaza.Mediware.CAS.Domain.OPBillBLL
                _strPatientIntimation = _objOpBillBLL.PatientCreditLimitChecking(txtPatientID.Value, hidCustCode.Value, dtVisitDate, 0, 0)

                If _strPatientIntimation <> "" Then

                    ' The result is read as "flag,mode". Only "Y,B" returns the message, and every
                    ' other flag or mode falls through to "". A "Y" with no second part raises an
                    ' index error, which the Catch turns into "".
                    strCreditCheck = _strPatientIntimation.Split(",")
                    If strCreditCheck(0) = "Y" Then
                        If strCreditCheck(1) = "B" Then
                            Return "Cannot continue,patient credit limit exceeds."
                        End If
                    Else
                        Return ""
                    End If

                End If

            End If

            Return ""

        Catch ex As Exception
            ' A failure returns "", the same result as no limit problem.
            Return ""
        End Try

    End Function

    Protected Sub btAttachDoc_ServerClick(sender As Object, e As System.EventArgs) Handles btAttachDoc.ServerClick

        ' Val reads the leading number of the text, and an empty value gives 0, which matches no
        ' row because rows are numbered from 1. The Double result is narrowed to Integer for
        ' nSlno.
        AddAttchedDocument(hdnAttchFrom.Value, Val(hdnAttachSlno.Value))

    End Sub

#End Region

End Class
