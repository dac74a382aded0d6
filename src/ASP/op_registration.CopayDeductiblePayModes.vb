Option Explicit On

Imports System.Globalization
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP
Partial Public Class op_registration_aspx
    Inherits Global.Registration

    '''<summary>
    '''rdoCoPayNet control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents rdoCoPayNet As Global.System.Web.UI.HtmlControls.HtmlInputRadioButton

    '''<summary>
    '''rdoCoPayGross control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents rdoCoPayGross As Global.System.Web.UI.HtmlControls.HtmlInputRadioButton

    '''<summary>
    '''rdoDisAftCopay control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents rdoDisAftCopay As Global.System.Web.UI.HtmlControls.HtmlInputRadioButton

    '''<summary>
    '''btnRadio control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents btnRadio As Global.System.Web.UI.HtmlControls.HtmlInputButton

    '''<summary>
    '''txtOPMaxLimit control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtOPMaxLimit As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''txtCoPayPerCelling control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtCoPayPerCelling As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''txtCoPayPer control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtCoPayPer As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''txtCoPayProcPer control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtCoPayProcPer As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''txtcopaypharpers control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtcopaypharpers As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''txtDeductConsultPer control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtDeductConsultPer As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''txtDeductProcPer control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtDeductProcPer As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''txtDedAmtConsult control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtDedAmtConsult As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''txtDedAmtProc control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtDedAmtProc As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''ddlOpPayMode control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents ddlOpPayMode As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''ddlOpBilPayMode control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents ddlOpBilPayMode As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''ddlOpPharmPayMode control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents ddlOpPharmPayMode As Global.System.Web.UI.WebControls.DropDownList

    ''' <summary>
    ''' Builds the controls for the copay, deductible and pay-mode part of an outpatient
    ''' registration page, plus the per-row parts of a repeater item template. Each builder creates
    ''' a new control, stores it in the matching WithEvents field before setting anything else,
    ''' applies its attributes, and returns it to the caller that places it in the page. The three
    ''' pay-mode dropdowns each get their own set of four items from a helper, and only the first
    ''' one posts back on change. The template builders attach DataBinding handlers that read named
    ''' columns from the current RepeaterItem's DataItem, so they work only inside a Repeater that
    ''' is being data-bound.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlrdoCoPayNet() As HtmlInputRadioButton
        Dim result As HtmlInputRadioButton
        Dim ctrl As HtmlInputRadioButton = New HtmlInputRadioButton()
        ' The field is set first, so handlers wired through WithEvents and page code that uses the
        ' field refer to this same instance.
        rdoCoPayNet = ctrl
        ' All three radio buttons share the group name "radio", so the browser lets only one of
        ' them be checked. Giving one a different name would let two be checked at once.
        ctrl.Name = "radio"
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "radio")
        ctrl.ID = "rdoCoPayNet"
        ' Net is the default choice. On first render it is the checked one of the three, because
        ' neither the Gross builder nor the discount builder sets Checked.
        ctrl.Checked = True
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Builds the gross option. It is unchecked and sits in the same "radio" group as the net
    ''' option.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlrdoCoPayGross() As HtmlInputRadioButton
        Dim result As HtmlInputRadioButton
        Dim ctrl As HtmlInputRadioButton = New HtmlInputRadioButton()
        rdoCoPayGross = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "radio")
        ctrl.Name = "radio"
        ctrl.ID = "rdoCoPayGross"
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Builds the third option of the shared "radio" group. It starts unchecked, so it becomes
    ''' selected only through the user or other code.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlrdoDisAftCopay() As HtmlInputRadioButton
        Dim result As HtmlInputRadioButton
        Dim ctrl As HtmlInputRadioButton = New HtmlInputRadioButton()
        rdoDisAftCopay = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "radio")
        ctrl.Name = "radio"
        ctrl.ID = "rdoDisAftCopay"
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Builds a button whose type is set explicitly to "button" and whose inline style hides it. It
    ''' stays in the markup but is never shown to the user.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlbtnRadio() As HtmlInputButton
        Dim result As HtmlInputButton
        Dim ctrl As HtmlInputButton = New HtmlInputButton()
        btnRadio = ctrl
        ctrl.ID = "btnRadio"
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "button")
        ctrl.Value = "button"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "display: none;")
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Builds the limit box as read-only. The readonly attribute stops the user from typing, so its
    ''' value comes only from assignments made by server or client code. MaxLength 14 caps what the
    ''' browser accepts.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControltxtOPMaxLimit() As HtmlInputText
        Dim result As HtmlInputText
        Dim ctrl As HtmlInputText = New HtmlInputText()
        txtOPMaxLimit = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtOPMaxLimit"
        ' The keypress handler returns the result of the client function NumbersOnly. A false
        ' return cancels the key, so this filtering depends on that script being present on the
        ' page.
        CType(ctrl, IAttributeAccessor).SetAttribute("onkeypress", "return NumbersOnly(event);")
        ctrl.MaxLength = 14
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 100%; text-align: right; margin-left: 2px")
        ' Setting autocomplete to off stops the browser from offering remembered entries for this
        ' amount field.
        CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
        ctrl.Name = "txtOPMaxLimit"
        CType(ctrl, IAttributeAccessor).SetAttribute("readonly", "readonly")
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewText")
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Builds an editable ceiling box that accepts up to 15 characters, one more than the limit
    ''' box. It has no readonly attribute, so the user can type into it, subject to the same
    ''' keypress filter.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControltxtCoPayPerCelling() As HtmlInputText
        Dim result As HtmlInputText
        Dim ctrl As HtmlInputText = New HtmlInputText()
        txtCoPayPerCelling = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtCoPayPerCelling"
        CType(ctrl, IAttributeAccessor).SetAttribute("onkeypress", "return NumbersOnly(event);")
        ctrl.MaxLength = 15
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 92%; margin-left: 2px; text-align: right")
        CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
        ctrl.Name = "txtCoPayPerCelling"
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewText")
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Builds the consultation percentage box. MaxLength 2 allows only two characters, so the
    ''' largest whole percentage that can be typed is 99, and a full 100 cannot be entered.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControltxtCoPayPer() As HtmlInputText
        Dim result As HtmlInputText
        Dim ctrl As HtmlInputText = New HtmlInputText()
        txtCoPayPer = ctrl
        ' This box's Name differs from its ID, unlike the other percentage boxes. Server lookups
        ' such as FindControl use the ID, so keep the two apart when renaming.
        ctrl.Name = "txtCoPayConsultPer"
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewText")
        ctrl.ID = "txtCoPayPer"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 90%; text-align: right")
        CType(ctrl, IAttributeAccessor).SetAttribute("onkeypress", "return NumbersOnly(event);")
        ctrl.MaxLength = 2
        CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Builds the procedure percentage box. It has the same two-character limit, style and keypress
    ''' filter as the consultation box.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControltxtCoPayProcPer() As HtmlInputText
        Dim result As HtmlInputText
        Dim ctrl As HtmlInputText = New HtmlInputText()
        txtCoPayProcPer = ctrl
        ctrl.Name = "txtCoPayProcPer"
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewText")
        ctrl.ID = "txtCoPayProcPer"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 90%; text-align: right")
        CType(ctrl, IAttributeAccessor).SetAttribute("onkeypress", "return NumbersOnly(event);")
        ctrl.MaxLength = 2
        CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Builds the pharmacy percentage box, matching the other percentage boxes: two characters at
    ''' most, right-aligned, and filtered on keypress.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControltxtcopaypharpers() As HtmlInputText
        Dim result As HtmlInputText
        Dim ctrl As HtmlInputText = New HtmlInputText()
        txtcopaypharpers = ctrl
        ctrl.Name = "txtcopaypharpers"
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewText")
        ctrl.ID = "txtcopaypharpers"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 90%; text-align: right")
        CType(ctrl, IAttributeAccessor).SetAttribute("onkeypress", "return NumbersOnly(event);")
        ctrl.MaxLength = 2
        CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Builds the consultation deduction percentage box, which is also limited to two characters,
    ''' so its top value is 99.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControltxtDeductConsultPer() As HtmlInputText
        Dim result As HtmlInputText
        Dim ctrl As HtmlInputText = New HtmlInputText()
        txtDeductConsultPer = ctrl
        ctrl.Name = "txtDeductConsultPer"
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewText")
        ctrl.ID = "txtDeductConsultPer"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 90%; text-align: right")
        CType(ctrl, IAttributeAccessor).SetAttribute("onkeypress", "return NumbersOnly(event);")
        ctrl.MaxLength = 2
        CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Builds the procedure deduction percentage box, with the same two-character limit as the
    ''' consultation deduction box.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControltxtDeductProcPer() As HtmlInputText
        Dim result As HtmlInputText
        Dim ctrl As HtmlInputText = New HtmlInputText()
        txtDeductProcPer = ctrl
        ctrl.Name = "txtDeductProcPer"
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewText")
        ctrl.ID = "txtDeductProcPer"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 90%; text-align: right")
        CType(ctrl, IAttributeAccessor).SetAttribute("onkeypress", "return NumbersOnly(event);")
        ctrl.MaxLength = 2
        CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Builds the consultation deductible amount box. It is editable and holds up to 12 characters,
    ''' which is more room than the percentage boxes but less than the limit boxes.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControltxtDedAmtConsult() As HtmlInputText
        Dim result As HtmlInputText
        Dim ctrl As HtmlInputText = New HtmlInputText()
        txtDedAmtConsult = ctrl
        ctrl.Name = "txtDedAmtConsult"
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewText")
        ctrl.ID = "txtDedAmtConsult"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 90%; text-align: right")
        CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
        ctrl.MaxLength = 12
        CType(ctrl, IAttributeAccessor).SetAttribute("onkeypress", "return NumbersOnly(event);")
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Builds the procedure deductible amount box. Unlike its consultation counterpart it has the
    ''' readonly attribute, so the user cannot type into it, even though it keeps the same
    ''' 12-character limit and keypress filter.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControltxtDedAmtProc() As HtmlInputText
        Dim result As HtmlInputText
        Dim ctrl As HtmlInputText = New HtmlInputText()
        txtDedAmtProc = ctrl
        ctrl.Name = "txtDedAmtProc"
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewText")
        ctrl.ID = "txtDedAmtProc"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 90%; text-align: right")
        CType(ctrl, IAttributeAccessor).SetAttribute("readonly", "readonly")
        CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
        ctrl.MaxLength = 12
        CType(ctrl, IAttributeAccessor).SetAttribute("onkeypress", "return NumbersOnly(event);")
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' This placeholder entry has value "N". Because it is added first it sits at index 0, so a
    ''' list the user has not touched reports "N" as its selected value.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control249() As ListItem
        Dim result As ListItem
        Dim item As ListItem = New ListItem()
        item.Value = "N"
        item.Text = "--Select--"
        result = item
        Return result
    End Function

    ''' <summary>
    ''' The Cash entry has value "C". Server code that compares SelectedValue must use these single
    ''' letters, not the display text.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control250() As ListItem
        Dim result As ListItem
        Dim item As ListItem = New ListItem()
        item.Value = "C"
        item.Text = "Cash"
        result = item
        Return result
    End Function

    ''' <summary>
    ''' The Credit entry has value "R", not "C", because "C" is already taken by Cash.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control251() As ListItem
        Dim result As ListItem
        Dim item As ListItem = New ListItem()
        item.Value = "R"
        item.Text = "Credit"
        result = item
        Return result
    End Function

    ''' <summary>
    ''' The OP Credit entry has value "O", which keeps it apart from plain Credit's "R".
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control252() As ListItem
        Dim result As ListItem
        Dim item As ListItem = New ListItem()
        item.Value = "O"
        item.Text = "OP Credit"
        result = item
        Return result
    End Function

    ''' <summary>
    ''' Fills a list in a fixed order: N, C, R, O. That order sets each item's index, so any code
    ''' that reads SelectedIndex depends on it; for example, 0 is the placeholder and 3 is OP
    ''' Credit.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control248(ByVal __ctrl As ListItemCollection)
        Dim item1 As ListItem = __BuildControl__control249()
        __ctrl.Add(item1)
        Dim item2 As ListItem = __BuildControl__control250()
        __ctrl.Add(item2)
        Dim item3 As ListItem = __BuildControl__control251()
        __ctrl.Add(item3)
        Dim item4 As ListItem = __BuildControl__control252()
        __ctrl.Add(item4)
    End Sub

    ''' <summary>
    ''' Builds the general pay-mode list. The skin is applied before the ID and style are set, so
    ''' these explicit settings override any values from the skin.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlddlOpPayMode() As DropDownList
        Dim result As DropDownList
        Dim ctrl As DropDownList = New DropDownList()
        ddlOpPayMode = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "ddlOpPayMode"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width:95%;")
        ' This is the only one of the three pay-mode lists that posts back when its selection
        ' changes. A change here reaches the server at once, while the other two lists wait for
        ' the next submit.
        ctrl.AutoPostBack = True
        ' Each list is filled by its own helper with new ListItem objects. ListItem carries its
        ' own Selected flag, so sharing item objects between lists would tie their selections
        ' together.
        __BuildControl__control248(ctrl.Items)
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Builds the same four entries as the first list, for the billing list, as separate instances
    ''' so its selection stays independent.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control254() As ListItem
        Dim result As ListItem
        Dim item As ListItem = New ListItem()
        item.Value = "N"
        item.Text = "--Select--"
        result = item
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control255() As ListItem
        Dim result As ListItem
        Dim item As ListItem = New ListItem()
        item.Value = "C"
        item.Text = "Cash"
        result = item
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control256() As ListItem
        Dim result As ListItem
        Dim item As ListItem = New ListItem()
        item.Value = "R"
        item.Text = "Credit"
        result = item
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control257() As ListItem
        Dim result As ListItem
        Dim item As ListItem = New ListItem()
        item.Value = "O"
        item.Text = "OP Credit"
        result = item
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control253(ByVal __ctrl As ListItemCollection)
        Dim item1 As ListItem = __BuildControl__control254()
        __ctrl.Add(item1)
        Dim item2 As ListItem = __BuildControl__control255()
        __ctrl.Add(item2)
        Dim item3 As ListItem = __BuildControl__control256()
        __ctrl.Add(item3)
        Dim item4 As ListItem = __BuildControl__control257()
        __ctrl.Add(item4)
    End Sub

    ''' <summary>
    ''' Builds the billing pay-mode list. It matches the general list except that it does not post
    ''' back when the selection changes.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlddlOpBilPayMode() As DropDownList
        Dim result As DropDownList
        Dim ctrl As DropDownList = New DropDownList()
        ddlOpBilPayMode = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "ddlOpBilPayMode"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width:95%;")
        __BuildControl__control253(ctrl.Items)
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Builds a third copy of the N, C, R, O entries, for the pharmacy list.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control259() As ListItem
        Dim result As ListItem
        Dim item As ListItem = New ListItem()
        item.Value = "N"
        item.Text = "--Select--"
        result = item
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control260() As ListItem
        Dim result As ListItem
        Dim item As ListItem = New ListItem()
        item.Value = "C"
        item.Text = "Cash"
        result = item
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control261() As ListItem
        Dim result As ListItem
        Dim item As ListItem = New ListItem()
        item.Value = "R"
        item.Text = "Credit"
        result = item
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control262() As ListItem
        Dim result As ListItem
        Dim item As ListItem = New ListItem()
        item.Value = "O"
        item.Text = "OP Credit"
        result = item
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control258(ByVal __ctrl As ListItemCollection)
        Dim item1 As ListItem = __BuildControl__control259()
        __ctrl.Add(item1)
        Dim item2 As ListItem = __BuildControl__control260()
        __ctrl.Add(item2)
        Dim item3 As ListItem = __BuildControl__control261()
        __ctrl.Add(item3)
        Dim item4 As ListItem = __BuildControl__control262()
        __ctrl.Add(item4)
    End Sub

    ''' <summary>
    ''' Builds the pharmacy pay-mode list. Like the billing list it has no AutoPostBack, so its
    ''' choice reaches the server only when something else posts the form.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlddlOpPharmPayMode() As DropDownList
        Dim result As DropDownList
        Dim ctrl As DropDownList = New DropDownList()
        ddlOpPharmPayMode = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "ddlOpPharmPayMode"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width:95%;")
        __BuildControl__control258(ctrl.Items)
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Adds a block of static markup to the given container. The text is read from the page's
    ''' embedded resource rather than written inline, and the two numbers passed in locate it there;
    ''' the last argument marks it as ASCII-only.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control263(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(30042, 2374, True))
    End Sub

    ''' <summary>
    ''' Builds the opening of a repeater row from three static HTML fragments with two data-bound
    ''' slots between them. Rendering interleaves them as static0, bound0, static1, bound1, static2,
    ''' which opens the row, puts a number in the first cell, puts a description in the second cell
    ''' and opens a third cell.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control265() As DataBoundLiteralControl
        Dim result As DataBoundLiteralControl
        Dim ctrl As DataBoundLiteralControl = New DataBoundLiteralControl(3, 2)
        ctrl.TemplateControl = Me
        ctrl.SetStaticString(0, vbCrLf & "                                                                                <tr class=""TableData"">" & vbCrLf & "                                                                                    <td>" & vbCrLf & "                                                                                    ")
        ctrl.SetStaticString(1, vbCrLf & "                                                                                    </td>" & vbCrLf & "                                                                                    <td>" & vbCrLf & "                                                                                    ")
        ctrl.SetStaticString(2, vbCrLf & "                                                                                    </td>" & vbCrLf & "                                                                                    <td>                                                                                    " & vbCrLf & "                                                                                     ")
        ' The bound slots stay empty until DataBinding fires for this row, so they are filled only
        ' when the row is created through a Repeater's DataBind.
        AddHandler ctrl.DataBinding, AddressOf __DataBind__control265
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Fills the two slots from the RepeaterItem that contains this literal. The cast fails if the
    ''' control is placed in anything other than a RepeaterItem.
    ''' </summary>
    Public Sub __DataBind__control265(ByVal sender As Object, ByVal e As EventArgs)
        Dim container As RepeaterItem
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        container = CType(target.BindingContainer, RepeaterItem)
        ' ItemIndex is zero-based, so adding 1 gives a serial number that starts at 1. For
        ' example, the third row has ItemIndex 2 and shows 3.
        target.SetDataBoundString(0, Convert.ToString(container.ItemIndex + 1, CultureInfo.CurrentCulture))
        ' DataItem is indexed late-bound by column name, so a missing column raises an error at
        ' bind time. A null or DBNull value becomes an empty string through Convert.ToString.
        target.SetDataBoundString(1, Convert.ToString(container.DataItem("DptDesc"), CultureInfo.CurrentCulture))
    End Sub

    ''' <summary>
    ''' Builds the per-row max-limit box. Its ID is the same in every row, which is allowed because
    ''' each RepeaterItem is its own naming container, so finding it for a given row goes through
    ''' that item.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control266() As HtmlInputText
        Dim result As HtmlInputText
        Dim ctrl As HtmlInputText = New HtmlInputText()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ' This box uses the Mandatory class and, unlike the header boxes, has no keypress filter
        ' or MaxLength, so any text can be typed into it.
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "Mandatory")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 86%;text-align:right;")
        ctrl.ID = "txtmaxlimit"
        AddHandler ctrl.DataBinding, AddressOf __DataBinding__control266
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Fills the box with the row's Maxlimit column, so the user edits the stored value instead of
    ''' starting from a blank box.
    ''' </summary>
    Public Sub __DataBinding__control266(ByVal sender As Object, ByVal e As EventArgs)
        Dim container As RepeaterItem
        Dim target As HtmlInputText = CType(sender, HtmlInputText)
        container = CType(target.BindingContainer, RepeaterItem)
        target.Value = Convert.ToString(container.DataItem("Maxlimit"), CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Closes the max-limit cell, opens a right-aligned cell that shows the visit count, and then
    ''' opens the next cell, using two static strings around one bound slot.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control267() As DataBoundLiteralControl
        Dim result As DataBoundLiteralControl
        Dim ctrl As DataBoundLiteralControl = New DataBoundLiteralControl(2, 1)
        ctrl.TemplateControl = Me
        ctrl.SetStaticString(0, vbCrLf & "                                                                                    </td>" & vbCrLf & "                                                                                    <td style=""text-align:right;"">" & vbCrLf & "                                                                                    ")
        ctrl.SetStaticString(1, vbCrLf & "                                                                                    </td>" & vbCrLf & "                                                                                    <td>" & vbCrLf & "                                                                                        ")
        AddHandler ctrl.DataBinding, AddressOf __DataBind__control267
        result = ctrl
        Return result
    End Function

    Public Sub __DataBind__control267(ByVal sender As Object, ByVal e As EventArgs)
        Dim container As RepeaterItem
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        container = CType(target.BindingContainer, RepeaterItem)
        ' visitcnt is shown here as literal text and is also copied into a hidden field, because
        ' literal text is not posted back with the form.
        target.SetDataBoundString(0, Convert.ToString(container.DataItem("visitcnt"), CultureInfo.CurrentCulture))
    End Sub

    ''' <summary>
    ''' Builds a hidden field that carries the row's department description, so the value comes back
    ''' with the form on postback along with the editable max limit.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control268() As HtmlInputHidden
        Dim result As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdndptdesc"
        AddHandler ctrl.DataBinding, AddressOf __DataBinding__control268
        result = ctrl
        Return result
    End Function

    Public Sub __DataBinding__control268(ByVal sender As Object, ByVal e As EventArgs)
        Dim container As RepeaterItem
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        container = CType(target.BindingContainer, RepeaterItem)
        ' This is the same DptDesc column that the row's second visible cell shows.
        target.Value = Convert.ToString(container.DataItem("DptDesc"), CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Builds a hidden field that carries the row's visit count, so the value shown as plain text
    ''' in the row also comes back on postback.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control269() As HtmlInputHidden
        Dim result As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdnvisitcnt"
        AddHandler ctrl.DataBinding, AddressOf __DataBinding__control269
        result = ctrl
        Return result
    End Function

    Public Sub __DataBinding__control269(ByVal sender As Object, ByVal e As EventArgs)
        Dim container As RepeaterItem
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        container = CType(target.BindingContainer, RepeaterItem)
        target.Value = Convert.ToString(container.DataItem("visitcnt"), CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Builds a hidden field for the row's dpcode column. No visible part of the row built here
    ''' shows that column, so this field is how the value returns with the form.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control270() As HtmlInputHidden
        Dim result As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdndpCode"
        AddHandler ctrl.DataBinding, AddressOf __DataBinding__control270
        result = ctrl
        Return result
    End Function

    Public Sub __DataBinding__control270(ByVal sender As Object, ByVal e As EventArgs)
        Dim container As RepeaterItem
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        container = CType(target.BindingContainer, RepeaterItem)
        target.Value = Convert.ToString(container.DataItem("dpcode"), CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Builds a hidden field for the row's Slno column, with the ID hidItemSlno, which is unique
    ''' within each row.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control271() As HtmlInputHidden
        Dim result As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidItemSlno"
        AddHandler ctrl.DataBinding, AddressOf __DataBinding__control271
        result = ctrl
        Return result
    End Function

    Public Sub __DataBinding__control271(ByVal sender As Object, ByVal e As EventArgs)
        Dim container As RepeaterItem
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        container = CType(target.BindingContainer, RepeaterItem)
        ' Slno comes from the data item itself and is separate from the ItemIndex + 1 serial in
        ' the first cell. Reordering the rows changes the displayed number but not this value.
        target.Value = Convert.ToString(container.DataItem("Slno"), CultureInfo.CurrentCulture)
    End Sub
End Class
End Namespace
