Option Explicit On

Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP
Partial Public Class op_registration_aspx
    Inherits Global.Registration

    '''<summary>
    '''Control RptProcedReq.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents RptProcedReq As Global.System.Web.UI.WebControls.Repeater

    '''<summary>
    '''Control divInsurance2.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents divInsurance2 As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''Control hidInsurance.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hidInsurance As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''Control hidNewIns.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hidNewIns As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''Control hidActCredit.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hidActCredit As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''Control Submit1.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Submit1 As Global.System.Web.UI.HtmlControls.HtmlInputSubmit

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control303() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidRemovd"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control303
        Return ctrl
    End Function

    ''' <summary>
    ''' Copies the bound row's "Removed" column into this item's hidden field, so the flag travels
    ''' with the row to the browser and comes back on postback. DataItem is indexed by column name
    ''' late-bound, so each data source row must accept a string indexer, as a DataRowView does.
    ''' </summary>
    Public Sub __DataBinding__control303(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        ' The cast needs the control to sit inside a repeater item template. Anywhere else,
        ' BindingContainer is not a RepeaterItem and the cast throws.
        Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        ' A DBNull in the column converts to an empty string rather than failing. A value of True
        ' renders as "True", formatted with the current culture.
        target.Value = System.Convert.ToString(Container.DataItem("Removed"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Same pattern as the "hidRemovd" builder. It produces the per-item hidden field "hidEditd",
    ''' which is filled from the row's "Edited" column when the repeater binds.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control304() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidEditd"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control304
        Return ctrl
    End Function

    ''' <summary>
    ''' Binds the "Edited" column the same way as the removed flag, with the same rule that a DBNull
    ''' becomes an empty string. The row's edited and removed states therefore render side by side
    ''' in the same cell.
    ''' </summary>
    Public Sub __DataBinding__control304(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        target.Value = System.Convert.ToString(Container.DataItem("Edited"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Builds the fourth cell of an item row. The cell is right-aligned and holds a label followed
    ''' by three hidden fields, the last two of which are the removed and edited flags.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control300() As HtmlTableCell
        Dim ctrl As New HtmlTableCell("td")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 11%; height: 28px; text-align: right;")
        Dim parser As IParserAccessor = ctrl
        ' The literal whitespace segments only carry the markup's indentation into the output.
        ' They render as text and carry no behaviour, but they keep the rendered source aligned
        ' with the page markup.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                        "))
        ' The order of the AddParsedSubObject calls fixes the order in which the label and the
        ' hidden fields render inside the cell.
        Dim lbl As Label = __BuildControl__control301()
        parser.AddParsedSubObject(lbl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "                                                                        "))
        Dim hidden1 As HtmlInputHidden = __BuildControl__control302()
        parser.AddParsedSubObject(hidden1)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                        "))
        Dim hidRemoved As HtmlInputHidden = __BuildControl__control303()
        parser.AddParsedSubObject(hidRemoved)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                        "))
        Dim hidEdited As HtmlInputHidden = __BuildControl__control304()
        parser.AddParsedSubObject(hidEdited)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "                                                                    "))
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds the per-item exclude-limit checkbox. Because it is disabled, the user can only see
    ''' the stored setting and cannot change it in that row.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control306() As HtmlInputCheckBox
        Dim ctrl As New HtmlInputCheckBox()
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "checkbox")
        ctrl.ID = "EXCLUDELIMIT"
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "ck")
        ' Browsers do not post disabled inputs, so this box never reports a changed state on
        ' postback. Its checked state comes only from data binding and view state.
        ctrl.Disabled = True
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control306
        Return ctrl
    End Function

    ''' <summary>
    ''' Evaluates through the page rather than through the container. While the repeater binds an
    ''' item, the page's current data item is that item's row, so the value still comes from the row
    ''' being bound.
    ''' </summary>
    Public Sub __DataBinding__control306(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As HtmlInputCheckBox = CType(sender, HtmlInputCheckBox)
        Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        ' Convert.ToBoolean accepts a Boolean, a number (any non-zero value gives True), or the
        ' text "True" or "False". A DBNull or any other text in INC_EXCLUDELIMIT throws during
        ' binding, so the column must always hold one of these.
        target.Checked = System.Convert.ToBoolean(Me.Eval("INC_EXCLUDELIMIT"))
    End Sub

    ''' <summary>
    ''' Fifth cell of an item row. It is centred, 15% wide, and holds only the exclude-limit
    ''' checkbox.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control305() As HtmlTableCell
        Dim ctrl As New HtmlTableCell("td")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 15%; height: 28px; text-align: center;")
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                        "))
        Dim chkExclude As HtmlInputCheckBox = __BuildControl__control306()
        parser.AddParsedSubObject(chkExclude)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                        " & vbCrLf & "                                                                    "))
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds the per-item edit button. A click bubbles a command named "EditRow" up to the
    ''' repeater's ItemCommand event, together with the row's Slno as the argument.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control308() As ImageButton
        Dim ctrl As New ImageButton()
        ' The stylesheet skin is applied first, so every property assigned after it takes
        ' precedence over the skin's values. Moving this call lower would let the skin overwrite
        ' those settings.
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "ImageButton1"
        ctrl.ImageUrl = "../Img/Edit.png"
        CType(ctrl, IAttributeAccessor).SetAttribute("Style", "padding: 1px")
        ctrl.CommandName = "EditRow"
        ctrl.CssClass = "NewButton todisable"
        ctrl.ToolTip = "Edit Item"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control308
        Return ctrl
    End Function

    ''' <summary>
    ''' Puts the row's Slno into CommandArgument, which is how the ItemCommand receiver tells which
    ''' row was clicked. For example, a row with Slno 7 sends the string "7" along with "EditRow".
    ''' </summary>
    Public Sub __DataBinding__control308(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As ImageButton = CType(sender, ImageButton)
        Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        target.CommandArgument = System.Convert.ToString(Container.DataItem("Slno"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Sixth cell of an item row. It is narrow and right-aligned and holds only the edit button.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control307() As HtmlTableCell
        Dim ctrl As New HtmlTableCell("td")
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 5%; text-align: right;")
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                        "))
        Dim btnEdit As ImageButton = __BuildControl__control308()
        parser.AddParsedSubObject(btnEdit)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                    "))
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds the per-item delete button. It raises "DeleteRow" through the repeater's ItemCommand
    ''' with the row's Slno, the same way the edit button raises "EditRow".
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control310() As ImageButton
        Dim ctrl As New ImageButton()
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "imgDelete"
        CType(ctrl, IAttributeAccessor).SetAttribute("title", "Clear")
        CType(ctrl, IAttributeAccessor).SetAttribute("Style", "padding: 2px; cursor: pointer;")
        ctrl.CssClass = "NewButton todisable"
        ctrl.ImageUrl = "../Img/Clear.png"
        ctrl.ToolTip = "Delete Row"
        ctrl.CommandName = "DeleteRow"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control310
        Return ctrl
    End Function

    ''' <summary>
    ''' Uses the same binding as the edit button, so both buttons of one row carry the same Slno and
    ''' differ only by CommandName. Removing this handler would make every delete command arrive
    ''' with an empty argument.
    ''' </summary>
    Public Sub __DataBinding__control310(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As ImageButton = CType(sender, ImageButton)
        Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        target.CommandArgument = System.Convert.ToString(Container.DataItem("Slno"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Seventh and last cell of an item row. It holds only the delete button.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control309() As HtmlTableCell
        Dim ctrl As New HtmlTableCell("td")
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 5%; text-align: right;")
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                        "))
        Dim btnDelete As ImageButton = __BuildControl__control310()
        parser.AddParsedSubObject(btnDelete)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                    "))
        Return ctrl
    End Function

    ''' <summary>
    ''' Fills an item row with its seven cells. The Add order sets the column order, so it must stay
    ''' in step with the columns the header template lays out.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControl__control291(ByVal cells As HtmlTableCellCollection)
        Dim cell1 As HtmlTableCell = __BuildControl__control292()
        cells.Add(cell1)
        Dim cell2 As HtmlTableCell = __BuildControl__control295()
        cells.Add(cell2)
        Dim cell3 As HtmlTableCell = __BuildControl__control298()
        cells.Add(cell3)
        Dim cell4 As HtmlTableCell = __BuildControl__control300()
        cells.Add(cell4)
        Dim cell5 As HtmlTableCell = __BuildControl__control305()
        cells.Add(cell5)
        Dim cell6 As HtmlTableCell = __BuildControl__control307()
        cells.Add(cell6)
        Dim cell7 As HtmlTableCell = __BuildControl__control309()
        cells.Add(cell7)
    End Sub

    ''' <summary>
    ''' Creates the table row for one repeater item and hands its Cells collection to the cell
    ''' filler before returning. The ID "rwSeleceted" repeats in every item and stays unique through
    ''' the item's naming container.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control290() As HtmlTableRow
        Dim ctrl As New HtmlTableRow()
        ctrl.TemplateControl = Me
        ctrl.ID = "rwSeleceted"
        __BuildControl__control291(ctrl.Cells)
        Return ctrl
    End Function

    ''' <summary>
    ''' Item template body. It runs once for every item the repeater creates and adds the
    ''' surrounding literal text and one row to that item's container.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControl__control289(ByVal container As Control)
        Dim parser As IParserAccessor = container
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            <body>" & vbCrLf & "                                                                "))
        Dim row As HtmlTableRow = __BuildControl__control290()
        parser.AddParsedSubObject(row)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                " & vbCrLf & "                                                            "))
    End Sub

    ''' <summary>
    ''' Footer entry box for choosing a procedure, with browser autocomplete switched off. It has no
    ''' binding handler, so its value comes only from what the user types or what is posted back.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control312() As HtmlInputText
        Dim ctrl As New HtmlInputText()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtProcedurelist"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 95%;")
        CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
        Return ctrl
    End Function

    ''' <summary>
    ''' Footer hidden field for a procedure code. Nothing in this builder sets its value, so it
    ''' holds only what is posted back with the form.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control313() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidFootprocedureCode"
        Return ctrl
    End Function

    ''' <summary>
    ''' Footer copay box txtOpCopay. It is preset to "0.00", so an untouched field still posts a
    ''' numeric string rather than an empty one.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control314() As HtmlInputText
        Dim ctrl As New HtmlInputText()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtOpCopay"
        ctrl.Value = "0.00"
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "input_allocate3 Mandatory todisable")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 80%; text-align: right;")
        Return ctrl
    End Function

    ''' <summary>
    ''' Footer copay box txtIpCopay. It has the same "0.00" preset and the same classes as
    ''' txtOpCopay, including the "todisable" class that the row buttons also carry.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control315() As HtmlInputText
        Dim ctrl As New HtmlInputText()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtIpCopay"
        ctrl.Value = "0.00"
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "input_allocate3 Mandatory todisable")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 80%; text-align: right;")
        Return ctrl
    End Function

    ''' <summary>
    ''' Footer version of the exclude-limit checkbox. Unlike the per-row box it is enabled, so a
    ''' checked state is posted with the form.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control316() As HtmlInputCheckBox
        Dim ctrl As New HtmlInputCheckBox()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "checkbox")
        ctrl.ID = "footerEXCLUDELIMIT"
        Return ctrl
    End Function

    ''' <summary>
    ''' Footer hidden field hidFootItemSlno. Like the procedure code field, no binding or preset
    ''' gives it a value here.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control317() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidFootItemSlno"
        Return ctrl
    End Function

    ''' <summary>
    ''' Footer add button. It raises "AddRow" through ItemCommand with no CommandArgument, so the
    ''' entered values have to be read from the footer item itself, where the footer's control IDs
    ''' are unique.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control318() As ImageButton
        Dim ctrl As New ImageButton()
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ImageUrl = "../Img/OK.png"
        CType(ctrl, IAttributeAccessor).SetAttribute("Style", "padding: 1px")
        ctrl.CommandName = "AddRow"
        ctrl.CssClass = "NewButton todisable"
        ctrl.ID = "imgAdd"
        ctrl.ToolTip = "Add Item"
        Return ctrl
    End Function

    ''' <summary>
    ''' Footer clear button. It raises "ClearTxt" through ItemCommand, also without an argument.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control319() As ImageButton
        Dim ctrl As New ImageButton()
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ImageUrl = "../Img/Clear.png"
        CType(ctrl, IAttributeAccessor).SetAttribute("Style", "padding: 1px")
        ctrl.CommandName = "ClearTxt"
        ctrl.CssClass = "NewButton todisable"
        ctrl.ID = "ImageButton4"
        ctrl.ToolTip = "Clear"
        Return ctrl
    End Function

    ''' <summary>
    ''' Footer template. It is built once each time the repeater creates its items, after all data
    ''' items. Literal markup from the page's string resource is interleaved with the entry
    ''' controls, so the call order decides which table cell each control lands in.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControl__control311(ByVal container As Control)
        Dim parser As IParserAccessor = container
        ' Each resource literal is one fixed markup segment. If a control is added or moved, it
        ' must go between the same segments, or the table structure around the footer controls
        ' breaks.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(53684, 350, True))
        Dim txtProcedureList As HtmlInputText = __BuildControl__control312()
        parser.AddParsedSubObject(txtProcedureList)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                        "))
        Dim hidProcedureCode As HtmlInputHidden = __BuildControl__control313()
        parser.AddParsedSubObject(hidProcedureCode)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(54034, 276, True))
        Dim txtOpCopay As HtmlInputText = __BuildControl__control314()
        parser.AddParsedSubObject(txtOpCopay)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(54310, 276, True))
        Dim txtIpCopay As HtmlInputText = __BuildControl__control315()
        parser.AddParsedSubObject(txtIpCopay)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(54586, 277, True))
        Dim chkExclude As HtmlInputCheckBox = __BuildControl__control316()
        parser.AddParsedSubObject(chkExclude)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(54863, 344, True))
        Dim hidItemSlno As HtmlInputHidden = __BuildControl__control317()
        parser.AddParsedSubObject(hidItemSlno)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                        "))
        Dim btnAdd As ImageButton = __BuildControl__control318()
        parser.AddParsedSubObject(btnAdd)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(55207, 270, True))
        Dim btnClear As ImageButton = __BuildControl__control319()
        parser.AddParsedSubObject(btnClear)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(55477, 351, True))
    End Sub

    ''' <summary>
    ''' Builds the procedure repeater and stores it in RptProcedReq. The field therefore stays
    ''' Nothing until this method runs.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlRptProcedReq() As Repeater
        Dim ctrl As New Repeater()
        Me.RptProcedReq = ctrl
        ' Each template wraps a builder delegate. The repeater calls the header and footer
        ' builders once, and the item builder once per data item, every time it creates its items,
        ' whether from DataBind or when it rebuilds them from view state on postback.
        ctrl.HeaderTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control288))
        ctrl.ItemTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control289))
        ctrl.FooterTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control311))
        ctrl.ID = "RptProcedReq"
        ctrl.Visible = True
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds the insurance panel div. Its children render in the order they are added: literal
    ''' markup alternates with the insurance fields, the policy validator sits right after the
    ''' policy number box, and the procedure repeater comes last, just before the closing div.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControldivInsurance2() As HtmlGenericControl
        Dim ctrl As New HtmlGenericControl("div")
        ' The field is assigned before any child is built, so divInsurance2 is already set while
        ' the rest of the panel is being assembled.
        Me.divInsurance2 = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "divInsurance2"
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(55828, 333, True))
        Dim btnClose As HtmlInputSubmit = __BuildControlbtnCloseInsurances()
        parser.AddParsedSubObject(btnClose)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(56161, 565, True))
        Dim tpaId As HtmlInputText = __BuildControltxtTPAID()
        parser.AddParsedSubObject(tpaId)
        ' Inline literals close and open table cells around the TPA box. Editing them changes the
        ' table layout that the resource segments continue.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            </td>" & vbCrLf & "                                                            <td></td>" & vbCrLf & "                                                            "))
        Dim tpCode As HtmlInputHidden = __BuildControlhidTpCode()
        parser.AddParsedSubObject(tpCode)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(56726, 435, True))
        Dim policyNo As HtmlInputText = __BuildControltxtPolicyNo()
        parser.AddParsedSubObject(policyNo)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                "))
        Dim policyNoValidator As RegularExpressionValidator = __BuildControlrgvpolicyno()
        parser.AddParsedSubObject(policyNoValidator)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(57161, 950, True))
        Dim memberId As HtmlInputText = __BuildControltxtMemberID()
        parser.AddParsedSubObject(memberId)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(58111, 563, True))
        Dim insurType As HtmlInputText = __BuildControltxtInsurType()
        parser.AddParsedSubObject(insurType)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(58674, 851, True))
        Dim validFrom As HtmlInputText = __BuildControltxtInsuValidFrom()
        parser.AddParsedSubObject(validFrom)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(59525, 401, True))
        Dim validTo As HtmlInputText = __BuildControltxtInsuValidTo()
        parser.AddParsedSubObject(validTo)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(59926, 482, True))
        Dim dependent As HtmlInputCheckBox = __BuildControlchkdependent()
        parser.AddParsedSubObject(dependent)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(60408, 342, True))
        Dim memberName As HtmlInputText = __BuildControltxtMemberName()
        parser.AddParsedSubObject(memberName)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(60750, 615, True))
        Dim reason As DropDownList = __BuildControlddlReason()
        parser.AddParsedSubObject(reason)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(61365, 743, True))
        Dim topup As HtmlInputText = __BuildControltxttopup()
        parser.AddParsedSubObject(topup)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                        "))
        Dim topupButton As HtmlInputButton = __BuildControladtopupBTN()
        parser.AddParsedSubObject(topupButton)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(62108, 587, True))
        Dim label5 As HtmlGenericControl = __BuildControlLabel5()
        parser.AddParsedSubObject(label5)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(62695, 441, True))
        Dim coPayNetIP As HtmlInputRadioButton = __BuildControlrdoCoPayNetIP()
        parser.AddParsedSubObject(coPayNetIP)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                <label for=""rdoCoPay"">" & vbCrLf & "                                                                    Net Amount</label>" & vbCrLf & "                                                                "))
        Dim coPayGrossIP As HtmlInputRadioButton = __BuildControlrdoCoPayGrossIP()
        parser.AddParsedSubObject(coPayGrossIP)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(63136, 678, True))
        Dim ipMaxLimit As HtmlInputText = __BuildControltxtIPMaxLimit()
        parser.AddParsedSubObject(ipMaxLimit)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(63814, 2029, True))
        Dim ipCoPayPer As HtmlInputText = __BuildControltxtIPCoPayPer()
        parser.AddParsedSubObject(ipCoPayPer)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(65843, 270, True))
        Dim ipCoPayProcPer As HtmlInputText = __BuildControltxtIPCoPayProcPer()
        parser.AddParsedSubObject(ipCoPayProcPer)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(66113, 986, True))
        ' The repeater is nested in this div, so hiding the div on the server also stops the
        ' procedure list from rendering.
        Dim procedures As Repeater = __BuildControlRptProcedReq()
        parser.AddParsedSubObject(procedures)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    </div>" & vbCrLf & "                                                "))
        Return ctrl
    End Function

    ''' <summary>
    ''' Page-level hidden field stored in hidInsurance. No value is preset, so it renders empty
    ''' until server code or a postback fills it.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlhidInsurance() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        Me.hidInsurance = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "hidInsurance"
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        Return ctrl
    End Function

    ''' <summary>
    ''' hidNewIns starts with an explicit empty value. A value posted back for it is restored on
    ''' postback and overrides this preset.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlhidNewIns() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        Me.hidNewIns = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.Value = ""
        ctrl.ID = "hidNewIns"
        Return ctrl
    End Function

    ''' <summary>
    ''' hidActCredit starts with an explicit empty value, following the same pattern as hidNewIns.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlhidActCredit() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        Me.hidActCredit = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.Value = ""
        ctrl.ID = "hidActCredit"
        Return ctrl
    End Function

    ''' <summary>
    ''' The submit button is kept out of view with display: none. It is still rendered inside the
    ''' form, with the "NewButton" class and its caption, and is only not shown.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlSubmit1() As HtmlInputSubmit
        Dim ctrl As New HtmlInputSubmit()
        Me.Submit1 = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "submit")
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewButton")
        ctrl.Value = "Add New Insurance"
        ctrl.ID = "Submit1"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "display: none;")
        Return ctrl
    End Function
End Class
End Namespace
