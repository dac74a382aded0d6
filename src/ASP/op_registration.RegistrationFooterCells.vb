Imports System.Web.UI
Imports System.Web.UI.HtmlControls

Namespace ASP
Partial Public Class op_registration_aspx
    Inherits Global.Registration

    ''' <summary>
    ''' Builds the server-side controls for one footer table row: __BuildControl__control41 places
    ''' the row produced by __BuildControl__control42 inside a caller-supplied container, and
    ''' __BuildControl__control43 fills that row's cells in a fixed column order. Most cell builders
    ''' here create a fixed-width td holding one visible text box followed by hidden inputs. Each of
    ''' those children comes from its own small function and is appended through IParserAccessor, so
    ''' call order is render order. Whitespace LiteralControls between children keep the emitted
    ''' markup indented but do not change layout. Every element gets a fixed string ID, and any
    ''' lookup by ID has to use exactly the spelling written here.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Sub __BuildControl__control43(ByVal cells As HtmlTableCellCollection)
        ' Cells are appended in call order. The cell from __BuildControl__control44 becomes index
        ' 0 of row.Cells and the one from __BuildControl__control125 becomes index 14. Swapping
        ' any two builder/Add pairs swaps the rendered columns and moves any positional index into
        ' row.Cells.
        Dim cell1 As HtmlTableCell = Me.__BuildControl__control44()
        cells.Add(cell1)
        ' These six are declared without initializers, but each is assigned just before its Add
        ' call below, so Add never receives an unassigned variable.
        Dim cell10, cell11, cell12, cell13, cell14, cell15 As HtmlTableCell
        Dim cell2 As HtmlTableCell = Me.__BuildControl__control46()
        cells.Add(cell2)
        Dim cell3 As HtmlTableCell = Me.__BuildControl__control48()
        cells.Add(cell3)
        Dim cell4 As HtmlTableCell = Me.__BuildControl__control50()
        cells.Add(cell4)
        Dim cell5 As HtmlTableCell = Me.__BuildControl__control52()
        cells.Add(cell5)
        Dim cell6 As HtmlTableCell = Me.__BuildControl__control54()
        cells.Add(cell6)
        Dim cell7 As HtmlTableCell = Me.__BuildControl__control56()
        cells.Add(cell7)
        Dim cell8 As HtmlTableCell = Me.__BuildControl__control65()
        cells.Add(cell8)
        Dim cell9 As HtmlTableCell = Me.__BuildControl__control73()
        cells.Add(cell9)
        cell10 = Me.__BuildControl__control81()
        cells.Add(cell10)
        cell11 = Me.__BuildControl__control110()
        cells.Add(cell11)
        cell12 = Me.__BuildControl__control116()
        cells.Add(cell12)
        cell13 = Me.__BuildControl__control121()
        cells.Add(cell13)
        cell14 = Me.__BuildControl__control123()
        cells.Add(cell14)
        cell15 = Me.__BuildControl__control125()
        ' This is the fifteenth and last column. Appending a new column after this line keeps
        ' every existing column at its current index.
        cells.Add(cell15)
    End Sub

    ''' <summary>
    ''' Returns a fully populated row: the cells are added into row.Cells before the row is handed
    ''' back, so the caller never receives an empty or partly built row.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control42() As HtmlTableRow
        Dim result As HtmlTableRow
        Dim row As HtmlTableRow = New HtmlTableRow()
        ' Links the row to this page as its template control before any child cells are attached.
        row.TemplateControl = Me
        ' The row's server ID; any FindControl-style lookup must match this exact spelling,
        ' "rwSeleceted".
        row.ID = "rwSeleceted"
        ' row.Cells is passed by reference to the collection itself, so __BuildControl__control43
        ' appends straight into the row and nothing has to be copied back.
        Me.__BuildControl__control43(row.Cells)
        result = row
        Return result
    End Function

    ''' <summary>
    ''' Inserts the footer row into the given container between two whitespace literals, so the
    ''' rendered tr sits on its own indented line.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Sub __BuildControl__control41(ByVal container As Control)
        Dim row As HtmlTableRow
        ' Every System.Web.UI.Control implements IParserAccessor, so this cast holds for any
        ' container passed in. AddParsedSubObject then appends children in the order called.
        Dim parser As IParserAccessor = container
        ' Leading literal: a line break plus indentation emitted before the tr. It affects only
        ' the markup text, not the table layout.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    "))
        row = Me.__BuildControl__control42()
        parser.AddParsedSubObject(row)
        ' Trailing literal after the row, keeping the closing markup of the container on its own
        ' line.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
    End Sub

    ''' <summary>
    ''' Builds an empty td two percent wide with no child controls, unlike the other cell builders,
    ''' which each hold a text box and hidden inputs.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control130() As HtmlTableCell
        Dim result As HtmlTableCell
        Dim cell As HtmlTableCell = New HtmlTableCell("td")
        ' The style is set as a raw attribute through IAttributeAccessor, so it reaches the
        ' rendered tag as style="width: 2%;".
        CType(cell, IAttributeAccessor).SetAttribute("style", "width: 2%;")
        result = cell
        Return result
    End Function

    ''' <summary>
    ''' Builds the visible department text box that __BuildControl__control131 pairs with the
    ''' hdndpcode hidden field.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control132() As HtmlInputText
        Dim result As HtmlInputText
        Dim input As HtmlInputText = New HtmlInputText()
        CType(input, IAttributeAccessor).SetAttribute("type", "text")
        input.ID = "txtdepartment"
        ' The Mandatoryinpage class appears on the department, doctor, session, time/token and
        ' consult fee boxes, but not on the consulting room, advance fee or special fee boxes. A
        ' class selector on it therefore matches only those five.
        CType(input, IAttributeAccessor).SetAttribute("class", "input_allocate4 nd Mandatoryinpage")
        CType(input, IAttributeAccessor).SetAttribute("style", "width:91%")
        ' The value starts as an empty string, so each freshly built box renders blank until a
        ' posted value replaces it.
        input.Value = ""
        ' Turning autocomplete off stops the browser from offering earlier entries in this box.
        CType(input, IAttributeAccessor).SetAttribute("autocomplete", "off")
        result = input
        Return result
    End Function

    ''' <summary>
    ''' Hidden companion to txtdepartment; it travels with the form submission but is not shown.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control133() As HtmlInputHidden
        Dim result As HtmlInputHidden
        Dim hidden As HtmlInputHidden = New HtmlInputHidden()
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hdndpcode"
        ' This is the only hidden field in this code whose Value is set explicitly; the others
        ' leave Value as constructed.
        hidden.Value = ""
        result = hidden
        Return result
    End Function

    ''' <summary>
    ''' Assembles the department column: a 10%-wide td containing txtdepartment, then hdndpcode,
    ''' separated by indentation literals.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control131() As HtmlTableCell
        Dim result As HtmlTableCell
        Dim cell As HtmlTableCell = New HtmlTableCell("td")
        CType(cell, IAttributeAccessor).SetAttribute("style", "width: 10%;")
        Dim textInput As HtmlInputText
        Dim hidden1 As HtmlInputHidden
        ' Children are appended through the cell's IParserAccessor in call order, and that order
        ' is the order they appear inside the td.
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            "))
        ' The text box goes in first, so it renders before its hidden companion. Swapping these
        ' blocks swaps their order in the markup, not their visible layout.
        textInput = Me.__BuildControl__control132()
        parser.AddParsedSubObject(textInput)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            "))
        hidden1 = Me.__BuildControl__control133()
        parser.AddParsedSubObject(hidden1)
        ' The last literal is one indentation level shallower, which lines up the closing td tag
        ' with its opening tag.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                        "))
        result = cell
        Return result
    End Function

    ''' <summary>
    ''' Builds the visible doctor text box, paired in __BuildControl__control134 with two hidden
    ''' fields.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control135() As HtmlInputText
        Dim result As HtmlInputText
        Dim input As HtmlInputText = New HtmlInputText()
        CType(input, IAttributeAccessor).SetAttribute("type", "text")
        input.ID = "txtDoctor"
        CType(input, IAttributeAccessor).SetAttribute("class", "input_allocate4 nd Mandatoryinpage")
        CType(input, IAttributeAccessor).SetAttribute("autocomplete", "off")
        ' Unlike txtdepartment, no Value is assigned here, so the box starts with whatever the
        ' control holds by default.
        CType(input, IAttributeAccessor).SetAttribute("style", "width:91%")
        result = input
        Return result
    End Function

    ''' <summary>
    ''' First doctor hidden field, hdfFootDoctor, with no value assigned here.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control136() As HtmlInputHidden
        Dim result As HtmlInputHidden
        Dim hidden As HtmlInputHidden = New HtmlInputHidden()
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hdfFootDoctor"
        result = hidden
        Return result
    End Function

    ''' <summary>
    ''' Second doctor hidden field, hidFootDoCode, with no value assigned here.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control137() As HtmlInputHidden
        Dim result As HtmlInputHidden
        Dim hidden As HtmlInputHidden = New HtmlInputHidden()
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hidFootDoCode"
        result = hidden
        Return result
    End Function

    ''' <summary>
    ''' Doctor column: a 10% td holding txtDoctor, hdfFootDoctor and hidFootDoCode in that order,
    ''' each on its own indented line.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control134() As HtmlTableCell
        Dim result As HtmlTableCell
        Dim cell As HtmlTableCell = New HtmlTableCell("td")
        CType(cell, IAttributeAccessor).SetAttribute("style", "width: 10%;")
        Dim textInput As HtmlInputText
        Dim hidden1, hidden2 As HtmlInputHidden
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            "))
        textInput = Me.__BuildControl__control135()
        parser.AddParsedSubObject(textInput)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            "))
        hidden1 = Me.__BuildControl__control136()
        parser.AddParsedSubObject(hidden1)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            "))
        hidden2 = Me.__BuildControl__control137()
        parser.AddParsedSubObject(hidden2)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                        "))
        result = cell
        Return result
    End Function

    ''' <summary>
    ''' Builds the visible session text box, which __BuildControl__control138 follows with four
    ''' hidden fields.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control139() As HtmlInputText
        Dim result As HtmlInputText
        Dim input As HtmlInputText = New HtmlInputText()
        CType(input, IAttributeAccessor).SetAttribute("type", "text")
        input.ID = "txtSession"
        CType(input, IAttributeAccessor).SetAttribute("class", "input_allocate4 nd Mandatoryinpage")
        CType(input, IAttributeAccessor).SetAttribute("autocomplete", "off")
        CType(input, IAttributeAccessor).SetAttribute("style", "width:91%")
        result = input
        Return result
    End Function

    ''' <summary>
    ''' First of the four session hidden fields: hdfSession.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control140() As HtmlInputHidden
        Dim result As HtmlInputHidden
        Dim hidden As HtmlInputHidden = New HtmlInputHidden()
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hdfSession"
        result = hidden
        Return result
    End Function

    ''' <summary>
    ''' Second session hidden field: hidFootSession.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control141() As HtmlInputHidden
        Dim result As HtmlInputHidden
        Dim hidden As HtmlInputHidden = New HtmlInputHidden()
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hidFootSession"
        result = hidden
        Return result
    End Function

    ''' <summary>
    ''' Third session hidden field: hdffootSessionCode, with a lower-case "f" in "foot" as spelled.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control142() As HtmlInputHidden
        Dim result As HtmlInputHidden
        Dim hidden As HtmlInputHidden = New HtmlInputHidden()
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hdffootSessionCode"
        result = hidden
        Return result
    End Function

    ''' <summary>
    ''' Fourth session hidden field: hidfootpd_code.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control143() As HtmlInputHidden
        Dim result As HtmlInputHidden
        Dim hidden As HtmlInputHidden = New HtmlInputHidden()
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hidfootpd_code"
        result = hidden
        Return result
    End Function

    ''' <summary>
    ''' Session column: a 10% td with five children in this order: txtSession, hdfSession,
    ''' hidFootSession, hdffootSessionCode, hidfootpd_code.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control138() As HtmlTableCell
        Dim result As HtmlTableCell
        Dim cell As HtmlTableCell = New HtmlTableCell("td")
        CType(cell, IAttributeAccessor).SetAttribute("style", "width: 10%;")
        Dim textInput As HtmlInputText
        ' One declaration per hidden field. Adding a fifth field means adding a variable here and
        ' a matching build/add pair below.
        Dim hidden1, hidden2, hidden3, hidden4 As HtmlInputHidden
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            "))
        textInput = Me.__BuildControl__control139()
        parser.AddParsedSubObject(textInput)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            "))
        hidden1 = Me.__BuildControl__control140()
        parser.AddParsedSubObject(hidden1)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            "))
        hidden2 = Me.__BuildControl__control141()
        parser.AddParsedSubObject(hidden2)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            "))
        hidden3 = Me.__BuildControl__control142()
        parser.AddParsedSubObject(hidden3)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            "))
        hidden4 = Me.__BuildControl__control143()
        parser.AddParsedSubObject(hidden4)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                        "))
        result = cell
        Return result
    End Function

    ''' <summary>
    ''' Builds the consulting-room text box. It is optional as far as its class list shows (no
    ''' Mandatoryinpage) and is slightly wider, at 94% against 91% for the boxes before it.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control145() As HtmlInputText
        Dim result As HtmlInputText
        Dim input As HtmlInputText = New HtmlInputText()
        CType(input, IAttributeAccessor).SetAttribute("type", "text")
        input.ID = "txtConsultingRoom"
        input.Value = ""
        CType(input, IAttributeAccessor).SetAttribute("class", "input_allocate4 nd")
        CType(input, IAttributeAccessor).SetAttribute("autocomplete", "off")
        CType(input, IAttributeAccessor).SetAttribute("style", "width:94%")
        result = input
        Return result
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control146() As HtmlInputHidden
        Dim result As HtmlInputHidden
        Dim hidden As HtmlInputHidden = New HtmlInputHidden()
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        ' First consulting-room hidden field: hdfFootConsultingRoom.
        hidden.ID = "hdfFootConsultingRoom"
        result = hidden
        Return result
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control147() As HtmlInputHidden
        Dim result As HtmlInputHidden
        Dim hidden As HtmlInputHidden = New HtmlInputHidden()
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        ' Second consulting-room hidden field: hidFootConRoomCode.
        hidden.ID = "hidFootConRoomCode"
        result = hidden
        Return result
    End Function

    ''' <summary>
    ''' Consulting-room column: a 10% td holding txtConsultingRoom, then its two hidden fields.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control144() As HtmlTableCell
        Dim result As HtmlTableCell
        Dim cell As HtmlTableCell = New HtmlTableCell("td")
        CType(cell, IAttributeAccessor).SetAttribute("style", "width: 10%;")
        Dim textInput As HtmlInputText
        Dim hidden1, hidden2 As HtmlInputHidden
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            "))
        textInput = Me.__BuildControl__control145()
        parser.AddParsedSubObject(textInput)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            "))
        hidden1 = Me.__BuildControl__control146()
        parser.AddParsedSubObject(hidden1)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            "))
        hidden2 = Me.__BuildControl__control147()
        parser.AddParsedSubObject(hidden2)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                        "))
        result = cell
        Return result
    End Function

    ''' <summary>
    ''' Builds the time-or-token text box; its contents are right-aligned to match the right-aligned
    ''' cell built in __BuildControl__control148.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control149() As HtmlInputText
        Dim result As HtmlInputText
        Dim input As HtmlInputText = New HtmlInputText()
        CType(input, IAttributeAccessor).SetAttribute("type", "text")
        input.ID = "txtTimeOrToken"
        input.Value = ""
        CType(input, IAttributeAccessor).SetAttribute("class", "input_allocate3 nd Mandatoryinpage")
        ' Rendered as maxlength="4". The browser then accepts "1234" but ignores a fifth
        ' keystroke. This is a limit in the page only.
        input.MaxLength = 4
        CType(input, IAttributeAccessor).SetAttribute("style", "width:91%;text-align: right;")
        result = input
        Return result
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control150() As HtmlInputHidden
        Dim result As HtmlInputHidden
        Dim hidden As HtmlInputHidden = New HtmlInputHidden()
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        ' First time/token hidden field: hidFootTimeOrToken.
        hidden.ID = "hidFootTimeOrToken"
        result = hidden
        Return result
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control151() As HtmlInputHidden
        Dim result As HtmlInputHidden
        Dim hidden As HtmlInputHidden = New HtmlInputHidden()
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        ' Second time/token hidden field: hidFoottoken.
        hidden.ID = "hidFoottoken"
        result = hidden
        Return result
    End Function

    ''' <summary>
    ''' Time/token column: a 9% td, right-aligned, with txtTimeOrToken and then its two hidden
    ''' fields.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control148() As HtmlTableCell
        Dim result As HtmlTableCell
        Dim cell As HtmlTableCell = New HtmlTableCell("td")
        CType(cell, IAttributeAccessor).SetAttribute("style", "width: 9%; text-align: right;")
        Dim textInput As HtmlInputText
        Dim hidden1, hidden2 As HtmlInputHidden
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            "))
        textInput = Me.__BuildControl__control149()
        parser.AddParsedSubObject(textInput)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            "))
        hidden1 = Me.__BuildControl__control150()
        parser.AddParsedSubObject(hidden1)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            "))
        hidden2 = Me.__BuildControl__control151()
        parser.AddParsedSubObject(hidden2)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                        "))
        result = cell
        Return result
    End Function

    ''' <summary>
    ''' Builds the consultation fee box, starting at "0.00" so the field posts a numeric-looking
    ''' string even if the user never edits it.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control153() As HtmlInputText
        Dim result As HtmlInputText
        Dim input As HtmlInputText = New HtmlInputText()
        CType(input, IAttributeAccessor).SetAttribute("type", "text")
        input.ID = "txtConsultFee"
        input.Value = "0.00"
        ' An inline key handler that returns false cancels the keystroke, so NumbersOnly's return
        ' value decides which keys reach the box.
        CType(input, IAttributeAccessor).SetAttribute("onkeypress", "return NumbersOnly(event);")
        ' This is the longest class list in the row and includes consltryt, which no other box
        ' here carries; usreditright and disctxt are shared with the advance and special fee
        ' boxes.
        CType(input, IAttributeAccessor).SetAttribute("class", "input_allocate3 nd Mandatoryinpage usreditright disctxt consltryt")
        CType(input, IAttributeAccessor).SetAttribute("style", "width:90%;text-align: right;")
        ' Focusing the box selects its whole text, so typing 150 replaces "0.00" instead of being
        ' inserted into it.
        CType(input, IAttributeAccessor).SetAttribute("onfocus", "$(this).select()")
        result = input
        Return result
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control154() As HtmlInputHidden
        Dim result As HtmlInputHidden
        Dim hidden As HtmlInputHidden = New HtmlInputHidden()
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        ' First consult fee hidden field: hidFootConsultFee.
        hidden.ID = "hidFootConsultFee"
        result = hidden
        Return result
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control155() As HtmlInputHidden
        Dim result As HtmlInputHidden
        Dim hidden As HtmlInputHidden = New HtmlInputHidden()
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        ' Second consult fee hidden field: hidFootcondacode.
        hidden.ID = "hidFootcondacode"
        result = hidden
        Return result
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control156() As HtmlInputHidden
        Dim result As HtmlInputHidden
        Dim hidden As HtmlInputHidden = New HtmlInputHidden()
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        ' Third consult fee hidden field: hidFootcondccode.
        hidden.ID = "hidFootcondccode"
        result = hidden
        Return result
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control157() As HtmlInputHidden
        Dim result As HtmlInputHidden
        Dim hidden As HtmlInputHidden = New HtmlInputHidden()
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        ' Fourth consult fee hidden field: hidFooterFeesFlag.
        hidden.ID = "hidFooterFeesFlag"
        result = hidden
        Return result
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control158() As HtmlInputHidden
        Dim result As HtmlInputHidden
        Dim hidden As HtmlInputHidden = New HtmlInputHidden()
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        ' Fifth consult fee hidden field: hidFootFirstConFeeType.
        hidden.ID = "hidFootFirstConFeeType"
        result = hidden
        Return result
    End Function

    ''' <summary>
    ''' Consult fee column: an 8% right-aligned td with six children, txtConsultFee followed by five
    ''' hidden fields in the order they are built below.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control152() As HtmlTableCell
        Dim result As HtmlTableCell
        Dim cell As HtmlTableCell = New HtmlTableCell("td")
        CType(cell, IAttributeAccessor).SetAttribute("style", "width: 8%; text-align: right;")
        Dim textInput As HtmlInputText
        Dim hidden1, hidden2, hidden3, hidden4, hidden5 As HtmlInputHidden
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            "))
        textInput = Me.__BuildControl__control153()
        parser.AddParsedSubObject(textInput)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            "))
        hidden1 = Me.__BuildControl__control154()
        parser.AddParsedSubObject(hidden1)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            "))
        hidden2 = Me.__BuildControl__control155()
        parser.AddParsedSubObject(hidden2)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            "))
        hidden3 = Me.__BuildControl__control156()
        parser.AddParsedSubObject(hidden3)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            "))
        hidden4 = Me.__BuildControl__control157()
        parser.AddParsedSubObject(hidden4)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            "))
        hidden5 = Me.__BuildControl__control158()
        parser.AddParsedSubObject(hidden5)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                        "))
        result = cell
        Return result
    End Function

    ''' <summary>
    ''' Builds the advance fee box. It has the same "0.00" start, key filter and select-on-focus as
    ''' the consult fee box, but lacks the Mandatoryinpage and consltryt classes and is 93% wide.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control160() As HtmlInputText
        Dim result As HtmlInputText
        Dim input As HtmlInputText = New HtmlInputText()
        CType(input, IAttributeAccessor).SetAttribute("type", "text")
        input.ID = "txtAdvFee"
        input.Value = "0.00"
        CType(input, IAttributeAccessor).SetAttribute("onkeypress", "return NumbersOnly(event);")
        CType(input, IAttributeAccessor).SetAttribute("class", "input_allocate4 nd usreditright disctxt")
        CType(input, IAttributeAccessor).SetAttribute("style", "width:93%;text-align: right;")
        CType(input, IAttributeAccessor).SetAttribute("onfocus", "$(this).select()")
        result = input
        Return result
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control161() As HtmlInputHidden
        Dim result As HtmlInputHidden
        Dim hidden As HtmlInputHidden = New HtmlInputHidden()
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        ' First advance fee hidden field: hidFootAdvFee.
        hidden.ID = "hidFootAdvFee"
        result = hidden
        Return result
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control162() As HtmlInputHidden
        Dim result As HtmlInputHidden
        Dim hidden As HtmlInputHidden = New HtmlInputHidden()
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        ' Second advance fee hidden field: hidFootadvdacode.
        hidden.ID = "hidFootadvdacode"
        result = hidden
        Return result
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control163() As HtmlInputHidden
        Dim result As HtmlInputHidden
        Dim hidden As HtmlInputHidden = New HtmlInputHidden()
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        ' Third advance fee hidden field: hidFootadvdccode.
        hidden.ID = "hidFootadvdccode"
        result = hidden
        Return result
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control164() As HtmlInputHidden
        Dim result As HtmlInputHidden
        Dim hidden As HtmlInputHidden = New HtmlInputHidden()
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        ' Fourth advance fee hidden field: hidFootAdvTaxAmt.
        hidden.ID = "hidFootAdvTaxAmt"
        result = hidden
        Return result
    End Function

    ''' <summary>
    ''' Advance fee column: an 8% right-aligned td holding txtAdvFee and then its four hidden fields
    ''' in build order.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control159() As HtmlTableCell
        Dim result As HtmlTableCell
        Dim cell As HtmlTableCell = New HtmlTableCell("td")
        CType(cell, IAttributeAccessor).SetAttribute("style", "width: 8%; text-align: right;")
        Dim textInput As HtmlInputText
        Dim hidden1, hidden2, hidden3, hidden4 As HtmlInputHidden
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            "))
        textInput = Me.__BuildControl__control160()
        parser.AddParsedSubObject(textInput)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            "))
        hidden1 = Me.__BuildControl__control161()
        parser.AddParsedSubObject(hidden1)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            "))
        hidden2 = Me.__BuildControl__control162()
        parser.AddParsedSubObject(hidden2)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            "))
        hidden3 = Me.__BuildControl__control163()
        parser.AddParsedSubObject(hidden3)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            "))
        hidden4 = Me.__BuildControl__control164()
        parser.AddParsedSubObject(hidden4)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                        "))
        result = cell
        Return result
    End Function

    ''' <summary>
    ''' Builds the special fee box, matching the advance fee box in its initial "0.00", key filter,
    ''' focus selection, class list and 93% width.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control166() As HtmlInputText
        Dim result As HtmlInputText
        Dim input As HtmlInputText = New HtmlInputText()
        CType(input, IAttributeAccessor).SetAttribute("type", "text")
        input.ID = "txtSpecialFee"
        input.Value = "0.00"
        ' As with the other fee boxes, returning NumbersOnly's result lets that function reject a
        ' keystroke by returning false.
        CType(input, IAttributeAccessor).SetAttribute("onkeypress", "return NumbersOnly(event);")
        CType(input, IAttributeAccessor).SetAttribute("class", "input_allocate4 nd usreditright disctxt")
        CType(input, IAttributeAccessor).SetAttribute("style", "width:93%;text-align: right;")
        CType(input, IAttributeAccessor).SetAttribute("onfocus", "$(this).select()")
        result = input
        Return result
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control167() As HtmlInputHidden
        Dim result As HtmlInputHidden
        Dim hidden As HtmlInputHidden = New HtmlInputHidden()
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        ' Hidden field hidFootSpecialFee, with no value assigned here.
        hidden.ID = "hidFootSpecialFee"
        result = hidden
        Return result
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control168() As HtmlInputHidden
        Dim result As HtmlInputHidden
        Dim hidden As HtmlInputHidden = New HtmlInputHidden()
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        ' Hidden field hidFootspldacode, with no value assigned here.
        hidden.ID = "hidFootspldacode"
        result = hidden
        Return result
    End Function
End Class
End Namespace
