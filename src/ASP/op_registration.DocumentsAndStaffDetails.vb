Option Explicit On


Namespace ASP
Partial Public Class op_registration_aspx
    Inherits Global.Registration

    '''<summary>
    '''rptdocuments control.
    '''</summary>
    Protected WithEvents rptdocuments As Global.System.Web.UI.WebControls.Repeater

    '''<summary>
    '''fileup control.
    '''</summary>
    Protected WithEvents fileup As Global.System.Web.UI.WebControls.FileUpload

    '''<summary>
    '''chktoken control.
    '''</summary>
    Protected WithEvents chktoken As Global.System.Web.UI.WebControls.CheckBoxList

    '''<summary>
    '''lblStaffCompany control.
    '''</summary>
    Protected WithEvents lblStaffCompany As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''txtStaffCode control.
    '''</summary>
    Protected WithEvents txtStaffCode As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''hidScCode control.
    '''</summary>
    Protected WithEvents hidScCode As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hidSccDesc control.
    '''</summary>
    Protected WithEvents hidSccDesc As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''txtStaffAge control.
    '''</summary>
    Protected WithEvents txtStaffAge As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''txtStaffName control.
    '''</summary>
    Protected WithEvents txtStaffName As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''txtStaffDoj control.
    '''</summary>
    Protected WithEvents txtStaffDoj As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''txtStaffDesignation control.
    '''</summary>
    Protected WithEvents txtStaffDesignation As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''txtStaffDepartment control.
    '''</summary>
    Protected WithEvents txtStaffDepartment As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''txtreason control.
    '''</summary>
    Protected WithEvents txtreason As Global.System.Web.UI.WebControls.TextBox

    ''' <summary>
    ''' Builds the fourth cell of each document row: a 30%-wide td with class fixedtable that holds
    ''' an anchor, a hidden input and a data-bound literal. Each child is added through
    ''' IParserAccessor.AddParsedSubObject, so it becomes a child control in exactly the order
    ''' added, and that order is the order the HTML renders in. Moving a call moves the element in
    ''' the page. The whitespace literals only keep the rendered markup indented and have no effect
    ''' on behaviour.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control336() As System.Web.UI.HtmlControls.HtmlTableCell
        Dim result As System.Web.UI.HtmlControls.HtmlTableCell
        Dim cell As New System.Web.UI.HtmlControls.HtmlTableCell("td")
        CType(cell, System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 30%;")
        CType(cell, System.Web.UI.IAttributeAccessor).SetAttribute("class", "fixedtable")
        Dim anchor As System.Web.UI.HtmlControls.HtmlAnchor
        Dim hidden As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim boundLiteral As System.Web.UI.DataBoundLiteralControl
        Dim parser As System.Web.UI.IParserAccessor = cell
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                    " & vbCrLf & "                                                    "))
        ' The anchor comes before the hidden input and the bound literal, so in the browser it is
        ' the first element inside the cell.
        anchor = __BuildControl__control337()
        parser.AddParsedSubObject(anchor)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(" " & vbCrLf & "                                                    "))
        hidden = __BuildControl__control340()
        parser.AddParsedSubObject(hidden)
        ' The bound literal's text is filled when the row is data-bound, not here, so before
        ' DataBind it renders only its static parts.
        boundLiteral = __BuildControl__control341()
        parser.AddParsedSubObject(boundLiteral)
        ' The finished cell goes back to the row builder, which places it fourth in the row's
        ' Cells collection.
        result = cell
        Return result
    End Function

    ''' <summary>
    ''' Builds the per-row edit ImageButton. ApplyStyleSheetSkin(Me) runs before the explicit
    ''' property assignments, so any style-sheet theme skin supplies defaults and the values set
    ''' below override them. Because the button sits inside a RepeaterItem, its Command event
    ''' bubbles up to the repeater's ItemCommand with CommandName "EditRow", so a handler there
    ''' tells edit from delete and add by that string. Renaming the command here without changing
    ''' the handler silently stops edits.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control343() As System.Web.UI.WebControls.ImageButton
        Dim result As System.Web.UI.WebControls.ImageButton
        Dim button As New System.Web.UI.WebControls.ImageButton()
        button.ApplyStyleSheetSkin(Me)
        button.ID = "ImageButton1"
        button.ImageUrl = "../Img/Edit.png"
        ' The inline display:none keeps the button out of sight in the browser. It still renders
        ' as a server control, so any postback it triggers still reaches ItemCommand.
        CType(button, System.Web.UI.IAttributeAccessor).SetAttribute("Style", "padding: 1px;display:none;")
        button.CommandName = "EditRow"
        button.CssClass = "NewButton nd usreditbtnright"
        button.ToolTip = "Edit Item"
        ' CommandArgument cannot be set here because the template is built before the row's data
        ' item exists. The DataBinding handler fills it in once the repeater binds the row.
        AddHandler button.DataBinding, AddressOf __DataBinding__control343
        result = button
        Return result
    End Function

    ''' <summary>
    ''' Runs when the repeater binds the row that holds the edit button. The button's
    ''' BindingContainer is that RepeaterItem, and DataItem is the source record for the row. The
    ''' record is indexed late-bound by the column name "Slno", so the bound source must expose a
    ''' field with exactly that name, or binding fails at run time.
    ''' </summary>
    Public Sub __DataBinding__control343(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim container As System.Web.UI.WebControls.RepeaterItem
        Dim button As System.Web.UI.WebControls.ImageButton = CType(sender, System.Web.UI.WebControls.ImageButton)
        container = CType(button.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' Convert.ToString turns the Slno into text with the current culture. For example, a
        ' record whose Slno is 7 gives CommandArgument "7", and ItemCommand can read it back to
        ' find the row to edit. A DBNull or Nothing value becomes an empty string rather than
        ' throwing.
        button.CommandArgument = System.Convert.ToString(container.DataItem("Slno"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Builds the narrow (5%) centred cell that holds only the edit button, with indentation
    ''' literals on each side. Setting class to an empty string still emits an empty class
    ''' attribute.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control342() As System.Web.UI.HtmlControls.HtmlTableCell
        Dim result As System.Web.UI.HtmlControls.HtmlTableCell
        Dim cell As New System.Web.UI.HtmlControls.HtmlTableCell("td")
        CType(cell, System.Web.UI.IAttributeAccessor).SetAttribute("class", "")
        CType(cell, System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 5%; text-align: center;")
        Dim editButton As System.Web.UI.WebControls.ImageButton
        Dim parser As System.Web.UI.IParserAccessor = cell
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                    "))
        editButton = __BuildControl__control343()
        parser.AddParsedSubObject(editButton)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                "))
        result = cell
        Return result
    End Function

    ''' <summary>
    ''' Builds the per-row delete ImageButton. It works like the edit button but bubbles CommandName
    ''' "DeleteRow" to the repeater's ItemCommand. The theme skin is applied first so the explicit
    ''' settings below win. The button is styled display:none, so in the browser the visible delete
    ''' image is the plain img emitted next to it in the same cell.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control345() As System.Web.UI.WebControls.ImageButton
        Dim result As System.Web.UI.WebControls.ImageButton
        Dim button As New System.Web.UI.WebControls.ImageButton()
        button.ApplyStyleSheetSkin(Me)
        button.ID = "imgDelete"
        CType(button, System.Web.UI.IAttributeAccessor).SetAttribute("title", "Clear")
        CType(button, System.Web.UI.IAttributeAccessor).SetAttribute("Style", "padding: 2px; cursor: pointer;display:none")
        button.CssClass = "NewButton nd"
        button.ImageUrl = "../Img/Clear.png"
        button.ToolTip = "Delete Row"
        button.CommandName = "DeleteRow"
        ' As with the edit button, the row number is only known at bind time, so CommandArgument
        ' is set by the DataBinding handler rather than here.
        AddHandler button.DataBinding, AddressOf __DataBinding__control345
        result = button
        Return result
    End Function

    ''' <summary>
    ''' Gives the delete button its row's Slno as CommandArgument when the row binds. The
    ''' RepeaterItem is reached through BindingContainer, and its DataItem must have an "Slno"
    ''' field.
    ''' </summary>
    Public Sub __DataBinding__control345(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim container As System.Web.UI.WebControls.RepeaterItem
        Dim button As System.Web.UI.WebControls.ImageButton = CType(sender, System.Web.UI.WebControls.ImageButton)
        container = CType(button.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' For a record with Slno 12, the argument becomes "12". A null or DBNull Slno gives an
        ' empty argument, so a delete handler that parses it must cope with an empty string.
        button.CommandArgument = System.Convert.ToString(container.DataItem("Slno"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Builds a literal with two static strings and one data-bound slot. It renders static string
    ''' 0, then bound string 0, then static string 1. That output forms a plain HTML img tag whose
    ''' data-slno attribute carries the row's Slno. Because this img is not a server control,
    ''' clicking it raises no server event by itself; it only puts the row number into the page
    ''' markup as a data attribute.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control346() As System.Web.UI.DataBoundLiteralControl
        Dim result As System.Web.UI.DataBoundLiteralControl
        Dim boundLiteral As New System.Web.UI.DataBoundLiteralControl(2, 1)
        ' Static part 0 ends with data-slno=' so that the bound value lands inside the quoted
        ' attribute. Static part 1 then closes the quote and the tag.
        boundLiteral.SetStaticString(0, vbCrLf & "                                                    <img src=""../Img/Clear.png"" id=""ImgDocdelete""  style=""padding: 2px; cursor: pointer;""  class=""ImgDocdelete NewButton nd"" title=""Delete Row"" data-slno='")
        ' Together with part 0 and a row whose Slno is 5, the rendered tag ends in data-slno='5'
        ' />.
        boundLiteral.SetStaticString(1, "' />" & vbCrLf & vbCrLf & "                                                ")
        AddHandler boundLiteral.DataBinding, AddressOf __DataBind__control346
        result = boundLiteral
        Return result
    End Function

    ''' <summary>
    ''' Fills the literal's single bound slot (index 0) with the row's Slno when the repeater binds
    ''' that item. It uses the same RepeaterItem.DataItem lookup as the two buttons, so all three
    ''' carry the same row number.
    ''' </summary>
    Public Sub __DataBind__control346(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim container As System.Web.UI.WebControls.RepeaterItem
        Dim boundLiteral As System.Web.UI.DataBoundLiteralControl = CType(sender, System.Web.UI.DataBoundLiteralControl)
        container = CType(boundLiteral.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' The index passed to SetDataBoundString must be below the bound-string count given to the
        ' constructor (1 here), so 0 is the only valid slot.
        boundLiteral.SetDataBoundString(0, System.Convert.ToString(container.DataItem("Slno"), System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    ''' <summary>
    ''' Builds the last cell of each row. It holds the hidden server delete button followed by the
    ''' visible img literal, both tagged with the same Slno after binding.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control344() As System.Web.UI.HtmlControls.HtmlTableCell
        Dim result As System.Web.UI.HtmlControls.HtmlTableCell
        Dim cell As New System.Web.UI.HtmlControls.HtmlTableCell("td")
        CType(cell, System.Web.UI.IAttributeAccessor).SetAttribute("class", "")
        CType(cell, System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 5%; text-align: center;")
        Dim deleteButton As System.Web.UI.WebControls.ImageButton
        Dim boundLiteral As System.Web.UI.DataBoundLiteralControl
        Dim parser As System.Web.UI.IParserAccessor = cell
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                    "))
        ' The server button is added before the literal, so in the markup the hidden input element
        ' comes first and the visible image second.
        deleteButton = __BuildControl__control345()
        parser.AddParsedSubObject(deleteButton)
        boundLiteral = __BuildControl__control346()
        parser.AddParsedSubObject(boundLiteral)
        result = cell
        Return result
    End Function

    ''' <summary>
    ''' Fills one repeater row with its six cells. The order of the Add calls is the left-to-right
    ''' column order in the rendered table, with the edit cell and the delete cell as the last two
    ''' columns. Reordering these calls moves the columns, and client script or CSS that counts
    ''' cells would see them in the new order.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControl__control323(ByVal cells As System.Web.UI.HtmlControls.HtmlTableCellCollection)
        Dim firstCell As System.Web.UI.HtmlControls.HtmlTableCell = __BuildControl__control324()
        cells.Add(firstCell)
        Dim secondCell As System.Web.UI.HtmlControls.HtmlTableCell = __BuildControl__control327()
        cells.Add(secondCell)
        Dim thirdCell As System.Web.UI.HtmlControls.HtmlTableCell = __BuildControl__control332()
        cells.Add(thirdCell)
        Dim fourthCell As System.Web.UI.HtmlControls.HtmlTableCell = __BuildControl__control336()
        cells.Add(fourthCell)
        Dim editCell As System.Web.UI.HtmlControls.HtmlTableCell = __BuildControl__control342()
        cells.Add(editCell)
        Dim deleteCell As System.Web.UI.HtmlControls.HtmlTableCell = __BuildControl__control344()
        cells.Add(deleteCell)
    End Sub

    ''' <summary>
    ''' Builds the tr for one repeater item, with ID "rwSeleceted". Each RepeaterItem is a naming
    ''' container, so every row repeats this same server ID, yet each gets a distinct ClientID, and
    ''' FindControl("rwSeleceted") on a given item returns that item's row.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control322() As System.Web.UI.HtmlControls.HtmlTableRow
        Dim result As System.Web.UI.HtmlControls.HtmlTableRow
        Dim row As New System.Web.UI.HtmlControls.HtmlTableRow()
        ' TemplateControl = Me ties the row to this page, so relative paths and resources inside
        ' it resolve against the page.
        row.TemplateControl = Me
        row.ID = "rwSeleceted"
        __BuildControl__control323(row.Cells)
        result = row
        Return result
    End Function

    ''' <summary>
    ''' Item template builder. The CompiledTemplateBuilder calls it once for each data item the
    ''' repeater creates, passing the new RepeaterItem as container. It adds the row between two
    ''' whitespace literals, so each item renders exactly one tr.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControl__control321(ByVal container As System.Web.UI.Control)
        Dim row As System.Web.UI.HtmlControls.HtmlTableRow
        Dim parser As System.Web.UI.IParserAccessor = container
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                            "))
        row = __BuildControl__control322()
        parser.AddParsedSubObject(row)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                        "))
    End Sub

    ''' <summary>
    ''' Builds the empty footer label "lblfootslno". It starts with no content, so whatever it shows
    ''' must be written into it later.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control348() As System.Web.UI.HtmlControls.HtmlGenericControl
        Dim result As System.Web.UI.HtmlControls.HtmlGenericControl
        Dim label As New System.Web.UI.HtmlControls.HtmlGenericControl("label")
        label.TemplateControl = Me
        label.ID = "lblfootslno"
        result = label
        Return result
    End Function

    ''' <summary>
    ''' Builds the footer select "dropID". It starts with no options, so its choices have to be
    ''' added after the footer is created.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control349() As System.Web.UI.HtmlControls.HtmlSelect
        Dim result As System.Web.UI.HtmlControls.HtmlSelect
        Dim selectControl As New System.Web.UI.HtmlControls.HtmlSelect()
        selectControl.TemplateControl = Me
        selectControl.ID = "dropID"
        result = selectControl
        Return result
    End Function

    ''' <summary>
    ''' Builds the footer hidden input "hidfootidtype". It renders as a hidden field, so its value
    ''' goes back to the server on every full postback.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control350() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim result As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim hidden As New System.Web.UI.HtmlControls.HtmlInputHidden()
        hidden.TemplateControl = Me
        CType(hidden, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hidfootidtype"
        result = hidden
        Return result
    End Function

    ''' <summary>
    ''' Builds the footer text input "txtCardID". It starts empty, autocomplete is off, and
    ''' MaxLength 30 renders as the maxlength attribute. That limit is only enforced by the browser,
    ''' and the server gets whatever value is posted.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control351() As System.Web.UI.HtmlControls.HtmlInputText
        Dim result As System.Web.UI.HtmlControls.HtmlInputText
        Dim input As New System.Web.UI.HtmlControls.HtmlInputText()
        input.TemplateControl = Me
        CType(input, System.Web.UI.IAttributeAccessor).SetAttribute("type", "text")
        input.ID = "txtCardID"
        CType(input, System.Web.UI.IAttributeAccessor).SetAttribute("class", "input_allocate4 nd")
        input.Value = ""
        CType(input, System.Web.UI.IAttributeAccessor).SetAttribute("autocomplete", "off")
        input.MaxLength = 30
        result = input
        Return result
    End Function

    ''' <summary>
    ''' Builds the hidden field "hdfFoottxtCardID", which sits in the same footer cell as txtCardID
    ''' and posts back alongside it.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control352() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim result As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim hidden As New System.Web.UI.HtmlControls.HtmlInputHidden()
        hidden.TemplateControl = Me
        CType(hidden, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hdfFoottxtCardID"
        result = hidden
        Return result
    End Function

    ''' <summary>
    ''' Builds the hidden field "hidFootDoCode", the last control in the card-ID cell. Like the
    ''' other footer hidden fields, its value comes only from what is set in it before the postback.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control353() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim result As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim hidden As New System.Web.UI.HtmlControls.HtmlInputHidden()
        hidden.TemplateControl = Me
        CType(hidden, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hidFootDoCode"
        result = hidden
        Return result
    End Function

    ''' <summary>
    ''' Builds the FileUpload "fileup" and stores it in the page's fileup field. Because the control
    ''' lives inside the repeater's footer template, the field stays Nothing until the repeater
    ''' creates its footer, either on DataBind or when the items are rebuilt on postback. Code that
    ''' reads fileup.PostedFile before that point gets a null reference.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlfileup() As System.Web.UI.WebControls.FileUpload
        Dim result As System.Web.UI.WebControls.FileUpload
        Dim upload As New System.Web.UI.WebControls.FileUpload()
        fileup = upload
        upload.TemplateControl = Me
        upload.ApplyStyleSheetSkin(Me)
        upload.ID = "fileup"
        result = upload
        Return result
    End Function

    ''' <summary>
    ''' Content template builder for UpdatePanel4. The panel calls it with its content container,
    ''' and the only real child it adds is the FileUpload, between two indentation literals.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControl__control355(ByVal container As System.Web.UI.Control)
        Dim upload As System.Web.UI.WebControls.FileUpload
        Dim parser As System.Web.UI.IParserAccessor = container
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                            "))
        upload = __BuildControlfileup()
        parser.AddParsedSubObject(upload)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                        "))
    End Sub

    ''' <summary>
    ''' Declares a PostBackTrigger for "imgAdd". A click on that button then does a full page
    ''' postback instead of an asynchronous partial one. A FileUpload only sends its file content on
    ''' a full postback, so without this trigger the add button would arrive with no uploaded file.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control357() As System.Web.UI.PostBackTrigger
        Dim result As System.Web.UI.PostBackTrigger
        Dim trigger As New System.Web.UI.PostBackTrigger()
        ' The trigger resolves "imgAdd" by ID among the panel's neighbouring controls in the
        ' footer. Renaming the add button means changing this string too.
        trigger.ControlID = "imgAdd"
        result = trigger
        Return result
    End Function

    ''' <summary>
    ''' Adds the single postback trigger to the panel's Triggers collection while the panel is being
    ''' built.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControl__control356(ByVal triggers As System.Web.UI.UpdatePanelTriggerCollection)
        Dim trigger As System.Web.UI.PostBackTrigger = __BuildControl__control357()
        triggers.Add(trigger)
    End Sub

    ''' <summary>
    ''' Builds UpdatePanel4 around the file upload. It wires the content template to the builder
    ''' above and registers the full-postback trigger for the add button, so uploading and adding a
    ''' row go through one normal postback.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control354() As System.Web.UI.UpdatePanel
        Dim result As System.Web.UI.UpdatePanel
        Dim panel As New System.Web.UI.UpdatePanel()
        panel.TemplateControl = Me
        panel.ContentTemplate = New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf __BuildControl__control355))
        panel.ID = "UpdatePanel4"
        __BuildControl__control356(panel.Triggers)
        result = panel
        Return result
    End Function

    ''' <summary>
    ''' Builds the hidden field "hidfootfilename", placed just after the upload panel in the same
    ''' footer cell.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control358() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim result As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim hidden As New System.Web.UI.HtmlControls.HtmlInputHidden()
        hidden.TemplateControl = Me
        CType(hidden, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hidfootfilename"
        result = hidden
        Return result
    End Function

    ''' <summary>
    ''' Builds the hidden field "hidFootItemSlno" at the start of the footer's button cell, next to
    ''' the add and clear buttons.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control359() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim result As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim hidden As New System.Web.UI.HtmlControls.HtmlInputHidden()
        hidden.TemplateControl = Me
        CType(hidden, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hidFootItemSlno"
        result = hidden
        Return result
    End Function

    ''' <summary>
    ''' Builds the footer add button "imgAdd". It has no CommandArgument, so a click bubbles to the
    ''' repeater's ItemCommand with just CommandName "AddRow", and the values to add must be read
    ''' from the footer inputs and hidden fields. It is hidden with display:none. Its ID must stay
    ''' "imgAdd" because the UpdatePanel trigger refers to it by that exact string.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control360() As System.Web.UI.WebControls.ImageButton
        Dim result As System.Web.UI.WebControls.ImageButton
        Dim button As New System.Web.UI.WebControls.ImageButton()
        button.TemplateControl = Me
        button.ApplyStyleSheetSkin(Me)
        button.ImageUrl = "../Img/OK.png"
        CType(button, System.Web.UI.IAttributeAccessor).SetAttribute("Style", "padding: 1px;display:none;")
        button.CommandName = "AddRow"
        button.CssClass = "NewButton nd"
        button.ID = "imgAdd"
        button.ToolTip = "Add Item"
        result = button
        Return result
    End Function

    ''' <summary>
    ''' Builds the footer clear button "ImageButton4". Unlike the add button it stays visible, and
    ''' it bubbles CommandName "ClearTxt" to ItemCommand with no CommandArgument.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control361() As System.Web.UI.WebControls.ImageButton
        Dim result As System.Web.UI.WebControls.ImageButton
        Dim button As New System.Web.UI.WebControls.ImageButton()
        button.TemplateControl = Me
        button.ApplyStyleSheetSkin(Me)
        button.ImageUrl = "../Img/Clear.png"
        CType(button, System.Web.UI.IAttributeAccessor).SetAttribute("Style", "padding: 1px")
        button.CommandName = "ClearTxt"
        button.CssClass = "NewButton nd"
        button.ID = "ImageButton4"
        button.ToolTip = "Clear"
        result = button
        Return result
    End Function

    ''' <summary>
    ''' Footer template builder, called once when the repeater creates its footer. It writes the
    ''' footer row's tr and td tags as literal text around the server controls. The cells hold: the
    ''' serial label; the ID select and its hidden type; the card-ID input with two hidden fields;
    ''' the upload panel and file-name field; and the hidden item number with the add and clear
    ''' buttons. The final literal also closes the table. The footer markup and the markup emitted
    ''' before the rows must therefore stay in step whenever either is edited.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControl__control347(ByVal container As System.Web.UI.Control)
        Dim slnoLabel As System.Web.UI.HtmlControls.HtmlGenericControl
        Dim addButton, clearButton As System.Web.UI.WebControls.ImageButton
        Dim idSelect As System.Web.UI.HtmlControls.HtmlSelect
        Dim idTypeHidden As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim cardIdText As System.Web.UI.HtmlControls.HtmlInputText
        Dim cardIdHidden, doCodeHidden As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim uploadPanel As System.Web.UI.UpdatePanel
        Dim fileNameHidden, itemSlnoHidden As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim parser As System.Web.UI.IParserAccessor = container
        ' The tr and td tags here are plain literal text, not server controls, so server code
        ' cannot reach the footer cells, only the controls placed inside them.
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                            <tr bgcolor=""#f0efef"">" & vbCrLf & "                                                <td style=""width: 5%;"">" & vbCrLf & "                                                    "))
        slnoLabel = __BuildControl__control348()
        parser.AddParsedSubObject(slnoLabel)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                </td>" & vbCrLf & vbCrLf & "                                                <td>" & vbCrLf & "                                                    "))
        idSelect = __BuildControl__control349()
        parser.AddParsedSubObject(idSelect)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                    "))
        idTypeHidden = __BuildControl__control350()
        parser.AddParsedSubObject(idTypeHidden)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                </td>" & vbCrLf & "                                                <td>" & vbCrLf & "                                                    "))
        cardIdText = __BuildControl__control351()
        parser.AddParsedSubObject(cardIdText)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                    "))
        cardIdHidden = __BuildControl__control352()
        parser.AddParsedSubObject(cardIdHidden)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                    "))
        doCodeHidden = __BuildControl__control353()
        parser.AddParsedSubObject(doCodeHidden)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                </td>" & vbCrLf & "                                                <td style=""width: 9%;"">" & vbCrLf & "                                                 " & vbCrLf & "                                                    "))
        uploadPanel = __BuildControl__control354()
        parser.AddParsedSubObject(uploadPanel)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                    "))
        fileNameHidden = __BuildControl__control358()
        parser.AddParsedSubObject(fileNameHidden)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                </td>" & vbCrLf & "                                                <td class='' style=""width: 5%; text-align: center;"">" & vbCrLf & "                                                    "))
        itemSlnoHidden = __BuildControl__control359()
        parser.AddParsedSubObject(itemSlnoHidden)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                    "))
        addButton = __BuildControl__control360()
        parser.AddParsedSubObject(addButton)
        ' Inserts the markup between the add and clear buttons from the page's resource block
        ' instead of from an inline string. Its text is not visible in this code, but it renders
        ' at this exact position.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(73445, 419, True))
        clearButton = __BuildControl__control361()
        parser.AddParsedSubObject(clearButton)
        ' This literal closes the footer cell, the footer row and the table itself. Only this
        ' literal closes the table.
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                </td>" & vbCrLf & "                                            </tr>" & vbCrLf & "                                            </table>" & vbCrLf & "                                        "))
    End Sub

    ''' <summary>
    ''' Builds the rptdocuments repeater and stores it in the page field. The header, item and
    ''' footer templates each point at a builder method. The repeater runs the item builder once per
    ''' bound record and the header and footer builders once each, so controls inside those
    ''' templates exist only after the repeater builds its items.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlrptdocuments() As System.Web.UI.WebControls.Repeater
        Dim result As System.Web.UI.WebControls.Repeater
        Dim repeater As New System.Web.UI.WebControls.Repeater()
        rptdocuments = repeater
        repeater.TemplateControl = Me
        repeater.HeaderTemplate = New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf __BuildControl__control320))
        repeater.ItemTemplate = New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf __BuildControl__control321))
        repeater.FooterTemplate = New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf __BuildControl__control347))
        repeater.ID = "rptdocuments"
        ' Visible is set explicitly to True, so the repeater renders unless server code hides it
        ' later.
        repeater.Visible = True
        result = repeater
        Return result
    End Function

    ''' <summary>
    ''' Creates the one list item for chktoken, with Value set to an empty string and no Text.
    ''' ListItem.Text falls back to Value when no text was given, so the checkbox renders with an
    ''' empty label and posts an empty value.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control363() As System.Web.UI.WebControls.ListItem
        Dim result As System.Web.UI.WebControls.ListItem
        Dim item As New System.Web.UI.WebControls.ListItem()
        item.Value = ""
        result = item
        Return result
    End Function

    ''' <summary>
    ''' Adds that single blank item, so chktoken starts with exactly one checkbox before any code
    ''' adds more items or rebinds the list.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControl__control362(ByVal items As System.Web.UI.WebControls.ListItemCollection)
        Dim item As System.Web.UI.WebControls.ListItem = __BuildControl__control363()
        items.Add(item)
    End Sub

    ''' <summary>
    ''' Builds the CheckBoxList "chktoken", stores it in the page field, applies the theme skin, and
    ''' fills it with its single starting item.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlchktoken() As System.Web.UI.WebControls.CheckBoxList
        Dim result As System.Web.UI.WebControls.CheckBoxList
        Dim checkList As New System.Web.UI.WebControls.CheckBoxList()
        chktoken = checkList
        checkList.TemplateControl = Me
        checkList.ApplyStyleSheetSkin(Me)
        checkList.ID = "chktoken"
        __BuildControl__control362(checkList.Items)
        result = checkList
        Return result
    End Function

    ''' <summary>
    ''' Builds the bold label "lblStaffCompany" and stores it in the page field. Its only child is a
    ''' whitespace literal, so setting InnerText or InnerHtml on the server replaces that child with
    ''' the company text.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControllblStaffCompany() As System.Web.UI.HtmlControls.HtmlGenericControl
        Dim result As System.Web.UI.HtmlControls.HtmlGenericControl
        Dim label As New System.Web.UI.HtmlControls.HtmlGenericControl("label")
        lblStaffCompany = label
        label.TemplateControl = Me
        label.ID = "lblStaffCompany"
        CType(label, System.Web.UI.IAttributeAccessor).SetAttribute("style", "font-weight: bold;")
        Dim parser As System.Web.UI.IParserAccessor = label
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                "))
        result = label
        Return result
    End Function

    ''' <summary>
    ''' Builds the staff code TextBox. It is stored in the page field before its properties are set.
    ''' Enabled = False renders the input as disabled. Browsers leave disabled inputs out of the
    ''' post, so the value shown comes only from what the server sets and can't be changed by the
    ''' user.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControltxtStaffCode() As System.Web.UI.WebControls.TextBox
        Dim result As System.Web.UI.WebControls.TextBox
        Dim textBox As New System.Web.UI.WebControls.TextBox()
        txtStaffCode = textBox
        textBox.TemplateControl = Me
        textBox.ApplyStyleSheetSkin(Me)
        textBox.ID = "txtStaffCode"
        CType(textBox, System.Web.UI.IAttributeAccessor).SetAttribute("Style", "width: 95%;")
        textBox.Enabled = False
        result = textBox
        Return result
    End Function

    ''' <summary>
    ''' Builds the hidden field "hidScCode" and stores it in the page field. Being an ordinary
    ''' hidden input, its value is posted back whether it was set by the server or in the browser.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlhidScCode() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim result As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim hidden As New System.Web.UI.HtmlControls.HtmlInputHidden()
        hidScCode = hidden
        hidden.TemplateControl = Me
        CType(hidden, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hidScCode"
        result = hidden
        Return result
    End Function

    ''' <summary>
    ''' Builds the hidden field "hidSccDesc" and stores it in the page field. It posts back
    ''' alongside hidScCode on each full postback.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlhidSccDesc() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim result As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim hidden As New System.Web.UI.HtmlControls.HtmlInputHidden()
        hidSccDesc = hidden
        hidden.TemplateControl = Me
        CType(hidden, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hidSccDesc"
        result = hidden
        Return result
    End Function

    ''' <summary>
    ''' Builds the disabled staff age TextBox at 75% width. Like the other staff fields, it is
    ''' display-only because disabled inputs are not posted.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControltxtStaffAge() As System.Web.UI.WebControls.TextBox
        Dim result As System.Web.UI.WebControls.TextBox
        Dim textBox As New System.Web.UI.WebControls.TextBox()
        txtStaffAge = textBox
        textBox.TemplateControl = Me
        textBox.ApplyStyleSheetSkin(Me)
        textBox.ID = "txtStaffAge"
        CType(textBox, System.Web.UI.IAttributeAccessor).SetAttribute("Style", "width:75%;")
        textBox.Enabled = False
        result = textBox
        Return result
    End Function

    ''' <summary>
    ''' Builds the disabled staff name TextBox at 85% width, display-only for the same reason.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControltxtStaffName() As System.Web.UI.WebControls.TextBox
        Dim result As System.Web.UI.WebControls.TextBox
        Dim textBox As New System.Web.UI.WebControls.TextBox()
        txtStaffName = textBox
        textBox.TemplateControl = Me
        textBox.ApplyStyleSheetSkin(Me)
        textBox.ID = "txtStaffName"
        CType(textBox, System.Web.UI.IAttributeAccessor).SetAttribute("Style", "width: 85%;")
        textBox.Enabled = False
        result = textBox
        Return result
    End Function

    ''' <summary>
    ''' Builds the disabled staff date-of-joining TextBox. No date format or validation is applied
    ''' here, so it shows whatever text the server assigns.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControltxtStaffDoj() As System.Web.UI.WebControls.TextBox
        Dim result As System.Web.UI.WebControls.TextBox
        Dim textBox As New System.Web.UI.WebControls.TextBox()
        txtStaffDoj = textBox
        textBox.TemplateControl = Me
        textBox.ApplyStyleSheetSkin(Me)
        textBox.ID = "txtStaffDoj"
        CType(textBox, System.Web.UI.IAttributeAccessor).SetAttribute("Style", "width: 75%;")
        textBox.Enabled = False
        result = textBox
        Return result
    End Function

    ''' <summary>
    ''' Builds the disabled staff designation TextBox at 95% width.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControltxtStaffDesignation() As System.Web.UI.WebControls.TextBox
        Dim result As System.Web.UI.WebControls.TextBox
        Dim textBox As New System.Web.UI.WebControls.TextBox()
        txtStaffDesignation = textBox
        textBox.TemplateControl = Me
        textBox.ApplyStyleSheetSkin(Me)
        textBox.ID = "txtStaffDesignation"
        CType(textBox, System.Web.UI.IAttributeAccessor).SetAttribute("Style", "width: 95%;")
        textBox.Enabled = False
        result = textBox
        Return result
    End Function

    ''' <summary>
    ''' Builds the disabled staff department TextBox at 95% width, the last of the display-only
    ''' staff fields.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControltxtStaffDepartment() As System.Web.UI.WebControls.TextBox
        Dim result As System.Web.UI.WebControls.TextBox
        Dim textBox As New System.Web.UI.WebControls.TextBox()
        txtStaffDepartment = textBox
        textBox.TemplateControl = Me
        textBox.ApplyStyleSheetSkin(Me)
        textBox.ID = "txtStaffDepartment"
        CType(textBox, System.Web.UI.IAttributeAccessor).SetAttribute("Style", "width: 95%;")
        textBox.Enabled = False
        result = textBox
        Return result
    End Function

    ''' <summary>
    ''' Builds the reason TextBox, the only staff-area text box left enabled, so it is the one the
    ''' user actually fills in and posts back. MaxLength 100 renders as a maxlength attribute, which
    ''' only the browser enforces. The "Mandatory" class is just a CSS marker; no server-side check
    ''' is attached here.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControltxtreason() As System.Web.UI.WebControls.TextBox
        Dim result As System.Web.UI.WebControls.TextBox
        Dim textBox As New System.Web.UI.WebControls.TextBox()
        txtreason = textBox
        textBox.TemplateControl = Me
        textBox.ApplyStyleSheetSkin(Me)
        textBox.ID = "txtreason"
        CType(textBox, System.Web.UI.IAttributeAccessor).SetAttribute("Style", "width: 85%;")
        textBox.MaxLength = 100
        CType(textBox, System.Web.UI.IAttributeAccessor).SetAttribute("class", "Mandatory")
        result = textBox
        Return result
    End Function

    ''' <summary>
    ''' Creates a list item with Text "--Select--" and no Value. ListItem.Value falls back to Text
    ''' when no value was given, so selecting this entry posts "--Select--" as its value. Code that
    ''' tests for "nothing chosen" must compare against that string.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control365() As System.Web.UI.WebControls.ListItem
        Dim result As System.Web.UI.WebControls.ListItem
        Dim item As New System.Web.UI.WebControls.ListItem()
        item.Text = "--Select--"
        result = item
        Return result
    End Function

    ''' <summary>
    ''' Adds the "--Select--" placeholder as the first entry of whichever item collection it is
    ''' given.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControl__control364(ByVal items As System.Web.UI.WebControls.ListItemCollection)
        Dim item As System.Web.UI.WebControls.ListItem = __BuildControl__control365()
        items.Add(item)
    End Sub
End Class
End Namespace
