Namespace ASP
Partial Public Class op_registration_aspx
    Inherits Global.Registration

    ''' <summary>
    ''' Builds the status label for the policy-number row and returns it to
    ''' __BuildControl__control440, which places it after that row's two indicator images. The
    ''' DebuggerNonUserCode attribute makes debuggers step over this method by default.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControllblStatus_Online_Policyno() As System.Web.UI.WebControls.Label
        Dim ctrl As New System.Web.UI.WebControls.Label
        ' Storing the instance in the page field before returning is what lets server code read or
        ' set lblStatus_Online_Policyno later. If this assignment were dropped, the label would
        ' still render, but the field would stay Nothing.
        Me.lblStatus_Online_Policyno = ctrl
        ' TemplateControl is set before ApplyStyleSheetSkin(Me), so any stylesheet-theme skin is
        ' resolved against this page. No text or class is assigned, so the label renders empty
        ' until server code fills it.
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "lblStatus_Online_Policyno"
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds the label that shows the insurance value in its row, styled by the Instxt class. The
    ''' class is written through Attributes rather than CssClass, so it goes into the tag exactly as
    ''' given.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControllblOnline_Insurance() As System.Web.UI.WebControls.Label
        Dim ctrl As New System.Web.UI.WebControls.Label
        Me.lblOnline_Insurance = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "lblOnline_Insurance"
        ctrl.Attributes("class") = "Instxt"
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds the Approved.png indicator for the insurance row. Visible = False keeps it out of the
    ''' rendered HTML entirely, so client script cannot reveal it; only server code setting Visible
    ''' to True on a postback can make it appear.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlimgElgOnline_Insurance() As System.Web.UI.HtmlControls.HtmlImage
        Dim ctrl As New System.Web.UI.HtmlControls.HtmlImage
        Me.imgElgOnline_Insurance = ctrl
        ctrl.TemplateControl = Me
        ctrl.Alt = ""
        ' The relative path climbs one folder from the page's location. Moving the page to another
        ' depth would break the image link.
        ctrl.Src = "../img/Approved.png"
        ctrl.ID = "imgElgOnline_Insurance"
        ctrl.Visible = False
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds the resultpending.png indicator for the insurance row, the counterpart to
    ''' imgElgOnline_Insurance. Both start hidden, so neither image is sent until server code turns
    ''' one of them on.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlimgErrOnline_Insurance() As System.Web.UI.HtmlControls.HtmlImage
        Dim ctrl As New System.Web.UI.HtmlControls.HtmlImage
        Me.imgErrOnline_Insurance = ctrl
        ctrl.TemplateControl = Me
        ctrl.Alt = ""
        ctrl.Src = "../img/resultpending.png"
        ctrl.ID = "imgErrOnline_Insurance"
        ctrl.Visible = False
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds the empty status label that closes the insurance row's indicator cell. It follows the
    ''' same field, TemplateControl and skin order as the other status labels.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControllblStatus_Online_Insurance() As System.Web.UI.WebControls.Label
        Dim ctrl As New System.Web.UI.WebControls.Label
        Me.lblStatus_Online_Insurance = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "lblStatus_Online_Insurance"
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds the value label for the policy-name row, with the same Instxt class as the other
    ''' value labels in the panel.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControllblOnline_Policyname() As System.Web.UI.WebControls.Label
        Dim ctrl As New System.Web.UI.WebControls.Label
        Me.lblOnline_Policyname = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "lblOnline_Policyname"
        ctrl.Attributes("class") = "Instxt"
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds the hidden Approved.png indicator for the policy-name row. Like every row indicator
    ''' here, it is left out of the output until server code sets Visible to True.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlimgElgOnline_Policyname() As System.Web.UI.HtmlControls.HtmlImage
        Dim ctrl As New System.Web.UI.HtmlControls.HtmlImage
        Me.imgElgOnline_Policyname = ctrl
        ctrl.TemplateControl = Me
        ctrl.Alt = ""
        ctrl.Src = "../img/Approved.png"
        ctrl.ID = "imgElgOnline_Policyname"
        ctrl.Visible = False
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds the hidden resultpending.png indicator for the policy-name row. It is placed between
    ''' the Approved image and the status label in the same table cell.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlimgErrOnline_Policyname() As System.Web.UI.HtmlControls.HtmlImage
        Dim ctrl As New System.Web.UI.HtmlControls.HtmlImage
        Me.imgErrOnline_Policyname = ctrl
        ctrl.TemplateControl = Me
        ctrl.Alt = ""
        ctrl.Src = "../img/resultpending.png"
        ctrl.ID = "imgErrOnline_Policyname"
        ctrl.Visible = False
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds the status label for the policy-name row. It is the last control added before the
    ''' summary row opens.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControllblStatus_Online_Policyname() As System.Web.UI.WebControls.Label
        Dim ctrl As New System.Web.UI.WebControls.Label
        Me.lblStatus_Online_Policyname = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "lblStatus_Online_Policyname"
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds the Rejected.png image for the summary row that spans the whole table beneath the
    ''' field rows. It starts unrendered and is shown only by server code.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlimgOnline_Error() As System.Web.UI.HtmlControls.HtmlImage
        Dim ctrl As New System.Web.UI.HtmlControls.HtmlImage
        Me.imgOnline_Error = ctrl
        ctrl.TemplateControl = Me
        ctrl.Alt = ""
        ctrl.Src = "../img/Rejected.png"
        ctrl.ID = "imgOnline_Error"
        ctrl.Visible = False
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds the Elg.png image that sits beside imgOnline_Error in the summary row. It is also
    ''' hidden by Visible = False at creation.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlimgOnline_Elg() As System.Web.UI.HtmlControls.HtmlImage
        Dim ctrl As New System.Web.UI.HtmlControls.HtmlImage
        Me.imgOnline_Elg = ctrl
        ctrl.TemplateControl = Me
        ctrl.Alt = ""
        ctrl.Src = "../img/Elg.png"
        ctrl.ID = "imgOnline_Elg"
        ctrl.Visible = False
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds the error-text label for the summary row. It starts with empty Text and the Errtxt
    ''' class, so nothing shows until server code writes a message into lblOnline_Error.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControllblOnline_Error() As System.Web.UI.WebControls.Label
        Dim ctrl As New System.Web.UI.WebControls.Label
        Me.lblOnline_Error = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "lblOnline_Error"
        ctrl.Text = ""
        ctrl.Attributes("class") = "Errtxt"
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds the Down2.png image at the end of the summary row. Like the other summary images, it
    ''' is not rendered until Visible is set to True.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlimgOnline_Download() As System.Web.UI.HtmlControls.HtmlImage
        Dim ctrl As New System.Web.UI.HtmlControls.HtmlImage
        Me.imgOnline_Download = ctrl
        ctrl.TemplateControl = Me
        ctrl.Alt = ""
        ctrl.Src = "../img/Down2.png"
        ctrl.ID = "imgOnline_Download"
        ctrl.Visible = False
        Return ctrl
    End Function

    ''' <summary>
    ''' Fills the content template of upValidator_Error. Static markup and controls are appended
    ''' strictly in the order they must render. The first row holds date and time. Each later row
    ''' follows one pattern: a value label, a hidden Approved image, a hidden pending image, then a
    ''' status label. The rows cover DOB, name, Emiratesid, policy number, insurance and policy
    ''' name. A final full-width row holds the outcome images and error label. The literals carry
    ''' the table tags between controls, so a new control must sit between the right pair of
    ''' literals or the table nesting breaks.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control440(ByVal __ctrl As System.Web.UI.Control)

        ' AddParsedSubObject on the template container appends each child in sequence. The index
        ' of a child in the container's Controls matches the order of these calls.
        Dim __parser As System.Web.UI.IParserAccessor = CType(__ctrl, System.Web.UI.IParserAccessor)

        ' Static markup is pulled from the page's resource block rather than an inline string,
        ' because it is larger than the short literals below. It opens the table up to the cell
        ' that holds the date label.
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(127353, 288, True))

        Dim __ctrl1 As System.Web.UI.Control = Me.__BuildControllblOnline_Curdate()

        __parser.AddParsedSubObject(__ctrl1)

        ' Closes the date cell, writes the Time heading cell with class W10, and opens the W20
        ' cell that receives the time label.
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(""&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                                    </td>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                                    <td class=""W10"">Time</td>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                                    <td class=""W20"">"))

        Dim __ctrl2 As System.Web.UI.Control = Me.__BuildControllblOnline_Curtime()

        __parser.AddParsedSubObject(__ctrl2)

        ' Stored markup between the time cell and the patient-number cell.
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(127641, 348, True))

        Dim __ctrl3 As System.Web.UI.Control = Me.__BuildControllblOnline_Ptno()

        __parser.AddParsedSubObject(__ctrl3)

        ' Closes the patient-number cell and adds the DOB heading. The next label therefore shares
        ' a row with the patient number, and the DOB indicators follow in that same row.
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(""&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                                    </td>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                                    <td>DOB</td>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                                    <td>"))

        Dim __ctrl4 As System.Web.UI.Control = Me.__BuildControllblOnline_Dob()

        __parser.AddParsedSubObject(__ctrl4)

        ' Opens the cell that holds the DOB row's Approved image, pending image and status label
        ' together.
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(""&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                                    </td>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                                    <td>                                       "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                                        "))

        Dim __ctrl5 As System.Web.UI.Control = Me.__BuildControlimgElgOnline_Dob()

        __parser.AddParsedSubObject(__ctrl5)

        ' Whitespace only. It keeps the rendered source indented, and removing it changes layout
        ' only where inline images pick up spacing from line breaks.
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(""&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                                        "))

        Dim __ctrl6 As System.Web.UI.Control = Me.__BuildControlimgErrOnline_Dob()

        __parser.AddParsedSubObject(__ctrl6)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(""&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                                        "))

        Dim __ctrl7 As System.Web.UI.Control = Me.__BuildControllblStatus_Online_Dob()

        __parser.AddParsedSubObject(__ctrl7)

        ' Stored markup that ends the DOB row and leads into the cell for the name label.
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(127989, 338, True))

        Dim __ctrl8 As System.Web.UI.Control = Me.__BuildControllblOnline_Ptname()

        __parser.AddParsedSubObject(__ctrl8)

        ' Closes the name value cell and opens the name row's indicator cell. The same
        ' close-and-open literal recurs after each later value label.
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(""&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                                    </td>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                                    <td>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                                        "))

        Dim __ctrl9 As System.Web.UI.Control = Me.__BuildControlimgElgOnline_Ptname()

        __parser.AddParsedSubObject(__ctrl9)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(""&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                                        "))

        Dim __ctrl10 As System.Web.UI.Control = Me.__BuildControlimgErrOnline_Ptname()

        __parser.AddParsedSubObject(__ctrl10)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(""&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                                        "))

        Dim __ctrl11 As System.Web.UI.Control = Me.__BuildControllblStatus_Online_Ptname()

        __parser.AddParsedSubObject(__ctrl11)

        ' Stored markup between the name row and the Emiratesid value cell.
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(128327, 308, True))

        Dim __ctrl12 As System.Web.UI.Control = Me.__BuildControllblOnline_Emiratesid()

        __parser.AddParsedSubObject(__ctrl12)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(""&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                                    </td>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                                    <td>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                                        "))

        Dim __ctrl13 As System.Web.UI.Control = Me.__BuildControlimgElgOnline_Emiratesid()

        __parser.AddParsedSubObject(__ctrl13)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(""&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                                        "))

        Dim __ctrl14 As System.Web.UI.Control = Me.__BuildControlimgErrOnline_Emiratesid()

        __parser.AddParsedSubObject(__ctrl14)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(""&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                                        "))

        Dim __ctrl15 As System.Web.UI.Control = Me.__BuildControllblStatus_Online_Emiratesid()

        __parser.AddParsedSubObject(__ctrl15)

        ' Stored markup between the Emiratesid row and the policy-number value cell.
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(128635, 343, True))

        Dim __ctrl16 As System.Web.UI.Control = Me.__BuildControllblOnline_Policyno()

        __parser.AddParsedSubObject(__ctrl16)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(""&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                                    </td>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                                    <td>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                                        "))

        Dim __ctrl17 As System.Web.UI.Control = Me.__BuildControlimgElgOnline_Policyno()

        __parser.AddParsedSubObject(__ctrl17)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(""&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                                        "))

        Dim __ctrl18 As System.Web.UI.Control = Me.__BuildControlimgErrOnline_Policyno()

        __parser.AddParsedSubObject(__ctrl18)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(""&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                                        "))

        Dim __ctrl19 As System.Web.UI.Control = Me.__BuildControllblStatus_Online_Policyno()

        __parser.AddParsedSubObject(__ctrl19)

        ' Stored markup between the policy-number row and the insurance value cell.
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(128978, 305, True))

        Dim __ctrl20 As System.Web.UI.Control = Me.__BuildControllblOnline_Insurance()

        __parser.AddParsedSubObject(__ctrl20)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(""&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                                    </td>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                                    <td>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                                        "))

        Dim __ctrl21 As System.Web.UI.Control = Me.__BuildControlimgElgOnline_Insurance()

        __parser.AddParsedSubObject(__ctrl21)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(""&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                                        "))

        Dim __ctrl22 As System.Web.UI.Control = Me.__BuildControlimgErrOnline_Insurance()

        __parser.AddParsedSubObject(__ctrl22)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(""&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                                        "))

        Dim __ctrl23 As System.Web.UI.Control = Me.__BuildControllblStatus_Online_Insurance()

        __parser.AddParsedSubObject(__ctrl23)

        ' Stored markup between the insurance row and the policy-name value cell.
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(129283, 308, True))

        Dim __ctrl24 As System.Web.UI.Control = Me.__BuildControllblOnline_Policyname()

        __parser.AddParsedSubObject(__ctrl24)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(""&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                                    </td>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                                    <td>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                                        "))

        Dim __ctrl25 As System.Web.UI.Control = Me.__BuildControlimgElgOnline_Policyname()

        __parser.AddParsedSubObject(__ctrl25)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(""&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                                        "))

        Dim __ctrl26 As System.Web.UI.Control = Me.__BuildControlimgErrOnline_Policyname()

        __parser.AddParsedSubObject(__ctrl26)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(""&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                                        "))

        Dim __ctrl27 As System.Web.UI.Control = Me.__BuildControllblStatus_Online_Policyname()

        __parser.AddParsedSubObject(__ctrl27)

        ' Closes the last field row and opens a new row whose single cell spans five columns. The
        ' outcome controls therefore stretch across the whole table width.
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(""&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                                    </td>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                                </tr>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                                <tr>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                                    <td colspan=""5"">      "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                                        "))

        Dim __ctrl28 As System.Web.UI.Control = Me.__BuildControlimgOnline_Error()

        __parser.AddParsedSubObject(__ctrl28)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(""&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                                        "))

        Dim __ctrl29 As System.Web.UI.Control = Me.__BuildControlimgOnline_Elg()

        __parser.AddParsedSubObject(__ctrl29)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(""&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                                        "))

        Dim __ctrl30 As System.Web.UI.Control = Me.__BuildControllblOnline_Error()

        __parser.AddParsedSubObject(__ctrl30)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(""&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                                        "))

        Dim __ctrl31 As System.Web.UI.Control = Me.__BuildControlimgOnline_Download()

        __parser.AddParsedSubObject(__ctrl31)

        ' Stored markup that closes the summary row and the rest of the template's markup after
        ' the download image.
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(129591, 325, True))

    End Sub

    ''' <summary>
    ''' Creates the trigger that turns a ServerClick of btnOnline_Validate into an asynchronous
    ''' postback refreshing upValidator_Error. ControlID must equal the ID set in
    ''' __BuildControlbtnOnline_Validate, and renaming one without the other leaves the trigger
    ''' unable to find its control. EventName must match the button's server event name,
    ''' ServerClick.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control442() As System.Web.UI.AsyncPostBackTrigger

        Dim __ctrl As System.Web.UI.AsyncPostBackTrigger

        __ctrl = New System.Web.UI.AsyncPostBackTrigger

        __ctrl.ControlID = "btnOnline_Validate"

        __ctrl.EventName = "ServerClick"

        Return __ctrl

    End Function

    ''' <summary>
    ''' Same trigger pattern for btnOnline_PolicyValidate. A ServerClick of that button refreshes
    ''' upValidator_Error without a full page postback.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control443() As System.Web.UI.AsyncPostBackTrigger

        Dim __ctrl As System.Web.UI.AsyncPostBackTrigger

        __ctrl = New System.Web.UI.AsyncPostBackTrigger

        __ctrl.ControlID = "btnOnline_PolicyValidate"

        __ctrl.EventName = "ServerClick"

        Return __ctrl

    End Function

    ''' <summary>
    ''' Same trigger pattern for btnOnline_SaveValidate. All three validate buttons together feed
    ''' the one error panel.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control444() As System.Web.UI.AsyncPostBackTrigger

        Dim __ctrl As System.Web.UI.AsyncPostBackTrigger

        __ctrl = New System.Web.UI.AsyncPostBackTrigger

        __ctrl.ControlID = "btnOnline_SaveValidate"

        __ctrl.EventName = "ServerClick"

        Return __ctrl

    End Function

    ''' <summary>
    ''' Adds the three triggers to the panel's collection in the order Validate, PolicyValidate,
    ''' SaveValidate. The order has no effect on which postbacks are asynchronous.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control441(ByVal __ctrl As System.Web.UI.UpdatePanelTriggerCollection)

        Dim __ctrl1 As System.Web.UI.AsyncPostBackTrigger = Me.__BuildControl__control442()

        __ctrl.Add(__ctrl1)

        Dim __ctrl2 As System.Web.UI.AsyncPostBackTrigger = Me.__BuildControl__control443()

        __ctrl.Add(__ctrl2)

        Dim __ctrl3 As System.Web.UI.AsyncPostBackTrigger = Me.__BuildControl__control444()

        __ctrl.Add(__ctrl3)

    End Sub

    ''' <summary>
    ''' Builds upValidator_Error and stores it in its page field. The content template is only a
    ''' delegate here, so the labels and images in __BuildControl__control440 are created when the
    ''' panel instantiates its template, not during this call. The triggers are attached after the
    ''' ID is set.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlupValidator_Error() As System.Web.UI.UpdatePanel
        Dim ctrl As New System.Web.UI.UpdatePanel
        Me.upValidator_Error = ctrl
        ' CompiledTemplateBuilder wraps __BuildControl__control440. If this method were renamed or
        ' unhooked, the panel would render with no content.
        ctrl.ContentTemplate = New System.Web.UI.CompiledTemplateBuilder(AddressOf Me.__BuildControl__control440)
        ctrl.ID = "upValidator_Error"
        ' Passing ctrl.Triggers hands the live collection to __BuildControl__control441, which
        ' adds to it in place instead of returning a new one.
        Me.__BuildControl__control441(ctrl.Triggers)
        Return ctrl
    End Function

    ''' <summary>
    ''' Fills the progress template with whitespace and an empty center element only. While an async
    ''' postback runs, UpdateProgress1 therefore shows nothing visible unless styling or script adds
    ''' content.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control445(ByVal __ctrl As System.Web.UI.Control)

        Dim __parser As System.Web.UI.IParserAccessor = CType(__ctrl, System.Web.UI.IParserAccessor)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl("         "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                                <center>                                                                      "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                                </center>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                            "))

    End Sub

    ''' <summary>
    ''' Builds UpdateProgress1. No AssociatedUpdatePanelID is set, so it reacts to asynchronous
    ''' postbacks from any update panel on the page, including the three validate triggers.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlUpdateProgress1() As System.Web.UI.UpdateProgress
        Dim ctrl As New System.Web.UI.UpdateProgress
        Me.UpdateProgress1 = ctrl
        ctrl.ProgressTemplate = New System.Web.UI.CompiledTemplateBuilder(AddressOf Me.__BuildControl__control445)
        ctrl.ID = "UpdateProgress1"
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds btnOnline_Validate as an input of type button, so clicking it never submits the form
    ''' by itself. The display:none style hides it from view, but unlike Visible = False the element
    ''' is still sent to the browser and stays reachable from client script.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlbtnOnline_Validate() As System.Web.UI.HtmlControls.HtmlInputButton
        Dim ctrl As New System.Web.UI.HtmlControls.HtmlInputButton
        Me.btnOnline_Validate = ctrl
        ctrl.Attributes("type") = "button"
        ctrl.ID = "btnOnline_Validate"
        ' The caption is also its posted Value. All three validate buttons share the caption
        ' Validate and differ only by ID.
        ctrl.Value = "Validate"
        ctrl.Attributes("class") = "NewButton"
        ctrl.Attributes("style") = "display:none"
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds btnOnline_SaveValidate with the same hidden, non-submitting setup. Its ID is the one
    ''' the third trigger of upValidator_Error listens to.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlbtnOnline_SaveValidate() As System.Web.UI.HtmlControls.HtmlInputButton
        Dim ctrl As New System.Web.UI.HtmlControls.HtmlInputButton
        Me.btnOnline_SaveValidate = ctrl
        ctrl.Attributes("type") = "button"
        ctrl.ID = "btnOnline_SaveValidate"
        ctrl.Value = "Validate"
        ctrl.Attributes("class") = "NewButton"
        ctrl.Attributes("style") = "display:none"
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds btnOnline_PolicyValidate, the source of the second trigger. It is hidden with
    ''' display:none like the other two buttons.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlbtnOnline_PolicyValidate() As System.Web.UI.HtmlControls.HtmlInputButton
        Dim ctrl As New System.Web.UI.HtmlControls.HtmlInputButton
        Me.btnOnline_PolicyValidate = ctrl
        ctrl.Attributes("type") = "button"
        ctrl.ID = "btnOnline_PolicyValidate"
        ctrl.Value = "Validate"
        ctrl.Attributes("class") = "NewButton"
        ctrl.Attributes("style") = "display:none"
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds divKioskReg as a div that starts hidden through inline style, carries a KIOSK
    ''' Registration title attribute, and contains only whitespace. Anything shown inside it must be
    ''' added later at run time.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControldivKioskReg() As System.Web.UI.HtmlControls.HtmlGenericControl
        Dim ctrl As New System.Web.UI.HtmlControls.HtmlGenericControl("div")
        Me.divKioskReg = ctrl
        ctrl.ID = "divKioskReg"
        ctrl.Attributes("title") = "KIOSK Registration"
        ' overflow:hidden clips any content that later exceeds the div's box instead of adding
        ' scroll bars.
        ctrl.Attributes("style") = "display: none;overflow:hidden"

        Dim __parser As System.Web.UI.IParserAccessor = CType(ctrl, System.Web.UI.IParserAccessor)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(""&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"         "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                "))

        Return ctrl
    End Function

    ''' <summary>
    ''' Builds the customer box of the credit-limit form. It is readonly, so users cannot type into
    ''' it; its value comes from server code or script.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControltxtCustomer_CL() As System.Web.UI.HtmlControls.HtmlInputText
        Dim ctrl As New System.Web.UI.HtmlControls.HtmlInputText
        Me.txtCustomer_CL = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "txtCustomer_CL"
        ctrl.Attributes("type") = "text"
        ctrl.Attributes("style") = "width:94%"
        ctrl.Attributes("readonly") = "readonly"
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds the from-date box, which is readonly. Unlike txtTo_CL, it gets no calendar hook and
    ''' no placeholder.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControltxtFrom_CL() As System.Web.UI.HtmlControls.HtmlInputText
        Dim ctrl As New System.Web.UI.HtmlControls.HtmlInputText
        Me.txtFrom_CL = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "txtFrom_CL"
        ctrl.Attributes("type") = "text"
        ctrl.Attributes("style") = "width:86%"
        ctrl.Attributes("readonly") = "readonly"
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds the to-date box, the only editable date field in the form. The placeholder shows the
    ''' expected DD/MM/YYYY format.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControltxtTo_CL() As System.Web.UI.HtmlControls.HtmlInputText
        Dim ctrl As New System.Web.UI.HtmlControls.HtmlInputText
        Me.txtTo_CL = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "txtTo_CL"
        ctrl.Attributes("type") = "text"
        ctrl.Attributes("style") = "width:86%"
        ctrl.Attributes("placeholder") = "DD/MM/YYYY"
        ' The ID string passed to NewCal must match this control's rendered ID. If the control is
        ' renamed, the focus handler looks up a name that no longer exists.
        ctrl.Attributes("onfocus") = "javascript:NewCal('txtTo_CL','ddmmyyyy')"
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds the credit-limit box, right-aligned for numbers. It is the only amount field without
    ''' readonly, so it is the one value a user can enter here.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControltxtCrlimit_CL() As System.Web.UI.HtmlControls.HtmlInputText
        Dim ctrl As New System.Web.UI.HtmlControls.HtmlInputText
        Me.txtCrlimit_CL = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "txtCrlimit_CL"
        ctrl.Attributes("type") = "text"
        ctrl.Attributes("style") = "width:86%;text-align:right"
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds the total-taken box, right-aligned and readonly. It sits beside the editable credit
    ''' limit so the two amounts line up in the same row.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControltxtTaken_CL() As System.Web.UI.HtmlControls.HtmlInputText
        Dim ctrl As New System.Web.UI.HtmlControls.HtmlInputText
        Me.txtTaken_CL = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "txtTaken_CL"
        ctrl.Attributes("type") = "text"
        ctrl.Attributes("style") = "width:86%;text-align:right"
        ctrl.Attributes("readonly") = "readonly"
        Return ctrl
    End Function

    ''' <summary>
    ''' Fills UpdatePanel1 with a three-row table. The first row has a customer box spanning three
    ''' columns, the second has from and to date boxes, and the third has credit limit and total
    ''' taken boxes. The literals carry every td and tr tag, so each text box must stay between its
    ''' own opening and closing cell literals.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control446(ByVal __ctrl As System.Web.UI.Control)

        Dim __parser As System.Web.UI.IParserAccessor = CType(__ctrl, System.Web.UI.IParserAccessor)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(""&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                    <table width=""100%"" class=""W100"">"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                        <tr>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                            <td>Customser"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                            </td>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                            <td colspan=""3"">"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                                "))

        Dim __ctrl1 As System.Web.UI.Control = Me.__BuildControltxtCustomer_CL()

        __parser.AddParsedSubObject(__ctrl1)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(""&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                            </td>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                        </tr>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                        <tr>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                            <td>From Date"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                            </td>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                            <td>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                                "))

        Dim __ctrl2 As System.Web.UI.Control = Me.__BuildControltxtFrom_CL()

        __parser.AddParsedSubObject(__ctrl2)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(""&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                            </td>                            "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                            <td>To Date"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                            </td>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                            <td>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                                "))

        Dim __ctrl3 As System.Web.UI.Control = Me.__BuildControltxtTo_CL()

        __parser.AddParsedSubObject(__ctrl3)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(""&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                            </td>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                        </tr>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                        <tr>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                            <td>Credit Limit"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                            </td>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                            <td>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                                "))

        Dim __ctrl4 As System.Web.UI.Control = Me.__BuildControltxtCrlimit_CL()

        __parser.AddParsedSubObject(__ctrl4)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(""&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                            </td>                            "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                            <td>Total Taken"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                            </td>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                            <td>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                                "))

        Dim __ctrl5 As System.Web.UI.Control = Me.__BuildControltxtTaken_CL()

        __parser.AddParsedSubObject(__ctrl5)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(""&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                            </td>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                        </tr>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                    </table>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                "))

    End Sub

    ''' <summary>
    ''' Builds UpdatePanel1 with no triggers and the default UpdateMode of Always. Its table is
    ''' re-rendered on every asynchronous postback, including clicks of the validate buttons that
    ''' target upValidator_Error.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlUpdatePanel1() As System.Web.UI.UpdatePanel
        Dim ctrl As New System.Web.UI.UpdatePanel
        Me.UpdatePanel1 = ctrl
        ctrl.ContentTemplate = New System.Web.UI.CompiledTemplateBuilder(AddressOf Me.__BuildControl__control446)
        ctrl.ID = "UpdatePanel1"
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds the employee-code box. MaxLength 10 renders as the input's maxlength attribute, which
    ''' the browser applies while typing. The keypress handler's return value decides whether each
    ''' keystroke is accepted, because returning false cancels the key.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControltxtEmpcode() As System.Web.UI.WebControls.TextBox
        Dim ctrl As New System.Web.UI.WebControls.TextBox
        Me.txtEmpcode = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "txtEmpcode"
        ' The style is set through Attributes with key Style, so it is emitted as given rather
        ' than merged into the control's Style collection.
        ctrl.Attributes("Style") = "width:80%"
        ctrl.Text = ""
        ctrl.MaxLength = 10
        ctrl.Attributes("onkeypress") = "return ValidAlphabet(event)"
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds the employee-name box with a 60-character maxlength. It has no keypress filter, so
    ''' any characters can be typed up to that length.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControltxtEmpname() As System.Web.UI.WebControls.TextBox
        Dim ctrl As New System.Web.UI.WebControls.TextBox
        Me.txtEmpname = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "txtEmpname"
        ctrl.Attributes("Style") = "width:80%"
        ctrl.Text = ""
        ctrl.MaxLength = 60
        Return ctrl
    End Function

    ''' <summary>
    ''' Creates the Anywhere list item with value A, marked Selected. It starts as the chosen option
    ''' of whatever list receives it, and the posted value is A rather than the display text.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control449() As System.Web.UI.WebControls.ListItem
        Dim listItem As New System.Web.UI.WebControls.ListItem
        listItem.Text = "Anywhere"
        listItem.Value = "A"
        listItem.Selected = True
        Return listItem
    End Function

    ''' <summary>
    ''' Creates the End list item with value E. Because it is not marked Selected, a list holding it
    ''' together with Anywhere starts on Anywhere with only one item selected.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control450() As System.Web.UI.WebControls.ListItem
        Dim listItem As New System.Web.UI.WebControls.ListItem
        listItem.Text = "End"
        listItem.Value = "E"
        Return listItem
    End Function

End Class
End Namespace
