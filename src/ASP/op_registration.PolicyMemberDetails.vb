' Builds the server-side controls for a section of the page that holds policy and member inputs, a
' reason drop-down, IP co-pay settings, and table cells for repeated procedure rows. Each
' single-instance builder creates one control and first stores it in the page field of the same
' name. It then sets the ID, MaxLength and raw HTML attributes through IAttributeAccessor and
' returns the control so the caller can place it. Composite builders call smaller builders in a
' fixed order and add the results through IParserAccessor, so that order is the render order. The
' row controls get values only through DataBinding handlers, which read named entries from the
' enclosing RepeaterItem's DataItem when DataBind runs.
Imports System.Globalization
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP
    Partial Public Class op_registration_aspx
        Inherits Global.Registration

        ''' <summary>
        ''' Builds the text box held in txtTPAID. The field is assigned before any property is set,
        ''' so page code that reads txtTPAID always sees this exact instance with the settings
        ''' below.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControltxtTPAID() As HtmlInputText
            Dim result As HtmlInputText
            Dim ctrl As HtmlInputText = New HtmlInputText()
            txtTPAID = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "txtTPAID"
            ' MaxLength only renders a maxlength attribute that limits typing in the browser.
            ' Server code that sets Value is not held to 10 characters.
            ctrl.MaxLength = 10
            CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
            ctrl.Name = "txtTPAID"
            CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "TPA ID")
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewText")
            ' Disabled renders the HTML disabled attribute. Browsers leave disabled fields out of
            ' the posted form, so a value set here does not come back on postback, unlike the
            ' readonly boxes further down.
            ctrl.Disabled = True
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 96%;")
            result = ctrl
            Return result
        End Function

        ''' <summary>
        ''' Hidden input held in hidTpCode. It has no visible form, so its Value goes to the browser
        ''' and posts back as it is, unless client script rewrites it.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlhidTpCode() As HtmlInputHidden
            Dim result As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            hidTpCode = ctrl
            ctrl.ID = "hidTpCode"
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            result = ctrl
            Return result
        End Function

        ''' <summary>
        ''' Builds the policy-number box. Its ID must stay "txtPolicyNo" because the validator built
        ''' next finds it through that exact string.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControltxtPolicyNo() As HtmlInputText
            Dim result As HtmlInputText
            Dim ctrl As HtmlInputText = New HtmlInputText()
            txtPolicyNo = ctrl
            ctrl.Name = "txtPolicyNo"
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewText Mandatoryinpage")
            ctrl.ID = "txtPolicyNo"
            ctrl.MaxLength = 25
            CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
            CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "Policy No")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 95.5%")
            ' The browser ignores the non-standard pasteable attribute, so any effect it has comes
            ' from script that reads it.
            CType(ctrl, IAttributeAccessor).SetAttribute("pasteable", "")
            result = ctrl
            Return result
        End Function

        ''' <summary>
        ''' Regular-expression validator linked to the policy box only by the ControlToValidate
        ''' string. Renaming the box without changing that string breaks the link.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlrgvpolicyno() As RegularExpressionValidator
            Dim result As RegularExpressionValidator
            Dim ctrl As RegularExpressionValidator = New RegularExpressionValidator()
            rgvpolicyno = ctrl
            ' The skin is applied before the properties below, so these explicit values win over
            ' any theme values for the same properties.
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "rgvpolicyno"
            ctrl.ErrorMessage = ""
            ctrl.ControlToValidate = "txtPolicyNo"
            ctrl.ValidationExpression = ""
            ' Dynamic display takes no layout space until there is a message to show.
            ctrl.Display = ValidatorDisplay.Dynamic
            ctrl.SetFocusOnError = True
            ctrl.ForeColor = System.Drawing.Color.Red
            ' With Enabled False the validator takes no part in page validation. The expression
            ' and message above have no effect while it stays off.
            ctrl.Enabled = False
            result = ctrl
            Return result
        End Function

        ''' <summary>
        ''' Member ID box. onkeypress returns Masking's result, so a false return cancels the
        ''' keystroke. onblur passes the element's own rendered id to checkMemberID.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControltxtMemberID() As HtmlInputText
            Dim result As HtmlInputText
            Dim ctrl As HtmlInputText = New HtmlInputText()
            txtMemberID = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "txtMemberID"
            ctrl.Name = "txtMemberID"
            ctrl.MaxLength = 50
            CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
            CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "MemberID")
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewText")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 96%")
            CType(ctrl, IAttributeAccessor).SetAttribute("onkeypress", "return Masking(event,this.id);")
            CType(ctrl, IAttributeAccessor).SetAttribute("onblur", "checkMemberID(this.id);")
            CType(ctrl, IAttributeAccessor).SetAttribute("pasteable", "")
            result = ctrl
            Return result
        End Function

        ''' <summary>
        ''' One-character box. readonly stops typing but still lets the browser post the value,
        ''' unlike the disabled TPA box.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControltxtInsurType() As HtmlInputText
            Dim result As HtmlInputText
            Dim ctrl As HtmlInputText = New HtmlInputText()
            txtInsurType = ctrl
            ctrl.Name = "txtInsurType"
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewText")
            ctrl.MaxLength = 1
            CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
            ctrl.ID = "txtInsurType"
            CType(ctrl, IAttributeAccessor).SetAttribute("readonly", "readonly")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 96%;")
            result = ctrl
            Return result
        End Function

        ''' <summary>
        ''' Start-date box. MaxLength 10 is exactly the length of the DD/MM/YYYY placeholder: two,
        ''' one, two, one and four characters, for example 05/11/2023.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControltxtInsuValidFrom() As HtmlInputText
            Dim result As HtmlInputText
            Dim ctrl As HtmlInputText = New HtmlInputText()
            txtInsuValidFrom = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "txtInsuValidFrom"
            ctrl.Name = "txtInsuValidFrom"
            CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "DD/MM/YYYY")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 90%;")
            CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
            ctrl.MaxLength = 10
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewText Mandatoryinpage datefortxt")
            ' NewCal names the box with the literal 'txtInsuValidFrom' and the format 'ddmmyyyy'.
            ' Changing the ID means changing this string as well.
            CType(ctrl, IAttributeAccessor).SetAttribute("onfocus", "javascript:NewCal('txtInsuValidFrom','ddmmyyyy')")
            result = ctrl
            Return result
        End Function

        ''' <summary>
        ''' End-date box, built like the start box with the same classes, width and 10-character
        ''' limit.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControltxtInsuValidTo() As HtmlInputText
            Dim result As HtmlInputText
            Dim ctrl As HtmlInputText = New HtmlInputText()
            txtInsuValidTo = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "txtInsuValidTo"
            ctrl.Name = "txtInsuValidTo"
            CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "DD/MM/YYYY")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 90%;")
            CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
            ctrl.MaxLength = 10
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewText Mandatoryinpage datefortxt")
            ' The calendar script argument points at this box itself, not at the start box, so
            ' each date field opens its own picker.
            CType(ctrl, IAttributeAccessor).SetAttribute("onfocus", "javascript:NewCal('txtInsuValidTo','ddmmyyyy')")
            result = ctrl
            Return result
        End Function

        ''' <summary>
        ''' Checkbox held in chkdependent. Checked is never set here, so it renders unticked until
        ''' code or the user changes it.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlchkdependent() As HtmlInputCheckBox
            Dim result As HtmlInputCheckBox
            Dim ctrl As HtmlInputCheckBox = New HtmlInputCheckBox()
            chkdependent = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "checkbox")
            ctrl.ID = "chkdependent"
            result = ctrl
            Return result
        End Function

        ''' <summary>
        ''' Member-name box that allows up to 120 characters. Its pasteable attribute carries the
        ''' value true, and its EnableSelection class sits beside the shared NewText class.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControltxtMemberName() As HtmlInputText
            Dim result As HtmlInputText
            Dim ctrl As HtmlInputText = New HtmlInputText()
            txtMemberName = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 80%")
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "txtMemberName"
            ctrl.MaxLength = 120
            CType(ctrl, IAttributeAccessor).SetAttribute("pasteable", "true")
            CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewText EnableSelection")
            result = ctrl
            Return result
        End Function

        ''' <summary>
        ''' Placeholder item with Value "0". Code can tell "nothing chosen" apart from a real reason
        ''' by comparing the selected value with "0".
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control285() As ListItem
            Dim result As ListItem
            Dim item As ListItem = New ListItem()
            item.Value = "0"
            item.Text = "--Select--"
            result = item
            Return result
        End Function

        ''' <summary>
        ''' Only Text is set. A ListItem with no Value reports its Text as its Value, so choosing
        ''' this item gives SelectedValue "Maternity".
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control286() As ListItem
            Dim result As ListItem
            Dim item As ListItem = New ListItem()
            item.Text = "Maternity"
            result = item
            Return result
        End Function

        ''' <summary>
        ''' By the same rule, choosing this item gives SelectedValue "Dental".
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control287() As ListItem
            Dim result As ListItem
            Dim item As ListItem = New ListItem()
            item.Text = "Dental"
            result = item
            Return result
        End Function

        ''' <summary>
        ''' Adds the items in display order. The placeholder goes first and so sits at index 0,
        ''' which a DropDownList shows as selected when nothing else is.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control284(items As ListItemCollection)
            Dim selectItem As ListItem = __BuildControl__control285()
            items.Add(selectItem)
            Dim maternityItem As ListItem = __BuildControl__control286()
            items.Add(maternityItem)
            Dim dentalItem As ListItem = __BuildControl__control287()
            items.Add(dentalItem)
        End Sub

        ''' <summary>
        ''' Reason drop-down held in ddlReason. The three items exist from the moment the control is
        ''' built, before any later page logic runs.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlddlReason() As DropDownList
            Dim result As DropDownList
            Dim ctrl As DropDownList = New DropDownList()
            ddlReason = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "ddlReason"
            ctrl.CssClass = "bedshift_popup_txt2"
            ' Unit(98.0, Percentage) renders as a width of 98%.
            ctrl.Width = New Unit(98.0R, UnitType.Percentage)
            __BuildControl__control284(ctrl.Items)
            result = ctrl
            Return result
        End Function

        ''' <summary>
        ''' Top-up display box. It is readonly and has no MaxLength, so typing is blocked but any
        ''' length of text set by code or script is shown.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControltxttopup() As HtmlInputText
            Dim result As HtmlInputText
            Dim ctrl As HtmlInputText = New HtmlInputText()
            txttopup = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "txttopup"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 66%")
            CType(ctrl, IAttributeAccessor).SetAttribute("readonly", "readonly")
            result = ctrl
            Return result
        End Function

        ''' <summary>
        ''' Button held in adtopupBTN, rendered with type button and the caption "Add/Edit". In HTML
        ''' a button of this type does not submit the form as its default action.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControladtopupBTN() As HtmlInputButton
            Dim result As HtmlInputButton
            Dim ctrl As HtmlInputButton = New HtmlInputButton()
            adtopupBTN = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "button")
            ctrl.ID = "adtopupBTN"
            ctrl.Value = "Add/Edit"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewButton")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "margin-left: 5px")
            result = ctrl
            Return result
        End Function

        ''' <summary>
        ''' Renders an HTML label element whose only child is a literal holding the heading text.
        ''' The line breaks and spaces around the words are part of that literal and reach the
        ''' output.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlLabel5() As HtmlGenericControl
            Dim result As HtmlGenericControl
            Dim ctrl As HtmlGenericControl = New HtmlGenericControl("label")
            Label5 = ctrl
            ctrl.ID = "Label5"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "background-color: rgb(109, 105, 98); padding: 4px 4px; color: white; text-align: center;")
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                    IP Insurance Details" & vbCrLf & "                                                                "))
            result = ctrl
            Return result
        End Function

        ''' <summary>
        ''' The Net and Gross radios share the Name "radioip", which puts them in one browser group
        ''' so only one can be on at a time. Net starts checked.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlrdoCoPayNetIP() As HtmlInputRadioButton
            Dim result As HtmlInputRadioButton
            Dim ctrl As HtmlInputRadioButton = New HtmlInputRadioButton()
            rdoCoPayNetIP = ctrl
            ctrl.Name = "radioip"
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "radio")
            ctrl.ID = "rdoCoPayNetIP"
            ctrl.Checked = True
            result = ctrl
            Return result
        End Function

        ''' <summary>
        ''' Second member of the radioip group. Ticking it in the browser unticks rdoCoPayNetIP.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlrdoCoPayGrossIP() As HtmlInputRadioButton
            Dim result As HtmlInputRadioButton
            Dim ctrl As HtmlInputRadioButton = New HtmlInputRadioButton()
            rdoCoPayGrossIP = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "radio")
            ctrl.Name = "radioip"
            ctrl.ID = "rdoCoPayGrossIP"
            result = ctrl
            Return result
        End Function

        ''' <summary>
        ''' IP limit box. It is readonly yet keeps a NumbersOnly keypress handler and a 14-character
        ''' limit.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControltxtIPMaxLimit() As HtmlInputText
            Dim result As HtmlInputText
            Dim ctrl As HtmlInputText = New HtmlInputText()
            txtIPMaxLimit = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "txtIPMaxLimit"
            CType(ctrl, IAttributeAccessor).SetAttribute("onkeypress", "return NumbersOnly(event);")
            ctrl.MaxLength = 14
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 40%; text-align: right; margin-left: 2px")
            CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
            ctrl.Name = "txtIPMaxLimit"
            CType(ctrl, IAttributeAccessor).SetAttribute("readonly", "readonly")
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewText")
            result = ctrl
            Return result
        End Function

        ''' <summary>
        ''' Percentage box whose Name differs from its ID. MaxLength 2 accepts values such as "15"
        ''' but blocks a third character, so "100" cannot be typed.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControltxtIPCoPayPer() As HtmlInputText
            Dim result As HtmlInputText
            Dim ctrl As HtmlInputText = New HtmlInputText()
            txtIPCoPayPer = ctrl
            ctrl.Name = "txtCoPayConsultPer"
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewText")
            ctrl.ID = "txtIPCoPayPer"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 90%; text-align: right")
            CType(ctrl, IAttributeAccessor).SetAttribute("onkeypress", "return NumbersOnly(event);")
            ctrl.MaxLength = 2
            CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
            result = ctrl
            Return result
        End Function

        ''' <summary>
        ''' Built like txtIPCoPayPer, with its own ID, field and Name.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControltxtIPCoPayProcPer() As HtmlInputText
            Dim result As HtmlInputText
            Dim ctrl As HtmlInputText = New HtmlInputText()
            txtIPCoPayProcPer = ctrl
            ctrl.Name = "txtCoPayProcPer"
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewText")
            ctrl.ID = "txtIPCoPayProcPer"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 90%; text-align: right")
            CType(ctrl, IAttributeAccessor).SetAttribute("onkeypress", "return NumbersOnly(event);")
            ctrl.MaxLength = 2
            CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
            result = ctrl
            Return result
        End Function

        ''' <summary>
        ''' Adds one literal into the given container, taken from the page's resource data by a
        ''' fixed offset and length. The markup it produces is not written as a string anywhere in
        ''' this class.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control288(container As Control)
            Dim parser As IParserAccessor = container
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(51412, 2272, True))
        End Sub

        ''' <summary>
        ''' Serial-number label for a repeated row. It stores no page field and gets its text only
        ''' through the DataBinding handler attached here.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control293() As Label
            Dim result As Label
            Dim ctrl As Label = New Label()
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "lblslno"
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control293
            result = ctrl
            Return result
        End Function

        ''' <summary>
        ''' Runs when DataBind reaches the label. BindingContainer must be a RepeaterItem or CType
        ''' throws InvalidCastException. The text is read from the row's "Slno" entry.
        ''' </summary>
        Public Sub __DataBinding__control293(sender As Object, e As EventArgs)
            Dim container As RepeaterItem
            Dim target As Label = CType(sender, Label)
            container = CType(target.BindingContainer, RepeaterItem)
            ' Convert.ToString turns Nothing and DBNull into an empty string, so a row with no
            ' serial number shows a blank label.
            target.Text = Convert.ToString(container.DataItem("Slno"), CultureInfo.CurrentCulture)
        End Sub

        ''' <summary>
        ''' Hidden field that carries the row's INS_SLNO value next to the visible serial number, so
        ''' the value posts back without being shown.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control294() As HtmlInputHidden
            Dim result As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidINS_SLNO"
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control294
            result = ctrl
            Return result
        End Function

        Public Sub __DataBinding__control294(sender As Object, e As EventArgs)
            Dim container As RepeaterItem
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            container = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(container.DataItem("INS_SLNO"), CultureInfo.CurrentCulture)
        End Sub

        ''' <summary>
        ''' Serial-number cell at 5% width. The label is added before the hidden field, so it
        ''' renders first, with whitespace literals between the children.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control292() As HtmlTableCell
            Dim result As HtmlTableCell
            Dim cell As HtmlTableCell = New HtmlTableCell("td")
            CType(cell, IAttributeAccessor).SetAttribute("style", "width: 5%;")
            Dim slnoLabel As Label
            Dim slnoHidden As HtmlInputHidden
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                        "))
            slnoLabel = __BuildControl__control293()
            parser.AddParsedSubObject(slnoLabel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                        "))
            slnoHidden = __BuildControl__control294()
            parser.AddParsedSubObject(slnoHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                    "))
            result = cell
            Return result
        End Function

        ''' <summary>
        ''' Procedure label whose text comes from the row's "Procedure" entry through its
        ''' DataBinding handler.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control296() As Label
            Dim result As Label
            Dim ctrl As Label = New Label()
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "lblprocedure"
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control296
            result = ctrl
            Return result
        End Function

        Public Sub __DataBinding__control296(sender As Object, e As EventArgs)
            Dim container As RepeaterItem
            Dim target As Label = CType(sender, Label)
            container = CType(target.BindingContainer, RepeaterItem)
            target.Text = Convert.ToString(container.DataItem("Procedure"), CultureInfo.CurrentCulture)
        End Sub

        ''' <summary>
        ''' Hidden field whose Value is the row's "PC_CODE" entry. This keeps the code beside the
        ''' visible procedure name.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control297() As HtmlInputHidden
            Dim result As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidProcdreCode"
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control297
            result = ctrl
            Return result
        End Function

        Public Sub __DataBinding__control297(sender As Object, e As EventArgs)
            Dim container As RepeaterItem
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            container = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(container.DataItem("PC_CODE"), CultureInfo.CurrentCulture)
        End Sub

        ''' <summary>
        ''' Procedure cell at 35% width and 28px height. It pairs the visible name with the hidden
        ''' code, in that render order.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control295() As HtmlTableCell
            Dim result As HtmlTableCell
            Dim cell As HtmlTableCell = New HtmlTableCell("td")
            CType(cell, IAttributeAccessor).SetAttribute("style", "width: 35%; height: 28px;")
            Dim procedureLabel As Label
            Dim procedureHidden As HtmlInputHidden
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                        "))
            procedureLabel = __BuildControl__control296()
            parser.AddParsedSubObject(procedureLabel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                        "))
            procedureHidden = __BuildControl__control297()
            parser.AddParsedSubObject(procedureHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                    "))
            result = cell
            Return result
        End Function

        ''' <summary>
        ''' OP co-pay label filled from the row's "INS_OPCOPAYPER" entry.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control299() As Label
            Dim result As Label
            Dim ctrl As Label = New Label()
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "lblOpCopay"
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control299
            result = ctrl
            Return result
        End Function

        Public Sub __DataBinding__control299(sender As Object, e As EventArgs)
            Dim container As RepeaterItem
            Dim target As Label = CType(sender, Label)
            container = CType(target.BindingContainer, RepeaterItem)
            target.Text = Convert.ToString(container.DataItem("INS_OPCOPAYPER"), CultureInfo.CurrentCulture)
        End Sub

        ''' <summary>
        ''' Right-aligned cell so co-pay figures line up on their last digit. The closing literal
        ''' carries two line breaks before its indent.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control298() As HtmlTableCell
            Dim result As HtmlTableCell
            Dim cell As HtmlTableCell = New HtmlTableCell("td")
            CType(cell, IAttributeAccessor).SetAttribute("style", "width: 11%; height: 28px; text-align: right;")
            Dim opCopayLabel As Label
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                        "))
            opCopayLabel = __BuildControl__control299()
            parser.AddParsedSubObject(opCopayLabel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "                                                                    "))
            result = cell
            Return result
        End Function

        ''' <summary>
        ''' IP co-pay label filled from the row's "INS_IPCOPAYPER" entry.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control301() As Label
            Dim result As Label
            Dim ctrl As Label = New Label()
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "lblIpCopay"
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control301
            result = ctrl
            Return result
        End Function

        Public Sub __DataBinding__control301(sender As Object, e As EventArgs)
            Dim container As RepeaterItem
            Dim target As Label = CType(sender, Label)
            container = CType(target.BindingContainer, RepeaterItem)
            target.Text = Convert.ToString(container.DataItem("INS_IPCOPAYPER"), CultureInfo.CurrentCulture)
        End Sub

        ''' <summary>
        ''' Hidden field filled from the row's "Saved" entry, so each row carries that value through
        ''' a postback.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control302() As HtmlInputHidden
            Dim result As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidSavd"
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control302
            result = ctrl
            Return result
        End Function

        ''' <summary>
        ''' Like the other row handlers, it throws InvalidCastException if the control sits outside
        ''' a RepeaterItem.
        ''' </summary>
        Public Sub __DataBinding__control302(sender As Object, e As EventArgs)
            Dim container As RepeaterItem
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            container = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(container.DataItem("Saved"), CultureInfo.CurrentCulture)
        End Sub

    End Class
End Namespace
