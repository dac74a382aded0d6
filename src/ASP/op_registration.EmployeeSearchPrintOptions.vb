Option Strict On
Option Explicit On

Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls

Namespace ASP
Partial Public Class op_registration_aspx
    Inherits Global.Registration

    '''<summary>
    '''ddlSearchType control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents ddlSearchType As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''btnShowEmployee control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents btnShowEmployee As Global.System.Web.UI.HtmlControls.HtmlInputButton

    '''<summary>
    '''trBar control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents trBar As Global.System.Web.UI.HtmlControls.HtmlTableRow

    '''<summary>
    '''trCard control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents trCard As Global.System.Web.UI.HtmlControls.HtmlTableRow

    '''<summary>
    '''trBill control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents trBill As Global.System.Web.UI.HtmlControls.HtmlTableRow

    '''<summary>
    '''trDigitalBill control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents trDigitalBill As Global.System.Web.UI.HtmlControls.HtmlTableRow

    '''<summary>
    '''trRecord control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents trRecord As Global.System.Web.UI.HtmlControls.HtmlTableRow

    '''<summary>
    '''UpdatepanelMaster1 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents UpdatepanelMaster1 As Global.System.Web.UI.UpdatePanel

    '''<summary>
    '''lblEDTitle control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblEDTitle As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''divEDTitle control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents divEDTitle As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''trEDRelation control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents trEDRelation As Global.System.Web.UI.HtmlControls.HtmlTableRow

    '''<summary>
    '''txtEDRelation control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtEDRelation As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''txtEDStaff control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtEDStaff As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''txtEDAge control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtEDAge As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''txtEDName control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtEDName As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''txtEDDoj control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtEDDoj As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''txtEDCompany control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtEDCompany As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''txtEDDesignation control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtEDDesignation As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''txtEDDepartment control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtEDDepartment As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Updatepanel6 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Updatepanel6 As Global.System.Web.UI.UpdatePanel

    ''' <summary>
    ''' Builds the "Exact" search option. The Text is what the user sees in the drop-down list; the
    ''' single-letter Value is what the server reads back as SelectedValue after a postback.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control451() As ListItem
        Dim item As ListItem = New ListItem()
        item.Text = "Exact"
        ' Code that branches on the search mode should compare against "X", not against the
        ' displayed caption "Exact", so the caption can change without breaking that code.
        item.Value = "X"
        Return item
    End Function

    ''' <summary>
    ''' Builds the "Start" search option, which the server reads back with the Value "S".
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control452() As ListItem
        Dim item As ListItem = New ListItem()
        item.Text = "Start"
        item.Value = "S"
        Return item
    End Function

    ''' <summary>
    ''' Fills the search-type list in a fixed order. The order of the Add calls sets the option
    ''' order and the zero-based SelectedIndex of each option, so reordering them changes which
    ''' option is selected by default and what any index-based code reads.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control448(ByVal items As ListItemCollection)
        Dim item1 As ListItem = __BuildControl__control449()
        items.Add(item1)
        Dim item2 As ListItem = __BuildControl__control450()
        items.Add(item2)
        ' "Exact" goes in third, at index 2, after the two items built by
        ' __BuildControl__control449 and __BuildControl__control450.
        Dim item3 As ListItem = __BuildControl__control451()
        items.Add(item3)
        ' "Start" goes in last, at index 3. With no Selected flag set here, the first item added
        ' is the one shown by default.
        Dim item4 As ListItem = __BuildControl__control452()
        items.Add(item4)
    End Sub

    ''' <summary>
    ''' Creates the search-type drop-down, sets it up and fills it. The drop-down is then added to
    ''' the employee search row by __BuildControl__control447.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlddlSearchType() As DropDownList
        Dim ctrl As DropDownList = New DropDownList()
        ' The WithEvents field is assigned before any other setup. From then on page code can
        ' reach the control, and any Handles clauses for ddlSearchType attach to this instance.
        ddlSearchType = ctrl
        ctrl.TemplateControl = Me
        ' The page's stylesheet theme skin is applied before the ID and attributes are set, so
        ' values set on the lines below take precedence over the skin.
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "ddlSearchType"
        ' SetAttribute writes the raw style attribute, which is rendered as written. The 70% width
        ' is relative to the table cell the surrounding literal opens.
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width:70%")
        ' The options are added after the control is configured, straight into its Items
        ' collection.
        __BuildControl__control448(ctrl.Items)
        Return ctrl
    End Function

    ''' <summary>
    ''' Creates the "Show" button placed beside the search fields. It renders as an HTML input
    ''' element, not as a WebControls Button.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlbtnShowEmployee() As HtmlInputButton
        Dim ctrl As HtmlInputButton = New HtmlInputButton()
        btnShowEmployee = ctrl
        ctrl.TemplateControl = Me
        ' With type="button", a click does not submit the form on its own. Whatever happens on
        ' click is decided outside this builder.
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "button")
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewButton")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width:100px;height:30px;")
        ctrl.ID = "btnShowEmployee"
        ' For an HtmlInputButton, Value is the caption shown on the button.
        ctrl.Value = "Show"
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds the text cell of the "Patient Label" row. The line break and spaces after the caption
    ''' are kept as they appear in the page markup, so they show up in the rendered HTML.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control454() As HtmlTableCell
        Dim cell As HtmlTableCell = New HtmlTableCell("td")
        CType(cell, IAttributeAccessor).SetAttribute("style", "padding-bottom:10px")
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(New LiteralControl("Patient Label" & vbCrLf & "                                "))
        Return cell
    End Function

    ''' <summary>
    ''' Builds the clickable second cell of the "Patient Label" row. It is centred, and its inline
    ''' style gives it a pointer cursor.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control455() As HtmlTableCell
        Dim cell As HtmlTableCell = New HtmlTableCell("td")
        cell.Align = "center"
        cell.VAlign = "middle"
        CType(cell, IAttributeAccessor).SetAttribute("style", "cursor: pointer;padding-bottom:10px")
        Dim parser As IParserAccessor = cell
        ' The cell's contents are a block of static markup that CreateResourceBasedLiteralControl
        ' reads from the page's string resource, using the given offset and length. That markup
        ' has to be edited in the page markup, not here.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(129916, 293, True))
        Return cell
    End Function

    ''' <summary>
    ''' The Add order fixes the column order: the caption cell on the left, the clickable cell on
    ''' the right.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control453(ByVal cells As HtmlTableCellCollection)
        Dim cell1 As HtmlTableCell = __BuildControl__control454()
        cells.Add(cell1)
        Dim cell2 As HtmlTableCell = __BuildControl__control455()
        cells.Add(cell2)
    End Sub

    ''' <summary>
    ''' Builds the trBar row and stores it in its field. Page code can then show, hide or style the
    ''' row by its ID.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControltrBar() As HtmlTableRow
        Dim row As HtmlTableRow = New HtmlTableRow()
        ' The field is set before the row is filled, which follows the same pattern as every other
        ' builder here.
        trBar = row
        row.TemplateControl = Me
        row.ID = "trBar"
        __BuildControl__control453(row.Cells)
        Return row
    End Function

    ''' <summary>
    ''' Builds the "Registration Card" caption cell. It uses the same padding as the other caption
    ''' cells so the rows line up.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control457() As HtmlTableCell
        Dim cell As HtmlTableCell = New HtmlTableCell("td")
        CType(cell, IAttributeAccessor).SetAttribute("style", "padding-bottom:10px")
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(New LiteralControl("Registration Card" & vbCrLf & "                                "))
        Return cell
    End Function

    ''' <summary>
    ''' Builds the clickable cell of the "Registration Card" row. Its contents come from a
    ''' resource-based literal, as in the other option rows.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control458() As HtmlTableCell
        Dim cell As HtmlTableCell = New HtmlTableCell("td")
        cell.Align = "center"
        cell.VAlign = "middle"
        CType(cell, IAttributeAccessor).SetAttribute("style", "cursor: pointer;padding-bottom:10px")
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(130209, 291, True))
        Return cell
    End Function

    ''' <summary>
    ''' Adds the "Registration Card" cells in caption-then-action order.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control456(ByVal cells As HtmlTableCellCollection)
        Dim cell1 As HtmlTableCell = __BuildControl__control457()
        cells.Add(cell1)
        Dim cell2 As HtmlTableCell = __BuildControl__control458()
        cells.Add(cell2)
    End Sub

    ''' <summary>
    ''' Builds the trCard row and exposes it through the trCard field.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControltrCard() As HtmlTableRow
        Dim row As HtmlTableRow = New HtmlTableRow()
        trCard = row
        row.TemplateControl = Me
        row.ID = "trCard"
        __BuildControl__control456(row.Cells)
        Return row
    End Function

    ''' <summary>
    ''' Builds the "Bill" caption cell.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control460() As HtmlTableCell
        Dim cell As HtmlTableCell = New HtmlTableCell("td")
        CType(cell, IAttributeAccessor).SetAttribute("style", "padding-bottom:10px")
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(New LiteralControl("Bill" & vbCrLf & "                                "))
        Return cell
    End Function

    ''' <summary>
    ''' Builds the clickable cell of the "Bill" row, with contents read from the page resource.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control461() As HtmlTableCell
        Dim cell As HtmlTableCell = New HtmlTableCell("td")
        cell.Align = "center"
        cell.VAlign = "middle"
        CType(cell, IAttributeAccessor).SetAttribute("style", "cursor: pointer;padding-bottom:10px")
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(130500, 289, True))
        Return cell
    End Function

    ''' <summary>
    ''' Adds the "Bill" row's two cells, caption first.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control459(ByVal cells As HtmlTableCellCollection)
        Dim cell1 As HtmlTableCell = __BuildControl__control460()
        cells.Add(cell1)
        Dim cell2 As HtmlTableCell = __BuildControl__control461()
        cells.Add(cell2)
    End Sub

    ''' <summary>
    ''' Builds the trBill row and exposes it through the trBill field.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControltrBill() As HtmlTableRow
        Dim row As HtmlTableRow = New HtmlTableRow()
        trBill = row
        row.TemplateControl = Me
        row.ID = "trBill"
        __BuildControl__control459(row.Cells)
        Return row
    End Function

    ''' <summary>
    ''' Builds the "Digital Bill" caption cell.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control463() As HtmlTableCell
        Dim cell As HtmlTableCell = New HtmlTableCell("td")
        CType(cell, IAttributeAccessor).SetAttribute("style", "padding-bottom:10px")
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(New LiteralControl("Digital Bill" & vbCrLf & "                                "))
        Return cell
    End Function

    ''' <summary>
    ''' Builds the clickable cell of the "Digital Bill" row, with contents read from the page
    ''' resource.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control464() As HtmlTableCell
        Dim cell As HtmlTableCell = New HtmlTableCell("td")
        cell.Align = "center"
        cell.VAlign = "middle"
        CType(cell, IAttributeAccessor).SetAttribute("style", "cursor: pointer;padding-bottom:10px")
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(130789, 296, True))
        Return cell
    End Function

    ''' <summary>
    ''' Adds the "Digital Bill" row's two cells, caption first.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control462(ByVal cells As HtmlTableCellCollection)
        Dim cell1 As HtmlTableCell = __BuildControl__control463()
        cells.Add(cell1)
        Dim cell2 As HtmlTableCell = __BuildControl__control464()
        cells.Add(cell2)
    End Sub

    ''' <summary>
    ''' Builds the trDigitalBill row. It is the only option row here that starts out hidden.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControltrDigitalBill() As HtmlTableRow
        Dim row As HtmlTableRow = New HtmlTableRow()
        trDigitalBill = row
        row.TemplateControl = Me
        row.ID = "trDigitalBill"
        ' The row is hidden only through CSS. It is still rendered and stays in the control tree,
        ' so it can be found by ID on the server or in the browser. Setting Visible to False
        ' instead would leave it out of the HTML entirely.
        CType(row, IAttributeAccessor).SetAttribute("style", "display:none;")
        __BuildControl__control462(row.Cells)
        Return row
    End Function

    ''' <summary>
    ''' Builds the "Patient Record" caption cell.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control466() As HtmlTableCell
        Dim cell As HtmlTableCell = New HtmlTableCell("td")
        CType(cell, IAttributeAccessor).SetAttribute("style", "padding-bottom:10px")
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(New LiteralControl("Patient Record" & vbCrLf & "                                "))
        Return cell
    End Function

    ''' <summary>
    ''' Builds the clickable cell of the "Patient Record" row, with contents read from the page
    ''' resource.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control467() As HtmlTableCell
        Dim cell As HtmlTableCell = New HtmlTableCell("td")
        cell.Align = "center"
        cell.VAlign = "middle"
        CType(cell, IAttributeAccessor).SetAttribute("style", "cursor: pointer;padding-bottom:10px")
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(131085, 293, True))
        Return cell
    End Function

    ''' <summary>
    ''' Adds the "Patient Record" row's two cells, caption first.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control465(ByVal cells As HtmlTableCellCollection)
        Dim cell1 As HtmlTableCell = __BuildControl__control466()
        cells.Add(cell1)
        Dim cell2 As HtmlTableCell = __BuildControl__control467()
        cells.Add(cell2)
    End Sub

    ''' <summary>
    ''' Builds the trRecord row. It is the last of the five option rows added to the search panel.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControltrRecord() As HtmlTableRow
        Dim row As HtmlTableRow = New HtmlTableRow()
        trRecord = row
        row.TemplateControl = Me
        row.ID = "trRecord"
        __BuildControl__control465(row.Cells)
        Return row
    End Function

    ''' <summary>
    ''' Fills UpdatepanelMaster1's content container. The panel calls this when it instantiates its
    ''' template. The result is an employee search line (code box, name box, search mode, Show
    ''' button) followed by five option rows. Child order is render order, and the static literals
    ''' supply the tags between the server controls.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control447(ByVal container As Control)
        Dim empCodeBox, empNameBox As TextBox
        Dim searchTypeList As DropDownList
        Dim showButton As HtmlInputButton
        Dim barRow, cardRow, billRow, digitalBillRow, recordRow As HtmlTableRow
        ' Everything below is added through IParserAccessor, the same way parsed markup children
        ' are added. Each control's place in the output is its place in this call sequence.
        Dim parser As IParserAccessor = container
        ' This resource literal opens the layout and the cell that holds the employee code box.
        ' The literal after the box closes that cell. Inserting a control means editing the
        ' neighbouring literals so the td tags stay balanced.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(131378, 499, True))
        ' The employee code box is created by __BuildControltxtEmpcode and placed straight after
        ' the opening cell markup.
        empCodeBox = __BuildControltxtEmpcode()
        parser.AddParsedSubObject(empCodeBox)
        ' This literal closes the code cell, writes the "Employee Name" caption cell and opens the
        ' cell for the name box. The percentage widths here share the row with the other cells.
        parser.AddParsedSubObject(New LiteralControl("</td>" & vbCrLf & "                                 <td style=""width: 8%;""> Employee Name</td>" & vbCrLf & "                                 <td style=""width: 20%;""> "))
        empNameBox = __BuildControltxtEmpname()
        parser.AddParsedSubObject(empNameBox)
        parser.AddParsedSubObject(New LiteralControl("</td>" & vbCrLf & "                                 <td  style=""width: 6%;"">Search With</td>" & vbCrLf & "                               <td style=""width: 10%;""> "))
        ' The search-type list comes after the "Search With" caption, so it relies on the options
        ' filled in by __BuildControl__control448.
        searchTypeList = __BuildControlddlSearchType()
        parser.AddParsedSubObject(searchTypeList)
        parser.AddParsedSubObject(New LiteralControl("</td>" & vbCrLf & "                                 <td style=""width: 10%;""> "))
        ' The Show button sits in its own 10%-wide cell, opened by the literal just before it.
        showButton = __BuildControlbtnShowEmployee()
        parser.AddParsedSubObject(showButton)
        ' This resource literal closes the search line and opens the structure that holds the
        ' option rows that follow.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(131877, 756, True))
        ' The option rows are added in the order bar, card, bill, digital bill, record, and that
        ' is their top-to-bottom order on screen. The whitespace literals between them only keep
        ' the markup indentation.
        barRow = __BuildControltrBar()
        parser.AddParsedSubObject(barRow)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
        cardRow = __BuildControltrCard()
        parser.AddParsedSubObject(cardRow)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
        billRow = __BuildControltrBill()
        parser.AddParsedSubObject(billRow)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
        digitalBillRow = __BuildControltrDigitalBill()
        parser.AddParsedSubObject(digitalBillRow)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
        recordRow = __BuildControltrRecord()
        parser.AddParsedSubObject(recordRow)
        ' The closing table and div tags match markup opened by the earlier resource literals, so
        ' removing any of those literals would leave this close unbalanced.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        </table>" & vbCrLf & "                    </div>" & vbCrLf & "                             " & vbCrLf & "                "))
    End Sub

    ''' <summary>
    ''' Creates UpdatepanelMaster1 and gives it a template for its contents. The controls inside the
    ''' template, such as ddlSearchType, btnShowEmployee and the option rows, are not built here.
    ''' Their fields stay Nothing until the panel instantiates the template.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlUpdatepanelMaster1() As UpdatePanel
        Dim panel As UpdatePanel = New UpdatePanel()
        UpdatepanelMaster1 = panel
        ' CompiledTemplateBuilder wraps __BuildControl__control447 as a delegate. When the
        ' template is instantiated, the delegate runs with the panel's content container as its
        ' argument.
        panel.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control447))
        panel.ID = "UpdatepanelMaster1"
        Return panel
    End Function

    ''' <summary>
    ''' Builds the label inside the dependant-details title bar. The title attribute gives the
    ''' browser tooltip, and the literal child gives the visible text.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControllblEDTitle() As HtmlGenericControl
        Dim ctrl As HtmlGenericControl = New HtmlGenericControl("label")
        lblEDTitle = ctrl
        ctrl.ID = "lblEDTitle"
        CType(ctrl, IAttributeAccessor).SetAttribute("title", "Employee Dependant Details")
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl("Employee Dependant Details"))
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds the title bar div that wraps lblEDTitle. Its class and inline style are rendered
    ''' exactly as written.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControldivEDTitle() As HtmlGenericControl
        Dim ctrl As HtmlGenericControl = New HtmlGenericControl("div")
        divEDTitle = ctrl
        ctrl.ID = "divEDTitle"
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "TitleDisplay")
        ' The div is absolutely positioned at the top of its positioned ancestor and is 96% wide,
        ' so it overlays whatever sits beneath it, not flowing with it.
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "position: absolute; width: 96%; top: 0px;")
        CType(ctrl, IAttributeAccessor).SetAttribute("title", "Room Rent Details")
        Dim titleLabel As HtmlGenericControl
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbTab & vbTab & "                                "))
        ' The label is created through its own builder, which also sets the lblEDTitle field, and
        ' then nested between two whitespace literals.
        titleLabel = __BuildControllblEDTitle()
        parser.AddParsedSubObject(titleLabel)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbTab & "                                "))
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds the "Relation" caption cell. It is left-aligned and 20% wide.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control470() As HtmlTableCell
        Dim cell As HtmlTableCell = New HtmlTableCell("td")
        CType(cell, IAttributeAccessor).SetAttribute("style", "width:20%;text-align:left")
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(New LiteralControl("Relation" & vbCrLf & vbTab & vbTab & vbTab & "                                "))
        Return cell
    End Function

    ''' <summary>
    ''' Creates the relation text box. Unlike the other dependant boxes, it is not given a
    ''' TemplateControl here.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControltxtEDRelation() As TextBox
        Dim ctrl As TextBox = New TextBox()
        txtEDRelation = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "txtEDRelation"
        CType(ctrl, IAttributeAccessor).SetAttribute("Style", "width: 85%;")
        ' A disabled text box renders with the disabled attribute. Browsers leave disabled inputs
        ' out of posted form data, so this box shows values the server fills in and does not
        ' collect input.
        ctrl.Enabled = False
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds the 50%-wide cell that holds txtEDRelation between two whitespace literals.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control471() As HtmlTableCell
        Dim cell As HtmlTableCell = New HtmlTableCell("td")
        CType(cell, IAttributeAccessor).SetAttribute("style", "width:50%;text-align:left")
        Dim relationBox As TextBox
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbTab & vbTab & vbTab & vbTab & "                                "))
        relationBox = __BuildControltxtEDRelation()
        parser.AddParsedSubObject(relationBox)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbTab & vbTab & vbTab & "                                "))
        Return cell
    End Function

    ''' <summary>
    ''' Builds a cell that contains only whitespace. It keeps the relation row at four cells.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control472() As HtmlTableCell
        Dim cell As HtmlTableCell = New HtmlTableCell("td")
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbTab & vbTab & vbTab & "                                "))
        Return cell
    End Function

    ''' <summary>
    ''' Builds a left-aligned cell that also contains only whitespace. It is the fourth and last
    ''' cell of the relation row.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control473() As HtmlTableCell
        Dim cell As HtmlTableCell = New HtmlTableCell("td")
        CType(cell, IAttributeAccessor).SetAttribute("style", "text-align:left")
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(New LiteralControl(vbTab & vbTab & vbTab & vbTab & "                               " & vbCrLf & vbTab & vbTab & vbTab & "                                "))
        Return cell
    End Function

    ''' <summary>
    ''' Adds the relation row's cells in column order: caption, box, then two empty cells.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control469(ByVal cells As HtmlTableCellCollection)
        Dim cell1 As HtmlTableCell = __BuildControl__control470()
        cells.Add(cell1)
        Dim cell2 As HtmlTableCell = __BuildControl__control471()
        cells.Add(cell2)
        Dim cell3 As HtmlTableCell = __BuildControl__control472()
        cells.Add(cell3)
        Dim cell4 As HtmlTableCell = __BuildControl__control473()
        cells.Add(cell4)
    End Sub

    ''' <summary>
    ''' Builds the trEDRelation row and exposes it through its field, so the whole relation line can
    ''' be addressed by ID.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControltrEDRelation() As HtmlTableRow
        Dim row As HtmlTableRow = New HtmlTableRow()
        trEDRelation = row
        row.TemplateControl = Me
        row.ID = "trEDRelation"
        __BuildControl__control469(row.Cells)
        Return row
    End Function

    ''' <summary>
    ''' Creates the staff text box. As with the other dependant fields, the skin is applied before
    ''' the ID, width and disabled state are set, so those settings win over the skin.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControltxtEDStaff() As TextBox
        Dim ctrl As TextBox = New TextBox()
        txtEDStaff = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "txtEDStaff"
        CType(ctrl, IAttributeAccessor).SetAttribute("Style", "width: 85%;")
        ' The box is rendered disabled, so it is display-only.
        ctrl.Enabled = False
        Return ctrl
    End Function

    ''' <summary>
    ''' Creates the age text box. It is narrower, at 75%, like the DOJ box.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControltxtEDAge() As TextBox
        Dim ctrl As TextBox = New TextBox()
        txtEDAge = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "txtEDAge"
        CType(ctrl, IAttributeAccessor).SetAttribute("Style", "width:75%;")
        ctrl.Enabled = False
        Return ctrl
    End Function

    ''' <summary>
    ''' Creates the name text box. It is 85% wide, the same as the staff and relation boxes.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControltxtEDName() As TextBox
        Dim ctrl As TextBox = New TextBox()
        txtEDName = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "txtEDName"
        CType(ctrl, IAttributeAccessor).SetAttribute("Style", "width: 85%;")
        ctrl.Enabled = False
        Return ctrl
    End Function

    ''' <summary>
    ''' Creates the DOJ text box. It is 75% wide and disabled like its neighbours.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControltxtEDDoj() As TextBox
        Dim ctrl As TextBox = New TextBox()
        txtEDDoj = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "txtEDDoj"
        CType(ctrl, IAttributeAccessor).SetAttribute("Style", "width: 75%;")
        ctrl.Enabled = False
        Return ctrl
    End Function

    ''' <summary>
    ''' Creates the company text box. Company, designation and department all use 92.5% width.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControltxtEDCompany() As TextBox
        Dim ctrl As TextBox = New TextBox()
        txtEDCompany = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "txtEDCompany"
        CType(ctrl, IAttributeAccessor).SetAttribute("Style", "width: 92.5%;")
        ctrl.Enabled = False
        Return ctrl
    End Function

    ''' <summary>
    ''' Creates the designation text box. It is disabled and display-only like the rest of the
    ''' dependant details.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControltxtEDDesignation() As TextBox
        Dim ctrl As TextBox = New TextBox()
        txtEDDesignation = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "txtEDDesignation"
        CType(ctrl, IAttributeAccessor).SetAttribute("Style", "width: 92.5%;")
        ctrl.Enabled = False
        Return ctrl
    End Function

    ''' <summary>
    ''' Creates the department text box. It is the last control added to the dependant-details
    ''' table.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControltxtEDDepartment() As TextBox
        Dim ctrl As TextBox = New TextBox()
        txtEDDepartment = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "txtEDDepartment"
        CType(ctrl, IAttributeAccessor).SetAttribute("Style", "width: 92.5%;")
        ctrl.Enabled = False
        Return ctrl
    End Function

    ''' <summary>
    ''' Fills Updatepanel6's content container with the dependant-details table. The relation row
    ''' comes first, followed by label-and-box pairs for staff, age, name, DOJ, company, designation
    ''' and department. Each builder sets its field, so page code can fill the boxes once this
    ''' template has run.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control468(ByVal container As Control)
        Dim relationRow As HtmlTableRow
        Dim staffBox, ageBox, nameBox, dojBox, companyBox, designationBox, departmentBox As TextBox
        Dim parser As IParserAccessor = container
        ' This literal opens the details table. The closing literal at the end must balance it.
        parser.AddParsedSubObject(New LiteralControl("  " & vbCrLf & vbTab & "                                <table width=""100%"" style=""height: 100%;padding:10px"">" & vbCrLf & vbTab & vbTab & "                                "))
        relationRow = __BuildControltrEDRelation()
        parser.AddParsedSubObject(relationRow)
        ' This resource literal closes the relation row and opens the markup before the staff box.
        ' Its offset and length point into the page's string resource, so it has to change
        ' whenever that markup changes.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(132633, 281, True))
        staffBox = __BuildControltxtEDStaff()
        parser.AddParsedSubObject(staffBox)
        ' Closes the staff cell, writes the "Age" caption cell and opens the left-aligned cell for
        ' the age box.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbTab & vbTab & vbTab & "                                </td>" & vbCrLf & vbTab & vbTab & vbTab & "                                <td>Age" & vbCrLf & vbTab & vbTab & vbTab & "                                </td>" & vbCrLf & vbTab & vbTab & vbTab & "                                <td style=""text-align:left"">" & vbCrLf & vbTab & vbTab & vbTab & vbTab & "                                "))
        ageBox = __BuildControltxtEDAge()
        parser.AddParsedSubObject(ageBox)
        ' This resource literal sits between the age box and the name box. It ends one row and
        ' begins the next.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(132914, 348, True))
        nameBox = __BuildControltxtEDName()
        parser.AddParsedSubObject(nameBox)
        ' Closes the name cell, writes the "DOJ" caption cell and opens the cell for the DOJ box.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbTab & vbTab & vbTab & "                                </td>" & vbCrLf & vbTab & vbTab & vbTab & "                                <td>DOJ" & vbCrLf & vbTab & vbTab & vbTab & "                                </td>" & vbCrLf & vbTab & vbTab & vbTab & "                                <td style=""text-align:left"">" & vbCrLf & vbTab & vbTab & vbTab & vbTab & "                                "))
        dojBox = __BuildControltxtEDDoj()
        parser.AddParsedSubObject(dojBox)
        ' Each of the next three resource literals closes the previous box's cell and opens the
        ' caption and cell for company, designation and department in turn.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(133262, 363, True))
        companyBox = __BuildControltxtEDCompany()
        parser.AddParsedSubObject(companyBox)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(133625, 369, True))
        designationBox = __BuildControltxtEDDesignation()
        parser.AddParsedSubObject(designationBox)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(133994, 366, True))
        departmentBox = __BuildControltxtEDDepartment()
        parser.AddParsedSubObject(departmentBox)
        ' Closes the department cell, the last row and the table opened at the start of this
        ' method.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbTab & vbTab & vbTab & "                                </td>" & vbCrLf & vbTab & vbTab & "                                </tr>                                        " & vbCrLf & vbTab & "                                </table>" & vbCrLf & "                                    "))
    End Sub

    ''' <summary>
    ''' Creates Updatepanel6. Its contents, the dependant-details table, are built by
    ''' __BuildControl__control468 only when the panel instantiates its template, so txtEDStaff and
    ''' the other boxes are Nothing before then.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlUpdatepanel6() As UpdatePanel
        Dim panel As UpdatePanel = New UpdatePanel()
        Updatepanel6 = panel
        ' The template delegate points at __BuildControl__control468, which receives the panel's
        ' content container to fill.
        panel.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control468))
        panel.ID = "Updatepanel6"
        Return panel
    End Function
End Class
End Namespace
