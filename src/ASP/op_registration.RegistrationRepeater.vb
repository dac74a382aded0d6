Option Strict On
Option Explicit On

Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP
    Partial Public Class op_registration_aspx
        Inherits Global.Registration

        ''' <summary>
        ''' Builds the footer of the RptRegistration repeater and several standalone page controls.
        ''' The footer template method assembles one table row, trFooter, from fifteen cells; each
        ''' cell builder creates its text inputs, hidden fields or image buttons and appends them in
        ''' render order, with whitespace literals between them. Two cells, Td2 and Td3, register
        ''' DataBinding handlers that hide them whenever hdnMHCGST.Value is "N", so their visibility
        ''' is settled only when the footer is data bound. The remaining builders create labels, a
        ''' discount-limit hidden field, occupation and work place inputs and a retired checkbox,
        ''' and each one is stored in its page field as soon as it is constructed.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control169() As HtmlInputHidden
            Dim result As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ' Writing type through IAttributeAccessor stores it in the control's attribute
            ' collection, the same route that every declared attribute in these builders takes.
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ' The ID only has to be unique inside the footer's RepeaterItem, which is a naming
            ' container, so the rendered id and name carry that item's prefix.
            ctrl.ID = "hidFootspldccode"
            result = ctrl
            Return result
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control170() As HtmlInputHidden
            Dim result As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ' Neither this field nor hidFootspldccode sets Value, so both render empty until a
            ' value is assigned to them.
            ctrl.ID = "hidFootSplTaxAmt"
            result = ctrl
            Return result
        End Function

        ''' <summary>
        ''' Builds the 8%-wide right-aligned cell that holds one text input and four hidden fields;
        ''' the visible input is appended first and the hidden fields follow it.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control165() As HtmlTableCell
            Dim result As HtmlTableCell
            Dim ctrl As New HtmlTableCell("td")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 8%; text-align: right;")
            Dim textInput As HtmlInputText
            Dim hidden1, hidden2, hidden3, hidden4 As HtmlInputHidden
            ' AddParsedSubObject appends each child to the cell's Controls collection, so the call
            ' order below is the rendered order.
            Dim parser As IParserAccessor = ctrl
            ' The whitespace literals only reproduce the markup's indentation; removing them
            ' changes the HTML text but not the fields that are posted.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            "))
            textInput = __BuildControl__control166()
            parser.AddParsedSubObject(textInput)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            "))
            hidden1 = __BuildControl__control167()
            parser.AddParsedSubObject(hidden1)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            "))
            hidden2 = __BuildControl__control168()
            parser.AddParsedSubObject(hidden2)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            "))
            hidden3 = __BuildControl__control169()
            parser.AddParsedSubObject(hidden3)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            "))
            hidden4 = __BuildControl__control170()
            parser.AddParsedSubObject(hidden4)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                        "))
            result = ctrl
            Return result
        End Function

        ''' <summary>
        ''' Builds the footer amount box. It starts as "0.00" and carries readonly, so the browser
        ''' does not let the user type into it while that attribute is present.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control172() As HtmlInputText
            Dim result As HtmlInputText
            Dim ctrl As New HtmlInputText()
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "txtAmount"
            ctrl.Value = "0.00"
            CType(ctrl, IAttributeAccessor).SetAttribute("readonly", "readonly")
            ' NumbersOnly is a client script function; the server does not run it, so it adds no
            ' check to the posted value.
            CType(ctrl, IAttributeAccessor).SetAttribute("onkeypress", "return NumbersOnly(event);")
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "nd disctxt")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width:93%;text-align: right;")
            result = ctrl
            Return result
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control173() As HtmlInputHidden
            Dim result As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidFootAmount"
            result = ctrl
            Return result
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control174() As HtmlInputHidden
            Dim result As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidFootDisPerc"
            result = ctrl
            Return result
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control175() As HtmlInputHidden
            Dim result As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidFootDisAmt"
            result = ctrl
            Return result
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control176() As HtmlInputHidden
            Dim result As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidFootregdacode"
            result = ctrl
            Return result
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control177() As HtmlInputHidden
            Dim result As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidFootregdccode"
            result = ctrl
            Return result
        End Function

        ''' <summary>
        ''' Builds the 10%-wide amount cell: txtAmount first, then five hidden fields in the order
        ''' their builders are called. The padding-right keeps the right-aligned figure off the cell
        ''' edge.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control171() As HtmlTableCell
            Dim result As HtmlTableCell
            Dim ctrl As New HtmlTableCell("td")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 10%; text-align: right;padding-right:10px;")
            Dim textInput As HtmlInputText
            Dim hidden1, hidden2, hidden3, hidden4, hidden5 As HtmlInputHidden
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            "))
            textInput = __BuildControl__control172()
            parser.AddParsedSubObject(textInput)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            "))
            hidden1 = __BuildControl__control173()
            parser.AddParsedSubObject(hidden1)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            "))
            hidden2 = __BuildControl__control174()
            parser.AddParsedSubObject(hidden2)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            "))
            hidden3 = __BuildControl__control175()
            parser.AddParsedSubObject(hidden3)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            "))
            hidden4 = __BuildControl__control176()
            parser.AddParsedSubObject(hidden4)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            "))
            hidden5 = __BuildControl__control177()
            parser.AddParsedSubObject(hidden5)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                        "))
            result = ctrl
            Return result
        End Function

        ''' <summary>
        ''' Builds the tax text box. Unlike the amount fields it starts empty and is editable, and
        ''' autocomplete off stops the browser offering remembered entries.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control179() As HtmlInputText
            Dim result As HtmlInputText
            Dim ctrl As New HtmlInputText()
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "txtFootTax"
            ctrl.Value = ""
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "input_allocate4 nd")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 90%;")
            CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
            result = ctrl
            Return result
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control180() As HtmlInputHidden
            Dim result As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidFootTxcode"
            result = ctrl
            Return result
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control181() As HtmlInputHidden
            Dim result As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ' One of three hidden tax values that sit beside txtFootTax in Td2 and are rendered
            ' only when Td2 is visible.
            ctrl.ID = "hidFootTaxper"
            result = ctrl
            Return result
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control182() As HtmlInputHidden
            Dim result As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidFootTaxsplitper"
            result = ctrl
            Return result
        End Function

        ''' <summary>
        ''' Builds Td2, the tax cell. Unlike the other input cells it has an ID and a DataBinding
        ''' handler, because its visibility depends on page state at bind time.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control178() As HtmlTableCell
            Dim result As HtmlTableCell
            Dim ctrl As New HtmlTableCell("td")
            ctrl.ID = "Td2"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 10%;")
            Dim textInput As HtmlInputText
            Dim hidden1, hidden2, hidden3 As HtmlInputHidden
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            "))
            textInput = __BuildControl__control179()
            parser.AddParsedSubObject(textInput)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            "))
            hidden1 = __BuildControl__control180()
            parser.AddParsedSubObject(hidden1)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            "))
            hidden2 = __BuildControl__control181()
            parser.AddParsedSubObject(hidden2)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            "))
            hidden3 = __BuildControl__control182()
            parser.AddParsedSubObject(hidden3)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                        "))
            ' The handler fires only when DataBind reaches this cell, for example when
            ' RptRegistration is data bound; until then the cell keeps its default Visible value
            ' of True.
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control178
            result = ctrl
            Return result
        End Function

        ''' <summary>
        ''' Hides Td2 when hdnMHCGST.Value is exactly "N" and shows it for any other value,
        ''' including an empty string. The comparison is case-sensitive, so "n" leaves the cell
        ''' visible. A hidden cell and its children are not rendered, so txtFootTax and its three
        ''' hidden fields do not reach the browser and are not posted back in that state.
        ''' </summary>
        Public Sub __DataBinding__control178(sender As Object, e As EventArgs)
            Dim item As RepeaterItem
            Dim cell As HtmlTableCell = CType(sender, HtmlTableCell)
            ' The cast requires the cell to be bound inside a RepeaterItem; a binding container of
            ' any other type raises InvalidCastException before Visible is set.
            item = CType(cell.BindingContainer, RepeaterItem)
            ' IIf returns Object, so CBool converts the result back. Trace: "N" gives False and
            ' the cell is hidden; "Y" gives True and the cell is shown.
            cell.Visible = CBool(IIf(hdnMHCGST.Value = "N", False, True))
        End Sub

        ''' <summary>
        ''' Builds the tax amount box with the value "0.00", a maxlength of 17 written into the
        ''' markup, and a readonly attribute with an empty value. HTML still treats the box as
        ''' read-only because readonly is a boolean attribute.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control184() As HtmlInputText
            Dim result As HtmlInputText
            Dim ctrl As New HtmlInputText()
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "txtFootTaxAmt"
            ctrl.Value = "0.00"
            ' MaxLength limits what a browser lets a user type, not what a script may assign or
            ' what a request may post.
            ctrl.MaxLength = 17
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "input_allocate4 disctxt nd")
            CType(ctrl, IAttributeAccessor).SetAttribute("readonly", "")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 83%; text-align: right;")
            CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
            result = ctrl
            Return result
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control185() As HtmlInputHidden
            Dim result As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidFootTaxCh"
            result = ctrl
            Return result
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control186() As HtmlInputHidden
            Dim result As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidFootTaxCr"
            result = ctrl
            Return result
        End Function

        ''' <summary>
        ''' Builds Td3, the tax amount cell, with the same DataBinding visibility rule as Td2, so
        ''' the two tax columns appear or vanish together.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control183() As HtmlTableCell
            Dim result As HtmlTableCell
            Dim ctrl As New HtmlTableCell("td")
            ctrl.ID = "Td3"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 5%;")
            Dim textInput As HtmlInputText
            Dim hidden1, hidden2 As HtmlInputHidden
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            "))
            textInput = __BuildControl__control184()
            parser.AddParsedSubObject(textInput)
            ' This literal begins with the markup's trailing spaces before its line break; it
            ' affects layout only.
            parser.AddParsedSubObject(New LiteralControl("                                                            " & vbCrLf & "                                                            "))
            hidden1 = __BuildControl__control185()
            parser.AddParsedSubObject(hidden1)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            "))
            hidden2 = __BuildControl__control186()
            parser.AddParsedSubObject(hidden2)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                        "))
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control183
            result = ctrl
            Return result
        End Function

        ''' <summary>
        ''' Applies Td2's rule to Td3: "N" hides the cell and any other value shows it. If one
        ''' handler is changed without the other, one tax column is left without its partner.
        ''' </summary>
        Public Sub __DataBinding__control183(sender As Object, e As EventArgs)
            Dim item As RepeaterItem
            Dim cell As HtmlTableCell = CType(sender, HtmlTableCell)
            ' Same RepeaterItem cast requirement as for Td2.
            item = CType(cell.BindingContainer, RepeaterItem)
            cell.Visible = CBool(IIf(hdnMHCGST.Value = "N", False, True))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control188() As HtmlInputHidden
            Dim result As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidFootItemSlno"
            result = ctrl
            Return result
        End Function

        ''' <summary>
        ''' Builds the Add button. Clicking it posts back, and its Command event bubbles to the
        ''' repeater as ItemCommand with CommandName "AddRow", which is how it is told apart from
        ''' the Clear button.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control189() As ImageButton
            Dim result As ImageButton
            Dim ctrl As New ImageButton()
            ' The stylesheet skin is applied before the explicit properties below, so ImageUrl,
            ' CssClass and the rest override any values the skin sets.
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ImageUrl = "../Img/OK.png"
            CType(ctrl, IAttributeAccessor).SetAttribute("Style", "padding: 1px;margin-top:0px;")
            ctrl.CommandName = "AddRow"
            ctrl.CssClass = "NewButton nd"
            ctrl.ID = "imgAdd"
            ctrl.ToolTip = "Add Item"
            result = ctrl
            Return result
        End Function

        ''' <summary>
        ''' Builds the 5%-wide centered cell with the hidden item serial field first and the Add
        ''' button after it.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control187() As HtmlTableCell
            Dim result As HtmlTableCell
            Dim ctrl As New HtmlTableCell("td")
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 5%; text-align: center;")
            Dim hidden1 As HtmlInputHidden
            Dim button As ImageButton
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            "))
            hidden1 = __BuildControl__control188()
            parser.AddParsedSubObject(hidden1)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            "))
            button = __BuildControl__control189()
            parser.AddParsedSubObject(button)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                        "))
            result = ctrl
            Return result
        End Function

        ''' <summary>
        ''' Builds the Clear button. It bubbles to the repeater as ItemCommand the same way imgAdd
        ''' does, and only its CommandName "ClearTxt" distinguishes it.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control191() As ImageButton
            Dim result As ImageButton
            Dim ctrl As New ImageButton()
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ImageUrl = "../Img/Clear.png"
            CType(ctrl, IAttributeAccessor).SetAttribute("Style", "padding: 1px;margin-top:0px;")
            ctrl.CommandName = "ClearTxt"
            ctrl.CssClass = "NewButton nd"
            ctrl.ID = "ImageButton4"
            ctrl.ToolTip = "Clear"
            result = ctrl
            Return result
        End Function

        ''' <summary>
        ''' Wraps the Clear button in a 5%-wide centered cell.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control190() As HtmlTableCell
            Dim result As HtmlTableCell
            Dim ctrl As New HtmlTableCell("td")
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 5%; text-align: center;")
            Dim button As ImageButton
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            "))
            button = __BuildControl__control191()
            parser.AddParsedSubObject(button)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                        "))
            result = ctrl
            Return result
        End Function

        ''' <summary>
        ''' Builds the last cell. It has the same class and style as the two button cells but no
        ''' children, so it renders as an empty column.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control192() As HtmlTableCell
            Dim result As HtmlTableCell
            Dim ctrl As New HtmlTableCell("td")
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 5%; text-align: center;")
            result = ctrl
            Return result
        End Function

        ''' <summary>
        ''' Fills the footer row's cell collection. Add appends, so the calls run left to right and
        ''' produce fifteen columns; moving a call moves that column in the rendered table.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control129(__ctrl As HtmlTableCellCollection)
            Dim cell1 As HtmlTableCell = __BuildControl__control130()
            __ctrl.Add(cell1)
            Dim cell10, cell11, cell12, cell13, cell14, cell15 As HtmlTableCell
            Dim cell2 As HtmlTableCell = __BuildControl__control131()
            __ctrl.Add(cell2)
            Dim cell3 As HtmlTableCell = __BuildControl__control134()
            __ctrl.Add(cell3)
            Dim cell4 As HtmlTableCell = __BuildControl__control138()
            __ctrl.Add(cell4)
            Dim cell5 As HtmlTableCell = __BuildControl__control144()
            __ctrl.Add(cell5)
            Dim cell6 As HtmlTableCell = __BuildControl__control148()
            __ctrl.Add(cell6)
            Dim cell7 As HtmlTableCell = __BuildControl__control152()
            __ctrl.Add(cell7)
            Dim cell8 As HtmlTableCell = __BuildControl__control159()
            __ctrl.Add(cell8)
            Dim cell9 As HtmlTableCell = __BuildControl__control165()
            __ctrl.Add(cell9)
            ' Cells 10 to 15 are, in order, the amount, tax, tax amount, Add, Clear and empty
            ' cells built above.
            cell10 = __BuildControl__control171()
            __ctrl.Add(cell10)
            cell11 = __BuildControl__control178()
            __ctrl.Add(cell11)
            cell12 = __BuildControl__control183()
            __ctrl.Add(cell12)
            cell13 = __BuildControl__control187()
            __ctrl.Add(cell13)
            cell14 = __BuildControl__control190()
            __ctrl.Add(cell14)
            cell15 = __BuildControl__control192()
            __ctrl.Add(cell15)
        End Sub

        ''' <summary>
        ''' Builds the footer row trFooter with a light grey background and passes its Cells
        ''' collection to the cell builder before returning it.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control128() As HtmlTableRow
            Dim result As HtmlTableRow
            Dim ctrl As New HtmlTableRow()
            ' Setting TemplateControl ties the row to this page, so relative paths in the row
            ' resolve against the page.
            ctrl.TemplateControl = Me
            ctrl.BgColor = "#f0efef"
            ctrl.ID = "trFooter"
            __BuildControl__control129(ctrl.Cells)
            result = ctrl
            Return result
        End Function

        ''' <summary>
        ''' The footer template's build method. The repeater calls it each time it creates its
        ''' footer and passes the footer item as __ctrl; the row and the literals are appended to
        ''' that item.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control127(__ctrl As Control)
            Dim row As HtmlTableRow
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    "))
            row = __BuildControl__control128()
            parser.AddParsedSubObject(row)
            ' This literal ends with the closing </table> tag, so the footer finishes an HTML
            ' table that must already be open in the repeater's earlier output. Without this tag
            ' the table markup stays unclosed.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    </table>" & vbCrLf & "                                                "))
        End Sub

        ''' <summary>
        ''' Creates RptRegistration and assigns its three templates. The header and footer are
        ''' instantiated once per binding and the item template once per data item, and each
        ''' CompiledTemplateBuilder calls its build method into the new container.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlRptRegistration() As Repeater
            Dim result As Repeater
            Dim ctrl As New Repeater()
            ' The page field is assigned before the templates, so it already refers to this
            ' repeater while the rest is configured.
            RptRegistration = ctrl
            ctrl.TemplateControl = Me
            ctrl.HeaderTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control39))
            ctrl.ItemTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control41))
            ctrl.FooterTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control127))
            ctrl.ID = "RptRegistration"
            ctrl.Visible = True
            result = ctrl
            Return result
        End Function

        ''' <summary>
        ''' Builds Label2 with fixed text about the patient type discount limit. The inline
        ''' display:none keeps it invisible in the browser even though it is still rendered.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlLabel2() As HtmlGenericControl
            Dim result As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("label")
            Label2 = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "Label2"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "color: Red;display:none; font-weight: bold; margin-top: 1%")
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl("Available patient type based discount limit is "))
            result = ctrl
            Return result
        End Function

        ''' <summary>
        ''' Builds lbldisclimit with the same hidden style as Label2 but no content of its own, so
        ''' it renders empty until text is added.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControllbldisclimit() As HtmlGenericControl
            Dim result As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("label")
            lbldisclimit = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "lbldisclimit"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "color: Red;display:none; font-weight: bold; margin-top: 1%")
            result = ctrl
            Return result
        End Function

        ''' <summary>
        ''' Builds Label3 with the same red bold style but without display:none, so it is visible
        ''' whenever it has content.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlLabel3() As HtmlGenericControl
            Dim result As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("label")
            Label3 = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "Label3"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "color: Red; font-weight: bold; margin-top: 1%")
            result = ctrl
            Return result
        End Function

        ''' <summary>
        ''' Builds hiddisclimit, a page-level hidden field; unlike the footer's hidden fields it is
        ''' reachable directly through its page field.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlhiddisclimit() As HtmlInputHidden
            Dim result As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            hiddisclimit = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "hiddisclimit"
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            result = ctrl
            Return result
        End Function

        ''' <summary>
        ''' Builds the occupation box with a maxlength of 40 and uppercase display. text-transform
        ''' changes only how the text looks, so the posted value keeps the case the user typed.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControltxtOccupation() As HtmlInputText
            Dim result As HtmlInputText
            Dim ctrl As New HtmlInputText()
            txtOccupation = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "txtOccupation"
            ctrl.Name = "txtOccupation"
            CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "Occupation")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width:76%; text-transform: uppercase;")
            CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
            ctrl.MaxLength = 40
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewText")
            ' The data- attributes are rendered as they are for client script; nothing in this
            ' code reads them on the server.
            CType(ctrl, IAttributeAccessor).SetAttribute("data-manname", "Oc_Code")
            CType(ctrl, IAttributeAccessor).SetAttribute("data-tab", "second")
            result = ctrl
            Return result
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhidOccupation() As HtmlInputHidden
            Dim result As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            hidOccupation = ctrl
            ctrl.ID = "hidOccupation"
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            result = ctrl
            Return result
        End Function

        ''' <summary>
        ''' Builds the Retired checkbox. The skin is applied first, so the explicit ID, Text and
        ''' style override any skin values, and the leading space in Text separates the label from
        ''' the box.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlchkRetired() As CheckBox
            Dim result As CheckBox
            Dim ctrl As New CheckBox()
            chkRetired = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "chkRetired"
            ctrl.Text = " Retired"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "margin-right:4%;float:right")
            result = ctrl
            Return result
        End Function

        ''' <summary>
        ''' Builds the work place box with the same 40-character limit and uppercase display as
        ''' txtOccupation, floated left at 94% width.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControltxtWorkPlace() As HtmlInputText
            Dim result As HtmlInputText
            Dim ctrl As New HtmlInputText()
            txtWorkPlace = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "txtWorkPlace"
            ctrl.Name = "txtWorkPlace"
            CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "Work Place")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 94%; text-transform: uppercase;float:left")
            CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
            ctrl.MaxLength = 40
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewText")
            result = ctrl
            Return result
        End Function
    End Class
End Namespace
