Option Strict On
Option Explicit On

Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP
Partial Public Class op_registration_aspx
    Inherits Global.Registration

    ''' <summary>
    ''' Builds the "Tax" caption cell of the totals row and stores it in divtotaltax before
    ''' returning it, so the page member and the node placed in the tree are the same object.
    ''' __BuildControl__control3 adds this cell straight after a literal "&lt;/td&gt;", which makes
    ''' it a sibling cell in the same row and not content nested inside another cell.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControldivtotaltax() As HtmlTableCell
        Dim result As HtmlTableCell
        Dim ctrl As New HtmlTableCell("td")
        divtotaltax = ctrl
        ctrl.TemplateControl = Me
        ' Attributes set through IAttributeAccessor are kept as raw strings and rendered
        ' unchanged, so the server never parses or checks this style text; white-space: nowrap
        ' keeps the caption on one line.
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "text-align:right;width:10%;color:black;white-space: nowrap;")
        ctrl.ID = "divtotaltax"
        Dim parser As IParserAccessor = ctrl
        ' The caption and the newlines and spaces around it become a single LiteralControl child,
        ' so that whitespace is rendered too; browsers collapse it in normal flow.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                                               Tax  " & vbCrLf & "                                                                                           "))
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Creates the read-only tax total input that divtotaltaxtd places first in its cell. It starts
    ''' at "0.000", three decimals, and because readonly blocks typing, any other value has to be
    ''' written by code.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControllbltotaltax() As HtmlInputText
        Dim result As HtmlInputText
        Dim ctrl As New HtmlInputText()
        lbltotaltax = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "lbltotaltax"
        ctrl.Value = "0.000"
        ' Unlike disabled, readonly still lets the browser post the field with the form, so
        ' whatever value this input holds reaches the server on postback.
        CType(ctrl, IAttributeAccessor).SetAttribute("readonly", "readonly")
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "")
        CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
        ' The !important on color makes this colour win over ordinary stylesheet rules for the
        ' same property, whatever class is later applied.
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width:95%;border:none;text-align:right;background: transparent;color: rgb(187, 53, 4)!important;font-weight: bold;box-shadow: none;")
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' hidtotptaytax here and hidtotcrpaytax in the next builder are bare hidden inputs with no
    ''' initial value, so each posts an empty string until something assigns it; divtotaltaxtd
    ''' carries both in its cell beside lbltotaltax.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlhidtotptaytax() As HtmlInputHidden
        Dim result As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        hidtotptaytax = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidtotptaytax"
        result = ctrl
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhidtotcrpaytax() As HtmlInputHidden
        Dim result As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        hidtotcrpaytax = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidtotcrpaytax"
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Assembles the tax value cell from lbltotaltax, hidtotptaytax and hidtotcrpaytax, each made
    ''' by its own builder, with whitespace literals between them. Those builder calls also assign
    ''' the three page members, so this method running once is what makes them non-Nothing; if it
    ''' ran twice the members would point at the second set.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControldivtotaltaxtd() As HtmlTableCell
        Dim result As HtmlTableCell
        Dim ctrl As New HtmlTableCell("td")
        divtotaltaxtd = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "divtotaltaxtd"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "text-align:right;width:25%;color:black;white-space: nowrap;")
        Dim taxText As HtmlInputText
        Dim payTaxHidden, creditPayTaxHidden As HtmlInputHidden
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                                         " & vbCrLf & "                                                                                                 "))
        ' Child order is render order: the visible input comes before the two hidden ones, and
        ' since hidden inputs take no space the layout shows only the text box.
        taxText = __BuildControllbltotaltax()
        parser.AddParsedSubObject(taxText)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                                    "))
        payTaxHidden = __BuildControlhidtotptaytax()
        parser.AddParsedSubObject(payTaxHidden)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                                    "))
        creditPayTaxHidden = __BuildControlhidtotcrpaytax()
        parser.AddParsedSubObject(creditPayTaxHidden)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                                           "))
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Builds the payable total input, set up like lbltotaltax but at 91% width and without a
    ''' background override; __BuildControl__control3 wraps it in a plain "&lt;td&gt;" literal pair
    ''' together with hidTotPayable.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControllblTotPayable() As HtmlInputText
        Dim result As HtmlInputText
        Dim ctrl As New HtmlInputText()
        lblTotPayable = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "lblTotPayable"
        ctrl.Value = "0.000"
        CType(ctrl, IAttributeAccessor).SetAttribute("readonly", "readonly")
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "")
        CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width:91%;border:none;text-align:right;font-weight: bold;box-shadow: none;")
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Hidden partner of lblTotPayable; it starts empty and posts whatever value is later assigned
    ''' to it.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlhidTotPayable() As HtmlInputHidden
        Dim result As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        hidTotPayable = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidTotPayable"
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Refund amount input starting at "0.000". It sits inside the totrefund row, whose style has
    ''' display:none, so it stays out of view until something changes that row's style on the
    ''' client.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControltotrefundamt() As HtmlInputText
        Dim result As HtmlInputText
        Dim ctrl As New HtmlInputText()
        totrefundamt = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "totrefundamt"
        ctrl.Value = "0.000"
        CType(ctrl, IAttributeAccessor).SetAttribute("readonly", "readonly")
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "")
        CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width:40%;border:none;text-align:left;background: transparent;color:red!important;font-weight: bold;box-shadow: none;")
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Refund cell spanning two columns; the literal " Refund:  " is added before the input so the
    ''' caption renders to its left, and text-align:right pushes both to the cell's right edge.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control27() As HtmlTableCell
        Dim result As HtmlTableCell
        Dim ctrl As New HtmlTableCell("td")
        ctrl.ColSpan = 2
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "text-align:right;color:red")
        Dim refundText As HtmlInputText
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(" Refund:  "))
        refundText = __BuildControltotrefundamt()
        parser.AddParsedSubObject(refundText)
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Adding to an HtmlTableCellCollection appends to the owning row's Controls, so the refund
    ''' cell becomes a child of whichever row's Cells is passed in.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control26(__ctrl As HtmlTableCellCollection)
        Dim refundCell As HtmlTableCell = __BuildControl__control27()
        __ctrl.Add(refundCell)
    End Sub

    ''' <summary>
    ''' Builds the refund row, hidden by display:none in its style; totrefund keeps a reference so
    ''' server code can reach the row, for example to change that style.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControltotrefund() As HtmlTableRow
        Dim result As HtmlTableRow
        Dim ctrl As New HtmlTableRow()
        totrefund = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "white-space:nowrap;display:none")
        ctrl.ID = "totrefund"
        ' Passing ctrl.Cells is what attaches the refund cell to this row and to no other
        ' container.
        __BuildControl__control26(ctrl.Cells)
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Caption cell holding only the literal "Advance"; it gets no ID and no member, so it can be
    ''' reached only through its parent row's Cells.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control29() As HtmlTableCell
        Dim result As HtmlTableCell
        Dim ctrl As New HtmlTableCell("td")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "text-align:right;color:black")
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl("Advance"))
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Advance amount shown as a &lt;label&gt; whose text "0.00" comes from a literal child. A
    ''' generic control has no Value property, so a new amount has to replace its child content or
    ''' InnerText.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControllblAdvance() As HtmlGenericControl
        Dim result As HtmlGenericControl
        Dim ctrl As New HtmlGenericControl("label")
        lblAdvance = ctrl
        ctrl.ID = "lblAdvance"
        ' The class list "BBValue lblDecimal" is rendered exactly as given; nothing in this class
        ' reads it.
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "BBValue lblDecimal")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "color:rgb(187, 53, 4)!important;")
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            0.00"))
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Advance value cell: lblAdvance followed by a literal span holding a » mark, so the mark
    ''' always renders after the amount and inside the same cell.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control30() As HtmlTableCell
        Dim result As HtmlTableCell
        Dim ctrl As New HtmlTableCell("td")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "text-align:right;")
        Dim advanceLabel As HtmlGenericControl
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                   "))
        advanceLabel = __BuildControllblAdvance()
        parser.AddParsedSubObject(advanceLabel)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                  <span style=""font-size: 18px; font-weight: bold; color: #525252;"">»  </span>"))
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Caption cell with the literal "Total", paired with the value cell built by
    ''' __BuildControl__control32.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control31() As HtmlTableCell
        Dim result As HtmlTableCell
        Dim ctrl As New HtmlTableCell("td")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "text-align:right;color:black")
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl("Total"))
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Grand total input, read-only and starting at "0.000", styled 13px bold green across the full
    ''' cell width; like the other totals, only code can change its value.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControllbltotAmount() As HtmlInputText
        Dim result As HtmlInputText
        Dim ctrl As New HtmlInputText()
        lbltotAmount = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "lbltotAmount"
        ctrl.Value = "0.000"
        CType(ctrl, IAttributeAccessor).SetAttribute("readonly", "readonly")
        CType(ctrl, IAttributeAccessor).SetAttribute("class", " ")
        CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width:100%;border:none;text-align:right; background: transparent;color: rgb(115, 170, 32)!important;font-weight: bold;font-size:13px;box-shadow: none;")
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Total value cell at 35% of the row width; lbltotAmount sits between two whitespace literals
    ''' and is its only non-literal child.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control32() As HtmlTableCell
        Dim result As HtmlTableCell
        Dim ctrl As New HtmlTableCell("td")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 35%;text-align:right;")
        Dim totalText As HtmlInputText
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                              " & vbCrLf & "                                                                                      "))
        totalText = __BuildControllbltotAmount()
        parser.AddParsedSubObject(totalText)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                                  " & vbCrLf & vbCrLf & "                                                                                "))
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Fills Tr2 with four cells in a fixed order: Advance caption, advance value, Total caption,
    ''' total value. Changing the order of these Add calls changes the order of the rendered
    ''' columns.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control28(__ctrl As HtmlTableCellCollection)
        Dim advanceCaptionCell As HtmlTableCell = __BuildControl__control29()
        __ctrl.Add(advanceCaptionCell)
        Dim advanceCell As HtmlTableCell = __BuildControl__control30()
        __ctrl.Add(advanceCell)
        Dim totalCaptionCell As HtmlTableCell = __BuildControl__control31()
        __ctrl.Add(totalCaptionCell)
        Dim totalCell As HtmlTableCell = __BuildControl__control32()
        __ctrl.Add(totalCell)
    End Sub

    ''' <summary>
    ''' Builds the Tr2 row; unlike totrefund it has no style attribute, so it renders visible.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlTr2() As HtmlTableRow
        Dim result As HtmlTableRow
        Dim ctrl As New HtmlTableRow()
        Tr2 = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "Tr2"
        __BuildControl__control28(ctrl.Cells)
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' hdnreason and hdnauthcode, built next, are hidden inputs with no initial value;
    ''' __BuildControl__control3 places both right after the nested totals table closes.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlhdnreason() As HtmlInputHidden
        Dim result As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        hdnreason = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdnreason"
        result = ctrl
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhdnauthcode() As HtmlInputHidden
        Dim result As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        hdnauthcode = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdnauthcode"
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' The skin from the page's StyleSheetTheme is applied first, so properties set after this
    ''' call, such as ID and the style attribute, take precedence over skin values.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlchkInsurance() As CheckBox
        Dim result As CheckBox
        Dim ctrl As New CheckBox()
        chkInsurance = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "chkInsurance"
        CType(ctrl, IAttributeAccessor).SetAttribute("Style", "margin-left: 5px;")
        result = ctrl
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlchkMLC() As CheckBox
        Dim result As CheckBox
        Dim ctrl As New CheckBox()
        chkMLC = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "chkMLC"
        CType(ctrl, IAttributeAccessor).SetAttribute("Style", "margin-left: 5px;")
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Label element whose caption "Home Phone" is a literal child; lblresno keeps a reference so
    ''' server code can change or hide the caption.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControllblresno() As HtmlGenericControl
        Dim result As HtmlGenericControl
        Dim ctrl As New HtmlGenericControl("label")
        lblresno = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "lblresno"
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl("Home Phone"))
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Home phone input. MaxLength 20 is only rendered as a maxlength attribute, so the browser
    ''' limits typing but this class does not check the posted length; the inline onkeypress returns
    ''' what NumbersOnly returns, and a false result cancels the key.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControltxtHomePhone() As HtmlInputText
        Dim result As HtmlInputText
        Dim ctrl As New HtmlInputText()
        txtHomePhone = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtHomePhone"
        ctrl.Name = "txtHomePhone"
        CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "Home Phone")
        CType(ctrl, IAttributeAccessor).SetAttribute("onkeypress", "return NumbersOnly(event);")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 100%")
        CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
        ctrl.MaxLength = 20
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewText")
        ' data-manname and data-tab are rendered as data-* attributes with plain string values;
        ' this class does not read them.
        CType(ctrl, IAttributeAccessor).SetAttribute("data-manname", "Ptc_Lophone")
        CType(ctrl, IAttributeAccessor).SetAttribute("data-tab", "first")
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Checkbox built like chkInsurance but with no style attribute; Enabled is set to True
    ''' explicitly, so it renders enabled and its state is posted.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlchkNAEmail() As CheckBox
        Dim result As CheckBox
        Dim ctrl As New CheckBox()
        chkNAEmail = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "chkNAEmail"
        ctrl.Enabled = True
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Email input limited to 70 characters in the browser; text-transform: lowercase only changes
    ''' how the text looks, so the posted value keeps the case that was typed.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControltxtEmail() As HtmlInputText
        Dim result As HtmlInputText
        Dim ctrl As New HtmlInputText()
        txtEmail = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtEmail"
        ctrl.Name = "txtEmail"
        CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "yourmail@domain.com")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 99.4%; text-transform: lowercase;")
        CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
        ctrl.MaxLength = 70
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewText")
        CType(ctrl, IAttributeAccessor).SetAttribute("data-manname", "Ptc_Email")
        CType(ctrl, IAttributeAccessor).SetAttribute("data-tab", "first")
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Fax input with display:none in its style, so it takes no space until client code changes
    ''' that style; inputs hidden by CSS are still submitted with the form.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControltxtFax() As HtmlInputText
        Dim result As HtmlInputText
        Dim ctrl As New HtmlInputText()
        txtFax = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtFax"
        ctrl.Name = "txtFax"
        CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "Fax Number")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 100%;display:none;")
        CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
        ctrl.MaxLength = 30
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewText")
        CType(ctrl, IAttributeAccessor).SetAttribute("data-manname", "Ptc_Fax")
        CType(ctrl, IAttributeAccessor).SetAttribute("data-tab", "first")
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Scheme text input; unlike its neighbours it sets no maxlength, name or data-* attributes.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControltxtschemval() As HtmlInputText
        Dim result As HtmlInputText
        Dim ctrl As New HtmlInputText()
        txtschemval = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtschemval"
        CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "Scheme")
        CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewText")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 100%;")
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' hdnschemecode, hdnschemeChanged, hdnValidatemaxlimit and hdnValidityDays are empty hidden
    ''' inputs that __BuildControl__control3 places in the same cell as txtschemval, right after it.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlhdnschemecode() As HtmlInputHidden
        Dim result As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        hdnschemecode = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "hdnschemecode"
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        result = ctrl
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhdnschemeChanged() As HtmlInputHidden
        Dim result As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        hdnschemeChanged = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "hdnschemeChanged"
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        result = ctrl
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhdnValidatemaxlimit() As HtmlInputHidden
        Dim result As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        hdnValidatemaxlimit = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "hdnValidatemaxlimit"
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        result = ctrl
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhdnValidityDays() As HtmlInputHidden
        Dim result As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        hdnValidityDays = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "hdnValidityDays"
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Source-of-information input limited to 150 characters in the browser; its paired hidden
    ''' input, built next, is placed straight after it in the same cell.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControltxtSourceInfo() As HtmlInputText
        Dim result As HtmlInputText
        Dim ctrl As New HtmlInputText()
        txtSourceInfo = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtSourceInfo"
        ctrl.Name = "txtSourceInfo"
        CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "Source of Information")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 100%")
        CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
        ctrl.MaxLength = 150
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewText")
        CType(ctrl, IAttributeAccessor).SetAttribute("data-manname", "Is_Code")
        CType(ctrl, IAttributeAccessor).SetAttribute("data-tab", "first")
        result = ctrl
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhidSourceInfo() As HtmlInputHidden
        Dim result As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        hidSourceInfo = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "hidSourceInfo"
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Agent input limited to 40 characters in the browser, paired with the hidden hidAgent built
    ''' next, the same way txtSourceInfo pairs with hidSourceInfo.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControltxtAgent() As HtmlInputText
        Dim result As HtmlInputText
        Dim ctrl As New HtmlInputText()
        txtAgent = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtAgent"
        ctrl.Name = "txtAgent"
        CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "Agent")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 100%")
        CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
        ctrl.MaxLength = 40
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewText")
        CType(ctrl, IAttributeAccessor).SetAttribute("data-manname", "Ag_Code")
        CType(ctrl, IAttributeAccessor).SetAttribute("data-tab", "first")
        result = ctrl
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhidAgent() As HtmlInputHidden
        Dim result As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        hidAgent = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "hidAgent"
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Staff checkbox: Enabled = False renders it disabled, and browsers do not submit disabled
    ''' inputs, so its checked state is not posted while it stays disabled; float:right with a 4%
    ''' right margin puts it at the right edge of its cell.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlchkStaff() As CheckBox
        Dim result As CheckBox
        Dim ctrl As New CheckBox()
        chkStaff = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "chkStaff"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "margin-right:4%;float:right;")
        ctrl.Enabled = False
        result = ctrl
        Return result
    End Function
End Class
End Namespace
