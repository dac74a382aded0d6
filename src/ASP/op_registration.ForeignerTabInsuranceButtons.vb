Option Explicit On

Imports System.Globalization
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP
Partial Public Class op_registration_aspx
    Inherits Global.Registration

    ''' <summary>
    ''' Builds the server-side controls for part of the registration page. These are a tab of
    ''' foreigner and travel-document inputs, the insurance buttons, an empty display panel, a
    ''' hidden field and two hidden (display: none) buttons, and the column templates and per-row
    ''' data-binding handlers for a list of insurance rows. Each builder creates one control, stores
    ''' it in the matching page field where one exists, sets TemplateControl to the page, and writes
    ''' its attributes. Container builders add literal markup and child controls through
    ''' IParserAccessor, and they render in the order they are added. Template builders are wrapped
    ''' in CompiledBindableTemplateBuilder so the data control runs them once per row. The label and
    ''' hidden-input handlers then copy named columns from that row's DataItem when DataBind runs.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControltab_2_contents() As HtmlGenericControl
        Dim container As New HtmlGenericControl("div")
        ' The page field is set before any children are added, so page code can reach the panel
        ' through tab_2_contents; the field name and the ID "tab_2_contents" are kept in step.
        tab_2_contents = container
        container.TemplateControl = Me
        container.ID = "tab_2_contents"
        ' Attributes set through IAttributeAccessor are rendered as written on the div, so the
        ' "tab_contents" class appears exactly as given.
        CType(container, IAttributeAccessor).SetAttribute("class", "tab_contents")
        Dim foreignerCheck As CheckBox
        Dim docIssuedDateText As HtmlInputText, docExpDateText As HtmlInputText
        Dim remarksText As HtmlTextArea
        Dim nationalityText As HtmlInputText
        Dim nationalityHidden As HtmlInputHidden
        Dim passportText As HtmlInputText, issuedPlaceText As HtmlInputText, issuedDateText As HtmlInputText, expDateText As HtmlInputText, docNoText As HtmlInputText
        Dim issuedDetailsText As HtmlTextArea
        ' Children are appended in call order, and that order is the render order. Each resource
        ' literal holds the markup between two inputs, so adding or moving an input also means
        ' splitting or moving the literal ranges around it.
        Dim parser As IParserAccessor = container
        ' CreateResourceBasedLiteralControl(offset, size, True) takes a slice of the page's string
        ' resource. The resource slices in this method are contiguous: 22014 + 826 = 22840, the
        ' next offset, and the chain continues the same way through 28902 + 773.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(22014, 826, True))
        foreignerCheck = __BuildControlchkforeigner()
        parser.AddParsedSubObject(foreignerCheck)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(22840, 495, True))
        nationalityText = __BuildControltxtFNationality()
        parser.AddParsedSubObject(nationalityText)
        ' Only whitespace separates the visible nationality box from its hidden companion, so the
        ' two render next to each other with no markup between them.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            "))
        nationalityHidden = __BuildControlhidFNationality()
        parser.AddParsedSubObject(nationalityHidden)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(23335, 1536, True))
        passportText = __BuildControltxtPassportNo()
        parser.AddParsedSubObject(passportText)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(24871, 472, True))
        issuedPlaceText = __BuildControltxtIssuedPlace()
        parser.AddParsedSubObject(issuedPlaceText)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(25343, 471, True))
        issuedDateText = __BuildControltxtIssuedDate()
        parser.AddParsedSubObject(issuedDateText)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(25814, 469, True))
        expDateText = __BuildControltxtExpDate()
        parser.AddParsedSubObject(expDateText)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(26283, 1205, True))
        docNoText = __BuildControltxtFDocNo()
        parser.AddParsedSubObject(docNoText)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(27488, 474, True))
        issuedDetailsText = __BuildControltxtIssuedDetails()
        parser.AddParsedSubObject(issuedDetailsText)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(27962, 471, True))
        docIssuedDateText = __BuildControltxtDocIssuedDate()
        parser.AddParsedSubObject(docIssuedDateText)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(28433, 469, True))
        docExpDateText = __BuildControltxtDocExpDate()
        parser.AddParsedSubObject(docExpDateText)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(28902, 773, True))
        remarksText = __BuildControltxtFRemarks()
        parser.AddParsedSubObject(remarksText)
        ' These closing tags end the td, tr and table that are opened inside the resource literals
        ' above, so any change to those literal ranges must keep the tags balanced with this
        ' string.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            </td>" & vbCrLf & "                                        </tr>" & vbCrLf & "                                    </table>" & vbCrLf & "                                "))
        Return container
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlbtnInsurence() As HtmlGenericControl
        Dim container As New HtmlGenericControl("div")
        ' Although it is used as a button, this is a div with an image and a caption; this builder
        ' wires no server event to it.
        btnInsurence = container
        container.TemplateControl = Me
        CType(container, IAttributeAccessor).SetAttribute("class", "NewButton")
        container.ID = "btnInsurence"
        ' The fixed 133px width and float: right pin the block to the right edge of its parent,
        ' whatever the caption length.
        CType(container, IAttributeAccessor).SetAttribute("style", "width: 133px; float: right;")
        Dim parser As IParserAccessor = container
        ' The image and the "Add Insurance" caption are one static literal, so changing the
        ' caption means editing this string. The img id "Img1" is plain markup and is not a server
        ' control ID.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            <img style=""float: right"" id=""Img1"" title=""View Insurance Details"" src=""../img/Insurance.png"">" & vbCrLf & "                                            Add Insurance" & vbCrLf & "                                        "))
        Return container
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlbtnAddInsu() As HtmlInputButton
        Dim button As New HtmlInputButton()
        btnAddInsu = button
        button.TemplateControl = Me
        ' Setting type "button" keeps the browser from submitting the form when it is clicked. No
        ' ServerClick handler is attached in this builder.
        CType(button, IAttributeAccessor).SetAttribute("type", "button")
        button.Value = "Add New Insurance"
        CType(button, IAttributeAccessor).SetAttribute("class", "NewButton")
        CType(button, IAttributeAccessor).SetAttribute("style", "float: right; margin-right: 8%; margin-top: 0px;")
        button.ID = "btnAddInsu"
        Return button
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControldivDIsplay() As HtmlGenericControl
        Dim container As New HtmlGenericControl("div")
        ' The panel's only content is a whitespace literal, so anything shown inside it has to be
        ' added after this builder runs.
        divDIsplay = container
        container.TemplateControl = Me
        container.ID = "divDIsplay"
        CType(container, IAttributeAccessor).SetAttribute("class", "LGShadow LGBorder")
        CType(container, IAttributeAccessor).SetAttribute("style", "width: 100%; top: 11px; height: 100%; black; margin-top: 6%; color: Black")
        Dim parser As IParserAccessor = container
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
        Return container
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlbtnLoadInsTemp() As Button
        Dim button As New Button()
        btnLoadInsTemp = button
        button.TemplateControl = Me
        ' The stylesheet skin is applied before the ID and attributes are set, so the explicit
        ' settings below take precedence over skin values for the same properties.
        button.ApplyStyleSheetSkin(Me)
        button.ID = "btnLoadInsTemp"
        ' display: none only hides the Button visually. It is still rendered with its client ID
        ' and can raise a server postback if it is clicked.
        CType(button, IAttributeAccessor).SetAttribute("Style", "display: none;")
        Return button
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlbtnBindInsurance() As HtmlInputButton
        Dim button As New HtmlInputButton()
        btnBindInsurance = button
        button.TemplateControl = Me
        button.ID = "btnBindInsurance"
        CType(button, IAttributeAccessor).SetAttribute("type", "button")
        ' This is a plain HTML input of type button with no ServerClick handler attached here, so
        ' hiding it leaves a client-side element and nothing else.
        CType(button, IAttributeAccessor).SetAttribute("style", "display: none;")
        Return button
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhidInsCode() As HiddenField
        Dim field As New HiddenField()
        ' A HiddenField's value goes to the browser and comes back on postback, so whatever client
        ' code writes into it can be read on the server.
        hidInsCode = field
        field.TemplateControl = Me
        field.ID = "hidInsCode"
        Return field
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control210(ByVal __ctrl As TableItemStyle)
        ' This is a style-setter callback for the data control; it only sets the CSS class, giving
        ' header cells "TableHead".
        __ctrl.CssClass = "TableHead"
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control211(ByVal __ctrl As TableItemStyle)
        ' Data cells get two space-separated classes, "TableData" and "FS11", from one CssClass
        ' string.
        __ctrl.CssClass = "TableData FS11"
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control215() As CheckBox
        ' This checkbox is not stored in a page field. A new one is created each time the row
        ' template runs, so the ID "chkSelect" repeats in every row and is unique only within each
        ' row's naming container.
        Dim check As New CheckBox()
        check.TemplateControl = Me
        check.ApplyStyleSheetSkin(Me)
        check.ID = "chkSelect"
        ' Two classes are set, "chk" and "nd", and client script or CSS can select the per-row
        ' checkboxes by them.
        CType(check, IAttributeAccessor).SetAttribute("class", "chk nd")
        Return check
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control214(ByVal __ctrl As Control)
        Dim check As CheckBox
        ' __ctrl is the per-row container passed in by the template builder. Children go into it
        ' in order: whitespace, checkbox, whitespace.
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                "))
        check = __BuildControl__control215()
        parser.AddParsedSubObject(check)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            "))
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control213() As TemplateField
        Dim field As New TemplateField()
        ' The builder calls __BuildControl__control214 once per data row. Passing Nothing as the
        ' extract-values method means no two-way Bind values are pulled back out of this column.
        field.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control214), Nothing)
        field.HeaderStyle.HorizontalAlign = HorizontalAlign.Left
        ' The empty header text and Unit.Empty width leave the selector column unlabelled and let
        ' the browser size it.
        field.HeaderText = ""
        field.HeaderStyle.Width = Unit.Empty
        Return field
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control218() As Label
        Dim lbl As New Label()
        lbl.TemplateControl = Me
        lbl.ApplyStyleSheetSkin(Me)
        lbl.ID = "lblTpa"
        ' The label's text is not set here; it is filled when DataBind reaches this label, through
        ' the handler below.
        AddHandler lbl.DataBinding, AddressOf __DataBinding__control218
        Return lbl
    End Function

    Public Sub __DataBinding__control218(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As Label = CType(sender, Label)
        ' BindingContainer is the row item that owns the label, and casting it to
        ' IDataItemContainer exposes that row's DataItem. The CType throws InvalidCastException if
        ' the label is bound outside such a container.
        Dim container As IDataItemContainer = CType(target.BindingContainer, IDataItemContainer)
        ' DataItem("TPANAME") is a late-bound lookup on whatever object the row holds.
        ' Convert.ToString turns DBNull into an empty string, so a missing TPA shows as a blank
        ' label rather than an error.
        target.Text = Convert.ToString(container.DataItem("TPANAME"), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control217(ByVal __ctrl As Control)
        Dim lbl As Label
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                "))
        lbl = __BuildControl__control218()
        parser.AddParsedSubObject(lbl)
        ' The trailing literal keeps the label and the closing whitespace in the same order as the
        ' markup, so the label is the only visible content of the TPA cell.
        parser.AddParsedSubObject(New LiteralControl("                                                               " & vbCrLf & "                                                            "))
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control216() As TemplateField
        Dim field As New TemplateField()
        ' This follows the selector column's pattern, with the header "TPA" and a template that
        ' makes one bound label per row.
        field.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control217), Nothing)
        field.HeaderStyle.HorizontalAlign = HorizontalAlign.Left
        field.HeaderText = "TPA"
        field.HeaderStyle.Width = Unit.Empty
        Return field
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control221() As Label
        Dim lbl As New Label()
        lbl.TemplateControl = Me
        lbl.ApplyStyleSheetSkin(Me)
        lbl.ID = "lblInsCompany"
        ' The insurance company name is filled at DataBind time, like the TPA label.
        AddHandler lbl.DataBinding, AddressOf __DataBinding__control221
        Return lbl
    End Function

    Public Sub __DataBinding__control221(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As Label = CType(sender, Label)
        Dim container As IDataItemContainer = CType(target.BindingContainer, IDataItemContainer)
        ' INSURANCENAME must exist on the bound item under exactly this name; a missing column
        ' fails during DataBind, not at build time.
        target.Text = Convert.ToString(container.DataItem("INSURANCENAME"), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control222() As Label
        Dim lbl As New Label()
        lbl.TemplateControl = Me
        lbl.ApplyStyleSheetSkin(Me)
        lbl.ID = "lblTopup"
        ' The top-up label's text depends on a flag column, not on a value that is copied straight
        ' across.
        AddHandler lbl.DataBinding, AddressOf __DataBinding__control222
        Return lbl
    End Function

    Public Sub __DataBinding__control222(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As Label = CType(sender, Label)
        Dim container As IDataItemContainer = CType(target.BindingContainer, IDataItemContainer)
        ' Both IIf branches are constant strings and the comparison is late-bound. A
        ' PTC_COPAYDED_INSSLNO of "N" gives an empty label, and any other value, such as "Y",
        ' gives "(With Topup)".
        target.Text = Convert.ToString(IIf(container.DataItem("PTC_COPAYDED_INSSLNO") = "N", "", "(With Topup)"), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control223() As HtmlInputHidden
        Dim hidden As New HtmlInputHidden()
        hidden.TemplateControl = Me
        ' Like the checkbox, each hidden input is rebuilt per row with the same ID, so client code
        ' that reads it must look within the owning row.
        hidden.ID = "hidInsSlno"
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        ' The value is empty until DataBind raises this event for the row.
        AddHandler hidden.DataBinding, AddressOf __DataBinding__control223
        Return hidden
    End Function

    Public Sub __DataBinding__control223(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Dim container As IDataItemContainer = CType(target.BindingContainer, IDataItemContainer)
        ' INSURANCESERIALNO is copied as text into the input's value, so the serial number goes to
        ' the browser with its row.
        target.Value = Convert.ToString(container.DataItem("INSURANCESERIALNO"), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control224() As HtmlInputHidden
        Dim hidden As New HtmlInputHidden()
        hidden.TemplateControl = Me
        hidden.ID = "hidSchemeCode"
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        AddHandler hidden.DataBinding, AddressOf __DataBinding__control224
        Return hidden
    End Function

    Public Sub __DataBinding__control224(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Dim container As IDataItemContainer = CType(target.BindingContainer, IDataItemContainer)
        ' SCHEMECODE goes into a per-row hidden value in the same way as the serial number.
        target.Value = Convert.ToString(container.DataItem("SCHEMECODE"), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control225() As HtmlInputHidden
        Dim hidden As New HtmlInputHidden()
        hidden.TemplateControl = Me
        hidden.ID = "hidSchemeDesc"
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        AddHandler hidden.DataBinding, AddressOf __DataBinding__control225
        Return hidden
    End Function

    Public Sub __DataBinding__control225(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Dim container As IDataItemContainer = CType(target.BindingContainer, IDataItemContainer)
        ' The key is spelled "SCHEMEDISCRIPTION", and it must match the bound column name
        ' character for character.
        target.Value = Convert.ToString(container.DataItem("SCHEMEDISCRIPTION"), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control226() As HtmlInputHidden
        Dim hidden As New HtmlInputHidden()
        hidden.TemplateControl = Me
        hidden.ID = "hidINCODE"
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        AddHandler hidden.DataBinding, AddressOf __DataBinding__control226
        Return hidden
    End Function

    Public Sub __DataBinding__control226(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Dim container As IDataItemContainer = CType(target.BindingContainer, IDataItemContainer)
        ' IN_CODE is copied to the hidden input unchanged except for the string conversion.
        target.Value = Convert.ToString(container.DataItem("IN_CODE"), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control227() As HtmlInputHidden
        Dim hidden As New HtmlInputHidden()
        hidden.TemplateControl = Me
        hidden.ID = "hidCopayper"
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        AddHandler hidden.DataBinding, AddressOf __DataBinding__control227
        Return hidden
    End Function

    Public Sub __DataBinding__control227(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Dim container As IDataItemContainer = CType(target.BindingContainer, IDataItemContainer)
        ' The conversion uses CurrentCulture, so numeric values follow the server culture's
        ' format. For example, 12.5 renders as "12,5" under a culture that uses a comma as the
        ' decimal separator, and client code parsing it must allow for that.
        target.Value = Convert.ToString(container.DataItem("OPCONSULTCOPAYMENTPER"), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control228() As HtmlInputHidden
        Dim hidden As New HtmlInputHidden()
        hidden.TemplateControl = Me
        hidden.ID = "hidDeductper"
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        AddHandler hidden.DataBinding, AddressOf __DataBinding__control228
        Return hidden
    End Function

    Public Sub __DataBinding__control228(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Dim container As IDataItemContainer = CType(target.BindingContainer, IDataItemContainer)
        ' DEDUCTPER is formatted with the same CurrentCulture rule as the co-payment percentage.
        target.Value = Convert.ToString(container.DataItem("DEDUCTPER"), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control229() As HtmlInputHidden
        Dim hidden As New HtmlInputHidden()
        hidden.TemplateControl = Me
        hidden.ID = "hidDeductAmt"
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        AddHandler hidden.DataBinding, AddressOf __DataBinding__control229
        Return hidden
    End Function

    Public Sub __DataBinding__control229(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Dim container As IDataItemContainer = CType(target.BindingContainer, IDataItemContainer)
        ' OPDEDUCTAMT is also culture-formatted, so an amount's decimal and group separators
        ' depend on the server culture.
        target.Value = Convert.ToString(container.DataItem("OPDEDUCTAMT"), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control230() As HtmlInputHidden
        Dim hidden As New HtmlInputHidden()
        hidden.TemplateControl = Me
        hidden.ID = "hidBased"
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        AddHandler hidden.DataBinding, AddressOf __DataBinding__control230
        Return hidden
    End Function

    Public Sub __DataBinding__control230(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Dim container As IDataItemContainer = CType(target.BindingContainer, IDataItemContainer)
        ' OPCOPERBASEDON is carried as text, and its values are passed through without any
        ' interpretation here.
        target.Value = Convert.ToString(container.DataItem("OPCOPERBASEDON"), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control231() As HtmlInputHidden
        Dim hidden As New HtmlInputHidden()
        hidden.TemplateControl = Me
        hidden.ID = "hidcuscode"
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        AddHandler hidden.DataBinding, AddressOf __DataBinding__control231
        Return hidden
    End Function

    Public Sub __DataBinding__control231(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Dim container As IDataItemContainer = CType(target.BindingContainer, IDataItemContainer)
        ' CU_CODE fills the per-row customer code input; a DBNull value becomes an empty string.
        target.Value = Convert.ToString(container.DataItem("CU_CODE"), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control232() As HtmlInputHidden
        Dim hidden As New HtmlInputHidden()
        hidden.TemplateControl = Me
        hidden.ID = "hidcusname"
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        AddHandler hidden.DataBinding, AddressOf __DataBinding__control232
        Return hidden
    End Function

    Public Sub __DataBinding__control232(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Dim container As IDataItemContainer = CType(target.BindingContainer, IDataItemContainer)
        ' Unlike the other keys, "cuc_name" is lower case, so whether it resolves depends on how
        ' the row object's indexer matches column names.
        target.Value = Convert.ToString(container.DataItem("cuc_name"), CultureInfo.CurrentCulture)
    End Sub
End Class
End Namespace
