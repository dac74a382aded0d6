Option Strict On
Option Explicit On


Namespace ASP
Partial Public Class op_registration_aspx
    Inherits Global.Registration

    ''' <summary>
    ''' Creates the staff text box, stores it in the page field txtStaff and returns the same
    ''' instance so the caller can place it in the control tree. Each call makes a new input and
    ''' repoints the field, so the field always refers to the most recently built box.
    ''' DebuggerNonUserCode makes a debugger step over this method when only user code is being
    ''' debugged.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControltxtStaff() As System.Web.UI.HtmlControls.HtmlInputText
        Dim result As System.Web.UI.HtmlControls.HtmlInputText
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputText = New System.Web.UI.HtmlControls.HtmlInputText()
        ' The field is assigned before any property is set, but it holds a reference, so the
        ' settings made below are visible through txtStaff as well.
        txtStaff = ctrl
        ' Ties the control to this page as its template owner, so anything the control resolves
        ' against its template (such as relative paths) uses this page.
        ctrl.TemplateControl = Me
        ' Writing through IAttributeAccessor puts the value straight into the control's Attributes
        ' collection, so it is rendered as a plain HTML attribute exactly as given here.
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "text")
        ' The ID is what server code and FindControl use, and it is also the basis of the client
        ' id and posted name that the framework renders.
        ctrl.ID = "txtStaff"
        ctrl.Name = "txtStaff"
        ' The placeholder text shows only while the box is empty; it is never posted as a value.
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("placeholder", "Staff Credit")
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 100%")
        ' autocomplete off asks the browser not to offer earlier entries for this field.
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("autocomplete", "off")
        ' MaxLength renders as the maxlength attribute, so the browser stops typing at 40
        ' characters; server code that assigns Value directly is not held to this limit.
        ctrl.MaxLength = 40
        ' The NewText class is shared with cmbrefdoctor, cmbvisastat and txtRemarks, so a style
        ' change to that class affects all of them together.
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "NewText")
        ' A disabled input cannot receive focus and browsers leave its value out of the form
        ' submission, so on postback the server will not read a typed value from this box.
        ctrl.Disabled = True
        ' The readonly attribute is written in addition to Disabled; together they keep the user
        ' from changing the shown text, so its value has to be set by code rather than typed.
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("readonly", "readonly")
        ' result and ctrl are the same object; the caller receives the instance already stored in
        ' txtStaff.
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Creates a hidden input, stores it in hidStaff and returns it. Unlike txtStaff it is not
    ''' disabled, so whatever value it holds is posted with the form and read back on the server.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhidStaff() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim result As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden = New System.Web.UI.HtmlControls.HtmlInputHidden()
        hidStaff = ctrl
        ctrl.TemplateControl = Me
        ' The ID is set before the type attribute here while the other hidden-field builders set
        ' it after; the order makes no difference because both only record values on the control
        ' before it renders.
        ctrl.ID = "hidStaff"
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Builds the select list held in cmbrefdoctor and returns it. It adds no options, so the list
    ''' is empty as built and its choices have to be filled in after construction before the user
    ''' can pick anything.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlcmbrefdoctor() As System.Web.UI.HtmlControls.HtmlSelect
        Dim result As System.Web.UI.HtmlControls.HtmlSelect
        Dim ctrl As System.Web.UI.HtmlControls.HtmlSelect = New System.Web.UI.HtmlControls.HtmlSelect()
        cmbrefdoctor = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "cmbrefdoctor"
        ' The placeholder attribute is written through IAttributeAccessor, so it goes into the
        ' rendered select tag exactly as given.
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("placeholder", "Referred By")
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "NewText")
        ' Width is 102% here against 100% on the text boxes, so this list is drawn slightly wider
        ' than its container.
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 102%;")
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Builds the label cell for the visa status row: a td with class style3 whose only child is a
    ''' literal holding the label text. It is not stored in any field and has no ID, so server code
    ''' can reach it only through the row's Cells collection.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlVisaStatusLabelCell() As System.Web.UI.HtmlControls.HtmlTableCell
        Dim result As System.Web.UI.HtmlControls.HtmlTableCell
        ' The HtmlTableCell constructor takes the tag name; passing "td" makes a data cell rather
        ' than a header cell.
        Dim ctrl As System.Web.UI.HtmlControls.HtmlTableCell = New System.Web.UI.HtmlControls.HtmlTableCell("td")
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "style3")
        ' AddParsedSubObject on the cell adds the given control as a child, so children appear in
        ' the order they are added.
        Dim parser As System.Web.UI.IParserAccessor = ctrl
        ' The line break and run of spaces after the text are part of the literal and are written
        ' to the output, which keeps the rendered markup laid out as the page source was; browsers
        ' collapse them to at most one space.
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl("Visa Status" & vbCrLf & "                                                            "))
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Builds the visa status select held in cmbvisastat. Like cmbrefdoctor it has no options as
    ''' built. The two data attributes are written into the select tag, where client script can read
    ''' them, for example through the element's dataset as manname and tab.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlcmbvisastat() As System.Web.UI.HtmlControls.HtmlSelect
        Dim result As System.Web.UI.HtmlControls.HtmlSelect
        Dim ctrl As System.Web.UI.HtmlControls.HtmlSelect = New System.Web.UI.HtmlControls.HtmlSelect()
        cmbvisastat = ctrl
        ctrl.ID = "cmbvisastat"
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "NewText")
        ' At 35% width the list takes about a third of its cell.
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 35%")
        ' The value Vt_Code is passed through unchanged as a data-manname attribute; nothing in
        ' this method reads it back.
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("data-manname", "Vt_Code")
        ' All four selects and text boxes in this method group that carry data-tab use the same
        ' value first, so script selecting on that attribute value picks all of them up together.
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("data-tab", "first")
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Builds the value cell for the visa status row by wrapping cmbvisastat between two whitespace
    ''' literals. The select is created here by calling its builder, so building this cell is also
    ''' what assigns the cmbvisastat field.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlVisaStatusCell() As System.Web.UI.HtmlControls.HtmlTableCell
        Dim result As System.Web.UI.HtmlControls.HtmlTableCell
        Dim ctrl As System.Web.UI.HtmlControls.HtmlTableCell = New System.Web.UI.HtmlControls.HtmlTableCell("td")
        Dim visaSelect As System.Web.UI.HtmlControls.HtmlSelect
        Dim parser As System.Web.UI.IParserAccessor = ctrl
        ' This leading literal holds only a line break and indentation, keeping the rendered
        ' source aligned before the select.
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                                  "))
        ' The select must be built before it is added; calling __BuildControlcmbvisastat again
        ' elsewhere would make a second instance and repoint the field away from the one in this
        ' cell.
        visaSelect = __BuildControlcmbvisastat()
        ' Adding it between the two literals fixes its position: whitespace, then the select, then
        ' whitespace.
        parser.AddParsedSubObject(visaSelect)
        ' Trailing whitespace only; it has no visible effect beyond at most one space between
        ' inline elements.
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                                                                                           " & vbCrLf & "                                                            "))
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Fills a row's cell collection with the label cell first and the value cell second; that
    ''' order is the left-to-right order in which the two columns render.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControlNotUAE1Cells(ByVal cells As System.Web.UI.HtmlControls.HtmlTableCellCollection)
        ' The label cell is added before the value cell is even built; swapping these two pairs of
        ' lines would swap the columns.
        Dim labelCell As System.Web.UI.HtmlControls.HtmlTableCell = __BuildControlVisaStatusLabelCell()
        cells.Add(labelCell)
        Dim valueCell As System.Web.UI.HtmlControls.HtmlTableCell = __BuildControlVisaStatusCell()
        cells.Add(valueCell)
    End Sub

    ''' <summary>
    ''' Builds the table row stored in notUAE1 and fills it with the visa status label and value
    ''' cells. Because the row has a field and an ID, server code can reach the whole row, for
    ''' example to hide both cells together.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlnotUAE1() As System.Web.UI.HtmlControls.HtmlTableRow
        Dim result As System.Web.UI.HtmlControls.HtmlTableRow
        Dim ctrl As System.Web.UI.HtmlControls.HtmlTableRow = New System.Web.UI.HtmlControls.HtmlTableRow()
        ' The row is assigned to notUAE1 before its cells exist; they are added to this same
        ' instance a few lines later.
        notUAE1 = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "notUAE1"
        ' Passing ctrl.Cells lets the helper add cells directly to this row's collection rather
        ' than returning them.
        __BuildControlNotUAE1Cells(ctrl.Cells)
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Builds the label cell for the encounter type row, the same way as the visa status label but
    ''' with class style2 instead of style3. It has no ID and no field of its own.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlEncounterTypeLabelCell() As System.Web.UI.HtmlControls.HtmlTableCell
        Dim result As System.Web.UI.HtmlControls.HtmlTableCell
        Dim ctrl As System.Web.UI.HtmlControls.HtmlTableCell = New System.Web.UI.HtmlControls.HtmlTableCell("td")
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "style2")
        Dim parser As System.Web.UI.IParserAccessor = ctrl
        ' As with the visa label, the trailing line break and spaces are rendered as part of the
        ' cell content.
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl("Encounter Type" & vbCrLf & "                                                            "))
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Builds the first encounter type select, stored in cmbncntrtype, with no options as built.
    ''' Unlike cmbvisastat it sets no class, so it does not pick up the NewText style.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlcmbncntrtype() As System.Web.UI.HtmlControls.HtmlSelect
        Dim result As System.Web.UI.HtmlControls.HtmlSelect
        Dim ctrl As System.Web.UI.HtmlControls.HtmlSelect = New System.Web.UI.HtmlControls.HtmlSelect()
        cmbncntrtype = ctrl
        ctrl.ID = "cmbncntrtype"
        ' 35% width leaves room in the same cell for the start type label and the second select
        ' that follow it.
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 35%;")
        ' Vsc_Eccode is rendered unchanged as the data-manname attribute of this select.
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("data-manname", "Vsc_Eccode")
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("data-tab", "first")
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Builds the second select in the encounter type cell, stored in cmbncntrstrttype. Its
    ''' data-manname value Vsc_Eccode_Start differs from the first select's only by the _Start
    ''' suffix, so script can tell the two lists apart by that attribute.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlcmbncntrstrttype() As System.Web.UI.HtmlControls.HtmlSelect
        Dim result As System.Web.UI.HtmlControls.HtmlSelect
        Dim ctrl As System.Web.UI.HtmlControls.HtmlSelect = New System.Web.UI.HtmlControls.HtmlSelect()
        cmbncntrstrttype = ctrl
        ctrl.ID = "cmbncntrstrttype"
        ' float right pushes this list to the right edge of the cell, and the negative right
        ' margin of -2% lets it reach slightly past that edge, keeping it lined up with the wider
        ' controls in other rows.
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 35%; float: right; margin-right: -2%")
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("data-manname", "Vsc_Eccode_Start")
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("data-tab", "first")
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Builds the value cell for the encounter type row, holding two selects with the visible text
    ''' "Enc.Start Type" between them. Building this cell calls both select builders, so it is what
    ''' assigns cmbncntrtype and cmbncntrstrttype.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlEncounterTypeCell() As System.Web.UI.HtmlControls.HtmlTableCell
        Dim result As System.Web.UI.HtmlControls.HtmlTableCell
        Dim ctrl As System.Web.UI.HtmlControls.HtmlTableCell = New System.Web.UI.HtmlControls.HtmlTableCell("td")
        ' Both locals are declared on one line with a single As clause, so both are HtmlSelect.
        Dim typeSelect, startTypeSelect As System.Web.UI.HtmlControls.HtmlSelect
        Dim parser As System.Web.UI.IParserAccessor = ctrl
        ' Leading whitespace literal before the first select.
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                                "))
        ' The first select is built and added before the label text, so it renders to the left of
        ' "Enc.Start Type".
        typeSelect = __BuildControlcmbncntrtype()
        parser.AddParsedSubObject(typeSelect)
        ' This literal carries the only visible text between the two lists; the line breaks and
        ' spaces around it collapse to single spaces when rendered.
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                                Enc.Start Type " & vbCrLf & "                                                                "))
        ' The start type select is added last, after its label text; its float then moves it to
        ' the right edge regardless of where the text ends.
        startTypeSelect = __BuildControlcmbncntrstrttype()
        parser.AddParsedSubObject(startTypeSelect)
        ' Trailing whitespace after the second select, matching the pattern of the visa status
        ' cell.
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                            "))
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Adds the encounter type label cell and then its value cell to the given collection; as in
    ''' the visa status row, this order sets which column each appears in.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControlNotUAE2Cells(ByVal cells As System.Web.UI.HtmlControls.HtmlTableCellCollection)
        Dim labelCell As System.Web.UI.HtmlControls.HtmlTableCell = __BuildControlEncounterTypeLabelCell()
        cells.Add(labelCell)
        Dim valueCell As System.Web.UI.HtmlControls.HtmlTableCell = __BuildControlEncounterTypeCell()
        cells.Add(valueCell)
    End Sub

    ''' <summary>
    ''' Builds the row stored in notUAE2 holding the encounter type label and both encounter
    ''' selects. With notUAE1 it forms a pair of rows that each have their own ID and field, so
    ''' either can be shown or hidden on its own.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlnotUAE2() As System.Web.UI.HtmlControls.HtmlTableRow
        Dim result As System.Web.UI.HtmlControls.HtmlTableRow
        Dim ctrl As System.Web.UI.HtmlControls.HtmlTableRow = New System.Web.UI.HtmlControls.HtmlTableRow()
        notUAE2 = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "notUAE2"
        ' The helper fills the row's Cells collection in place; the row returned below already
        ' contains both cells.
        __BuildControlNotUAE2Cells(ctrl.Cells)
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Builds the remarks text box stored in txtRemarks. Unlike txtStaff it is neither disabled nor
    ''' read-only, so the user can type into it and its value is posted with the form.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControltxtRemarks() As System.Web.UI.HtmlControls.HtmlInputText
        Dim result As System.Web.UI.HtmlControls.HtmlInputText
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputText = New System.Web.UI.HtmlControls.HtmlInputText()
        txtRemarks = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtRemarks"
        ctrl.Name = "txtRemarks"
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("placeholder", "Remarks")
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 100%;")
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("autocomplete", "off")
        ' The browser limits typing to 250 characters here; as with txtStaff, this is a
        ' client-side limit only.
        ctrl.MaxLength = 250
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "NewText")
        ' VSC_USERREMARKS is rendered as data-manname in the same way as the select lists, and
        ' data-tab first puts this box in the same group as them.
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("data-manname", "VSC_USERREMARKS")
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("data-tab", "first")
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Builds the hidden input stored in hfmhcode. No value is set here, so it renders with an
    ''' empty value until code on the server or in the browser assigns one, and after that the value
    ''' is posted back with the form.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhfmhcode() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim result As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden = New System.Web.UI.HtmlControls.HtmlInputHidden()
        ' Storing the instance in the field is what lets other page code read and write this
        ' input's Value later.
        hfmhcode = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hfmhcode"
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Builds the hidden input stored in hfoucode with the same steps as hfmhcode: new input, field
    ''' assigned, template owner set, type hidden, ID set.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhfoucode() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim result As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden = New System.Web.UI.HtmlControls.HtmlInputHidden()
        hfoucode = ctrl
        ctrl.TemplateControl = Me
        ' Setting type to hidden through the attribute accessor writes it into the rendered tag;
        ' the user never sees or edits this field in the page.
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hfoucode"
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Builds the hidden input stored in hfDoCode. Like the other hidden fields in this group it
    ''' has no starting value.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhfDoCode() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim result As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden = New System.Web.UI.HtmlControls.HtmlInputHidden()
        hfDoCode = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hfDoCode"
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Builds the hidden input stored in hfDPshortcode, following the same pattern.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhfDPshortcode() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim result As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden = New System.Web.UI.HtmlControls.HtmlInputHidden()
        hfDPshortcode = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hfDPshortcode"
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Builds the hidden input stored in hfDoCname, following the same pattern.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhfDoCname() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim result As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden = New System.Web.UI.HtmlControls.HtmlInputHidden()
        hfDoCname = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ' The ID string matches the field name, so FindControl with this ID and the field return
        ' the same instance once the control is in the tree.
        ctrl.ID = "hfDoCname"
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Builds the hidden input stored in hfopdcCode, following the same pattern.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhfopdcCode() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim result As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden = New System.Web.UI.HtmlControls.HtmlInputHidden()
        hfopdcCode = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hfopdcCode"
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Builds the hidden input stored in hidHmspath, following the same pattern.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhidHmspath() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim result As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden = New System.Web.UI.HtmlControls.HtmlInputHidden()
        hidHmspath = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidHmspath"
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Builds the hidden input stored in hfDocDate. Its value, once set, is posted as plain text
    ''' like any other form field; nothing in this method gives it a date type or format.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhfDocDate() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim result As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden = New System.Web.UI.HtmlControls.HtmlInputHidden()
        hfDocDate = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hfDocDate"
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Builds the hidden input stored in hfSessionCode, following the same pattern.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhfSessionCode() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim result As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden = New System.Web.UI.HtmlControls.HtmlInputHidden()
        hfSessionCode = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hfSessionCode"
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Builds the hidden input stored in hfSerialNo, following the same pattern.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhfSerialNo() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim result As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden = New System.Web.UI.HtmlControls.HtmlInputHidden()
        hfSerialNo = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hfSerialNo"
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Builds the hidden input stored in hfStandby, following the same pattern.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhfStandby() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim result As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden = New System.Web.UI.HtmlControls.HtmlInputHidden()
        hfStandby = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hfStandby"
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Builds the hidden input stored in hfConsultFee. The value is plain text on the page and in
    ''' the post, so any number kept here has to be parsed by whatever code reads it.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhfConsultFee() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim result As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden = New System.Web.UI.HtmlControls.HtmlInputHidden()
        hfConsultFee = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hfConsultFee"
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Builds the hidden input stored in hfuserCode, following the same pattern.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhfuserCode() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim result As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden = New System.Web.UI.HtmlControls.HtmlInputHidden()
        hfuserCode = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hfuserCode"
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Builds the hidden input stored in hidSearchValues, following the same pattern.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhidSearchValues() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim result As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden = New System.Web.UI.HtmlControls.HtmlInputHidden()
        hidSearchValues = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidSearchValues"
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Builds the hidden input stored in hfBLCode, following the same pattern.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhfBLCode() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim result As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden = New System.Web.UI.HtmlControls.HtmlInputHidden()
        hfBLCode = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hfBLCode"
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Builds the hidden input stored in hdnarcancel, following the same pattern.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhdnarcancel() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim result As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden = New System.Web.UI.HtmlControls.HtmlInputHidden()
        hdnarcancel = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdnarcancel"
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Builds the hidden input stored in hdDayCloseStatus, following the same pattern.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhdDayCloseStatus() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim result As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden = New System.Web.UI.HtmlControls.HtmlInputHidden()
        hdDayCloseStatus = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdDayCloseStatus"
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Builds the hidden input stored in hfPatientID, following the same pattern.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhfPatientID() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim result As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden = New System.Web.UI.HtmlControls.HtmlInputHidden()
        hfPatientID = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hfPatientID"
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Builds the hidden input stored in hfregpdcode. This and the next five builders differ only
    ''' in field and ID, each ending in pdcode.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhfregpdcode() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim result As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden = New System.Web.UI.HtmlControls.HtmlInputHidden()
        hfregpdcode = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hfregpdcode"
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Builds the hidden input stored in hfconpdcode, following the same pattern.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhfconpdcode() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim result As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden = New System.Web.UI.HtmlControls.HtmlInputHidden()
        hfconpdcode = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hfconpdcode"
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Builds the hidden input stored in hfrenpdcode, following the same pattern.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhfrenpdcode() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim result As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden = New System.Web.UI.HtmlControls.HtmlInputHidden()
        hfrenpdcode = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hfrenpdcode"
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Builds the hidden input stored in hfadvpdcode, following the same pattern.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhfadvpdcode() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim result As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden = New System.Web.UI.HtmlControls.HtmlInputHidden()
        hfadvpdcode = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hfadvpdcode"
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Builds the hidden input stored in hfmlcpdcode, following the same pattern.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhfmlcpdcode() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim result As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden = New System.Web.UI.HtmlControls.HtmlInputHidden()
        hfmlcpdcode = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hfmlcpdcode"
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Builds the hidden input stored in hfsplpdcode, following the same pattern.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhfsplpdcode() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim result As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden = New System.Web.UI.HtmlControls.HtmlInputHidden()
        hfsplpdcode = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hfsplpdcode"
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Builds the hidden input stored in hidDacode, following the same pattern.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhidDacode() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim result As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden = New System.Web.UI.HtmlControls.HtmlInputHidden()
        hidDacode = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidDacode"
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Builds the hidden input stored in hidDccode, following the same pattern.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhidDccode() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim result As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden = New System.Web.UI.HtmlControls.HtmlInputHidden()
        hidDccode = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidDccode"
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Builds the hidden input stored in hdnrpcslno, following the same pattern.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhdnrpcslno() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim result As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden = New System.Web.UI.HtmlControls.HtmlInputHidden()
        hdnrpcslno = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdnrpcslno"
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Builds the hidden input stored in hfmenu, following the same pattern.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhfmenu() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim result As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden = New System.Web.UI.HtmlControls.HtmlInputHidden()
        hfmenu = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hfmenu"
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Builds the hidden input stored in hfIsInsurance. As with the other hidden fields, its value
    ''' is a string, so a yes/no meaning has to be agreed on by whatever code writes and reads it.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhfIsInsurance() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim result As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden = New System.Web.UI.HtmlControls.HtmlInputHidden()
        hfIsInsurance = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hfIsInsurance"
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Builds the hidden input stored in hidregfee, following the same pattern.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhidregfee() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim result As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden = New System.Web.UI.HtmlControls.HtmlInputHidden()
        hidregfee = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidregfee"
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Builds the hidden input stored in hfvisitno, following the same pattern.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhfvisitno() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim result As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden = New System.Web.UI.HtmlControls.HtmlInputHidden()
        hfvisitno = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hfvisitno"
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Builds the hidden input stored in hfpagename, following the same pattern.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhfpagename() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim result As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden = New System.Web.UI.HtmlControls.HtmlInputHidden()
        hfpagename = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hfpagename"
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Builds the hidden input stored in hfpendingvisitdocode. Like every builder in this group,
    ''' calling it again creates a new input and repoints the field, so it should be called once per
    ''' page build.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhfpendingvisitdocode() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim result As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden = New System.Web.UI.HtmlControls.HtmlInputHidden()
        hfpendingvisitdocode = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hfpendingvisitdocode"
        result = ctrl
        Return result
    End Function
End Class
End Namespace
