Option Explicit On

Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls

Namespace ASP
Partial Public Class op_registration_aspx
    Inherits Global.Registration

    '''<summary>
    '''grdInsurance control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents grdInsurance As Global.System.Web.UI.WebControls.GridView

    '''<summary>
    '''chkTPA control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents chkTPA As Global.System.Web.UI.HtmlControls.HtmlInputCheckBox

    '''<summary>
    '''txtTPAINs control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtTPAINs As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''hidTPACode control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hidTPACode As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''txtInsurance control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtInsurance As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''hidInsCompanyType control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hidInsCompanyType As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''txtPolicy control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtPolicy As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''hidPolicy control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hidPolicy As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hidInsType control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hidInsType As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hdncopayforall control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hdncopayforall As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''txtInsOrganisation control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtInsOrganisation As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''hidInsOrganisation control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hidInsOrganisation As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''lblSchemeType control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblSchemeType As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''txtScheme control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtScheme As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''hidSchemeCode control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hidSchemeCode As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''Label4 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label4 As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    ''' <summary>
    ''' Builds the insurance part of the outpatient registration page. grdInsurance is a GridView
    ''' with eight template columns whose item templates create labels, hidden inputs and a
    ''' hyperlink bound to the POLICYNAME, POLICYNUMBER, TODATE and INS_CARDFILENAME columns of each
    ''' row's data item. The standalone inputs are a TPA checkbox, insurance, policy, organisation
    ''' and scheme text boxes with their hidden fields, plus two caption labels. Each builder
    ''' function creates one control, stores it in its WithEvents field so page code reaches that
    ''' instance, sets its ID and attributes, and returns it for the caller to place in the control
    ''' tree. Template subs run once per grid row when the ItemTemplate is instantiated, and the
    ''' DataBinding handlers run later, when that row binds to its data item.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control220(ByVal __ctrl As Control)
        ' Casting to IParserAccessor lets children be added in markup order. The LiteralControl
        ' pieces between them only put line breaks and spaces into the rendered HTML.
        Dim parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        ' The Company cell gets two labels and then ten hidden inputs, in this order. The template
        ' runs once per row, so each row owns its own copies, kept apart by the row's naming
        ' container.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(64)))
        Dim ctrl1 As Label = Me.__BuildControl__control221()
        parser.AddParsedSubObject(ctrl1)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(64)))
        Dim ctrl2 As Label = Me.__BuildControl__control222()
        parser.AddParsedSubObject(ctrl2)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(64)))
        ' The ten hidden inputs render as hidden form fields, so their values go back to the
        ' server with the form. Their IDs and bindings are set in their own builder methods.
        Dim ctrl3 As HtmlInputHidden = Me.__BuildControl__control223()
        parser.AddParsedSubObject(ctrl3)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(64)))
        Dim ctrl4 As HtmlInputHidden = Me.__BuildControl__control224()
        parser.AddParsedSubObject(ctrl4)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(64)))
        Dim ctrl5 As HtmlInputHidden = Me.__BuildControl__control225()
        parser.AddParsedSubObject(ctrl5)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(64)))
        Dim ctrl6 As HtmlInputHidden = Me.__BuildControl__control226()
        parser.AddParsedSubObject(ctrl6)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(64)))
        Dim ctrl7 As HtmlInputHidden = Me.__BuildControl__control227()
        parser.AddParsedSubObject(ctrl7)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(64)))
        Dim ctrl8 As HtmlInputHidden = Me.__BuildControl__control228()
        parser.AddParsedSubObject(ctrl8)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(64)))
        Dim ctrl9 As HtmlInputHidden = Me.__BuildControl__control229()
        parser.AddParsedSubObject(ctrl9)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(64)))
        Dim ctrl10 As HtmlInputHidden = Me.__BuildControl__control230()
        parser.AddParsedSubObject(ctrl10)
        ' The indent grows to 68 spaces here, which changes only whitespace in the output.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(68)))
        Dim ctrl11 As HtmlInputHidden = Me.__BuildControl__control231()
        parser.AddParsedSubObject(ctrl11)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(68)))
        Dim ctrl12 As HtmlInputHidden = Me.__BuildControl__control232()
        parser.AddParsedSubObject(ctrl12)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(60)))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control219() As TemplateField
        ' The Company column has no header width, so its width comes from the table layout and the
        ' other columns.
        Dim field As New TemplateField()
        ' The second argument of CompiledBindableTemplateBuilder is the method that pulls two-way
        ' bound values out of a row. Passing Nothing means this template supplies no values for
        ' GridView update or insert operations.
        field.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control220), Nothing)
        field.HeaderStyle.HorizontalAlign = HorizontalAlign.Left
        field.HeaderText = "Company"
        field.HeaderStyle.Width = Unit.Empty
        Return field
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control235() As Label
        ' The label is tied to the page as its template control, and the page theme's Label skin
        ' is applied before the ID and handler are set. The handler fills the text only when the
        ' row binds, not when the row is built.
        Dim ctrl As New Label()
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "lblInsPolicyName"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control235
        Return ctrl
    End Function

    ''' <summary>
    ''' The label's BindingContainer is the GridView row, which implements IDataItemContainer.
    ''' DataItem("POLICYNAME") is resolved late-bound on whatever object the data source supplied
    ''' for that row. Convert.ToString turns a Nothing or DBNull value into an empty string. A data
    ''' item that cannot be indexed by that name makes the lookup fail with an exception during
    ''' DataBind.
    ''' </summary>
    Public Sub __DataBinding__control235(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As Label = CType(sender, Label)
        Dim container As IDataItemContainer = CType(target.BindingContainer, IDataItemContainer)
        target.Text = Convert.ToString(container.DataItem("POLICYNAME"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control234(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(64)))
        Dim ctrl1 As Label = Me.__BuildControl__control235()
        parser.AddParsedSubObject(ctrl1)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(60)))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control233() As TemplateField
        Dim field As New TemplateField()
        field.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control234), Nothing)
        field.HeaderStyle.HorizontalAlign = HorizontalAlign.Left
        ' The Policy column is the only one given a header width, 16 percent of the grid. The
        ' other columns share the remaining width.
        field.HeaderStyle.Width = New Unit(16R, UnitType.Percentage)
        field.HeaderText = "Policy"
        Return field
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control238() As Label
        Dim ctrl As New Label()
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "lblInsPolicyNo"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control238
        Return ctrl
    End Function

    ''' <summary>
    ''' POLICYNUMBER is shown here for reading and also copied into hidPolicyNo by a separate
    ''' handler. A Label renders as a span and is not posted back.
    ''' </summary>
    Public Sub __DataBinding__control238(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As Label = CType(sender, Label)
        Dim container As IDataItemContainer = CType(target.BindingContainer, IDataItemContainer)
        target.Text = Convert.ToString(container.DataItem("POLICYNUMBER"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control239() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        ctrl.TemplateControl = Me
        ctrl.ID = "hidPolicyNo"
        ' HtmlInputHidden already renders type="hidden". Setting the attribute here keeps the
        ' tag's attributes as written in the markup.
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control239
        Return ctrl
    End Function

    ''' <summary>
    ''' This copies the same POLICYNUMBER value into the row's hidden input, so the number comes
    ''' back with a form post. The label's copy does not. An empty or DBNull value posts as an empty
    ''' string.
    ''' </summary>
    Public Sub __DataBinding__control239(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Dim container As IDataItemContainer = CType(target.BindingContainer, IDataItemContainer)
        target.Value = Convert.ToString(container.DataItem("POLICYNUMBER"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control237(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(64)))
        Dim ctrl1 As Label = Me.__BuildControl__control238()
        parser.AddParsedSubObject(ctrl1)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(64)))
        Dim ctrl2 As HtmlInputHidden = Me.__BuildControl__control239()
        parser.AddParsedSubObject(ctrl2)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(60)))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control236() As TemplateField
        Dim field As New TemplateField()
        field.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control237), Nothing)
        field.HeaderStyle.HorizontalAlign = HorizontalAlign.Left
        ' The Policy/Card No column is the fifth column, index 4 in Columns.
        field.HeaderText = "Policy/Card No"
        field.HeaderStyle.Width = Unit.Empty
        Return field
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control242() As Label
        Dim ctrl As New Label()
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "lblValidToDate"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control242
        Return ctrl
    End Function

    ''' <summary>
    ''' CDate converts TODATE and throws InvalidCastException when the value is DBNull or Nothing,
    ''' so rows without an end date fail binding. When TODATE is a string, CDate parses it with the
    ''' current culture.
    ''' </summary>
    Public Sub __DataBinding__control242(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As Label = CType(sender, Label)
        Dim container As IDataItemContainer = CType(target.BindingContainer, IDataItemContainer)
        ' In a .NET custom format the "/" is replaced by the current culture's date separator. So
        ' day 5 of month 3 renders as 05/03/ followed by the four-digit year under a culture that
        ' uses slashes, but with dots or dashes under other cultures. The outer Convert.ToString
        ' gets a string and returns it unchanged.
        target.Text = Convert.ToString(CDate(container.DataItem("TODATE")).ToString("dd/MM/yyyy"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control241(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(64)))
        Dim ctrl1 As Label = Me.__BuildControl__control242()
        parser.AddParsedSubObject(ctrl1)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(60)))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control240() As TemplateField
        Dim field As New TemplateField()
        field.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control241), Nothing)
        field.HeaderStyle.HorizontalAlign = HorizontalAlign.Left
        ' The Valid Upto column is index 5 in Columns.
        field.HeaderText = "Valid Upto"
        field.HeaderStyle.Width = Unit.Empty
        Return field
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control245() As HyperLink
        Dim ctrl As New HyperLink()
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "lblFileNameview"
        ' Target "_blank" makes the browser open the linked card file in a new window or tab.
        ctrl.Target = "_blank"
        ' This uses the key "Style", and the rules are marked !important so they override theme or
        ' stylesheet values for this link's font and colour.
        CType(ctrl, IAttributeAccessor).SetAttribute("Style", "font-family: Arial, Helvetica, sans-serif !important; font-weight: bold !important; font-size: 1em !important; margin-left: 7px; color: #076BAD !important;")
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control245
        Return ctrl
    End Function

    ''' <summary>
    ''' NavigateUrl is taken directly from INS_CARDFILENAME with no path or URL building. The stored
    ''' value must therefore already be a path the browser can resolve from this page. Nothing or
    ''' DBNull gives an empty NavigateUrl.
    ''' </summary>
    Public Sub __DataBinding__control245(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As HyperLink = CType(sender, HyperLink)
        Dim container As IDataItemContainer = CType(target.BindingContainer, IDataItemContainer)
        target.NavigateUrl = Convert.ToString(container.DataItem("INS_CARDFILENAME"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control244(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        ' The leading literal holds two line breaks with indentation. It adds whitespace only.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(64) & vbCrLf & Space(64)))
        Dim ctrl1 As HyperLink = Me.__BuildControl__control245()
        parser.AddParsedSubObject(ctrl1)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(60)))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control243() As TemplateField
        Dim field As New TemplateField()
        field.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control244), Nothing)
        field.HeaderStyle.HorizontalAlign = HorizontalAlign.Left
        ' The header text is empty, so this link column has no caption, even when
        ' ShowHeaderWhenEmpty shows the header row.
        field.HeaderText = ""
        field.HeaderStyle.Width = Unit.Empty
        Return field
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control247(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        ' This cell's only content is one literal control built by
        ' CreateResourceBasedLiteralControl from the two numeric arguments. No data item is read,
        ' so the cell content does not vary with the row's data.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(29675, 367, True))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control246() As TemplateField
        Dim field As New TemplateField()
        field.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control247), Nothing)
        field.HeaderStyle.HorizontalAlign = HorizontalAlign.Left
        ' As with the link column, the header is blank. This is column index 7, the last one.
        field.HeaderText = ""
        field.HeaderStyle.Width = Unit.Empty
        Return field
    End Function

    ''' <summary>
    ''' Columns are added in display order, and code that indexes grdInsurance.Columns relies on it.
    ''' Indexes 0 and 1 come from control213 and control216. Company is index 2, Policy 3,
    ''' Policy/Card No 4, Valid Upto 5, the card link 6 and the fixed-content column 7. Inserting a
    ''' field shifts every later index.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control212(ByVal __ctrl As DataControlFieldCollection)
        Dim field1 As TemplateField = Me.__BuildControl__control213()
        __ctrl.Add(field1)
        Dim field2 As TemplateField = Me.__BuildControl__control216()
        __ctrl.Add(field2)
        Dim field3 As TemplateField = Me.__BuildControl__control219()
        __ctrl.Add(field3)
        Dim field4 As TemplateField = Me.__BuildControl__control233()
        __ctrl.Add(field4)
        Dim field5 As TemplateField = Me.__BuildControl__control236()
        __ctrl.Add(field5)
        Dim field6 As TemplateField = Me.__BuildControl__control240()
        __ctrl.Add(field6)
        Dim field7 As TemplateField = Me.__BuildControl__control243()
        __ctrl.Add(field7)
        Dim field8 As TemplateField = Me.__BuildControl__control246()
        __ctrl.Add(field8)
    End Sub

    ''' <summary>
    ''' The grid is assigned to grdInsurance before anything is configured, so page code that
    ''' handles its events works on this same instance.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlgrdInsurance() As GridView
        Dim ctrl As New GridView()
        grdInsurance = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "grdInsurance"
        ' With AllowPaging False every bound row renders on one page. PageSize 20 and the
        ' NumericFirstLast pager mode take effect only if paging is turned on.
        ctrl.AllowPaging = False
        ctrl.PagerSettings.Mode = PagerButtons.NumericFirstLast
        ' The header row still renders when the data source has no rows, so the column captions
        ' show for a patient with no insurance records.
        ctrl.ShowHeaderWhenEmpty = True
        ctrl.BorderWidth = New Unit(0R, UnitType.Pixel)
        ctrl.PageSize = 20
        ctrl.Width = New Unit(100R, UnitType.Percentage)
        ' With automatic columns off, only the eight template fields added below appear. Data
        ' source columns that no template reads are ignored.
        ctrl.AutoGenerateColumns = False
        ' Sorting and paging callbacks are off, so any sort or page change would use a full
        ' postback.
        ctrl.EnableSortingAndPagingCallbacks = False
        ctrl.CssClass = "TableData FS11 TableDataHover"
        ctrl.CellSpacing = 0
        ' CellSpacing 0 and CellPadding 2 render as table attributes, and the CssClass values
        ' supply the rest of the look.
        ctrl.CellPadding = 2
        ' Header style, row style and columns are filled by helper methods. The columns must exist
        ' before the grid is data-bound.
        Me.__BuildControl__control210(ctrl.HeaderStyle)
        Me.__BuildControl__control211(ctrl.RowStyle)
        Me.__BuildControl__control212(ctrl.Columns)
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlchkTPA() As HtmlInputCheckBox
        Dim ctrl As New HtmlInputCheckBox()
        chkTPA = ctrl
        ' The type attribute is set to checkbox explicitly. On postback, Checked reflects whether
        ' the browser sent this box's field.
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "checkbox")
        ctrl.Name = "chkTPA"
        ctrl.ID = "chkTPA"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControltxtTPAINs() As HtmlInputText
        Dim ctrl As New HtmlInputText()
        txtTPAINs = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtTPAINs"
        ' data-name is set to an empty string, and the value starts empty. autocomplete="off"
        ' stops the browser's own suggestion list from appearing over the field.
        CType(ctrl, IAttributeAccessor).SetAttribute("data-name", "")
        CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "input_type_tble5")
        ctrl.Value = ""
        ' The field takes half the row width. This differs from the 96% used by the main insurance
        ' inputs.
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width:50%;margin-left: 2px")
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhidTPACode() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        hidTPACode = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidTPACode"
        ' The hidden code starts empty. It keeps whatever value is posted back, because hidden
        ' inputs are submitted with the form.
        ctrl.Value = ""
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControltxtInsurance() As HtmlInputText
        Dim ctrl As New HtmlInputText()
        txtInsurance = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtInsurance"
        ctrl.Name = "txtInsurance"
        CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "Insurance")
        ' "NewText Mandatoryinpage" is the same class pair used on txtPolicy and txtScheme, so
        ' styling or script that targets these classes treats all three alike.
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewText Mandatoryinpage")
        ' MaxLength becomes the maxlength attribute, which only the browser enforces. A posted
        ' value may still be longer than 50 characters.
        ctrl.MaxLength = 50
        CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 96%;margin-left: 2px")
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhidInsCompanyType() As HtmlInputHidden
        ' Unlike hidTPACode, no initial Value is set. Before any postback or client change, Value
        ' reads as an empty string.
        Dim ctrl As New HtmlInputHidden()
        hidInsCompanyType = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidInsCompanyType"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControltxtPolicy() As HtmlInputText
        Dim ctrl As New HtmlInputText()
        txtPolicy = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtPolicy"
        ctrl.Name = "txtPolicy"
        CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "Policy Name")
        ' The policy name field has the same 50 character maxlength and mandatory class pair as
        ' txtInsurance.
        ctrl.MaxLength = 50
        CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewText Mandatoryinpage")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 96%;margin-left: 2px")
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhidPolicy() As HtmlInputHidden
        ' The ID is set before the type attribute here, which changes nothing in the rendered
        ' output.
        Dim ctrl As New HtmlInputHidden()
        hidPolicy = ctrl
        ctrl.ID = "hidPolicy"
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhidInsType() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        hidInsType = ctrl
        ctrl.ID = "hidInsType"
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhdncopayforall() As HtmlInputHidden
        ' This is another hidden field with no initial value. It is posted like the other hidden
        ' inputs.
        Dim ctrl As New HtmlInputHidden()
        hdncopayforall = ctrl
        ctrl.ID = "hdncopayforall"
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControltxtInsOrganisation() As HtmlInputText
        Dim ctrl As New HtmlInputText()
        txtInsOrganisation = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtInsOrganisation"
        ctrl.Name = "txtInsOrganisation"
        CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "Organisation")
        ' The organisation field allows 30 characters in the browser. It lacks the Mandatoryinpage
        ' class that the insurance, policy and scheme fields carry.
        ctrl.MaxLength = 30
        CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewText")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 96.5%;margin-left: 2px")
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhidInsOrganisation() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        hidInsOrganisation = ctrl
        ctrl.ID = "hidInsOrganisation"
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControllblSchemeType() As HtmlGenericControl
        ' HtmlGenericControl("label") renders a label element. Its content is one LiteralControl
        ' holding "Policy based" wrapped in line breaks and spaces. Setting InnerText or InnerHtml
        ' from page code replaces that literal.
        Dim ctrl As New HtmlGenericControl("label")
        lblSchemeType = ctrl
        ctrl.ID = "lblSchemeType"
        ' These inline colours and padding make it a shaded caption. The same style string is used
        ' on Label4.
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "background-color: rgb(109, 105, 98); padding: 4px; color: white; text-align: center;")
        Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(68) & "Policy based" & vbCrLf & Space(64)))
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControltxtScheme() As HtmlInputText
        Dim ctrl As New HtmlInputText()
        txtScheme = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtScheme"
        ctrl.Name = "txtScheme"
        CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "Scheme")
        CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewText Mandatoryinpage")
        ' A disabled input is not submitted by browsers, so txtScheme.Value does not receive a
        ' posted value unless client script re-enables the field first. hidSchemeCode is a hidden
        ' input, so it is still posted.
        ctrl.Disabled = True
        ' The width is 96.5%, matching the organisation field rather than the 96% of the insurance
        ' and policy fields.
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 96.5%;margin-left: 2px")
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhidSchemeCode() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        hidSchemeCode = ctrl
        ' This hidden input has no initial value. It sits beside the disabled scheme box, and
        ' unlike that box it is submitted with the form.
        ctrl.ID = "hidSchemeCode"
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlLabel4() As HtmlGenericControl
        ' This is the section caption "OP Insurance Details". It is built like lblSchemeType, with
        ' the same inline style and a single whitespace-padded literal as its content.
        Dim ctrl As New HtmlGenericControl("label")
        Label4 = ctrl
        ctrl.ID = "Label4"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "background-color: rgb(109, 105, 98); padding: 4px; color: white; text-align: center;")
        Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(68) & "OP Insurance Details" & vbCrLf & Space(64)))
        Return ctrl
    End Function
End Class
End Namespace
