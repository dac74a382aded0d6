Option Explicit On

Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP
Partial Public Class op_registration_aspx
    Inherits Global.Registration

    '''<summary>
    '''hidCoPayPerCellingtop control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hidCoPayPerCellingtop As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hidDeductConsultPertop control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hidDeductConsultPertop As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hidDeductProcPertop control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hidDeductProcPertop As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hidDedAmtConsulttop control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hidDedAmtConsulttop As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hidDedAmtProctop control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hidDedAmtProctop As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hidcopaypharperstop control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hidcopaypharperstop As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hidSchemeCodetop control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hidSchemeCodetop As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hidCoPayGrosstop control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hidCoPayGrosstop As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hidCOPERBASEDONtop control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hidCOPERBASEDONtop As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hidInsTypetop control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hidInsTypetop As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hdnlastvisit control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hdnlastvisit As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    ''' <summary>
    ''' Builds the controls of one registration page: page-level hidden inputs that are kept in
    ''' fields, and the cells of a repeater row that show a serial number, a card type, an editable
    ''' card ID and an attached file or an upload box. Each builder function creates one control and
    ''' sets its ID and attributes. Data-bound controls also get a DataBinding handler. Cell
    ''' builders call their child builders and add the results in markup order through
    ''' IParserAccessor.AddParsedSubObject. When the repeater binds a row, each handler takes its
    ''' RepeaterItem from BindingContainer and copies one column of DataItem into the control.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControlhidCoPayPerCellingtop() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        hidCoPayPerCellingtop = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidCoPayPerCellingtop"
        Return ctrl
    End Function

    ''' <summary>
    ''' Same steps as the builder above. The new input is stored in hidDeductConsultPertop before it
    ''' is returned, so page code that reads the field after the tree is built gets this instance.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControlhidDeductConsultPertop() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        ' The field is assigned first, so it already points at the live control when the caller
        ' adds it to the page.
        hidDeductConsultPertop = ctrl
        ' Making this page the owning template means relative URL and template lookups for the
        ' control resolve against this page.
        ctrl.TemplateControl = Me
        ' The type attribute is written explicitly so the control renders as an input of type
        ' hidden.
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ' The ID matches the field name, so the value posted back on a later request is loaded
        ' into the same field.
        ctrl.ID = "hidDeductConsultPertop"
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds the hidDeductProcPertop hidden input, following the same order: create, store in
    ''' field, set owner, type and ID.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControlhidDeductProcPertop() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        hidDeductProcPertop = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidDeductProcPertop"
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds the hidDedAmtConsulttop hidden input and stores it in its field before it is
    ''' returned.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControlhidDedAmtConsulttop() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        hidDedAmtConsulttop = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidDedAmtConsulttop"
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds the hidDedAmtProctop hidden input and stores it in its field before it is returned.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControlhidDedAmtProctop() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        hidDedAmtProctop = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidDedAmtProctop"
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds the hidcopaypharperstop hidden input. The ID keeps the field's exact lower-case
    ''' spelling, which client script must match.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControlhidcopaypharperstop() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        hidcopaypharperstop = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidcopaypharperstop"
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds the hidSchemeCodetop hidden input and stores it in its field before it is returned.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControlhidSchemeCodetop() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        hidSchemeCodetop = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidSchemeCodetop"
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds the hidCoPayGrosstop hidden input and stores it in its field before it is returned.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControlhidCoPayGrosstop() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        hidCoPayGrosstop = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidCoPayGrosstop"
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds the hidCOPERBASEDONtop hidden input. The ID keeps the field's exact upper-case
    ''' spelling.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControlhidCOPERBASEDONtop() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        hidCOPERBASEDONtop = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidCOPERBASEDONtop"
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds the hidInsTypetop hidden input. Here the ID is set before the type attribute, unlike
    ''' the builders above. Both are set before the control is returned, so the result is the same.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControlhidInsTypetop() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        hidInsTypetop = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "hidInsTypetop"
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds the hdnlastvisit hidden input, in the same order as hidInsTypetop, and stores it in
    ''' its field.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControlhdnlastvisit() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        hdnlastvisit = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "hdnlastvisit"
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        Return ctrl
    End Function

    ''' <summary>
    ''' Fills the container passed in with one block of static markup instead of returning a new
    ''' control. The caller chooses where that markup appears.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Sub __BuildControl__control320(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        ' The markup is read from the page's resource block, using the offset and length given
        ' here, and is not held as a string in this code.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(72255, 1190, True))
    End Sub

    ''' <summary>
    ''' Builds the literal that shows the row's serial number as text. The two static strings are
    ''' the whitespace before and after the one data-bound slot.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control325() As DataBoundLiteralControl
        ' With 2 static strings and 1 bound slot, the output is static 0, then bound 0, then
        ' static 1. For a serial number of 3, that is a newline and indent, then "3", then another
        ' newline and indent.
        Dim ctrl As New DataBoundLiteralControl(2, 1)
        ctrl.SetStaticString(0, vbCrLf & "                                                    ")
        ctrl.SetStaticString(1, vbCrLf & "                                                    ")
        ' The bound slot stays empty until the repeater row runs DataBind and raises this handler.
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control325
        Return ctrl
    End Function

    ''' <summary>
    ''' Puts the row's Slno column into the literal's bound slot.
    ''' </summary>
    Public Sub __DataBind__control325(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        ' The value is HTML-encoded because it is written straight into the page as text.
        ' Convert.ToString turns a DBNull column into an empty string, so an empty Slno shows
        ' nothing.
        target.SetDataBoundString(0, Global.System.Web.HttpUtility.HtmlEncode(Convert.ToString(Container.DataItem("Slno"), System.Globalization.CultureInfo.CurrentCulture)))
    End Sub

    ''' <summary>
    ''' Hidden copy of the serial number that goes back to the server on postback.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control326() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ' Every repeater row has an input with this same ID. Because RepeaterItem is a naming
        ' container, each row's client ID is still unique, and server code must look the input up
        ' inside the row.
        ctrl.ID = "hidslno"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control326
        Return ctrl
    End Function

    ''' <summary>
    ''' Copies Slno into the hidden value without HTML encoding, unlike the visible literal.
    ''' </summary>
    Public Sub __DataBinding__control326(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        ' Uses the current culture for formatting, so a numeric Slno is written the same way as in
        ' the visible literal.
        target.Value = Convert.ToString(Container.DataItem("Slno"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Builds the 10% width cell that holds the serial number text and its hidden copy.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control324() As HtmlTableCell
        Dim ctrl As New HtmlTableCell("td")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 10%;")
        Dim literal As DataBoundLiteralControl = Me.__BuildControl__control325()
        Dim hidden As HtmlInputHidden
        Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
        ' The order of these calls sets the order of the child controls: the visible number, then
        ' the hidden input, then trailing whitespace.
        parser.AddParsedSubObject(literal)
        hidden = Me.__BuildControl__control326()
        parser.AddParsedSubObject(hidden)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds the literal that shows the row's card type. Its layout matches the serial number
    ''' literal.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control328() As DataBoundLiteralControl
        Dim ctrl As New DataBoundLiteralControl(2, 1)
        ctrl.SetStaticString(0, vbCrLf & "                                                    ")
        ctrl.SetStaticString(1, vbCrLf & "                                                    ")
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control328
        Return ctrl
    End Function

    Public Sub __DataBind__control328(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        ' The cardType column is HTML-encoded before it goes into the page. A DBNull value shows
        ' as empty.
        target.SetDataBoundString(0, Global.System.Web.HttpUtility.HtmlEncode(Convert.ToString(Container.DataItem("cardType"), System.Globalization.CultureInfo.CurrentCulture)))
    End Sub

    ''' <summary>
    ''' Hidden copy of the card type name that is sent back on postback.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control329() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidcardType"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control329
        Return ctrl
    End Function

    ''' <summary>
    ''' Copies the raw cardType text into the hidden value.
    ''' </summary>
    Public Sub __DataBinding__control329(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        target.Value = Convert.ToString(Container.DataItem("cardType"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Hidden input for the card type code. It sits next to the displayed name, so server code can
    ''' read the code without parsing the name.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control330() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidcardTypecode"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control330
        Return ctrl
    End Function

    Public Sub __DataBinding__control330(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        ' Fills the value from the cardTypecode column, which is separate from the cardType column
        ' shown to the user.
        target.Value = Convert.ToString(Container.DataItem("cardTypecode"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Hidden input holding the row's Edit column. It is sent back with the row.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control331() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidEdit"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control331
        Return ctrl
    End Function

    Public Sub __DataBinding__control331(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        ' Copies the Edit column as text. An empty or DBNull value gives an empty string.
        target.Value = Convert.ToString(Container.DataItem("Edit"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Builds the 30% width card type cell: the visible name, then hidden inputs for name, code and
    ''' Edit, with whitespace literals between them.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control327() As HtmlTableCell
        Dim ctrl As New HtmlTableCell("td")
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "fixedtable")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 30%;")
        Dim literal As DataBoundLiteralControl = Me.__BuildControl__control328()
        ' The three hidden inputs are declared together but are created and added one at a time,
        ' in the order listed below.
        Dim hidCardTypeCtrl, hidCardTypeCodeCtrl, hidEditCtrl As HtmlInputHidden
        Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
        parser.AddParsedSubObject(literal)
        hidCardTypeCtrl = Me.__BuildControl__control329()
        parser.AddParsedSubObject(hidCardTypeCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    "))
        hidCardTypeCodeCtrl = Me.__BuildControl__control330()
        parser.AddParsedSubObject(hidCardTypeCodeCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    "))
        hidEditCtrl = Me.__BuildControl__control331()
        parser.AddParsedSubObject(hidEditCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds the editable text box for the card ID. MaxLength 30 limits how many characters the
    ''' browser lets the user type.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control333() As HtmlInputText
        Dim ctrl As New HtmlInputText()
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtCardIdItem"
        ctrl.MaxLength = 30
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control333
        Return ctrl
    End Function

    ''' <summary>
    ''' Sets the text box's starting value from the cardID column.
    ''' </summary>
    Public Sub __DataBinding__control333(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As HtmlInputText = CType(sender, HtmlInputText)
        Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        target.Value = Convert.ToString(Container.DataItem("cardID"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Hidden input that also holds cardID. It keeps the bound value beside the text box, which the
    ''' user may change.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control334() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidCardID"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control334
        Return ctrl
    End Function

    ''' <summary>
    ''' Uses the same cardID column as the text box, so before any edit both hold the same text.
    ''' </summary>
    Public Sub __DataBinding__control334(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        target.Value = Convert.ToString(Container.DataItem("cardID"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Hidden input with ID hidDoCode, bound to the card ID as well.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control335() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidDoCode"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control335
        Return ctrl
    End Function

    Public Sub __DataBinding__control335(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        ' Binds to cardID, the same column as hidCardID and the text box, so all three start with
        ' one value.
        target.Value = Convert.ToString(Container.DataItem("cardID"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Builds the 30% width card ID cell: the text box, then the two hidden card ID inputs, with
    ''' whitespace between them.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control332() As HtmlTableCell
        Dim ctrl As New HtmlTableCell("td")
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "fixedtable")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 30%;")
        Dim txtCardIdCtrl As HtmlInputText
        Dim hidCardIdCtrl, hidDoCodeCtrl As HtmlInputHidden
        Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
        ' The leading literal is only whitespace. It keeps the rendered markup laid out the same
        ' way as the page source.
        parser.AddParsedSubObject(New LiteralControl("                                                    " & vbCrLf & "                                                    "))
        txtCardIdCtrl = Me.__BuildControl__control333()
        parser.AddParsedSubObject(txtCardIdCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    "))
        hidCardIdCtrl = Me.__BuildControl__control334()
        parser.AddParsedSubObject(hidCardIdCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    "))
        hidDoCodeCtrl = Me.__BuildControl__control335()
        parser.AddParsedSubObject(hidDoCodeCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds the attachment icon. Its visibility is set per row by the handler below.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control338() As HtmlImage
        Dim ctrl As New HtmlImage()
        ctrl.ID = "IDimg"
        ctrl.Alt = ""
        ctrl.Src = "../img/Attach.png"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control338
        Return ctrl
    End Function

    Public Sub __DataBinding__control338(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As HtmlImage = CType(sender, HtmlImage)
        Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        ' IIf picks the style by whether fileName is DBNull. If fileName is DBNull, the 21px icon
        ' is shown. If it holds any value, even an empty string, display:none hides the icon.
        CType(target, IAttributeAccessor).SetAttribute("style", Convert.ToString(IIf(IsDBNull(Container.DataItem("fileName")), "width:21px; height:21px", "width:21px; height:21px;display:none;"), System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    ''' <summary>
    ''' Builds the literal that shows the attached file name inside the link.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control339() As DataBoundLiteralControl
        Dim ctrl As New DataBoundLiteralControl(2, 1)
        ctrl.SetStaticString(0, " " & vbCrLf & "                                                        ")
        ctrl.SetStaticString(1, vbCrLf & "                                                    ")
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control339
        Return ctrl
    End Function

    Public Sub __DataBind__control339(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        ' The file name is HTML-encoded. If fileName is DBNull, the link text is empty.
        target.SetDataBoundString(0, Global.System.Web.HttpUtility.HtmlEncode(Convert.ToString(Container.DataItem("fileName"), System.Globalization.CultureInfo.CurrentCulture)))
    End Sub

    ''' <summary>
    ''' Builds a link that opens in a new window. Its content is whitespace, the icon and the file
    ''' name text.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control337() As HtmlAnchor
        Dim ctrl As New HtmlAnchor()
        ctrl.Target = "_blank"
        ctrl.ID = "A1"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "text-decoration :none")
        Dim imageCtrl As HtmlImage
        Dim literal As DataBoundLiteralControl
        Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
        ' Unlike the cells, nothing is added after the file name literal, so the link ends right
        ' after the name.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                        "))
        imageCtrl = Me.__BuildControl__control338()
        parser.AddParsedSubObject(imageCtrl)
        literal = Me.__BuildControl__control339()
        parser.AddParsedSubObject(literal)
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control337
        Return ctrl
    End Function

    ''' <summary>
    ''' Sets the link target from the filePath column. A DBNull path gives an empty HRef.
    ''' </summary>
    Public Sub __DataBinding__control337(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As HtmlAnchor = CType(sender, HtmlAnchor)
        Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        target.HRef = Convert.ToString(Container.DataItem("filePath"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Hidden copy of the row's file name that is sent back on postback.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control340() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidrptfileName"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control340
        Return ctrl
    End Function

    Public Sub __DataBinding__control340(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        ' Copies fileName without encoding. A DBNull value becomes an empty string.
        target.Value = Convert.ToString(Container.DataItem("fileName"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Builds the per-row file picker as raw markup. The bound slot is placed inside the input's
    ''' style attribute.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control341() As DataBoundLiteralControl
        Dim ctrl As New DataBoundLiteralControl(2, 1)
        ' Static string 0 ends with the opening quote of style, and static string 1 begins with
        ' the closing quote. So the bound value becomes the whole style value.
        ctrl.SetStaticString(0, vbCrLf & "                                                    <input type=""file"" id=""fileupItem"" class=""fileupItem"" style='")
        ctrl.SetStaticString(1, "' />" & vbCrLf & "                                                ")
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control341
        Return ctrl
    End Function

    Public Sub __DataBind__control341(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        ' DBNull.ToString gives an empty string, so a row with no file keeps the picker visible.
        ' For a fileName of "scan.pdf" the trimmed text is not empty, so the style becomes
        ' display:none and the picker is hidden. Only those two fixed strings are ever inserted.
        target.SetDataBoundString(0, Convert.ToString(IIf(Container.DataItem("fileName").ToString().Trim() = "", "", "display:none;"), System.Globalization.CultureInfo.CurrentCulture))
    End Sub
End Class
End Namespace
