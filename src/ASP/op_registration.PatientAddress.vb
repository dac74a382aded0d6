Option Strict On
Option Explicit On

Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP
Partial Public Class op_registration_aspx
    Inherits Global.Registration

    '''<summary>
    '''tdCheck control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents tdCheck As Global.System.Web.UI.HtmlControls.HtmlTableCell

    '''<summary>
    '''cmbGender control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents cmbGender As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''txtDOB control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtDOB As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''txtAgeYears control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtAgeYears As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''txtAgeMonths control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtAgeMonths As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''txtAgeDays control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtAgeDays As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''txtAddress1 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtAddress1 As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''hdnAddress1 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hdnAddress1 As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''txtAddress2 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtAddress2 As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''txtAddress3 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtAddress3 As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''lblpobox control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblpobox As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''txtAddress4 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtAddress4 As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''txtCity control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtCity As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''hidCity control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hidCity As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''txtEmirates control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtEmirates As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''hidEmirates control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hidEmirates As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''trCity control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents trCity As Global.System.Web.UI.HtmlControls.HtmlTableRow

    '''<summary>
    '''txtRegion control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtRegion As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''hidRegion control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hidRegion As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''txtPin control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtPin As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''trRegion control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents trRegion As Global.System.Web.UI.HtmlControls.HtmlTableRow

    '''<summary>
    '''txtTaluk control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtTaluk As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''hidTaluk control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hidTaluk As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''txtDistrict control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtDistrict As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''hidDistrict control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hidDistrict As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''trTaluk control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents trTaluk As Global.System.Web.UI.HtmlControls.HtmlTableRow

    '''<summary>
    '''lblState control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblState As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''txtState control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtState As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''hidState control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hidState As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''cmbCOR control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents cmbCOR As Global.System.Web.UI.HtmlControls.HtmlSelect

    ''' <summary>
    ''' Builds part of the registration page's control tree in code. Each named builder creates one
    ''' HTML server control, stores it in the matching protected field, and sets its ID and rendered
    ''' attributes. It then returns the control to a container builder, which appends it to a
    ''' parent, so the order of calls is the order of the rendered markup. Rows are built as row,
    ''' then a cell-filling sub, then a label cell and a value cell, then the inputs inside the
    ''' value cell. This cell builder appends the gender list, the date-of-birth box and the age
    ''' boxes for years, months and days in that order, separated by literal markup chunks taken
    ''' from the page's string resource.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControltdCheck() As HtmlTableCell
        Dim result As HtmlTableCell
        Dim ctrl As New HtmlTableCell("td")
        ' The field is assigned before any children are added, so page code can reach this cell
        ' through tdCheck once the tree is built. The same assign-first step is repeated in every
        ' named builder below.
        tdCheck = ctrl
        ' Records this page as the control's containing template. The address rows and most of the
        ' leaf builders do the same.
        ctrl.TemplateControl = Me
        ctrl.ID = "tdCheck"
        Dim genderList As DropDownList
        Dim dobText, ageYearsText, ageMonthsText, ageDaysText As HtmlInputText
        Dim parser As IParserAccessor = ctrl
        ' Whitespace-only literal that reproduces the newline and indentation of the markup ahead
        ' of the first child. It changes only the formatting of the emitted HTML.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                "))
        genderList = __BuildControlcmbGender()
        ' Children are appended through IParserAccessor in the same sequence as the markup. Moving
        ' an AddParsedSubObject call moves that element in the rendered cell.
        parser.AddParsedSubObject(genderList)
        ' CreateResourceBasedLiteralControl reads a chunk of the page's string resource by offset
        ' and size, and the flag marks it as ASCII-only. The chunks are contiguous: this one
        ' covers 258 to 937 (258 + 679). The next starts at 937.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(258, 679, True))
        dobText = __BuildControltxtDOB()
        parser.AddParsedSubObject(dobText)
        ' Continues the resource chain at 937 for 259 characters, ending at 1196, where the next
        ' chunk begins.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(937, 259, True))
        ageYearsText = __BuildControltxtAgeYears()
        parser.AddParsedSubObject(ageYearsText)
        ' Chunk from 1196 for 337 characters, ending at 1533 (1196 + 337). Changing either number
        ' would shift every later chunk out of step with the resource.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(1196, 337, True))
        ageMonthsText = __BuildControltxtAgeMonths()
        parser.AddParsedSubObject(ageMonthsText)
        ' Chunk from 1533 for 338 characters, ending at 1871.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(1533, 338, True))
        ageDaysText = __BuildControltxtAgeDays()
        parser.AddParsedSubObject(ageDaysText)
        ' Closing chunk after the days box, from 1871 for 372 characters, which ends at 2243.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(1871, 372, True))
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Builds the first address line as a plain text input with a 40-character limit. It does not
    ''' attach the input to a parent. Whichever code places it decides where it renders.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControltxtAddress1() As HtmlInputText
        Dim result As HtmlInputText
        Dim ctrl As New HtmlInputText()
        txtAddress1 = ctrl
        ctrl.TemplateControl = Me
        ' IAttributeAccessor.SetAttribute writes into the control's Attributes collection, and
        ' each pair is rendered verbatim on the input tag. Setting "type" here repeats what
        ' HtmlInputText already renders by default.
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        CType(ctrl, IAttributeAccessor).SetAttribute("title", "Address Line 1")
        ctrl.ID = "txtAddress1"
        ctrl.Name = "txtAddress1"
        CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "Address Line 1")
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewText ")
        ' text-transform: uppercase changes only how the text is displayed. The value posted back
        ' keeps whatever case the user typed, so any upper-casing of stored data has to happen in
        ' code.
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 37%; text-transform: uppercase;")
        ' Turning browser autocomplete off keeps the browser's own suggestion list from covering
        ' the field.
        CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
        ' MaxLength renders as the maxlength attribute, which the browser applies while the user
        ' types. The server does not re-check the length of the posted value.
        ctrl.MaxLength = 40
        CType(ctrl, IAttributeAccessor).SetAttribute("pasteable", "")
        ' Every visible input built in this file carries data-tab="first", and none of the hidden
        ' inputs do. A client-side selector on this attribute therefore picks up exactly the
        ' visible address and demographic fields.
        CType(ctrl, IAttributeAccessor).SetAttribute("data-tab", "first")
        result = ctrl
        Return result
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhdnAddress1() As HtmlInputHidden
        Dim result As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        hdnAddress1 = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "hdnAddress1"
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        result = ctrl
        Return result
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControltxtAddress2() As HtmlInputText
        Dim result As HtmlInputText
        Dim ctrl As New HtmlInputText()
        txtAddress2 = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtAddress2"
        ctrl.Name = "txtAddress2"
        CType(ctrl, IAttributeAccessor).SetAttribute("title", "Address Line 2")
        CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "Address Line 2")
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewText ")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 40%; text-transform: uppercase;margin-right:2%;float:right;")
        CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
        ctrl.MaxLength = 40
        CType(ctrl, IAttributeAccessor).SetAttribute("pasteable", "")
        CType(ctrl, IAttributeAccessor).SetAttribute("data-tab", "first")
        result = ctrl
        Return result
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControltxtAddress3() As HtmlInputText
        Dim result As HtmlInputText
        Dim ctrl As New HtmlInputText()
        txtAddress3 = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtAddress3"
        ctrl.Name = "txtAddress3"
        CType(ctrl, IAttributeAccessor).SetAttribute("title", "Address Line 3")
        CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "Address Line 3")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 37%; text-transform: uppercase; float: left;")
        CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
        ctrl.MaxLength = 40
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewText ")
        CType(ctrl, IAttributeAccessor).SetAttribute("pasteable", "")
        CType(ctrl, IAttributeAccessor).SetAttribute("data-tab", "first")
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Builds a label element whose only child is the literal caption "P.O Box". It floats left
    ''' with 2px padding so it can sit inline beside an input.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControllblpobox() As HtmlGenericControl
        Dim result As HtmlGenericControl
        Dim ctrl As New HtmlGenericControl("label")
        lblpobox = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "lblpobox"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "float: left; padding: 2px")
        Dim parser As IParserAccessor = ctrl
        ' The caption is added as a parsed child rather than through InnerText, so it renders
        ' as-is inside the label tag.
        parser.AddParsedSubObject(New LiteralControl("P.O Box"))
        result = ctrl
        Return result
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControltxtAddress4() As HtmlInputText
        Dim result As HtmlInputText
        Dim ctrl As New HtmlInputText()
        txtAddress4 = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtAddress4"
        ctrl.Name = "txtAddress4"
        CType(ctrl, IAttributeAccessor).SetAttribute("title", "Address Line 4")
        CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "Address Line 4")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 40%; text-transform: uppercase; float: right; margin-right: 2%;")
        CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
        ctrl.MaxLength = 40
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewText ")
        CType(ctrl, IAttributeAccessor).SetAttribute("pasteable", "")
        CType(ctrl, IAttributeAccessor).SetAttribute("data-tab", "first")
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Builds the label cell for the City row. It has no ID and no field, so it can be reached only
    ''' through the row's Cells collection, at index 0.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control15() As HtmlTableCell
        Dim result As HtmlTableCell
        Dim ctrl As New HtmlTableCell("td")
        ' nowrap keeps the caption on one line however narrow the table becomes. The LeftLabel
        ' class supplies the rest of the cell's styling.
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "white-space: nowrap;")
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "LeftLabel")
        Dim parser As IParserAccessor = ctrl
        ' The caption is followed by the newline and indentation of the source markup. Browsers
        ' collapse that whitespace inside a table cell.
        parser.AddParsedSubObject(New LiteralControl("City" & vbCrLf & "                                                            "))
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Builds the City text box. Its MaxLength is 30, while the other address inputs here use 40
    ''' (the Pincode box uses 6).
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControltxtCity() As HtmlInputText
        Dim result As HtmlInputText
        Dim ctrl As New HtmlInputText()
        txtCity = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtCity"
        ctrl.Name = "txtCity"
        CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "City")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 37%; ")
        CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
        ctrl.MaxLength = 30
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewText")
        ' data-manname is a custom data attribute rendered unchanged. Its value here, Rg_Code, is
        ' the same as the one on the Region box.
        CType(ctrl, IAttributeAccessor).SetAttribute("data-manname", "Rg_Code")
        CType(ctrl, IAttributeAccessor).SetAttribute("data-tab", "first")
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Builds the hidden field that follows the City box in its cell. Only the ID and type are set,
    ''' so it posts back empty unless the client fills it.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhidCity() As HtmlInputHidden
        Dim result As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        hidCity = ctrl
        ctrl.ID = "hidCity"
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Builds the Emirates text box. It floats right at 40% width with a 2% margin, so it lines up
    ''' with the right-hand boxes of the address lines.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControltxtEmirates() As HtmlInputText
        Dim result As HtmlInputText
        Dim ctrl As New HtmlInputText()
        txtEmirates = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtEmirates"
        ctrl.Name = "txtEmirates"
        CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "Emirates")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 40%; float: right; margin-right: 2%;")
        CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
        ctrl.MaxLength = 40
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewText")
        ' Rendered as data-manname="Ptc_Loadd2", which is distinct from every other field's value
        ' in this file.
        CType(ctrl, IAttributeAccessor).SetAttribute("data-manname", "Ptc_Loadd2")
        CType(ctrl, IAttributeAccessor).SetAttribute("data-tab", "first")
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Builds the hidden field paired with the Emirates box. It has the same minimal setup as the
    ''' other hidden companions: ID and type only.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhidEmirates() As HtmlInputHidden
        Dim result As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        hidEmirates = ctrl
        ctrl.ID = "hidEmirates"
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Builds the value cell of the City row: City box, its hidden field, an inline "Emirates"
    ''' caption, the Emirates box and its hidden field, in that order. Each hidden field sits
    ''' directly after its text box. This cell has no ID and no field, so it is reached only through
    ''' the row.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control16() As HtmlTableCell
        Dim result As HtmlTableCell
        Dim ctrl As New HtmlTableCell("td")
        Dim cityText As HtmlInputText
        Dim cityHidden As HtmlInputHidden
        Dim emiratesText As HtmlInputText
        Dim emiratesHidden As HtmlInputHidden
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                "))
        cityText = __BuildControltxtCity()
        parser.AddParsedSubObject(cityText)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                "))
        cityHidden = __BuildControlhidCity()
        parser.AddParsedSubObject(cityHidden)
        ' This literal carries the visible "Emirates" caption between the two pairs of inputs. The
        ' surrounding spaces and line breaks only keep the markup indentation.
        parser.AddParsedSubObject(New LiteralControl("                                                                " & vbCrLf & "                                                                Emirates" & vbCrLf & "                                                                "))
        emiratesText = __BuildControltxtEmirates()
        parser.AddParsedSubObject(emiratesText)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                "))
        emiratesHidden = __BuildControlhidEmirates()
        parser.AddParsedSubObject(emiratesHidden)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            "))
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Fills the row's cell collection with the label cell and then the value cell. The order of
    ''' the Add calls fixes the column order, so swapping them would put the inputs left of the
    ''' caption.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control14(ByVal cells As HtmlTableCellCollection)
        Dim labelCell As HtmlTableCell = __BuildControl__control15()
        cells.Add(labelCell)
        Dim valueCell As HtmlTableCell = __BuildControl__control16()
        cells.Add(valueCell)
    End Sub

    ''' <summary>
    ''' Builds the City/Emirates row. It has an ID and a field, so page code can act on the whole
    ''' line through trCity. The field is set before the cells are added.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControltrCity() As HtmlTableRow
        Dim result As HtmlTableRow
        Dim ctrl As New HtmlTableRow()
        trCity = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "trCity"
        ' The row's own Cells collection is passed in so the helper adds the cells directly to
        ' this row. The helper returns nothing.
        __BuildControl__control14(ctrl.Cells)
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Builds the label cell for the Region row, with the same nowrap and LeftLabel styling as the
    ''' City label cell.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control18() As HtmlTableCell
        Dim result As HtmlTableCell
        Dim ctrl As New HtmlTableCell("td")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "white-space: nowrap;")
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "LeftLabel")
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl("Region" & vbCrLf & "                                                            "))
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Builds the Region text box. It is 37% wide with a 40-character limit and is tagged
    ''' data-manname="Rg_Code", the same value as the City box.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControltxtRegion() As HtmlInputText
        Dim result As HtmlInputText
        Dim ctrl As New HtmlInputText()
        txtRegion = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtRegion"
        ctrl.Name = "txtRegion"
        CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "Region")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 37%; ")
        CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
        ctrl.MaxLength = 40
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewText")
        CType(ctrl, IAttributeAccessor).SetAttribute("data-manname", "Rg_Code")
        CType(ctrl, IAttributeAccessor).SetAttribute("data-tab", "first")
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Builds the hidden field paired with the Region box. Besides its ID and type, it carries an
    ''' inline width style.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhidRegion() As HtmlInputHidden
        Dim result As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        hidRegion = ctrl
        ctrl.ID = "hidRegion"
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width:35px")
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Builds the Pincode box, which holds at most 6 characters. The 6 comes from MaxLength in this
    ''' builder.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControltxtPin() As HtmlInputText
        Dim result As HtmlInputText
        Dim ctrl As New HtmlInputText()
        txtPin = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtPin"
        ctrl.Name = "txtPin"
        ctrl.MaxLength = 6
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 40%;float: right; margin-right: 2%;")
        CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
        ' The inline keypress handler returns the result of NumbersOnly. A false return cancels
        ' the key, so the filtering depends on that script function being present on the page.
        CType(ctrl, IAttributeAccessor).SetAttribute("onkeypress", "return NumbersOnly(event);")
        CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "Pincode")
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewText")
        ' The Pincode box has no hidden companion; its typed value is what posts back.
        CType(ctrl, IAttributeAccessor).SetAttribute("data-manname", "Ptc_Lopin")
        CType(ctrl, IAttributeAccessor).SetAttribute("data-tab", "first")
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Builds the value cell of the Region row: Region box, its hidden field, an inline "Pincode"
    ''' caption, then the Pincode box. It follows the same append-in-order pattern as the City value
    ''' cell.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control19() As HtmlTableCell
        Dim result As HtmlTableCell
        Dim ctrl As New HtmlTableCell("td")
        Dim regionText As HtmlInputText
        Dim regionHidden As HtmlInputHidden
        Dim pinText As HtmlInputText
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                "))
        regionText = __BuildControltxtRegion()
        parser.AddParsedSubObject(regionText)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                "))
        regionHidden = __BuildControlhidRegion()
        parser.AddParsedSubObject(regionHidden)
        ' The "Pincode" caption sits after a line break and indentation with no trailing
        ' whitespace, so it renders directly before the Pincode input.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                Pincode"))
        pinText = __BuildControltxtPin()
        parser.AddParsedSubObject(pinText)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            "))
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Adds the Region label cell and then its value cell to the row. Both cells are created fresh
    ''' on each call.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control17(ByVal cells As HtmlTableCellCollection)
        Dim labelCell As HtmlTableCell = __BuildControl__control18()
        cells.Add(labelCell)
        Dim valueCell As HtmlTableCell = __BuildControl__control19()
        cells.Add(valueCell)
    End Sub

    ''' <summary>
    ''' Builds the Region/Pincode row. It exposes the row through trRegion and delegates its cells
    ''' to the helper above.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControltrRegion() As HtmlTableRow
        Dim result As HtmlTableRow
        Dim ctrl As New HtmlTableRow()
        trRegion = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "trRegion"
        __BuildControl__control17(ctrl.Cells)
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Builds the "Taluk/PO" label cell for the third address row, styled like the other label
    ''' cells.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control21() As HtmlTableCell
        Dim result As HtmlTableCell
        Dim ctrl As New HtmlTableCell("td")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "white-space: nowrap;")
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "LeftLabel")
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl("Taluk/PO" & vbCrLf & "                                                            "))
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Builds the Taluk/PO text box. It is displayed in uppercase at 37% width with a 40-character
    ''' limit and is tagged data-manname="Tk_Code".
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControltxtTaluk() As HtmlInputText
        Dim result As HtmlInputText
        Dim ctrl As New HtmlInputText()
        txtTaluk = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtTaluk"
        ctrl.Name = "txtTaluk"
        CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "Taluk/PO")
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewText")
        ' As on the address lines, uppercase is display-only, and the posted value is not changed.
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 37%; text-transform: uppercase;")
        CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
        ctrl.MaxLength = 40
        CType(ctrl, IAttributeAccessor).SetAttribute("data-manname", "Tk_Code")
        CType(ctrl, IAttributeAccessor).SetAttribute("data-tab", "first")
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Builds the hidden field paired with the Taluk/PO box, with only its ID and type set.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhidTaluk() As HtmlInputHidden
        Dim result As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        hidTaluk = ctrl
        ctrl.ID = "hidTaluk"
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Builds the District text box. It floats right at 40% width with a 2% margin and is tagged
    ''' data-manname="Ptc_Dtcode".
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControltxtDistrict() As HtmlInputText
        Dim result As HtmlInputText
        Dim ctrl As New HtmlInputText()
        txtDistrict = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtDistrict"
        ctrl.Name = "txtDistrict"
        CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "District")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 40%; float: right; margin-right: 2%;")
        CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
        ctrl.MaxLength = 40
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewText")
        CType(ctrl, IAttributeAccessor).SetAttribute("data-manname", "Ptc_Dtcode")
        CType(ctrl, IAttributeAccessor).SetAttribute("data-tab", "first")
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Builds the hidden field paired with the District box.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhidDistrict() As HtmlInputHidden
        Dim result As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        hidDistrict = ctrl
        ctrl.ID = "hidDistrict"
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Builds the value cell of the Taluk row. It appends the Taluk box and its hidden field, an
    ''' inline "District" caption, then the District box and its hidden field, the same shape as the
    ''' City value cell.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control22() As HtmlTableCell
        Dim result As HtmlTableCell
        Dim ctrl As New HtmlTableCell("td")
        Dim talukText As HtmlInputText
        Dim talukHidden As HtmlInputHidden
        Dim districtText As HtmlInputText
        Dim districtHidden As HtmlInputHidden
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                "))
        talukText = __BuildControltxtTaluk()
        parser.AddParsedSubObject(talukText)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                "))
        talukHidden = __BuildControlhidTaluk()
        parser.AddParsedSubObject(talukHidden)
        ' This literal carries the visible "District" caption between the Taluk pair and the
        ' District pair.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                District" & vbCrLf & "                                                                "))
        districtText = __BuildControltxtDistrict()
        parser.AddParsedSubObject(districtText)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                "))
        districtHidden = __BuildControlhidDistrict()
        parser.AddParsedSubObject(districtHidden)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            "))
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Adds the Taluk label cell first and its value cell second. That keeps the caption in the
    ''' left column, as in the other two rows.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control20(ByVal cells As HtmlTableCellCollection)
        Dim labelCell As HtmlTableCell = __BuildControl__control21()
        cells.Add(labelCell)
        Dim valueCell As HtmlTableCell = __BuildControl__control22()
        cells.Add(valueCell)
    End Sub

    ''' <summary>
    ''' Builds the Taluk/District row. It exposes the row through trTaluk and fills it through the
    ''' cell helper.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControltrTaluk() As HtmlTableRow
        Dim result As HtmlTableRow
        Dim ctrl As New HtmlTableRow()
        trTaluk = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "trTaluk"
        __BuildControl__control20(ctrl.Cells)
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Builds a left-floated label element whose only child is the literal caption "State". It has
    ''' the same layout as the P.O Box label.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControllblState() As HtmlGenericControl
        Dim result As HtmlGenericControl
        Dim ctrl As New HtmlGenericControl("label")
        lblState = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "lblState"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "float: left; padding: 2px")
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl("State"))
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Builds the State text box. It is displayed in uppercase at 37% width with a 40-character
    ''' limit and is tagged data-manname="St_Code".
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControltxtState() As HtmlInputText
        Dim result As HtmlInputText
        Dim ctrl As New HtmlInputText()
        txtState = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtState"
        ctrl.Name = "txtState"
        CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "State")
        CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 37%; text-transform: uppercase;")
        ctrl.MaxLength = 40
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewText")
        CType(ctrl, IAttributeAccessor).SetAttribute("data-manname", "St_Code")
        CType(ctrl, IAttributeAccessor).SetAttribute("data-tab", "first")
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Builds the hidden field paired with the State box. It has an ID, a type and this page as its
    ''' template.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhidState() As HtmlInputHidden
        Dim result As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        hidState = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "hidState"
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Builds a select element at 38.5% width. No options are added here, so its Items collection
    ''' starts empty and it renders with nothing to choose until items are supplied.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlcmbCOR() As HtmlSelect
        Dim result As HtmlSelect
        Dim ctrl As New HtmlSelect()
        cmbCOR = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "cmbCOR"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 38.5%;")
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewText")
        ' Tagged data-manname="Ptc_Cncode" and data-tab="first" like the text inputs. Client code
        ' keyed on these attributes therefore treats the select the same way as the text inputs.
        CType(ctrl, IAttributeAccessor).SetAttribute("data-manname", "Ptc_Cncode")
        CType(ctrl, IAttributeAccessor).SetAttribute("data-tab", "first")
        result = ctrl
        Return result
    End Function
End Class
End Namespace
