' Builds the server-side controls for a block of personal and family fields on the registration
' page: text boxes, hidden inputs, a table row holding an "Office No" label cell and input cell,
' two label elements and two list items. Each builder creates one control, stores it in the
' matching protected field, sets its ID and HTML attributes, and returns it. Container builders
' call the leaf builders and append the results, so the call order sets the render order. The
' fields are the state shared with the rest of the partial class and stay Nothing until their
' builder has run. The tr1 builder is the only chain: it calls __BuildControl__control193, which
' calls __BuildControl__control194 and __BuildControl__control195, and the latter calls the
' txtOffNo builder.
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls
Imports Cylaza.Mediware.CAS.SqlDataLayer
Imports Cylaza.Mediware.CAS.Domain
Imports Cylaza.Mediware.CAS.Core

Namespace ASP
Partial Public Class op_registration_aspx
    Inherits Global.Registration

    ''' <summary>
    ''' Each control gets a Protected WithEvents field so other members of the page class can read
    ''' the posted values and handle events with Handles clauses. The field is filled only when the
    ''' control's builder runs, so reading it earlier gives Nothing.
    ''' </summary>
    Protected WithEvents txtOrganisation As Global.System.Web.UI.HtmlControls.HtmlInputText

    ''' <summary>
    ''' Hidden input that is built with no Value, so it posts whatever value it holds when the form
    ''' is submitted.
    ''' </summary>
    Protected WithEvents hidOrganisation As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    Protected WithEvents txtDesignation As Global.System.Web.UI.HtmlControls.HtmlInputText

    Protected WithEvents txtOffNo As Global.System.Web.UI.HtmlControls.HtmlInputText

    ''' <summary>
    ''' Server-side table row, so the Office No label cell and input cell can be reached as one
    ''' object; a setting on the row, such as Visible, applies to both cells together.
    ''' </summary>
    Protected WithEvents tr1 As Global.System.Web.UI.HtmlControls.HtmlTableRow

    Protected WithEvents txtEmpID As Global.System.Web.UI.HtmlControls.HtmlInputText

    Protected WithEvents txtEmpRelation As Global.System.Web.UI.HtmlControls.HtmlInputText

    Protected WithEvents hidEmpRelation As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    Protected WithEvents txtLangSpoken As Global.System.Web.UI.HtmlControls.HtmlInputText

    Protected WithEvents txtBloodGroup As Global.System.Web.UI.HtmlControls.HtmlInputText

    Protected WithEvents hidBloodGroup As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    Protected WithEvents txtGuardian As Global.System.Web.UI.HtmlControls.HtmlInputText

    Protected WithEvents txtGuardRelation As Global.System.Web.UI.HtmlControls.HtmlInputText

    Protected WithEvents hidGuardRelation As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    Protected WithEvents txtfathername As Global.System.Web.UI.HtmlControls.HtmlInputText

    Protected WithEvents txtmothername As Global.System.Web.UI.HtmlControls.HtmlInputText

    ''' <summary>
    ''' Text box limited to digits through a client keypress handler; see its builder.
    ''' </summary>
    Protected WithEvents txtPtAnnIncome As Global.System.Web.UI.HtmlControls.HtmlInputText

    Protected WithEvents txtReligion As Global.System.Web.UI.HtmlControls.HtmlInputText

    Protected WithEvents hidReligion As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    Protected WithEvents txtOffEmpId As Global.System.Web.UI.HtmlControls.HtmlInputText

    Protected WithEvents txtCustAppNo As Global.System.Web.UI.HtmlControls.HtmlInputText

    Protected WithEvents txtCustDate As Global.System.Web.UI.HtmlControls.HtmlInputText

    Protected WithEvents txtMaritalStatus As Global.System.Web.UI.HtmlControls.HtmlInputText

    Protected WithEvents hidMaritalStatus As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    Protected WithEvents txtSpouse As Global.System.Web.UI.HtmlControls.HtmlInputText

    Protected WithEvents txtSpOccupation As Global.System.Web.UI.HtmlControls.HtmlInputText

    Protected WithEvents hidSpOccupation As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    Protected WithEvents txtSpBloodGroup As Global.System.Web.UI.HtmlControls.HtmlInputText

    Protected WithEvents hidSpBloodGroup As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    ''' <summary>
    ''' Plain label element with fixed text and no for attribute, so clicking it does not focus any
    ''' input.
    ''' </summary>
    Protected WithEvents lblPatient As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    Protected WithEvents lblSpouse As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    ''' <summary>
    ''' DebuggerNonUserCode makes the debugger step over this builder. Every builder below follows
    ''' the same steps: create, store in field, configure, return.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControltxtOrganisation() As HtmlInputText
        Dim result As HtmlInputText
        Dim ctrl As HtmlInputText = New HtmlInputText()
        ' The field is assigned before configuration so that the page's field and the control
        ' placed in the tree are the same instance; skipping this would leave txtOrganisation as
        ' Nothing for the rest of the class.
        txtOrganisation = ctrl
        ' Set through IAttributeAccessor, so the type is written as a raw attribute in the
        ' rendered input tag.
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtOrganisation"
        ' The ID drives server lookup and the rendered id; the Name is set to the same string so
        ' both match in markup.
        ctrl.Name = "txtOrganisation"
        CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "Organisation")
        ' CSS uppercase changes only how the text is displayed; the value posted to the server
        ' keeps the case the user typed.
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 94%; text-transform: uppercase;float:left")
        CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
        ' Rendered as maxlength, which limits typing in the browser to 30 characters; a crafted
        ' post can still send longer text, so server code should not rely on this limit.
        ctrl.MaxLength = 30
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewText")
        ' data-manname and data-tab are written as custom data attributes on the rendered input;
        ' Or_Code is the value for this box.
        CType(ctrl, IAttributeAccessor).SetAttribute("data-manname", "Or_Code")
        ' The same "second" data-tab value is set on most of the text boxes in this block,
        ' grouping them under one value.
        CType(ctrl, IAttributeAccessor).SetAttribute("data-tab", "second")
        result = ctrl
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhidOrganisation() As HtmlInputHidden
        Dim result As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        ' Same create-and-store step as the text boxes; the hidden input has no Name assignment,
        ' so its posted field name comes from the control's unique ID.
        hidOrganisation = ctrl
        ctrl.ID = "hidOrganisation"
        ' The type attribute is set explicitly here, as it is on every other input in this block.
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        result = ctrl
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControltxtDesignation() As HtmlInputText
        Dim result As HtmlInputText
        Dim ctrl As HtmlInputText = New HtmlInputText()
        txtDesignation = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtDesignation"
        ctrl.Name = "txtDesignation"
        CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "Designation")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 94%; text-transform: uppercase;float:left")
        CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
        ' Designation allows 40 characters, ten more than Organisation's 30.
        ctrl.MaxLength = 40
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewText")
        ' Data attribute value for this box is Ptc_Desig; the data-tab value matches the others.
        CType(ctrl, IAttributeAccessor).SetAttribute("data-manname", "Ptc_Desig")
        CType(ctrl, IAttributeAccessor).SetAttribute("data-tab", "second")
        result = ctrl
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control194() As HtmlTableCell
        Dim result As HtmlTableCell
        ' HtmlTableCell is built with "td" so it renders as a data cell rather than a header cell.
        Dim ctrl As HtmlTableCell = New HtmlTableCell("td")
        ' The class attribute styles this as the left-hand label of the row.
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "PersonelLeftLabel")
        Dim parser As IParserAccessor = ctrl
        ' The literal holds the visible text followed by a line break and indentation; browsers
        ' collapse the extra whitespace, so only "Office No" shows.
        parser.AddParsedSubObject(New LiteralControl("Office No" & vbCrLf & "                                                            "))
        result = ctrl
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControltxtOffNo() As HtmlInputText
        Dim result As HtmlInputText
        Dim ctrl As HtmlInputText = New HtmlInputText()
        txtOffNo = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtOffNo"
        ctrl.Name = "txtOffNo"
        CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "Office No")
        ' Unlike Organisation, no text-transform is set here, so the office number is displayed
        ' exactly as typed.
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 94%;float:left")
        CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
        ' Rendered maxlength of 20 characters for the office number.
        ctrl.MaxLength = 20
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewText")
        CType(ctrl, IAttributeAccessor).SetAttribute("data-manname", "Ptc_Offphone")
        CType(ctrl, IAttributeAccessor).SetAttribute("data-tab", "second")
        result = ctrl
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control195() As HtmlTableCell
        Dim result As HtmlTableCell
        Dim ctrl As HtmlTableCell = New HtmlTableCell("td")
        Dim input As HtmlInputText
        Dim parser As IParserAccessor = ctrl
        ' AddParsedSubObject appends child controls in call order, so this leading whitespace,
        ' then the input, then the trailing whitespace are rendered in that sequence.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                "))
        ' Calling the builder also sets the txtOffNo field as a side effect, so the field is
        ' filled only once this cell has been built.
        input = __BuildControltxtOffNo()
        parser.AddParsedSubObject(input)
        parser.AddParsedSubObject(New LiteralControl("                                                            " & vbCrLf & "                                                            "))
        result = ctrl
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control193(ByVal __ctrl As HtmlTableCellCollection)
        ' The label cell is added first and so becomes the left column; swapping these two Add
        ' calls would put the input before its label.
        Dim labelCell As HtmlTableCell = __BuildControl__control194()
        __ctrl.Add(labelCell)
        ' The input cell is added second, giving the row two cells in total.
        Dim inputCell As HtmlTableCell = __BuildControl__control195()
        __ctrl.Add(inputCell)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControltr1() As HtmlTableRow
        Dim result As HtmlTableRow
        Dim ctrl As HtmlTableRow = New HtmlTableRow()
        ' Stored before its cells are added, so tr1 refers to the row that ends up holding both
        ' cells.
        tr1 = ctrl
        ctrl.ID = "tr1"
        ' Passing ctrl.Cells lets the helper fill the row's own cell collection directly, with no
        ' copy.
        __BuildControl__control193(ctrl.Cells)
        result = ctrl
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControltxtEmpID() As HtmlInputText
        Dim result As HtmlInputText
        Dim ctrl As HtmlInputText = New HtmlInputText()
        txtEmpID = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtEmpID"
        ctrl.Name = "txtEmpID"
        CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "Emp. ID")
        ' This box gets a 20% width with no float, and unlike most boxes here it has no
        ' data-manname or data-tab attribute.
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 20%;")
        CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
        ctrl.MaxLength = 10
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewText")
        result = ctrl
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControltxtEmpRelation() As HtmlInputText
        Dim result As HtmlInputText
        Dim ctrl As HtmlInputText = New HtmlInputText()
        txtEmpRelation = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtEmpRelation"
        ctrl.Name = "txtEmpRelation"
        CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "Emp. Relation")
        ' Floated right with a 4% right margin, the box takes 46 + 4 = 50% of its container's
        ' width.
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 46%;margin-right:4%;float:right")
        CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
        ctrl.MaxLength = 40
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewText")
        result = ctrl
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhidEmpRelation() As HtmlInputHidden
        Dim result As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        hidEmpRelation = ctrl
        ctrl.ID = "hidEmpRelation"
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        result = ctrl
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControltxtLangSpoken() As HtmlInputText
        Dim result As HtmlInputText
        Dim ctrl As HtmlInputText = New HtmlInputText()
        txtLangSpoken = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtLangSpoken"
        ctrl.Name = "txtLangSpoken"
        CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "Languages Spoken")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 94%; text-transform: uppercase;float:left")
        CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
        ' Languages Spoken allows up to 100 characters, the same limit as the guardian and parent
        ' name boxes.
        ctrl.MaxLength = 100
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewText")
        CType(ctrl, IAttributeAccessor).SetAttribute("data-manname", "Ptc_Language")
        CType(ctrl, IAttributeAccessor).SetAttribute("data-tab", "second")
        result = ctrl
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControltxtBloodGroup() As HtmlInputText
        Dim result As HtmlInputText
        Dim ctrl As HtmlInputText = New HtmlInputText()
        txtBloodGroup = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtBloodGroup"
        ctrl.Name = "txtBloodGroup"
        CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "Blood Group")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 94%;float:left")
        CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
        ' The blood group box is capped at 8 characters, the smallest limit in this block apart
        ' from the same 8 on the spouse's box.
        ctrl.MaxLength = 8
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewText")
        CType(ctrl, IAttributeAccessor).SetAttribute("data-manname", "Bg_Code")
        CType(ctrl, IAttributeAccessor).SetAttribute("data-tab", "second")
        result = ctrl
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhidBloodGroup() As HtmlInputHidden
        Dim result As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        hidBloodGroup = ctrl
        ctrl.ID = "hidBloodGroup"
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        result = ctrl
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControltxtGuardian() As HtmlInputText
        Dim result As HtmlInputText
        Dim ctrl As HtmlInputText = New HtmlInputText()
        txtGuardian = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtGuardian"
        ctrl.Name = "txtGuardian"
        CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "Guardian")
        ' A 37% width with no float, so this box stays in normal inline flow.
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 37%; text-transform: uppercase;")
        CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
        ctrl.MaxLength = 100
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewText")
        CType(ctrl, IAttributeAccessor).SetAttribute("data-manname", "Ptc_Guardian")
        CType(ctrl, IAttributeAccessor).SetAttribute("data-tab", "second")
        result = ctrl
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControltxtGuardRelation() As HtmlInputText
        Dim result As HtmlInputText
        Dim ctrl As HtmlInputText = New HtmlInputText()
        txtGuardRelation = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtGuardRelation"
        ctrl.Name = "txtGuardRelation"
        CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "Guardian")
        ' Floated right at 38% plus a 4% margin; beside the 37% guardian box, the pair would take
        ' 37 + 38 + 4 = 79% of the width.
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 38%;margin-right:4%; text-transform: uppercase;float:right")
        CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
        ctrl.MaxLength = 40
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewText")
        CType(ctrl, IAttributeAccessor).SetAttribute("data-manname", "Ptc_Guard_Recode")
        CType(ctrl, IAttributeAccessor).SetAttribute("data-tab", "second")
        result = ctrl
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhidGuardRelation() As HtmlInputHidden
        Dim result As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        hidGuardRelation = ctrl
        ctrl.ID = "hidGuardRelation"
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        result = ctrl
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControltxtfathername() As HtmlInputText
        Dim result As HtmlInputText
        Dim ctrl As HtmlInputText = New HtmlInputText()
        txtfathername = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtfathername"
        ctrl.Name = "txtfathername"
        CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "Father's Name")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 94%; text-transform: uppercase;float:left")
        CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
        ctrl.MaxLength = 100
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewText")
        CType(ctrl, IAttributeAccessor).SetAttribute("data-manname", "Ptc_Fathername")
        CType(ctrl, IAttributeAccessor).SetAttribute("data-tab", "second")
        result = ctrl
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControltxtmothername() As HtmlInputText
        Dim result As HtmlInputText
        Dim ctrl As HtmlInputText = New HtmlInputText()
        txtmothername = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtmothername"
        ctrl.Name = "txtmothername"
        CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "Mother's Name")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 94%; text-transform: uppercase;float:left")
        CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
        ctrl.MaxLength = 100
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewText")
        CType(ctrl, IAttributeAccessor).SetAttribute("data-manname", "Ptc_Mothername")
        CType(ctrl, IAttributeAccessor).SetAttribute("data-tab", "second")
        result = ctrl
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControltxtPtAnnIncome() As HtmlInputText
        Dim result As HtmlInputText
        Dim ctrl As HtmlInputText = New HtmlInputText()
        txtPtAnnIncome = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtPtAnnIncome"
        ctrl.Name = "txtPtAnnIncome"
        ' MaxLength is set before the attributes here, but the order makes no difference because
        ' each setting writes its own attribute.
        ctrl.MaxLength = 10
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 94%;float:left")
        CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
        ' An inline keypress handler that returns false stops the browser from inserting the key,
        ' so the result of NumbersOnly decides which keystrokes are kept; pasted text does not
        ' fire keypress.
        CType(ctrl, IAttributeAccessor).SetAttribute("onkeypress", "return NumbersOnly(event);")
        CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "Annual Income")
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewText")
        ' Data attribute value Ptn_Annincome; with maxlength 10, at most ten characters can be
        ' typed.
        CType(ctrl, IAttributeAccessor).SetAttribute("data-manname", "Ptn_Annincome")
        CType(ctrl, IAttributeAccessor).SetAttribute("data-tab", "second")
        result = ctrl
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControltxtReligion() As HtmlInputText
        Dim result As HtmlInputText
        Dim ctrl As HtmlInputText = New HtmlInputText()
        txtReligion = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtReligion"
        ctrl.Name = "txtReligion"
        CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "Religion")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 94%;float:left")
        CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
        ctrl.MaxLength = 30
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewText")
        CType(ctrl, IAttributeAccessor).SetAttribute("data-manname", "Rl_Code")
        CType(ctrl, IAttributeAccessor).SetAttribute("data-tab", "second")
        result = ctrl
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhidReligion() As HtmlInputHidden
        Dim result As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        hidReligion = ctrl
        ctrl.ID = "hidReligion"
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        result = ctrl
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControltxtOffEmpId() As HtmlInputText
        Dim result As HtmlInputText
        Dim ctrl As HtmlInputText = New HtmlInputText()
        txtOffEmpId = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtOffEmpId"
        ctrl.Name = "txtOffEmpId"
        CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "Official Emp Id")
        ' Uppercase display and float left as on the organisation box, but with no data
        ' attributes.
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 94%; text-transform: uppercase;float:left")
        CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
        ' Official employee ID limit is 15 characters, versus 10 for txtEmpID.
        ctrl.MaxLength = 15
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewText")
        result = ctrl
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControltxtCustAppNo() As HtmlInputText
        Dim result As HtmlInputText
        Dim ctrl As HtmlInputText = New HtmlInputText()
        txtCustAppNo = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtCustAppNo"
        ctrl.Name = "txtCustAppNo"
        CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "Customer Approval#")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 94%;float:left")
        CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
        ' The approval number allows 25 characters and has no data attributes.
        ctrl.MaxLength = 25
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewText")
        result = ctrl
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControltxtCustDate() As HtmlInputText
        Dim result As HtmlInputText
        Dim ctrl As HtmlInputText = New HtmlInputText()
        txtCustDate = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtCustDate"
        ctrl.Name = "txtCustDate"
        ' The placeholder shows the expected date layout when the box is empty.
        CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "DD/MM/YYYY")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 30%;float:left")
        CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
        ' The limit of 10 matches the placeholder exactly: 2 day + 1 slash + 2 month + 1 slash + 4
        ' year = 10 characters.
        ctrl.MaxLength = 10
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewText ")
        ' NewCal is given the string 'txtCustDate', which has to match this input's rendered id;
        ' renaming the ID means changing this literal too.
        CType(ctrl, IAttributeAccessor).SetAttribute("onfocus", "javascript:NewCal('txtCustDate','ddmmyyyy')")
        result = ctrl
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControltxtMaritalStatus() As HtmlInputText
        Dim result As HtmlInputText
        Dim ctrl As HtmlInputText = New HtmlInputText()
        txtMaritalStatus = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtMaritalStatus"
        ctrl.Name = "txtMaritalStatus"
        CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "Marrital Status")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "text-transform: uppercase;")
        CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
        ctrl.MaxLength = 30
        ' The style sets only text-transform, so width and placement come from the two classes
        ' NewText and PersonelRight.
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewText PersonelRight")
        CType(ctrl, IAttributeAccessor).SetAttribute("data-manname", "Ms_Code")
        CType(ctrl, IAttributeAccessor).SetAttribute("data-tab", "second")
        result = ctrl
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhidMaritalStatus() As HtmlInputHidden
        Dim result As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        hidMaritalStatus = ctrl
        ctrl.ID = "hidMaritalStatus"
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        result = ctrl
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControltxtSpouse() As HtmlInputText
        Dim result As HtmlInputText
        Dim ctrl As HtmlInputText = New HtmlInputText()
        txtSpouse = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtSpouse"
        ctrl.Name = "txtSpouse"
        CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "Spouse")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "text-transform: uppercase;")
        CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
        ' The spouse name allows 75 characters and, like the other spouse fields, has no
        ' data-manname or data-tab attribute.
        ctrl.MaxLength = 75
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewText PersonelRight")
        result = ctrl
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControltxtSpOccupation() As HtmlInputText
        Dim result As HtmlInputText
        Dim ctrl As HtmlInputText = New HtmlInputText()
        txtSpOccupation = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtSpOccupation"
        ctrl.Name = "txtSpOccupation"
        CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "Spouse's Occupation")
        ' An inline 40% width is set here together with the PersonelRight class.
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "text-transform: uppercase;width:40%")
        CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
        ctrl.MaxLength = 30
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewText PersonelRight")
        result = ctrl
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhidSpOccupation() As HtmlInputHidden
        Dim result As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        hidSpOccupation = ctrl
        ctrl.ID = "hidSpOccupation"
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        result = ctrl
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControltxtSpBloodGroup() As HtmlInputText
        Dim result As HtmlInputText
        Dim ctrl As HtmlInputText = New HtmlInputText()
        txtSpBloodGroup = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtSpBloodGroup"
        ctrl.Name = "txtSpBloodgroup"
        CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "Spouse's Bloodgroup")
        ' A 37.5% inline width; unlike the other spouse boxes this one uses only the NewText
        ' class.
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "text-transform: uppercase;width:37.5%")
        CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
        ctrl.MaxLength = 8
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewText")
        result = ctrl
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhidSpBloodGroup() As HtmlInputHidden
        Dim result As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        hidSpBloodGroup = ctrl
        ctrl.ID = "hidSpBloodGroup"
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        result = ctrl
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControllblPatient() As HtmlGenericControl
        Dim result As HtmlGenericControl
        ' HtmlGenericControl with "label" renders a label tag whose inner content is the literal
        ' added below.
        Dim ctrl As HtmlGenericControl = New HtmlGenericControl("label")
        lblPatient = ctrl
        ctrl.ID = "lblPatient"
        Dim parser As IParserAccessor = ctrl
        ' The literal "Patient" is the label's only child, so it is the only text rendered inside
        ' the tag.
        parser.AddParsedSubObject(New LiteralControl("Patient"))
        result = ctrl
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControllblSpouse() As HtmlGenericControl
        Dim result As HtmlGenericControl
        Dim ctrl As HtmlGenericControl = New HtmlGenericControl("label")
        lblSpouse = ctrl
        ctrl.ID = "lblSpouse"
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl("Spouse"))
        result = ctrl
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control197() As ListItem
        Dim result As ListItem
        ' A list item built on its own; the builders for the lists that hold these items are not
        ' part of this file.
        Dim item As ListItem = New ListItem()
        ' Only Value is set and Text is left unset, so the item's display text falls back to its
        ' Value.
        item.Value = ""
        result = item
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control198() As ListItem
        Dim result As ListItem
        Dim item As ListItem = New ListItem()
        ' The posted value is "P" and the displayed text is "+Ve"; server code that checks the
        ' selection sees "P", not the displayed text.
        item.Value = "P"
        item.Text = "+Ve"
        result = item
        Return result
    End Function

End Class
End Namespace
