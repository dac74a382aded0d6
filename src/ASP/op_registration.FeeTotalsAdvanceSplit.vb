Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP
Partial Public Class op_registration_aspx
    Inherits Global.Registration

    '''<summary>
    '''cmbcatgsplfee control.
    '''</summary>
    Protected WithEvents cmbcatgsplfee As Global.System.Web.UI.HtmlControls.HtmlSelect

    '''<summary>
    '''amntreg control.
    '''</summary>
    Protected WithEvents amntreg As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''disperreg control.
    '''</summary>
    Protected WithEvents disperreg As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''disreg control.
    '''</summary>
    Protected WithEvents disreg As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''netreg control.
    '''</summary>
    Protected WithEvents netreg As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''Taxheadreg control.
    '''</summary>
    Protected WithEvents Taxheadreg As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''hidRegheadtxcode control.
    '''</summary>
    Protected WithEvents hidRegheadtxcode As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hidRegheadtxper control.
    '''</summary>
    Protected WithEvents hidRegheadtxper As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''Taxreg control.
    '''</summary>
    Protected WithEvents Taxreg As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''cmbauthreg control.
    '''</summary>
    Protected WithEvents cmbauthreg As Global.System.Web.UI.HtmlControls.HtmlSelect

    '''<summary>
    '''cmbcatgreg control.
    '''</summary>
    Protected WithEvents cmbcatgreg As Global.System.Web.UI.HtmlControls.HtmlSelect

    '''<summary>
    '''amntmlc control.
    '''</summary>
    Protected WithEvents amntmlc As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''netmlc control.
    '''</summary>
    Protected WithEvents netmlc As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''Taxheadmlc control.
    '''</summary>
    Protected WithEvents Taxheadmlc As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''hidMlcheadtxcode control.
    '''</summary>
    Protected WithEvents hidMlcheadtxcode As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hidMlcheadtxper control.
    '''</summary>
    Protected WithEvents hidMlcheadtxper As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''Taxmlc control.
    '''</summary>
    Protected WithEvents Taxmlc As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''txtTotalAmount control.
    '''</summary>
    Protected WithEvents txtTotalAmount As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''txtTotalNetamt control.
    '''</summary>
    Protected WithEvents txtTotalNetamt As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''txtTotalTaxamt control.
    '''</summary>
    Protected WithEvents txtTotalTaxamt As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''applyBTN control.
    '''</summary>
    Protected WithEvents applyBTN As Global.System.Web.UI.HtmlControls.HtmlInputButton

    '''<summary>
    '''hdnisadv control.
    '''</summary>
    Protected WithEvents hdnisadv As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hidTotalAdvance control.
    '''</summary>
    Protected WithEvents hidTotalAdvance As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hidAdvanceSettle control.
    '''</summary>
    Protected WithEvents hidAdvanceSettle As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''btnAdvanceSplit control.
    '''</summary>
    Protected WithEvents btnAdvanceSplit As Global.System.Web.UI.HtmlControls.HtmlInputButton

    '''<summary>
    '''chkAdvNotReq control.
    '''</summary>
    Protected WithEvents chkAdvNotReq As Global.System.Web.UI.HtmlControls.HtmlInputCheckBox

    ''' <summary>
    ''' Builds the server-side HTML controls for a fee section of the page, plus the row template of
    ''' a repeater that lists advance entries. Each builder creates one control, stores it in its
    ''' WithEvents field, sets TemplateControl, raw attributes and ID, and returns it for the caller
    ''' to place in the control tree. Amount, net, tax and total boxes render readonly, the discount
    ''' boxes accept keys only through the client NumbersOnly check, and the selects render
    ''' disabled. The row builder adds a literal row start, a hidden serial field, the data cells
    ''' and an advance input in a fixed order, and DataBinding handlers fill each part from the
    ''' RepeaterItem's DataItem.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlcmbcatgsplfee() As HtmlSelect
        ' Disabled renders the select with a disabled attribute, so the browser neither lets the
        ' user change it nor includes its value in the form post.
        Dim ctrl As HtmlSelect = New HtmlSelect()
        ' Storing the instance in the WithEvents field lets the rest of the page reach this
        ' control by name, and assigning a WithEvents field also attaches any Handles clauses
        ' written for it.
        Me.cmbcatgsplfee = ctrl
        ' TemplateControl ties the control to this page, so template-relative work such as URL
        ' resolution uses this page rather than whatever container the control is placed in.
        ctrl.TemplateControl = Me
        ctrl.ID = "cmbcatgsplfee"
        ' SetAttribute puts the name and value into the control's Attributes collection, and they
        ' are rendered as given, with no check of the CSS text on the server.
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 80%")
        ctrl.Disabled = True
        Return ctrl
    End Function

    ''' <summary>
    ''' Readonly rather than disabled: the user cannot type into the box, but the browser still
    ''' posts whatever script writes into it.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlamntreg() As HtmlInputText
        Dim ctrl As HtmlInputText = New HtmlInputText()
        Me.amntreg = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        CType(ctrl, IAttributeAccessor).SetAttribute("readonly", "readonly")
        ' The class disctxt is shared by every readonly amount box and by the discount boxes, so a
        ' style or script keyed on that class reaches all of them.
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "disctxt")
        ctrl.ID = "amntreg"
        Return ctrl
    End Function

    ''' <summary>
    ''' Unlike the amount box this one has no readonly flag, so the key filter below is its only
    ''' input guard.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControldisperreg() As HtmlInputText
        Dim ctrl As HtmlInputText = New HtmlInputText()
        Me.disperreg = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "disctxt")
        ' An inline handler that returns false cancels the keystroke, so a key goes through only
        ' when NumbersOnly returns something other than false; pasted text does not raise keypress
        ' and is not filtered here.
        CType(ctrl, IAttributeAccessor).SetAttribute("onkeypress", "return NumbersOnly(event);")
        ctrl.ID = "disperreg"
        Return ctrl
    End Function

    ''' <summary>
    ''' Same attributes as disperreg, so both boxes are editable and both are filtered by
    ''' NumbersOnly.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControldisreg() As HtmlInputText
        Dim ctrl As HtmlInputText = New HtmlInputText()
        Me.disreg = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "disctxt")
        CType(ctrl, IAttributeAccessor).SetAttribute("onkeypress", "return NumbersOnly(event);")
        ctrl.ID = "disreg"
        Return ctrl
    End Function

    ''' <summary>
    ''' Readonly like amntreg, so its value changes only through script or server code, never by
    ''' typing.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlnetreg() As HtmlInputText
        Dim ctrl As HtmlInputText = New HtmlInputText()
        Me.netreg = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        CType(ctrl, IAttributeAccessor).SetAttribute("readonly", "readonly")
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "disctxt")
        ctrl.ID = "netreg"
        Return ctrl
    End Function

    ''' <summary>
    ''' A plain editable text box with no readonly flag and no key filter, stretched to full width
    ''' and tagged with the taxHead class.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlTaxheadreg() As HtmlInputText
        Dim ctrl As HtmlInputText = New HtmlInputText()
        Me.Taxheadreg = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "Taxheadreg"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width:100%")
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "taxHead")
        Return ctrl
    End Function

    ''' <summary>
    ''' Hidden companion for the reg row's tax head; hidden inputs round-trip through the form post,
    ''' so a value written by script reaches the server in Value.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlhidRegheadtxcode() As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        Me.hidRegheadtxcode = ctrl
        ctrl.TemplateControl = Me
        ' HtmlInputHidden already renders type hidden; this attribute sets the same value again.
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidRegheadtxcode"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlhidRegheadtxper() As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        Me.hidRegheadtxper = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidRegheadtxper"
        Return ctrl
    End Function

    ''' <summary>
    ''' Readonly disctxt box, same pattern as amntreg and netreg.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlTaxreg() As HtmlInputText
        Dim ctrl As HtmlInputText = New HtmlInputText()
        Me.Taxreg = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        CType(ctrl, IAttributeAccessor).SetAttribute("readonly", "readonly")
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "disctxt")
        ctrl.ID = "Taxreg"
        Return ctrl
    End Function

    ''' <summary>
    ''' Built exactly like cmbcatgsplfee: 80% wide and disabled, so this select posts no selection
    ''' back either.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlcmbauthreg() As HtmlSelect
        Dim ctrl As HtmlSelect = New HtmlSelect()
        Me.cmbauthreg = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "cmbauthreg"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 80%")
        ctrl.Disabled = True
        Return ctrl
    End Function

    ''' <summary>
    ''' Third disabled select with the same width; none of the three selects built here can be
    ''' changed by the user.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlcmbcatgreg() As HtmlSelect
        Dim ctrl As HtmlSelect = New HtmlSelect()
        Me.cmbcatgreg = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "cmbcatgreg"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 80%")
        ctrl.Disabled = True
        Return ctrl
    End Function

    ''' <summary>
    ''' The mlc boxes repeat the reg layout for amount, net, tax head and tax, but no discount boxes
    ''' are built for mlc here.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlamntmlc() As HtmlInputText
        Dim ctrl As HtmlInputText = New HtmlInputText()
        Me.amntmlc = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        CType(ctrl, IAttributeAccessor).SetAttribute("readonly", "readonly")
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "disctxt")
        ctrl.ID = "amntmlc"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlnetmlc() As HtmlInputText
        Dim ctrl As HtmlInputText = New HtmlInputText()
        Me.netmlc = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        CType(ctrl, IAttributeAccessor).SetAttribute("readonly", "readonly")
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "disctxt")
        ctrl.ID = "netmlc"
        Return ctrl
    End Function

    ''' <summary>
    ''' Mirrors Taxheadreg: editable, full width, class taxHead, so anything that selects taxHead
    ''' elements finds both tax head boxes.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlTaxheadmlc() As HtmlInputText
        Dim ctrl As HtmlInputText = New HtmlInputText()
        Me.Taxheadmlc = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "Taxheadmlc"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width:100%")
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "taxHead")
        Return ctrl
    End Function

    ''' <summary>
    ''' Matches hidRegheadtxcode and hidRegheadtxper one for one, giving the mlc tax head the same
    ''' pair of hidden values.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlhidMlcheadtxcode() As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        Me.hidMlcheadtxcode = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidMlcheadtxcode"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlhidMlcheadtxper() As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        Me.hidMlcheadtxper = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidMlcheadtxper"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlTaxmlc() As HtmlInputText
        Dim ctrl As HtmlInputText = New HtmlInputText()
        Me.Taxmlc = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        CType(ctrl, IAttributeAccessor).SetAttribute("readonly", "readonly")
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "disctxt")
        ctrl.ID = "Taxmlc"
        Return ctrl
    End Function

    ''' <summary>
    ''' The three total boxes are readonly disctxt inputs like the row amounts, so their values come
    ''' from script or server code and still post back.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControltxtTotalAmount() As HtmlInputText
        Dim ctrl As HtmlInputText = New HtmlInputText()
        Me.txtTotalAmount = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        CType(ctrl, IAttributeAccessor).SetAttribute("readonly", "readonly")
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "disctxt")
        ctrl.ID = "txtTotalAmount"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControltxtTotalNetamt() As HtmlInputText
        Dim ctrl As HtmlInputText = New HtmlInputText()
        Me.txtTotalNetamt = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        CType(ctrl, IAttributeAccessor).SetAttribute("readonly", "readonly")
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "disctxt")
        ctrl.ID = "txtTotalNetamt"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControltxtTotalTaxamt() As HtmlInputText
        Dim ctrl As HtmlInputText = New HtmlInputText()
        Me.txtTotalTaxamt = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        CType(ctrl, IAttributeAccessor).SetAttribute("readonly", "readonly")
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "disctxt")
        ctrl.ID = "txtTotalTaxamt"
        Return ctrl
    End Function

    ''' <summary>
    ''' With type button the click does not submit the form by itself, so the button acts only
    ''' through client script; Value supplies the caption Apply.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlapplyBTN() As HtmlInputButton
        Dim ctrl As HtmlInputButton = New HtmlInputButton()
        Me.applyBTN = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "button")
        ctrl.ID = "applyBTN"
        ctrl.Value = "Apply"
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewButton")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "float:  right;padding: 8px;width: 100px;")
        Return ctrl
    End Function

    ''' <summary>
    ''' Starts with an empty Value on every build; once posted data is loaded, whatever the browser
    ''' sent back replaces it.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlhdnisadv() As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        Me.hdnisadv = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdnisadv"
        ctrl.Value = ""
        Return ctrl
    End Function

    ''' <summary>
    ''' No initial value, so Value stays empty until code sets it or a post fills it.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlhidTotalAdvance() As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        Me.hidTotalAdvance = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidTotalAdvance"
        Return ctrl
    End Function

    ''' <summary>
    ''' Rendered as a hidden input, so the width in its style attribute has no visible effect.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlhidAdvanceSettle() As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        Me.hidAdvanceSettle = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidAdvanceSettle"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width:10px")
        Return ctrl
    End Function

    ''' <summary>
    ''' display:none hides the button while keeping it in the DOM, so script can still find it by ID
    ''' and trigger its click.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlbtnAdvanceSplit() As HtmlInputButton
        Dim ctrl As HtmlInputButton = New HtmlInputButton()
        Me.btnAdvanceSplit = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "button")
        ctrl.ID = "btnAdvanceSplit"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "display:none;")
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlchkAdvNotReq() As HtmlInputCheckBox
        ' Checked is never set here, so the box renders unchecked and only its posted state sets
        ' Checked after a post.
        Dim ctrl As HtmlInputCheckBox = New HtmlInputCheckBox()
        Me.chkAdvNotReq = ctrl
        ' HtmlInputCheckBox already renders this type; the attribute repeats it.
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "checkbox")
        ctrl.ID = "chkAdvNotReq"
        Return ctrl
    End Function

    ''' <summary>
    ''' Fills the given container with one block of fixed markup: CreateResourceBasedLiteralControl
    ''' reads the text from the page's string resource by offset and length, and the True argument
    ''' marks that text as ASCII only.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControl__control390(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(77496, 1686, True))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control392() As DataBoundLiteralControl
        ' Two static strings and one bound slot, rendered as static 0, bound 0, static 1, so AR_no
        ' lands inside the row's id attribute: an AR_no of 15 gives the row id 15. Static 1 then
        ' opens the first cell and leaves it open for the controls added after this one.
        Dim ctrl As DataBoundLiteralControl = New DataBoundLiteralControl(2, 1)
        ctrl.TemplateControl = Me
        ctrl.SetStaticString(0, vbCrLf & vbCrLf & "                                        <tr style=""background: white;"" id='")
        ctrl.SetStaticString(1, "'>" & vbCrLf & "                                            <td class=''>" & vbCrLf & "                                                ")
        ' The handler runs when the repeater item is data-bound, so once per row.
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control392
        Return ctrl
    End Function

    Public Sub __DataBind__control392(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        ' Inside a repeater template the BindingContainer is the RepeaterItem; the cast fails if
        ' this control is used outside such a template.
        Dim item As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        ' DataItem("AR_no") is a late-bound lookup on the row object; a DBNull value converts to
        ' an empty string, leaving the row id empty.
        target.SetDataBoundString(0, Convert.ToString(item.DataItem("AR_no"), System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    ''' <summary>
    ''' Not kept in a page field because the template makes one per row; each RepeaterItem is a
    ''' naming container, so the ID hdnarslno repeats on every row while each rendered client id
    ''' stays distinct.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control393() As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdnarslno"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control393
        Return ctrl
    End Function

    Public Sub __DataBinding__control393(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Dim item As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        ' The row's ar_slno goes into the hidden Value, which posts back with the form alongside
        ' the row's advance box; DBNull gives an empty value.
        target.Value = Convert.ToString(item.DataItem("ar_slno"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control394() As DataBoundLiteralControl
        ' Seven static strings and six bound slots, rendered alternately and starting and ending
        ' with static text. Static 0 continues the cell the row start left open, each later string
        ' closes one cell and opens the next, and static 6 opens the last cell, which stays open
        ' for the advance input.
        Dim ctrl As DataBoundLiteralControl = New DataBoundLiteralControl(7, 6)
        ctrl.TemplateControl = Me
        ctrl.SetStaticString(0, vbCrLf & "                                                ")
        ctrl.SetStaticString(1, vbCrLf & "                                            </td>" & vbCrLf & "                                            <td class=''>" & vbCrLf & "                                                ")
        ctrl.SetStaticString(2, vbCrLf & "                                            </td>" & vbCrLf & "                                            <td class=''>" & vbCrLf & "                                                ")
        ctrl.SetStaticString(3, vbCrLf & "                                            </td>" & vbCrLf & "                                            <td class='TAR RecClass'>" & vbCrLf & "                                                ")
        ctrl.SetStaticString(4, vbCrLf & "                                            </td>" & vbCrLf & "                                            <td class='TAR SetClass'>" & vbCrLf & "                                                ")
        ctrl.SetStaticString(5, vbCrLf & "                                            </td>" & vbCrLf & "                                            <td class='TAR BalClass'>" & vbCrLf & "                                                ")
        ctrl.SetStaticString(6, vbCrLf & "                                            </td>" & vbCrLf & "                                            <td class='TAR'>" & vbCrLf & "                                                ")
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control394
        Return ctrl
    End Function

    Public Sub __DataBind__control394(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        Dim item As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        ' The first cell therefore shows AR_no as text after the hidden serial field, the same
        ' value already used as the row id.
        target.SetDataBoundString(0, Convert.ToString(item.DataItem("AR_no"), System.Globalization.CultureInfo.CurrentCulture))
        ' hh is the 12-hour clock and tt the AM/PM designator, so a time of 14:05:09 shows as
        ' 02:05:09 PM, with the designator text taken from the current culture. A value that is
        ' not a date is written with its plain ToString, and DBNull gives an empty cell.
        target.SetDataBoundString(1, Convert.ToString(String.Format("{0:dd/MM/yyyy hh:mm:ss tt}", item.DataItem("ARD_DATE")), System.Globalization.CultureInfo.CurrentCulture))
        target.SetDataBoundString(2, Convert.ToString(item.DataItem("ARC_DESCRIPTION"), System.Globalization.CultureInfo.CurrentCulture))
        ' hiddecimalcount must hold a number when binding runs, because CDbl throws on empty or
        ' non-numeric text. A count of 3 gives three decimals and any other count two: 1234.5
        ' shows as 1234.500 or 1234.50. IIf evaluates both Format calls before choosing one.
        target.SetDataBoundString(3, Convert.ToString(IIf(CDbl(hiddecimalcount.Value) = 3, String.Format("{0:f3}", item.DataItem("ARN_AMOUNT")), String.Format("{0:f2}", item.DataItem("ARN_AMOUNT"))), System.Globalization.CultureInfo.CurrentCulture))
        ' Settled amount and balance use the same rule, so all three money columns on a row share
        ' one decimal count.
        target.SetDataBoundString(4, Convert.ToString(IIf(CDbl(hiddecimalcount.Value) = 3, String.Format("{0:f3}", item.DataItem("ARN_SETTLEDAMT")), String.Format("{0:f2}", item.DataItem("ARN_SETTLEDAMT"))), System.Globalization.CultureInfo.CurrentCulture))
        target.SetDataBoundString(5, Convert.ToString(IIf(CDbl(hiddecimalcount.Value) = 3, String.Format("{0:f3}", item.DataItem("BALANCE")), String.Format("{0:f2}", item.DataItem("BALANCE"))), System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    ''' <summary>
    ''' Per-row advance box with the classes advance and txtDecimal; onfocus selects its current
    ''' text so typing replaces it, and keystrokes go through NumbersOnly like the discount boxes.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control395() As HtmlInputText
        Dim ctrl As HtmlInputText = New HtmlInputText()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtadvanceas"
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "advance txtDecimal")
        CType(ctrl, IAttributeAccessor).SetAttribute("onfocus", "this.select();")
        CType(ctrl, IAttributeAccessor).SetAttribute("onkeypress", "return NumbersOnly(event);")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "text-align: right; width: 85%")
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control395
        Return ctrl
    End Function

    Public Sub __DataBinding__control395(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As HtmlInputText = CType(sender, HtmlInputText)
        Dim item As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        ' The row's Advance value fills the box, and DBNull gives an empty box; after a post, what
        ' the user typed arrives through the control's posted data.
        target.Value = Convert.ToString(item.DataItem("Advance"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Builds one repeater row by appending its parts to the container in render order. The order
    ''' carries the table nesting: the row start leaves the first cell open, the hidden serial field
    ''' and the cells literal continue it, the advance box lands in the last opened cell, and the
    ''' closing literal ends that cell and the row; reordering these calls breaks the markup.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControl__control391(ByVal __ctrl As Control)
        Dim rowStart As DataBoundLiteralControl = Me.__BuildControl__control392()
        Dim slnoField As HtmlInputHidden
        Dim cells As DataBoundLiteralControl
        Dim advanceField As HtmlInputText
        Dim parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        parser.AddParsedSubObject(rowStart)
        slnoField = Me.__BuildControl__control393()
        parser.AddParsedSubObject(slnoField)
        cells = Me.__BuildControl__control394()
        parser.AddParsedSubObject(cells)
        advanceField = Me.__BuildControl__control395()
        parser.AddParsedSubObject(advanceField)
        ' The closing part has no bound values, so a plain LiteralControl is enough; it closes the
        ' advance cell and the row.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            </td>" & vbCrLf & "                                        </tr>" & vbCrLf & "                                    "))
    End Sub
End Class
End Namespace
