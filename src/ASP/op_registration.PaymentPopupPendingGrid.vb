' Builds the markup for the registration page's payment popup and for a repeater grid with one row
' per patient record. The popup is a content template: __BuildControlpopupdate wraps
' __BuildControl__control416 in a template builder, so the popup's inputs, drop-down lists and OK
' button are created inside the update panel only when the panel instantiates its content. The
' grid is made of builder functions. Each returns one header or row fragment and hooks a
' DataBinding handler, and that handler fills the fragment from the current RepeaterItem's data
' row when the repeater binds. The hidden field hdntimeortoken is read by both the header handler
' and a row handler, so it decides the Time/Token heading and the matching cell values in one
' binding pass.
Imports System.Globalization
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP
Partial Public Class op_registration_aspx
    Inherits Registration

    ''' <summary>
    ''' Fills the popup's content container with the payment form. Each AddParsedSubObject call
    ''' appends one child, so the order of the calls is the render order. Static HTML literals
    ''' alternate with the input controls, and each literal closes one table cell and opens the
    ''' next, so moving a control call also moves that control into a different cell.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control416(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    Patient Payable :" & vbCrLf & "                "))
        Dim patientPayable As HtmlInputText = __BuildControltxtpatpayPOP()
        parser.AddParsedSubObject(patientPayable)
        ' Inserts a block of static markup taken from the page's string resource by offset and
        ' length instead of an inline string. The same pattern recurs further down wherever a
        ' stretch of markup sits between two controls.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(121234, 913, True))
        Dim cashInput As HtmlInputText = __BuildControltxtcashPOP()
        parser.AddParsedSubObject(cashInput)
        ' Closes the cash cell, adds an empty spacer cell and opens the cell that the cheque input
        ' fills next. The same three-part pattern follows the cheque input.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </td>" & vbCrLf &
            "                                <td></td>" & vbCrLf &
            "                                <td>" & vbCrLf &
            "                                    "))
        Dim chequeInput As HtmlInputText = __BuildControltxtcheqPOP()
        parser.AddParsedSubObject(chequeInput)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </td>" & vbCrLf &
            "                                <td></td>" & vbCrLf &
            "                                <td>" & vbCrLf &
            "                                    "))
        Dim creditInput As HtmlInputText = __BuildControltxtcreditPOP()
        parser.AddParsedSubObject(creditInput)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(122147, 273, True))
        Dim cashSettle As HtmlInputText = __BuildControltxtcashsettle()
        parser.AddParsedSubObject(cashSettle)
        ' Closes the settlement cell and writes the "Payment Types" label cell, so the drop-down
        ' built next appears to the right of its label.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </td>" & vbCrLf &
            "                                <td>Payment Types</td>" & vbCrLf &
            "                                <td>" & vbCrLf &
            "                                    "))
        Dim bankPaymentList As DropDownList = __BuildControlddlBankpymt()
        parser.AddParsedSubObject(bankPaymentList)
        ' Each label such as "Card No." sits in its own cell, and the following input fills the
        ' cell opened at the end of the literal.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </td>" & vbCrLf &
            "                                <td>Card No." & vbCrLf &
            "                                </td>" & vbCrLf &
            "                                <td>" & vbCrLf &
            "                                    "))
        Dim cardNoInput As HtmlInputText = __BuildControlcardnoPOP()
        parser.AddParsedSubObject(cardNoInput)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(122420, 274, True))
        Dim totalSettle As HtmlInputText = __BuildControltxttotalsettle()
        parser.AddParsedSubObject(totalSettle)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </td>" & vbCrLf &
            "                                <td>Cheque/DD No./Ref No." & vbCrLf &
            "                                </td>" & vbCrLf &
            "                                <td>" & vbCrLf &
            "                                    "))
        Dim chequeNoInput As HtmlInputText = __BuildControltxtchqnoPOP()
        parser.AddParsedSubObject(chequeNoInput)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </td>" & vbCrLf &
            "                                <td>Name" & vbCrLf &
            "                                </td>" & vbCrLf &
            "                                <td>" & vbCrLf &
            "                                    "))
        Dim cardNameInput As HtmlInputText = __BuildControltxtcardnmPOP()
        parser.AddParsedSubObject(cardNameInput)
        ' Ends the current table row and starts a new row whose first cell has a fixed 85px width.
        ' That cell holds the return-amount label built next.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </td>" & vbCrLf &
            "                            </tr>" & vbCrLf &
            "                            <tr>" & vbCrLf &
            "                               <td style=""width: 85px;"">" & vbCrLf &
            "                                    "))
        ' The label is an HtmlGenericControl rather than plain text, so server code can change its
        ' text or visibility apart from the amount input beside it.
        Dim returnLabel As HtmlGenericControl = __BuildControllblretnamt()
        parser.AddParsedSubObject(returnLabel)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </td>" & vbCrLf &
            "                                <td>" & vbCrLf &
            "                                    "))
        Dim returnAmount As HtmlInputText = __BuildControltxtreturnamt()
        parser.AddParsedSubObject(returnAmount)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </td>" & vbCrLf &
            "                                <td>Date" & vbCrLf &
            "                                </td>" & vbCrLf &
            "                                <td>" & vbCrLf &
            "                                    "))
        Dim chequeDate As HtmlInputText = __BuildControltxtchqdatePOP()
        parser.AddParsedSubObject(chequeDate)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </td>" & vbCrLf &
            "                                <td>Expiry Date" & vbCrLf &
            "                                </td>" & vbCrLf &
            "                                <td>" & vbCrLf &
            "                                    "))
        Dim expiryDate As HtmlInputText = __BuildControltxtexpdatePOP()
        parser.AddParsedSubObject(expiryDate)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(122694, 358, True))
        Dim accountNo As HtmlInputText = __BuildControltxtaccnoPOP()
        parser.AddParsedSubObject(accountNo)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </td>" & vbCrLf &
            "                                <td>Auth. Code" & vbCrLf &
            "                                </td>" & vbCrLf &
            "                                <td>" & vbCrLf &
            "                                    "))
        Dim authCode As HtmlInputText = __BuildControltxtauthcodePOP()
        parser.AddParsedSubObject(authCode)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(123052, 383, True))
        Dim bankName As HtmlInputText = __BuildControltxtbanknmPOP()
        parser.AddParsedSubObject(bankName)
        ' The bank-name text input and the bank drop-down share one cell, separated only by
        ' whitespace.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
        Dim bankList As DropDownList = __BuildControlddlBank()
        parser.AddParsedSubObject(bankList)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </td>" & vbCrLf &
            "                                <td>Swiping Machine</td>" & vbCrLf &
            "                                <td>" & vbCrLf &
            "                                    "))
        Dim swipeList As DropDownList = __BuildControlddlSwipe()
        parser.AddParsedSubObject(swipeList)
        ' The last resource block precedes the OK button. The literal after the button closes the
        ' Clear div and the popup's outer div, so the button is the final control in the form.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(123435, 316, True))
        Dim okButton As HtmlInputButton = __BuildControlbtnok()
        parser.AddParsedSubObject(okButton)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        <div class=""Clear"">" & vbCrLf &
            "                        </div>" & vbCrLf &
            "                    </div>" & vbCrLf &
            "                "))
    End Sub

    ''' <summary>
    ''' Creates the update panel that hosts the payment popup. The panel is stored in the popupdate
    ''' field before its template is set, so page code that uses popupdate gets this same instance.
    ''' The CompiledTemplateBuilder only holds a delegate to __BuildControl__control416, so the
    ''' payment inputs don't exist until the panel instantiates its content template.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlpopupdate() As UpdatePanel
        Dim panel As New UpdatePanel()
        popupdate = panel
        panel.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control416))
        panel.ID = "popupdate"
        Return panel
    End Function

    ''' <summary>
    ''' Builds the grid header. A DataBoundLiteralControl(2, 1) holds two static strings and one
    ''' bound slot, rendered as static 0, bound 0, static 1. The bound slot falls inside the seventh
    ''' th element, so only that column heading is decided at bind time.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control419() As DataBoundLiteralControl
        Dim literal As New DataBoundLiteralControl(2, 1)
        literal.TemplateControl = Me
        literal.SetStaticString(0, vbCrLf & "                            <table id=""rptadvTable"" border=""0"" cellspacing=""0"" cellpadding=""0"" class=""CommonTable dataTable""" & vbCrLf &
            "                            style=""margin-left: 0px; width: 100%; table-layout: fixed;"" >" & vbCrLf &
            "                                <thead>" & vbCrLf &
            "                                    <tr>" & vbCrLf &
            "                                        <th width=""3%"">Sl#" & vbCrLf &
            "                                        </th>" & vbCrLf &
            "                                        <th width=""10%"">Session" & vbCrLf &
            "                                        </th>" & vbCrLf &
            "                                        <th width=""15%"" style=""padding-left:5px;"">Patient ID" & vbCrLf &
            "                                        </th>" & vbCrLf &
            "                                        <th width=""15%"">Patient" & vbCrLf &
            "                                        </th>" & vbCrLf &
            "                                        <th width=""15%"">Doctor" & vbCrLf &
            "                                        </th>" & vbCrLf &
            "                                        <th width=""17%"">Address" & vbCrLf &
            "                                        </th>" & vbCrLf &
            "                                        <th width=""10%"">")
        ' Closes the variable heading, adds the Info, Mark and Status columns and closes thead.
        ' The table rows come from the row fragments built further down.
        literal.SetStaticString(1, vbCrLf & "                                        </th>" & vbCrLf &
            "                                        <th width=""5%"">Info" & vbCrLf &
            "                                        </th>" & vbCrLf &
            "                                        <th width=""8%"">Mark" & vbCrLf &
            "                                        </th>" & vbCrLf &
            "                                        <th width=""10%"">Status" & vbCrLf &
            "                                        </th>" & vbCrLf &
            "                                    </tr>" & vbCrLf &
            "                                </thead>" & vbCrLf &
            "                        ")
        AddHandler literal.DataBinding, AddressOf __DataBind__control419
        Return literal
    End Function

    ''' <summary>
    ''' Sets the variable heading to "Token" only when hdntimeortoken holds exactly "Y". Any other
    ''' value, including an empty one, gives "Time". __DataBind__control426 applies the same test to
    ''' choose the column's cell values, so the heading and the cells agree as long as the flag does
    ''' not change between binding the header and binding the rows.
    ''' </summary>
    Public Sub __DataBind__control419(ByVal sender As Object, ByVal e As EventArgs)
        Dim literal As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        Dim item As RepeaterItem = CType(literal.BindingContainer, RepeaterItem)
        literal.SetDataBoundString(0, Convert.ToString(IIf(hdntimeortoken.Value = "Y", "Token", "Time"), CultureInfo.CurrentCulture))
    End Sub

    ''' <summary>
    ''' Fills the header template container with the single header literal. The table's opening tag
    ''' and its thead therefore both come from that literal.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control418(ByVal __ctrl As Control)
        Dim literal As DataBoundLiteralControl = __BuildControl__control419()
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(literal)
    End Sub

    ''' <summary>
    ''' Starts each row. With 4 static and 3 bound strings the output is: static 0 opening the tr
    ''' with a data-slno attribute, bound 0, static 1 closing the tag and opening the first cell,
    ''' bound 1, static 2 opening the session cell, bound 2, then static 3. Static 3 is only
    ''' whitespace, so the session cell is still open when this literal ends, and whatever is added
    ''' after it lands in that cell.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control421() As DataBoundLiteralControl
        Dim literal As New DataBoundLiteralControl(4, 3)
        literal.TemplateControl = Me
        literal.SetStaticString(0, vbCrLf & "                            <body>" & vbCrLf &
            "                                <tr data-slno=""")
        literal.SetStaticString(1, """>" & vbCrLf &
            "                                    <td>" & vbCrLf &
            "                                        ")
        literal.SetStaticString(2, vbCrLf & "                                    </td>" & vbCrLf &
            "                                    <td>" & vbCrLf &
            "                                        ")
        literal.SetStaticString(3, vbCrLf & "                                        ")
        AddHandler literal.DataBinding, AddressOf __DataBind__control421
        Return literal
    End Function

    ''' <summary>
    ''' ItemIndex is zero-based, so the first row gets "1" both in data-slno and in the visible Sl#
    ''' cell, the second row gets "2", and so on. Numbering follows the position in the bound data
    ''' and restarts on each bind. CSC_DESC is HTML-encoded, so markup characters in a session name
    ''' show as text.
    ''' </summary>
    Public Sub __DataBind__control421(ByVal sender As Object, ByVal e As EventArgs)
        Dim literal As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        Dim item As RepeaterItem = CType(literal.BindingContainer, RepeaterItem)
        literal.SetDataBoundString(0, Convert.ToString(item.ItemIndex + 1, CultureInfo.CurrentCulture))
        literal.SetDataBoundString(1, Convert.ToString(item.ItemIndex + 1, CultureInfo.CurrentCulture))
        literal.SetDataBoundString(2, HttpUtility.HtmlEncode(Convert.ToString(item.DataItem("CSC_DESC"), CultureInfo.CurrentCulture)))
    End Sub

    ''' <summary>
    ''' The fixed ID repeats in every row but stays unique on the page, because each RepeaterItem is
    ''' a naming container that prefixes the client ID. The type attribute is set through
    ''' IAttributeAccessor, which writes it straight into the attribute collection.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control422() As HtmlInputHidden
        Dim hidden As New HtmlInputHidden()
        hidden.TemplateControl = Me
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hfcscode"
        AddHandler hidden.DataBinding, AddressOf __DataBinding__control422
        Return hidden
    End Function

    ''' <summary>
    ''' Me.Eval reads from the page's current data-binding context. While a repeater item binds,
    ''' that context is the same row that item.DataItem returns. A DBNull column becomes an empty
    ''' string through Convert.ToString.
    ''' </summary>
    Public Sub __DataBinding__control422(ByVal sender As Object, ByVal e As EventArgs)
        Dim hidden As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Dim item As RepeaterItem = CType(hidden.BindingContainer, RepeaterItem)
        hidden.Value = Convert.ToString(Me.Eval("CS_CODE"), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control423() As HtmlInputHidden
        Dim hidden As New HtmlInputHidden()
        hidden.TemplateControl = Me
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hfsession"
        AddHandler hidden.DataBinding, AddressOf __DataBinding__control423
        Return hidden
    End Function

    ''' <summary>
    ''' Carries the same CSC_DESC value that is shown in the visible session cell, as a form value
    ''' posted with the row.
    ''' </summary>
    Public Sub __DataBinding__control423(ByVal sender As Object, ByVal e As EventArgs)
        Dim hidden As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Dim item As RepeaterItem = CType(hidden.BindingContainer, RepeaterItem)
        hidden.Value = Convert.ToString(Me.Eval("CSC_DESC"), CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Closes the session cell, then writes the patient ID cell with 5px left padding, the patient
    ''' name cell and the doctor cell. Static 3 is only whitespace, so the doctor cell is left open
    ''' for the hidden doctor code that follows.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control424() As DataBoundLiteralControl
        Dim literal As New DataBoundLiteralControl(4, 3)
        literal.TemplateControl = Me
        literal.SetStaticString(0, vbCrLf & "                                    </td>" & vbCrLf &
            "                                    <td style=""padding-left:5px;"">" & vbCrLf &
            "                                        ")
        literal.SetStaticString(1, vbCrLf & "                                    </td>" & vbCrLf &
            "                                    <td>" & vbCrLf &
            "                                        ")
        literal.SetStaticString(2, vbCrLf & "                                    </td>" & vbCrLf &
            "                                    <td>" & vbCrLf &
            "                                        ")
        literal.SetStaticString(3, vbCrLf & "                                        ")
        AddHandler literal.DataBinding, AddressOf __DataBind__control424
        Return literal
    End Function

    ''' <summary>
    ''' Fills the three cells in order with PT_NO, PTC_NAME and doc_name, each converted with the
    ''' current culture and HTML-encoded before it is rendered.
    ''' </summary>
    Public Sub __DataBind__control424(ByVal sender As Object, ByVal e As EventArgs)
        Dim literal As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        Dim item As RepeaterItem = CType(literal.BindingContainer, RepeaterItem)
        literal.SetDataBoundString(0, HttpUtility.HtmlEncode(Convert.ToString(item.DataItem("PT_NO"), CultureInfo.CurrentCulture)))
        literal.SetDataBoundString(1, HttpUtility.HtmlEncode(Convert.ToString(item.DataItem("PTC_NAME"), CultureInfo.CurrentCulture)))
        literal.SetDataBoundString(2, HttpUtility.HtmlEncode(Convert.ToString(item.DataItem("doc_name"), CultureInfo.CurrentCulture)))
    End Sub

    ''' <summary>
    ''' Holds the row's DO_CODE in the still-open doctor cell, beside the encoded doctor name.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control425() As HtmlInputHidden
        Dim hidden As New HtmlInputHidden()
        hidden.TemplateControl = Me
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hfdocode"
        AddHandler hidden.DataBinding, AddressOf __DataBinding__control425
        Return hidden
    End Function

    Public Sub __DataBinding__control425(ByVal sender As Object, ByVal e As EventArgs)
        Dim hidden As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Dim item As RepeaterItem = CType(hidden.BindingContainer, RepeaterItem)
        hidden.Value = Convert.ToString(Me.Eval("DO_CODE"), CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Closes the doctor cell, writes the address cell and opens the time/token cell. That cell is
    ''' left open by the whitespace in static 2.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control426() As DataBoundLiteralControl
        Dim literal As New DataBoundLiteralControl(3, 2)
        literal.TemplateControl = Me
        literal.SetStaticString(0, vbCrLf & "                                    </td>" & vbCrLf &
            "                                    <td>" & vbCrLf &
            "                                        ")
        literal.SetStaticString(1, vbCrLf & "                                    </td>" & vbCrLf &
            "                                    <td>" & vbCrLf &
            "                                        ")
        literal.SetStaticString(2, vbCrLf & "                                        ")
        AddHandler literal.DataBinding, AddressOf __DataBind__control426
        Return literal
    End Function

    ''' <summary>
    ''' IIf evaluates both of its arguments before choosing one, so both don_token and PTD_DATETIME
    ''' are read for every row whatever the flag says. With the flag "Y" and a don_token of 7 the
    ''' cell shows "7". Otherwise it shows PTD_DATETIME, formatted by the current culture's date
    ''' format when it holds a date.
    ''' </summary>
    Public Sub __DataBind__control426(ByVal sender As Object, ByVal e As EventArgs)
        Dim literal As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        Dim item As RepeaterItem = CType(literal.BindingContainer, RepeaterItem)
        literal.SetDataBoundString(0, HttpUtility.HtmlEncode(Convert.ToString(item.DataItem("PTC_ADD1"), CultureInfo.CurrentCulture)))
        literal.SetDataBoundString(1, HttpUtility.HtmlEncode(Convert.ToString(IIf(hdntimeortoken.Value = "Y", item.DataItem("don_token"), item.DataItem("PTD_DATETIME")), CultureInfo.CurrentCulture)))
    End Sub

    ''' <summary>
    ''' Holds don_token whatever hdntimeortoken says, so the token value is posted with the row even
    ''' when the visible column shows the time.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control427() As HtmlInputHidden
        Dim hidden As New HtmlInputHidden()
        hidden.TemplateControl = Me
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hidtoken"
        AddHandler hidden.DataBinding, AddressOf __DataBinding__control427
        Return hidden
    End Function

    Public Sub __DataBinding__control427(ByVal sender As Object, ByVal e As EventArgs)
        Dim hidden As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Dim item As RepeaterItem = CType(hidden.BindingContainer, RepeaterItem)
        hidden.Value = Convert.ToString(Me.Eval("don_token"), CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Closes the time/token cell and opens the Info cell. Both bound icons go into that one cell,
    ''' separated by the whitespace in static 1. Static 2 then closes the Info cell and opens the
    ''' next cell, leaving it open for the control that follows.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control428() As DataBoundLiteralControl
        Dim literal As New DataBoundLiteralControl(3, 2)
        literal.TemplateControl = Me
        literal.SetStaticString(0, vbCrLf & "                                    </td>" & vbCrLf &
            "                                    <td>" & vbCrLf &
            "                                        ")
        literal.SetStaticString(1, vbCrLf & "                                        ")
        literal.SetStaticString(2, vbCrLf & "                                    </td>" & vbCrLf &
            "                                    <td>" & vbCrLf &
            "                                        ")
        AddHandler literal.DataBinding, AddressOf __DataBind__control428
        Return literal
    End Function

    ''' <summary>
    ''' A non-null PTC_REMARKS, even an empty string, gives a view icon carrying the row's BK_SLNO
    ''' in data-infdisslno. Only DBNull gives the no-image icon. Because IIf evaluates both
    ''' branches, the BK_SLNO concatenation runs for every row. The img tag is written raw so that
    ''' it renders as an image, and only the serial number inside the attribute is encoded.
    ''' </summary>
    Public Sub __DataBind__control428(ByVal sender As Object, ByVal e As EventArgs)
        Dim literal As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        Dim item As RepeaterItem = CType(literal.BindingContainer, RepeaterItem)
        literal.SetDataBoundString(0, Convert.ToString(IIf(Not IsDBNull(item.DataItem("PTC_REMARKS")),
            "<img id='imgNotes' class='AppointNotes' data-infdisslno='" & HttpUtility.HtmlEncode(item.DataItem("BK_SLNO").ToString()) & "' src='../img/view.png' width='14px'>",
            "<img id='imgNoimage' src='../img/NoImage16.png' width='14px'>"), CultureInfo.CurrentCulture))
        ' Only an ADC_CONSULTFEE of exactly "Y" adds the fee-collected icon after the notes icon.
        ' Any other value leaves the second bound slot empty.
        literal.SetDataBoundString(1, Convert.ToString(IIf(item.DataItem("ADC_CONSULTFEE") = "Y",
            "<img id='imgfeecollected' title='Fee Collected' src='../img/FullRefund.png' width='14px'>",
            ""), CultureInfo.CurrentCulture))
    End Sub

    ''' <summary>
    ''' ApplyStyleSheetSkin applies any stylesheet-theme skin for CheckBox before the other
    ''' properties are set. Values set later, such as Checked and Enabled at bind time, therefore
    ''' override the skin.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control429() As CheckBox
        Dim check As New CheckBox()
        check.TemplateControl = Me
        check.ApplyStyleSheetSkin(Me)
        check.ID = "chkcheckApp"
        AddHandler check.DataBinding, AddressOf __DataBinding__control429
        Return check
    End Function

    ''' <summary>
    ''' A statuss of "Arrived" gives a ticked, disabled box. Any other status, for example "Booked",
    ''' gives an unticked box the user can change. The same test drives the row shading in
    ''' __DataBind__control432, so shaded rows are exactly the rows whose checkbox is locked.
    ''' </summary>
    Public Sub __DataBinding__control429(ByVal sender As Object, ByVal e As EventArgs)
        Dim check As CheckBox = CType(sender, CheckBox)
        Dim item As RepeaterItem = CType(check.BindingContainer, RepeaterItem)
        check.Checked = CBool(IIf(item.DataItem("statuss") = "Arrived", True, False))
        check.Enabled = CBool(IIf(item.DataItem("statuss") = "Arrived", False, True))
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control430() As HtmlInputHidden
        Dim hidden As New HtmlInputHidden()
        hidden.TemplateControl = Me
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hdbkslno"
        AddHandler hidden.DataBinding, AddressOf __DataBinding__control430
        Return hidden
    End Function

    ''' <summary>
    ''' The same BK_SLNO goes both into the hidden value and into a data-bkslno attribute, so code
    ''' reading either one gets the row's serial number.
    ''' </summary>
    Public Sub __DataBinding__control430(ByVal sender As Object, ByVal e As EventArgs)
        Dim hidden As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Dim item As RepeaterItem = CType(hidden.BindingContainer, RepeaterItem)
        hidden.Value = Convert.ToString(Me.Eval("BK_SLNO"), CultureInfo.CurrentCulture)
        CType(hidden, IAttributeAccessor).SetAttribute("data-bkslno", Convert.ToString(Me.Eval("BK_SLNO"), CultureInfo.CurrentCulture))
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control431() As HtmlInputHidden
        Dim hidden As New HtmlInputHidden()
        hidden.TemplateControl = Me
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hdptcmark"
        AddHandler hidden.DataBinding, AddressOf __DataBinding__control431
        Return hidden
    End Function

    ''' <summary>
    ''' Holds the row's ptc_mark value as a posted hidden field.
    ''' </summary>
    Public Sub __DataBinding__control431(ByVal sender As Object, ByVal e As EventArgs)
        Dim hidden As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Dim item As RepeaterItem = CType(hidden.BindingContainer, RepeaterItem)
        hidden.Value = Convert.ToString(Me.Eval("ptc_mark"), CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Closes the preceding cell and opens the status cell with a div whose style attribute, in
    ''' single quotes, is filled at bind time. Static 1 closes the opening tag, bound 1 is the
    ''' status text, and static 2 closes the div, the cell, the row and the body element opened in
    ''' __BuildControl__control421.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control432() As DataBoundLiteralControl
        Dim literal As New DataBoundLiteralControl(3, 2)
        literal.TemplateControl = Me
        literal.SetStaticString(0, vbCrLf & "                                    </td>" & vbCrLf &
            "                                    <td>" & vbCrLf &
            "                                        <div class=""Arrived RowLegend"" style='")
        literal.SetStaticString(1, "'>")
        literal.SetStaticString(2, "</div>" & vbCrLf &
            "                                    </td>" & vbCrLf &
            "                                </tr>" & vbCrLf &
            "                            </body>" & vbCrLf &
            "                        ")
        AddHandler literal.DataBinding, AddressOf __DataBind__control432
        Return literal
    End Function

    ''' <summary>
    ''' For statuss "Arrived" the output is style='box-sizing:border-box;background-color:#deec8f'
    ''' followed by the text Arrived. Any other status gets box-sizing only. The style strings are
    ''' fixed literals chosen in code and are not encoded, while the status text comes from the data
    ''' and is HTML-encoded.
    ''' </summary>
    Public Sub __DataBind__control432(ByVal sender As Object, ByVal e As EventArgs)
        Dim literal As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        Dim item As RepeaterItem = CType(literal.BindingContainer, RepeaterItem)
        literal.SetDataBoundString(0, Convert.ToString(IIf(item.DataItem("statuss") = "Arrived", "box-sizing:border-box;background-color:#deec8f", "box-sizing:border-box;"), CultureInfo.CurrentCulture))
        literal.SetDataBoundString(1, HttpUtility.HtmlEncode(Convert.ToString(item.DataItem("statuss"), CultureInfo.CurrentCulture)))
    End Sub

End Class
End Namespace
