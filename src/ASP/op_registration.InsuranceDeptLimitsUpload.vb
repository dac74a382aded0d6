Option Explicit On


Namespace ASP
Partial Public Class op_registration_aspx
    Inherits Global.Registration

    '''<summary>
    '''rptDeptCount control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents rptDeptCount As Global.System.Web.UI.WebControls.Repeater

    '''<summary>
    '''FileUpload1 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents FileUpload1 As Global.System.Web.UI.WebControls.FileUpload

    '''<summary>
    '''hidfileName control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hidfileName As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''spfile control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents spfile As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''UpdatePanel4 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents UpdatePanel4 As Global.System.Web.UI.UpdatePanel

    '''<summary>
    '''btAdd control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents btAdd As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''imgAttach control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents imgAttach As Global.System.Web.UI.WebControls.Image

    '''<summary>
    '''imgRemove control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents imgRemove As Global.System.Web.UI.WebControls.ImageButton

    '''<summary>
    '''lblFileName control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblFileName As Global.System.Web.UI.WebControls.HyperLink

    '''<summary>
    '''UpdatePanel5 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents UpdatePanel5 As Global.System.Web.UI.UpdatePanel

    '''<summary>
    '''lblMaxFileSize control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblMaxFileSize As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblAllowedTypes control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblAllowedTypes As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''divInsurance1 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents divInsurance1 As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''btnCloseInsurances control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents btnCloseInsurances As Global.System.Web.UI.HtmlControls.HtmlInputSubmit

    ''' <summary>
    ''' Builds the delete image button that goes into every repeater row. The item-template builder
    ''' calls it once per row, so each row gets its own instance. A click bubbles a Command named
    ''' "DeleteRow" up to the repeater's ItemCommand event. The row key travels in CommandArgument,
    ''' which is filled only when the row is data-bound by the handler wired below.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control272() As System.Web.UI.WebControls.ImageButton
        Dim ctrl As System.Web.UI.WebControls.ImageButton = New System.Web.UI.WebControls.ImageButton()
        ' Setting TemplateControl to the page lets the button resolve its image path and skin
        ' against this page, even though it lives inside a repeater item.
        ctrl.TemplateControl = Me
        ' The skin is applied before any explicit property is set, so the values assigned on the
        ' following lines override anything the page's stylesheet theme supplies. Moving this call
        ' lower would let the skin overwrite them.
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "imgDelete"
        ' The inline style goes through IAttributeAccessor, so it is written as a raw attribute on
        ' the rendered element.
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("Style", "padding: 0px")
        ctrl.CssClass = "NewButton"
        ctrl.ImageUrl = "../Img/boxclose.png"
        ctrl.ToolTip = "Delete Row"
        ' An ItemCommand handler sees this string in e.CommandName. "DeleteRow" here and "AddRow"
        ' on the footer button are the two command names set in this file, and they are how the
        ' two buttons are told apart.
        ctrl.CommandName = "DeleteRow"
        ' Without this handler CommandArgument stays empty, and a click could not say which row it
        ' belongs to. The handler fires when the repeater is data-bound, not when the button is
        ' created.
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control272
        Return ctrl
    End Function

    ''' <summary>
    ''' Copies the bound row's "Slno" value into the delete button's CommandArgument, so a row whose
    ''' Slno is 7 yields a button whose click arrives with CommandArgument "7". The field is read
    ''' late-bound by column name, so a data source without an "Slno" field fails when the repeater
    ''' binds.
    ''' </summary>
    Public Sub __DataBinding__control272(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.WebControls.ImageButton = CType(sender, System.Web.UI.WebControls.ImageButton)
        ' BindingContainer is the RepeaterItem that holds the button, and the cast assumes an item
        ' template. Header and footer items carry no DataItem, so this handler must not be
        ' attached to controls there.
        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' Convert.ToString turns DBNull or Nothing into an empty string, so a row with no Slno
        ' binds without error but posts back an empty argument. For an integer key the culture
        ' adds no grouping, so 1234 becomes "1234".
        target.CommandArgument = System.Convert.ToString(container.DataItem("Slno"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Fills one repeater row each time the item template is instantiated. Controls are appended to
    ''' the row in the exact order they render: a data-bound literal, a text input, another literal,
    ''' four hidden inputs separated by whitespace, a block of static markup, the delete button and
    ''' a closing markup block. None of these controls is stored in a page field. Every row reuses
    ''' the same IDs, and each RepeaterItem is the naming container that keeps them apart, so code
    ''' reaches them with FindControl on the item.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControl__control264(ByVal __ctrl As System.Web.UI.Control)
        ' A DataBoundLiteralControl holds literal text with embedded data-binding expressions, so
        ' this piece shows per-row values only after DataBind runs.
        Dim firstLiteral As System.Web.UI.DataBoundLiteralControl = Me.__BuildControl__control265()
        ' AddParsedSubObject is the same path the page parser uses to add children. Changing the
        ' order of these calls changes where each control appears in the row's markup.
        Dim parser As System.Web.UI.IParserAccessor = __ctrl
        parser.AddParsedSubObject(firstLiteral)
        Dim itemText As System.Web.UI.HtmlControls.HtmlInputText = Me.__BuildControl__control266()
        parser.AddParsedSubObject(itemText)
        Dim secondLiteral As System.Web.UI.DataBoundLiteralControl = Me.__BuildControl__control267()
        parser.AddParsedSubObject(secondLiteral)
        Dim firstHidden As System.Web.UI.HtmlControls.HtmlInputHidden = Me.__BuildControl__control268()
        parser.AddParsedSubObject(firstHidden)
        ' These LiteralControls carry only the line breaks and indentation kept from the markup.
        ' Removing them changes the spacing of the rendered HTML but not its behaviour.
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl("                                                                                        " & vbCrLf & "                                                                                        "))
        Dim secondHidden As System.Web.UI.HtmlControls.HtmlInputHidden = Me.__BuildControl__control269()
        parser.AddParsedSubObject(secondHidden)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                                                        "))
        Dim thirdHidden As System.Web.UI.HtmlControls.HtmlInputHidden = Me.__BuildControl__control270()
        parser.AddParsedSubObject(thirdHidden)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                                                        "))
        Dim fourthHidden As System.Web.UI.HtmlControls.HtmlInputHidden = Me.__BuildControl__control271()
        parser.AddParsedSubObject(fourthHidden)
        ' Longer stretches of static markup are emitted from the page's string resource rather
        ' than held as string literals. The arguments select which block of that resource is
        ' written, so they must not be edited apart from that resource.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(32416, 267, True))
        ' The delete button is created here, once per row, so its DataBinding handler runs once
        ' for each row when the repeater binds.
        Dim deleteButton As System.Web.UI.WebControls.ImageButton = Me.__BuildControl__control272()
        parser.AddParsedSubObject(deleteButton)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(32683, 256, True))
    End Sub

    ''' <summary>
    ''' Builds the footer's hidden field for the row number of a new entry. Like every footer
    ''' control it exists once, in the single footer item, and is reached with FindControl on that
    ''' item.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control274() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden = New System.Web.UI.HtmlControls.HtmlInputHidden()
        ctrl.TemplateControl = Me
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidFootItemSlno"
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds the footer's department text box. The "Mandatory" class is written as a raw attribute
    ''' and renders on the input as given; this file attaches no validator to the box.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control275() As System.Web.UI.HtmlControls.HtmlInputText
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputText = New System.Web.UI.HtmlControls.HtmlInputText()
        ctrl.TemplateControl = Me
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "text")
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "Mandatory")
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 96%; ")
        ctrl.ID = "txtFooterDept"
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds the hidden field that follows the department text box in the footer, separated from
    ''' it only by whitespace.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control276() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden = New System.Web.UI.HtmlControls.HtmlInputHidden()
        ctrl.TemplateControl = Me
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdnFootDeptCode"
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds the footer's visit-limit input. It shares the "Mandatory" class with the department
    ''' box and is right-aligned for numbers.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control277() As System.Web.UI.HtmlControls.HtmlInputText
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputText = New System.Web.UI.HtmlControls.HtmlInputText()
        ctrl.TemplateControl = Me
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "text")
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "Mandatory")
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 86%;text-align:right;")
        ctrl.ID = "txtFooterVisitLimit"
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds the footer's visit-count box. Because Disabled is True, browsers do not post its
    ''' value back. Server code reading Value after a postback therefore gets the value restored
    ''' from view state, not anything typed or set by script in the page.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control278() As System.Web.UI.HtmlControls.HtmlInputText
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputText = New System.Web.UI.HtmlControls.HtmlInputText()
        ctrl.TemplateControl = Me
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "text")
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 82%;text-align:right;")
        ctrl.ID = "txtFootervisitcnt"
        ctrl.Disabled = True
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds the footer's add button. Unlike the row delete button, it has no DataBinding handler
    ''' and no CommandArgument, because the footer item has no data row. Its "AddRow" command
    ''' reaches the repeater's ItemCommand with the footer item as e.Item, and the footer inputs can
    ''' be found from that item.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control279() As System.Web.UI.WebControls.ImageButton
        Dim ctrl As System.Web.UI.WebControls.ImageButton = New System.Web.UI.WebControls.ImageButton()
        ctrl.TemplateControl = Me
        ' As with the row button, the skin goes on first so the image, style, command and tooltip
        ' set below take precedence over it.
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ImageUrl = "../Img/OK.png"
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("Style", "padding: 2px")
        ctrl.CommandName = "AddRow"
        ctrl.CssClass = "NewButton"
        ctrl.ID = "imgAdd"
        ctrl.ToolTip = "Add Item"
        Return ctrl
    End Function

    ''' <summary>
    ''' Fills the repeater's footer, which is instantiated once per binding after all item rows. It
    ''' lays out the input row for a new entry: hidden row number, department text box with its
    ''' hidden field, visit limit, disabled visit count and the add button, each wrapped in static
    ''' markup from the resource. A Repeater creates its footer even when the data source is empty,
    ''' so these inputs remain on the page when there are no rows yet.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControl__control273(ByVal __ctrl As System.Web.UI.Control)
        Dim parser As System.Web.UI.IParserAccessor = __ctrl
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(32939, 266, True))
        Dim footItemSlno As System.Web.UI.HtmlControls.HtmlInputHidden = Me.__BuildControl__control274()
        parser.AddParsedSubObject(footItemSlno)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(33205, 271, True))
        Dim footerDept As System.Web.UI.HtmlControls.HtmlInputText = Me.__BuildControl__control275()
        parser.AddParsedSubObject(footerDept)
        ' Only whitespace separates the department text box from its hidden field, so the two
        ' render next to each other inside the same markup.
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                                                                "))
        Dim footDeptCode As System.Web.UI.HtmlControls.HtmlInputHidden = Me.__BuildControl__control276()
        parser.AddParsedSubObject(footDeptCode)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(33476, 271, True))
        Dim footerVisitLimit As System.Web.UI.HtmlControls.HtmlInputText = Me.__BuildControl__control277()
        parser.AddParsedSubObject(footerVisitLimit)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(33747, 369, True))
        Dim footerVisitCount As System.Web.UI.HtmlControls.HtmlInputText = Me.__BuildControl__control278()
        parser.AddParsedSubObject(footerVisitCount)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(34116, 271, True))
        Dim addButton As System.Web.UI.WebControls.ImageButton = Me.__BuildControl__control279()
        parser.AddParsedSubObject(addButton)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(34387, 840, True))
    End Sub

    ''' <summary>
    ''' Creates the department repeater and stores it in rptDeptCount before assigning templates.
    ''' The page field therefore points at the live control as soon as this builder runs. The
    ''' templates are only delegates at this point: nothing inside them exists until the repeater
    ''' binds or rebuilds its items from view state.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlrptDeptCount() As System.Web.UI.WebControls.Repeater
        Dim ctrl As System.Web.UI.WebControls.Repeater = New System.Web.UI.WebControls.Repeater()
        Me.rptDeptCount = ctrl
        ' Each CompiledTemplateBuilder calls its delegate once per instantiation. The item
        ' delegate runs for every row, and the header and footer delegates run once each per
        ' binding.
        ctrl.HeaderTemplate = New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf Me.__BuildControl__control263))
        ctrl.ItemTemplate = New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf Me.__BuildControl__control264))
        ctrl.FooterTemplate = New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf Me.__BuildControl__control273))
        ctrl.ID = "rptDeptCount"
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds the file picker and stores it in FileUpload1. This builder is called only from
    ''' UpdatePanel4's content template, so the field is set when that panel instantiates its
    ''' template, not when divInsurance1 is built.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlFileUpload1() As System.Web.UI.WebControls.FileUpload
        Dim ctrl As System.Web.UI.WebControls.FileUpload = New System.Web.UI.WebControls.FileUpload()
        Me.FileUpload1 = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "FileUpload1"
        ' The width is a percentage of the enclosing element, so the picker scales with the panel
        ' rather than having a fixed size.
        ctrl.Width = New System.Web.UI.WebControls.Unit(90.0R, System.Web.UI.WebControls.UnitType.Percentage)
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds the hidden field next to the file picker and stores it in hidfileName. It is set at
    ''' the same time as FileUpload1, when UpdatePanel4's template runs.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlhidfileName() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden = New System.Web.UI.HtmlControls.HtmlInputHidden()
        Me.hidfileName = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "hidfileName"
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds a span with red text and stores it in spfile. It is created empty, so any text in it
    ''' has to be set on the server or by script.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlspfile() As System.Web.UI.HtmlControls.HtmlGenericControl
        Dim ctrl As System.Web.UI.HtmlControls.HtmlGenericControl = New System.Web.UI.HtmlControls.HtmlGenericControl("span")
        Me.spfile = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "spfile"
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "color: Red")
        Return ctrl
    End Function

    ''' <summary>
    ''' Content template of UpdatePanel4, in render order: the file picker, the hidden file-name
    ''' field, a line break and the red span. The three builders called here are the only places in
    ''' this file where FileUpload1, hidfileName and spfile are assigned.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControl__control280(ByVal __ctrl As System.Web.UI.Control)
        Dim parser As System.Web.UI.IParserAccessor = __ctrl
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                                                    "))
        Dim upload As System.Web.UI.WebControls.FileUpload = Me.__BuildControlFileUpload1()
        parser.AddParsedSubObject(upload)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                                                    "))
        Dim fileNameHidden As System.Web.UI.HtmlControls.HtmlInputHidden = Me.__BuildControlhidfileName()
        parser.AddParsedSubObject(fileNameHidden)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                                                    <br />" & vbCrLf & "                                                                                    "))
        Dim fileSpan As System.Web.UI.HtmlControls.HtmlGenericControl = Me.__BuildControlspfile()
        parser.AddParsedSubObject(fileSpan)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                                                "))
    End Sub

    ''' <summary>
    ''' Creates the trigger that makes a btAdd click a full-page postback instead of an asynchronous
    ''' one. A FileUpload's file is sent only with a normal form post, so without this trigger
    ''' FileUpload1 could reach the server with no posted file.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control282() As System.Web.UI.PostBackTrigger
        Dim trigger As System.Web.UI.PostBackTrigger = New System.Web.UI.PostBackTrigger()
        ' ControlID is looked up by name when the panel registers its triggers. Renaming btAdd's
        ' ID without changing this string makes that lookup fail at runtime.
        trigger.ControlID = "btAdd"
        Return trigger
    End Function

    ''' <summary>
    ''' Fills UpdatePanel4's trigger collection, which here holds the single btAdd trigger.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControl__control281(ByVal __ctrl As System.Web.UI.UpdatePanelTriggerCollection)
        Dim trigger As System.Web.UI.PostBackTrigger = Me.__BuildControl__control282()
        __ctrl.Add(trigger)
    End Sub

    ''' <summary>
    ''' Builds UpdatePanel4 and stores it in its field. The content template is set as a delegate,
    ''' so its controls are created later. The trigger is added before the panel is returned, so it
    ''' is in place when the panel initializes.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlUpdatePanel4() As System.Web.UI.UpdatePanel
        Dim ctrl As System.Web.UI.UpdatePanel = New System.Web.UI.UpdatePanel()
        Me.UpdatePanel4 = ctrl
        ctrl.ContentTemplate = New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf Me.__BuildControl__control280))
        ctrl.ID = "UpdatePanel4"
        ' The style is applied only if the panel implements IAttributeAccessor; otherwise it is
        ' skipped without error.
        If TypeOf CObj(ctrl) Is System.Web.UI.IAttributeAccessor Then CType(CObj(ctrl), System.Web.UI.IAttributeAccessor).SetAttribute("Style", "width: 100%; float: left")
        Me.__BuildControl__control281(ctrl.Triggers)
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds the Attach button and stores it in btAdd. With UseSubmitBehavior False it renders as
    ''' a plain button that posts back through the client postback script rather than as a submit
    ''' input, so pressing Enter in a form field does not trigger it. Together with the
    ''' PostBackTrigger on UpdatePanel4, its click is a full postback.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlbtAdd() As System.Web.UI.WebControls.Button
        Dim ctrl As System.Web.UI.WebControls.Button = New System.Web.UI.WebControls.Button()
        Me.btAdd = ctrl
        ' The skin is applied before the class, style and caption are set, so those explicit
        ' values win over the skin.
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "btAdd"
        ctrl.CssClass = "NewButton"
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("Style", "top: 3px; width: 100px; left: 1px;")
        ctrl.Text = "Attach"
        ctrl.UseSubmitBehavior = False
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds the image shown in UpdatePanel5 beside the attached file's link, fixed at 70 by 40
    ''' pixels. No ImageUrl is set here, so one has to be supplied before it shows a picture.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlimgAttach() As System.Web.UI.WebControls.Image
        Dim ctrl As System.Web.UI.WebControls.Image = New System.Web.UI.WebControls.Image()
        Me.imgAttach = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "imgAttach"
        ctrl.Height = New System.Web.UI.WebControls.Unit(40.0R, System.Web.UI.WebControls.UnitType.Pixel)
        ctrl.Width = New System.Web.UI.WebControls.Unit(70.0R, System.Web.UI.WebControls.UnitType.Pixel)
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("Style", "")
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds the remove image button. Its "~/" path is resolved from the application root, using
    ''' the TemplateControl set below. The row and footer buttons instead use "../" paths relative
    ''' to the page's folder. It sets no CommandName, so its click reaches the page as a Click with
    ''' an empty command name.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlimgRemove() As System.Web.UI.WebControls.ImageButton
        Dim ctrl As System.Web.UI.WebControls.ImageButton = New System.Web.UI.WebControls.ImageButton()
        Me.imgRemove = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "imgRemove"
        ctrl.ImageUrl = "~/img/closeBtn.gif"
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("Style", "")
        ' The title attribute is written raw and gives the browser's hover text, instead of going
        ' through the ToolTip property.
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("title", "Remove Attachment")
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds the hyperlink that names the attached file. Target "_blank" opens it in a new browser
    ''' window or tab. No NavigateUrl or Text is set here, so the link renders empty until they are
    ''' assigned.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControllblFileName() As System.Web.UI.WebControls.HyperLink
        Dim ctrl As System.Web.UI.WebControls.HyperLink = New System.Web.UI.WebControls.HyperLink()
        Me.lblFileName = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "lblFileName"
        ctrl.Target = "_blank"
        ' Inline !important declarations win over conflicting stylesheet rules, so theme or skin
        ' styles cannot change this link's font or colour.
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("Style", "font-family: Arial, Helvetica, sans-serif !important; font-weight: bold !important; font-size: 1em !important; margin-left: 7px; color: #076BAD !important;")
        Return ctrl
    End Function

    ''' <summary>
    ''' Content template of UpdatePanel5, in render order: attach image, remove button and file
    ''' link. With ChildrenAsTriggers left at its default, a click on the remove button posts back
    ''' asynchronously and refreshes only this panel.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControl__control283(ByVal __ctrl As System.Web.UI.Control)
        Dim parser As System.Web.UI.IParserAccessor = __ctrl
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                                                    "))
        Dim attachImage As System.Web.UI.WebControls.Image = Me.__BuildControlimgAttach()
        parser.AddParsedSubObject(attachImage)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                                                    "))
        Dim removeButton As System.Web.UI.WebControls.ImageButton = Me.__BuildControlimgRemove()
        parser.AddParsedSubObject(removeButton)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                                                    "))
        Dim fileLink As System.Web.UI.WebControls.HyperLink = Me.__BuildControllblFileName()
        parser.AddParsedSubObject(fileLink)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                                                "))
    End Sub

    ''' <summary>
    ''' Builds UpdatePanel5 and stores it in its field. Unlike UpdatePanel4, it declares no triggers
    ''' and no style, so controls inside it post back asynchronously.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlUpdatePanel5() As System.Web.UI.UpdatePanel
        Dim ctrl As System.Web.UI.UpdatePanel = New System.Web.UI.UpdatePanel()
        Me.UpdatePanel5 = ctrl
        ctrl.ContentTemplate = New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf Me.__BuildControl__control283))
        ctrl.ID = "UpdatePanel5"
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds the brown label for a maximum file size. It has no Text in this builder, so the
    ''' figure it shows must be assigned to it.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControllblMaxFileSize() As System.Web.UI.WebControls.Label
        Dim ctrl As System.Web.UI.WebControls.Label = New System.Web.UI.WebControls.Label()
        Me.lblMaxFileSize = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "lblMaxFileSize"
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("Style", "color: brown; margin-left: 10px")
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds the brown label for allowed file types. The nowrap attribute is written with an empty
    ''' value, and like the size label it has no Text in this builder.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControllblAllowedTypes() As System.Web.UI.WebControls.Label
        Dim ctrl As System.Web.UI.WebControls.Label = New System.Web.UI.WebControls.Label()
        Me.lblAllowedTypes = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "lblAllowedTypes"
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("nowrap", "")
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("Style", "color: brown; margin-right: -5%;")
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds the insurance div and places every child in rendered order. The children are inputs
    ''' named for TPA, insurance, policy, organisation and scheme, the co-pay options and
    ''' percentages, the deductibles, three payment-mode lists, the department repeater, the
    ''' attachment area and the two file-limit labels. Static markup between controls comes from the
    ''' page's string resource, so the table layout lives in that text and only the controls appear
    ''' as code. The builders shown in this file each store their control in its page field as they
    ''' run.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControldivInsurance1() As System.Web.UI.HtmlControls.HtmlGenericControl
        Dim ctrl As System.Web.UI.HtmlControls.HtmlGenericControl = New System.Web.UI.HtmlControls.HtmlGenericControl("div")
        Me.divInsurance1 = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "divInsurance1"
        ' The div is used as a parser target, so its children are added through the same path as
        ' template content and keep the order of these calls.
        Dim parser As System.Web.UI.IParserAccessor = ctrl
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(35227, 352, True))
        Dim ctrlChkTPA As System.Web.UI.HtmlControls.HtmlInputCheckBox = Me.__BuildControlchkTPA()
        parser.AddParsedSubObject(ctrlChkTPA)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(35579, 362, True))
        Dim ctrlTxtTPAINs As System.Web.UI.HtmlControls.HtmlInputText = Me.__BuildControltxtTPAINs()
        parser.AddParsedSubObject(ctrlTxtTPAINs)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                                "))
        Dim ctrlHidTPACode As System.Web.UI.HtmlControls.HtmlInputHidden = Me.__BuildControlhidTPACode()
        parser.AddParsedSubObject(ctrlHidTPACode)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(35941, 497, True))
        Dim ctrlTxtInsurance As System.Web.UI.HtmlControls.HtmlInputText = Me.__BuildControltxtInsurance()
        parser.AddParsedSubObject(ctrlTxtInsurance)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(36438, 608, True))
        Dim ctrlHidInsCompanyType As System.Web.UI.HtmlControls.HtmlInputHidden = Me.__BuildControlhidInsCompanyType()
        parser.AddParsedSubObject(ctrlHidInsCompanyType)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(37046, 427, True))
        Dim ctrlTxtPolicy As System.Web.UI.HtmlControls.HtmlInputText = Me.__BuildControltxtPolicy()
        parser.AddParsedSubObject(ctrlTxtPolicy)
        ' Short closing tags between the policy inputs are kept as string literals rather than
        ' resource blocks.
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                            </td>" & vbCrLf & "                                                            "))
        Dim ctrlHidPolicy As System.Web.UI.HtmlControls.HtmlInputHidden = Me.__BuildControlhidPolicy()
        parser.AddParsedSubObject(ctrlHidPolicy)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                            "))
        Dim ctrlHidInsType As System.Web.UI.HtmlControls.HtmlInputHidden = Me.__BuildControlhidInsType()
        parser.AddParsedSubObject(ctrlHidInsType)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                            "))
        Dim ctrlHdnCopayForAll As System.Web.UI.HtmlControls.HtmlInputHidden = Me.__BuildControlhdncopayforall()
        parser.AddParsedSubObject(ctrlHdnCopayForAll)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(37473, 433, True))
        Dim ctrlTxtInsOrganisation As System.Web.UI.HtmlControls.HtmlInputText = Me.__BuildControltxtInsOrganisation()
        parser.AddParsedSubObject(ctrlTxtInsOrganisation)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                            </td>" & vbCrLf & "                                                            "))
        Dim ctrlHidInsOrganisation As System.Web.UI.HtmlControls.HtmlInputHidden = Me.__BuildControlhidInsOrganisation()
        parser.AddParsedSubObject(ctrlHidInsOrganisation)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(37906, 326, True))
        Dim ctrlLblSchemeType As System.Web.UI.HtmlControls.HtmlGenericControl = Me.__BuildControllblSchemeType()
        parser.AddParsedSubObject(ctrlLblSchemeType)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(38232, 494, True))
        Dim ctrlTxtScheme As System.Web.UI.HtmlControls.HtmlInputText = Me.__BuildControltxtScheme()
        parser.AddParsedSubObject(ctrlTxtScheme)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                            </td>" & vbCrLf & "                                                            "))
        Dim ctrlHidSchemeCode As System.Web.UI.HtmlControls.HtmlInputHidden = Me.__BuildControlhidSchemeCode()
        parser.AddParsedSubObject(ctrlHidSchemeCode)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(38726, 327, True))
        Dim ctrlLabel4 As System.Web.UI.HtmlControls.HtmlGenericControl = Me.__BuildControlLabel4()
        parser.AddParsedSubObject(ctrlLabel4)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(39053, 370, True))
        Dim ctrlRdoCoPayNet As System.Web.UI.HtmlControls.HtmlInputRadioButton = Me.__BuildControlrdoCoPayNet()
        parser.AddParsedSubObject(ctrlRdoCoPayNet)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                                <label for=""rdoCoPay"">" & vbCrLf & "                                                                    Net Amount</label>" & vbCrLf & "                                                                "))
        Dim ctrlRdoCoPayGross As System.Web.UI.HtmlControls.HtmlInputRadioButton = Me.__BuildControlrdoCoPayGross()
        parser.AddParsedSubObject(ctrlRdoCoPayGross)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                                <label for=""rdoCoPay"">" & vbCrLf & "                                                                    Gross Amount</label>" & vbCrLf & "                                                                "))
        Dim ctrlRdoDisAftCopay As System.Web.UI.HtmlControls.HtmlInputRadioButton = Me.__BuildControlrdoDisAftCopay()
        parser.AddParsedSubObject(ctrlRdoDisAftCopay)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(39423, 257, True))
        Dim ctrlBtnRadio As System.Web.UI.HtmlControls.HtmlInputButton = Me.__BuildControlbtnRadio()
        parser.AddParsedSubObject(ctrlBtnRadio)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(39680, 695, True))
        Dim ctrlTxtOPMaxLimit As System.Web.UI.HtmlControls.HtmlInputText = Me.__BuildControltxtOPMaxLimit()
        parser.AddParsedSubObject(ctrlTxtOPMaxLimit)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(40375, 409, True))
        Dim ctrlTxtCoPayPerCelling As System.Web.UI.HtmlControls.HtmlInputText = Me.__BuildControltxtCoPayPerCelling()
        parser.AddParsedSubObject(ctrlTxtCoPayPerCelling)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(40784, 2271, True))
        Dim ctrlTxtCoPayPer As System.Web.UI.HtmlControls.HtmlInputText = Me.__BuildControltxtCoPayPer()
        parser.AddParsedSubObject(ctrlTxtCoPayPer)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(43055, 270, True))
        Dim ctrlTxtCoPayProcPer As System.Web.UI.HtmlControls.HtmlInputText = Me.__BuildControltxtCoPayProcPer()
        parser.AddParsedSubObject(ctrlTxtCoPayProcPer)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(43325, 270, True))
        Dim ctrlTxtCopayPharPers As System.Web.UI.HtmlControls.HtmlInputText = Me.__BuildControltxtcopaypharpers()
        parser.AddParsedSubObject(ctrlTxtCopayPharPers)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(43595, 1054, True))
        Dim ctrlTxtDeductConsultPer As System.Web.UI.HtmlControls.HtmlInputText = Me.__BuildControltxtDeductConsultPer()
        parser.AddParsedSubObject(ctrlTxtDeductConsultPer)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(44649, 282, True))
        Dim ctrlTxtDeductProcPer As System.Web.UI.HtmlControls.HtmlInputText = Me.__BuildControltxtDeductProcPer()
        parser.AddParsedSubObject(ctrlTxtDeductProcPer)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(44931, 1186, True))
        Dim ctrlTxtDedAmtConsult As System.Web.UI.HtmlControls.HtmlInputText = Me.__BuildControltxtDedAmtConsult()
        parser.AddParsedSubObject(ctrlTxtDedAmtConsult)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(46117, 282, True))
        Dim ctrlTxtDedAmtProc As System.Web.UI.HtmlControls.HtmlInputText = Me.__BuildControltxtDedAmtProc()
        parser.AddParsedSubObject(ctrlTxtDedAmtProc)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(46399, 1300, True))
        Dim ctrlDdlOpPayMode As System.Web.UI.WebControls.DropDownList = Me.__BuildControlddlOpPayMode()
        parser.AddParsedSubObject(ctrlDdlOpPayMode)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(47699, 281, True))
        Dim ctrlDdlOpBilPayMode As System.Web.UI.WebControls.DropDownList = Me.__BuildControlddlOpBilPayMode()
        parser.AddParsedSubObject(ctrlDdlOpBilPayMode)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(47980, 278, True))
        Dim ctrlDdlOpPharmPayMode As System.Web.UI.WebControls.DropDownList = Me.__BuildControlddlOpPharmPayMode()
        parser.AddParsedSubObject(ctrlDdlOpPharmPayMode)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(48258, 622, True))
        ' The repeater is added ahead of the attachment controls, so it renders above them. Its
        ' rows are not created here but when it binds.
        Dim ctrlRptDeptCount As System.Web.UI.WebControls.Repeater = Me.__BuildControlrptDeptCount()
        parser.AddParsedSubObject(ctrlRptDeptCount)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(48880, 1058, True))
        ' UpdatePanel4 and btAdd are both direct children of this div. They therefore share one
        ' naming container, which is what lets the trigger's ControlID find btAdd even though the
        ' button sits outside the panel.
        Dim ctrlUpdatePanel4 As System.Web.UI.UpdatePanel = Me.__BuildControlUpdatePanel4()
        parser.AddParsedSubObject(ctrlUpdatePanel4)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(49938, 256, True))
        Dim ctrlBtAdd As System.Web.UI.WebControls.Button = Me.__BuildControlbtAdd()
        parser.AddParsedSubObject(ctrlBtAdd)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(50194, 258, True))
        ' UpdatePanel5 follows the Attach button, so the attached-file display renders after it.
        Dim ctrlUpdatePanel5 As System.Web.UI.UpdatePanel = Me.__BuildControlUpdatePanel5()
        parser.AddParsedSubObject(ctrlUpdatePanel5)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(50452, 484, True))
        ' The two file-limit labels are separated only by whitespace, so they appear on the same
        ' line unless the surrounding markup breaks it.
        Dim ctrlLblMaxFileSize As System.Web.UI.WebControls.Label = Me.__BuildControllblMaxFileSize()
        parser.AddParsedSubObject(ctrlLblMaxFileSize)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                                            "))
        Dim ctrlLblAllowedTypes As System.Web.UI.WebControls.Label = Me.__BuildControllblAllowedTypes()
        parser.AddParsedSubObject(ctrlLblAllowedTypes)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(50936, 476, True))
        ' The div is returned with its children already attached. The contents of both update
        ' panels and the repeater are still pending until their templates instantiate.
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds the Close submit button and stores it in btnCloseInsurances. Because Visible is
    ''' False, it is not rendered at all. Neither the user nor client script can reach it until
    ''' server code sets Visible to True on a later request.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlbtnCloseInsurances() As System.Web.UI.HtmlControls.HtmlInputSubmit
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputSubmit = New System.Web.UI.HtmlControls.HtmlInputSubmit()
        Me.btnCloseInsurances = ctrl
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "submit")
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "right: -36%")
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "NewButton")
        ctrl.ID = "btnCloseInsurances"
        ' For an HtmlInputSubmit, Value is the caption shown on the button.
        ctrl.Value = "Close"
        ctrl.Visible = False
        Return ctrl
    End Function
End Class
End Namespace
