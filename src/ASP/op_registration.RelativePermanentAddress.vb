Option Strict On
Option Explicit On

Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls

Namespace ASP
Partial Public Class op_registration_aspx
    Inherits Global.Registration

    '''<summary>
    '''ddlPtRhStatus control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents ddlPtRhStatus As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''ddlSpRhStatus control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents ddlSpRhStatus As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''txtPtAge control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtPtAge As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''txtSpAge control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtSpAge As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''txtPtEducation control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtPtEducation As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''txtSpEducation control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtSpEducation As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''txtRelativeName control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtRelativeName As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''cmbRelativeGender control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents cmbRelativeGender As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''txtRelativeAge control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtRelativeAge As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''txtRelativePhone control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtRelativePhone As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''txtRelation control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtRelation As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''hidRelation control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hidRelation As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''txtPrAdd1 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtPrAdd1 As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''chkCopy control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents chkCopy As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''txtPrAdd2 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtPrAdd2 As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''txtPrAdd3 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtPrAdd3 As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''txtPrAdd4 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtPrAdd4 As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''txtPrRegion control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtPrRegion As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''hidPrRegion control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hidPrRegion As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''txtPrPincode control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtPrPincode As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''txtPrTaluk control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtPrTaluk As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''hidPrTaluk control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hidPrTaluk As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''txtPrDistrict control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtPrDistrict As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''hidPrDistrict control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hidPrDistrict As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''lblPrState control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblPrState As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''txtPrState control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtPrState As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''hidPrState control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hidPrState As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''lblPrPhone control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblPrPhone As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    ''' <summary>
    ''' Builds the server controls for one section of the registration page: two drop-downs offering
    ''' +Ve/-Ve, two pairs of age and education boxes, relative name, gender, age, phone and
    ''' relationship inputs, and the address, region, pincode, taluk, district and state inputs with
    ''' their hidden companions and two labels. Each __BuildControl method creates a new control,
    ''' assigns it to the matching WithEvents field before anything else, then sets its ID, name,
    ''' length limit and rendered attributes, and returns it for the caller to place in the page's
    ''' control tree. Drop-down entries come from small ListItem builders, which helper subs add to
    ''' the list in a fixed order. Because the field is overwritten on every call, the field always
    ''' points at the most recently built instance.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control199() As ListItem
        Dim item As New ListItem()
        item.Value = "N"
        item.Text = "-Ve"
        Return item
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControl__control196(ByVal __ctrl As ListItemCollection)
        ' The order of the Add calls sets each entry's index in the list, and so the order shown
        ' to the user. Here the -Ve item from __BuildControl__control199 is added last, at index
        ' 2, after the two items from the other builders. Moving a call changes which entry sits
        ' at index 0 and is selected by default.
        Dim item1 As ListItem = Me.__BuildControl__control197()
        __ctrl.Add(item1)
        Dim item2 As ListItem = Me.__BuildControl__control198()
        __ctrl.Add(item2)
        Dim item3 As ListItem = Me.__BuildControl__control199()
        __ctrl.Add(item3)
    End Sub

    ''' <summary>
    ''' Creates the ddlPtRhStatus drop-down and fills it through __BuildControl__control196, so its
    ''' entries and their order come entirely from that helper.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlddlPtRhStatus() As DropDownList
        Dim ctrl As New DropDownList()
        ' Assigning the field before configuring the control means page code that reads
        ' ddlPtRhStatus gets this exact instance, including the items added below.
        Me.ddlPtRhStatus = ctrl
        ' Applies the page's style-sheet theme skin first, so the explicit ID, Width and CssClass
        ' set afterwards take precedence over any values from the skin.
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "ddlPtRhStatus"
        ' Width is a percentage of the containing element, 31 percent here against 31.5 percent
        ' for ddlSpRhStatus, so the two lists can render at slightly different widths.
        ctrl.Width = New Unit(31.0, UnitType.Percentage)
        ctrl.CssClass = "NewText"
        ' Items are added after styling and before the control is returned, so the list is already
        ' full when the caller adds it to the page.
        Me.__BuildControl__control196(ctrl.Items)
        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control201() As ListItem
        ' A ListItem with an empty Value and no Text renders as a blank entry. Because
        ' __BuildControl__control200 adds it first, it is selected by default and SelectedValue is
        ' "" until the user picks +Ve or -Ve.
        Dim item As New ListItem()
        item.Value = ""
        Return item
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control202() As ListItem
        ' Value "P" is what gets posted and read back through SelectedValue; "+Ve" is only the
        ' text the user sees.
        Dim item As New ListItem()
        item.Value = "P"
        item.Text = "+Ve"
        Return item
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control203() As ListItem
        ' Same value and text as __BuildControl__control199, but a separate ListItem instance, so
        ' each drop-down gets its own item object.
        Dim item As New ListItem()
        item.Value = "N"
        item.Text = "-Ve"
        Return item
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControl__control200(ByVal __ctrl As ListItemCollection)
        ' Adds the blank entry, then +Ve, then -Ve, so indexes 0, 1 and 2 map to values "", "P"
        ' and "N". Code that selects an entry by index depends on this order.
        Dim item1 As ListItem = Me.__BuildControl__control201()
        __ctrl.Add(item1)
        Dim item2 As ListItem = Me.__BuildControl__control202()
        __ctrl.Add(item2)
        Dim item3 As ListItem = Me.__BuildControl__control203()
        __ctrl.Add(item3)
    End Sub

    ''' <summary>
    ''' Builds ddlSpRhStatus the same way as ddlPtRhStatus, differing only in ID, a 31.5 percent
    ''' width, and using __BuildControl__control200 for its three entries.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlddlSpRhStatus() As DropDownList
        Dim ctrl As New DropDownList()
        Me.ddlSpRhStatus = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "ddlSpRhStatus"
        ctrl.Width = New Unit(31.5, UnitType.Percentage)
        ctrl.CssClass = "NewText"
        ' Entries are added after the theme skin and styles, as in __BuildControlddlPtRhStatus.
        Me.__BuildControl__control200(ctrl.Items)
        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControltxtPtAge() As HtmlInputText
        Dim ctrl As New HtmlInputText()
        Me.txtPtAge = ctrl
        ' HtmlInputText takes raw attributes through IAttributeAccessor. These name/value pairs
        ' are rendered as written on the input tag, apart from properties such as ID, Name and
        ' MaxLength, which are set directly.
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtPtAge"
        ctrl.Name = "txtPtAge"
        ' MaxLength 2 lets the browser accept at most two characters, so a typed age ranges from 0
        ' to 99. It limits only browser input, not the value the server receives.
        ctrl.MaxLength = 2
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 28%;")
        CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
        ' The keypress handler returns the result of the client-side NumbersOnly function, so that
        ' function's return value decides whether each keystroke is accepted.
        CType(ctrl, IAttributeAccessor).SetAttribute("onkeypress", "return NumbersOnly(event);")
        CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "Age")
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewText")
        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControltxtSpAge() As HtmlInputText
        Dim ctrl As New HtmlInputText()
        ' Mirrors __BuildControltxtPtAge in every setting except the ID, the name and the field it
        ' assigns.
        Me.txtSpAge = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtSpAge"
        ctrl.Name = "txtSpAge"
        ctrl.MaxLength = 2
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 28%;")
        CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
        CType(ctrl, IAttributeAccessor).SetAttribute("onkeypress", "return NumbersOnly(event);")
        CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "Age")
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewText")
        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControltxtPtEducation() As HtmlInputText
        Dim ctrl As New HtmlInputText()
        ' The education box has no keypress filter, so any characters up to MaxLength 100 can be
        ' typed.
        Me.txtPtEducation = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtPtEducation"
        ctrl.Name = "txtPtEducation"
        ctrl.MaxLength = 100
        ' "width:90%" here and "width: 90%;" on txtSpEducation render the same; CSS ignores the
        ' spacing and the trailing semicolon.
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width:90%")
        CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
        CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "Qualification")
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewText")
        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControltxtSpEducation() As HtmlInputText
        Dim ctrl As New HtmlInputText()
        ' Same settings as txtPtEducation apart from the ID, the name and the spacing of the style
        ' string.
        Me.txtSpEducation = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtSpEducation"
        ctrl.Name = "txtSpEducation"
        ctrl.MaxLength = 100
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 90%;")
        CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
        CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "Qualification")
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewText")
        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControltxtRelativeName() As HtmlInputText
        Dim ctrl As New HtmlInputText()
        Me.txtRelativeName = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtRelativeName"
        ctrl.Name = "txtRelativeName"
        ' text-transform only changes how the text is displayed. The posted value keeps the case
        ' the user typed, so any upper-casing must happen where the value is read.
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "text-transform: uppercase;")
        ' MaxLength 40 caps the relative's name at forty characters in the browser.
        ctrl.MaxLength = 40
        CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
        CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "Relative Name")
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewText PersonelRight")
        ' data-manname and data-tab are plain data attributes rendered unchanged on the tag for
        ' client script to read; no server code here reads them.
        CType(ctrl, IAttributeAccessor).SetAttribute("data-manname", "Ptc_Relation")
        CType(ctrl, IAttributeAccessor).SetAttribute("data-tab", "second")
        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control205() As ListItem
        ' This entry sets only Text. ListItem.Value falls back to Text when no value is set, so
        ' choosing it yields the SelectedValue "--Select--", not an empty string.
        Dim item As New ListItem()
        item.Text = "--Select--"
        Return item
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control206() As ListItem
        ' "M" is posted and "Male" is displayed; the same value-and-text split applies to the F, T
        ' and O entries below.
        Dim item As New ListItem()
        item.Value = "M"
        item.Text = "Male"
        Return item
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control207() As ListItem
        Dim item As New ListItem()
        item.Value = "F"
        item.Text = "Female"
        Return item
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control208() As ListItem
        Dim item As New ListItem()
        item.Value = "T"
        item.Text = "Transgender"
        Return item
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control209() As ListItem
        Dim item As New ListItem()
        item.Value = "O"
        item.Text = "Others"
        Return item
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControl__control204(ByVal __ctrl As ListItemCollection)
        ' The --Select-- prompt goes in first so it is the default selection, followed by M, F, T
        ' and O at indexes 1 to 4.
        Dim item1 As ListItem = Me.__BuildControl__control205()
        __ctrl.Add(item1)
        Dim item2 As ListItem = Me.__BuildControl__control206()
        __ctrl.Add(item2)
        Dim item3 As ListItem = Me.__BuildControl__control207()
        __ctrl.Add(item3)
        Dim item4 As ListItem = Me.__BuildControl__control208()
        __ctrl.Add(item4)
        Dim item5 As ListItem = Me.__BuildControl__control209()
        __ctrl.Add(item5)
    End Sub

    ''' <summary>
    ''' Builds the relative-gender drop-down. It is configured mostly through raw attributes rather
    ''' than typed WebControl properties.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlcmbRelativeGender() As DropDownList
        Dim ctrl As New DropDownList()
        Me.cmbRelativeGender = ctrl
        ' The theme skin is applied before the attributes and ID, as with the other drop-downs.
        ctrl.ApplyStyleSheetSkin(Me)
        CType(ctrl, IAttributeAccessor).SetAttribute("name", "cmbRelativeGender")
        ' size "1" renders the select element as a single-line drop-down rather than a multi-row
        ' list box.
        CType(ctrl, IAttributeAccessor).SetAttribute("size", "1")
        ctrl.ID = "cmbRelativeGender"
        ' Width comes from an inline style, not the Width property used on ddlPtRhStatus and
        ' ddlSpRhStatus, so it is a fixed 100 pixels rather than a percentage.
        CType(ctrl, IAttributeAccessor).SetAttribute("Style", "width: 100px;")
        CType(ctrl, IAttributeAccessor).SetAttribute("data-manname", "Ptc_Relsex")
        CType(ctrl, IAttributeAccessor).SetAttribute("data-tab", "second")
        ' Items are added last, after the attributes, through __BuildControl__control204.
        Me.__BuildControl__control204(ctrl.Items)
        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControltxtRelativeAge() As HtmlInputText
        Dim ctrl As New HtmlInputText()
        Me.txtRelativeAge = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtRelativeAge"
        ctrl.Name = "txtRelativeAge"
        ' MaxLength 3 allows relative ages up to 999, one more digit than txtPtAge and txtSpAge
        ' allow.
        ctrl.MaxLength = 3
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 22%;")
        CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
        ' Uses the same NumbersOnly keypress filter as the other age fields.
        CType(ctrl, IAttributeAccessor).SetAttribute("onkeypress", "return NumbersOnly(event);")
        CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "Relative Age")
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewText")
        CType(ctrl, IAttributeAccessor).SetAttribute("data-manname", "Ptc_Relage")
        CType(ctrl, IAttributeAccessor).SetAttribute("data-tab", "second")
        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControltxtRelativePhone() As HtmlInputText
        Dim ctrl As New HtmlInputText()
        Me.txtRelativePhone = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtRelativePhone"
        ctrl.Name = "txtRelativePhone"
        ' The phone box allows up to 30 characters and uses the same NumbersOnly keypress filter
        ' as the age and pincode fields.
        ctrl.MaxLength = 30
        CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
        CType(ctrl, IAttributeAccessor).SetAttribute("onkeypress", "return NumbersOnly(event);")
        CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "Relative Phone")
        ' The class string holds two CSS classes separated by a space, NewText and PersonelRight;
        ' both are applied to the element.
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewText PersonelRight")
        CType(ctrl, IAttributeAccessor).SetAttribute("data-manname", "Ptc_Kincontactno")
        CType(ctrl, IAttributeAccessor).SetAttribute("data-tab", "second")
        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControltxtRelation() As HtmlInputText
        Dim ctrl As New HtmlInputText()
        Me.txtRelation = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtRelation"
        ctrl.Name = "txtRelation"
        CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "Relationship")
        ' As with txtRelativeName, uppercase is display-only and the posted value keeps the case
        ' the user typed.
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "text-transform:uppercase")
        CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
        ' MaxLength is set here after the style attributes; the order of these assignments does
        ' not change what is rendered.
        ctrl.MaxLength = 30
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewText PersonelRight")
        CType(ctrl, IAttributeAccessor).SetAttribute("data-manname", "Re_Code")
        CType(ctrl, IAttributeAccessor).SetAttribute("data-tab", "second")
        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlhidRelation() As HtmlInputHidden
        ' Hidden inputs set no Name here, so the rendered name comes from the control's unique ID,
        ' and Value holds whatever the client posts back.
        Dim ctrl As New HtmlInputHidden()
        Me.hidRelation = ctrl
        ctrl.ID = "hidRelation"
        ' Writing type "hidden" explicitly matches the input type HtmlInputHidden already renders.
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControltxtPrAdd1() As HtmlInputText
        Dim ctrl As New HtmlInputText()
        ' Unlike txtPrAdd3 and txtPrAdd4, this box sets no data-manname or data-tab attributes, so
        ' script that looks for them will not find them on this input.
        Me.txtPrAdd1 = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtPrAdd1"
        ctrl.Name = "txtPrAdd1"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "text-transform: uppercase;")
        ctrl.MaxLength = 40
        CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "Address")
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewText PersonelRight")
        CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlchkCopy() As CheckBox
        ' A WebControls CheckBox that leaves AutoPostBack at its default of False, so ticking it
        ' causes no postback on its own; its Checked state is read only when the form is
        ' submitted.
        Dim ctrl As New CheckBox()
        Me.chkCopy = ctrl
        ' The theme skin is applied before the ID and Text are set, as with the drop-downs.
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "chkCopy"
        ' The leading space in the text separates the rendered label from the checkbox.
        ctrl.Text = " Copy Address"
        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControltxtPrAdd2() As HtmlInputText
        Dim ctrl As New HtmlInputText()
        ' Same settings as txtPrAdd1, with the autocomplete attribute set before the placeholder;
        ' attribute order does not affect behavior.
        Me.txtPrAdd2 = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtPrAdd2"
        ctrl.Name = "txtPrAdd2"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "text-transform: uppercase;")
        ctrl.MaxLength = 40
        CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
        CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "Address")
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewText PersonelRight")
        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControltxtPrAdd3() As HtmlInputText
        Dim ctrl As New HtmlInputText()
        Me.txtPrAdd3 = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtPrAdd3"
        ctrl.Name = "txtPrAdd3"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "text-transform: uppercase;")
        ctrl.MaxLength = 40
        CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
        CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "Address")
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewText PersonelRight")
        ' This address line carries data-manname "Ptc_Pradd3" and data-tab "second" for client
        ' script; txtPrAdd1 and txtPrAdd2 carry neither.
        CType(ctrl, IAttributeAccessor).SetAttribute("data-manname", "Ptc_Pradd3")
        CType(ctrl, IAttributeAccessor).SetAttribute("data-tab", "second")
        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControltxtPrAdd4() As HtmlInputText
        Dim ctrl As New HtmlInputText()
        Me.txtPrAdd4 = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtPrAdd4"
        ctrl.Name = "txtPrAdd4"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "text-transform: uppercase;")
        ctrl.MaxLength = 40
        CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
        CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "Address")
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewText PersonelRight")
        ' The data-manname value here is "Ptc_PrAdd5", which differs from this control's own ID;
        ' script that reads the attribute gets exactly this string.
        CType(ctrl, IAttributeAccessor).SetAttribute("data-manname", "Ptc_PrAdd5")
        CType(ctrl, IAttributeAccessor).SetAttribute("data-tab", "second")
        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControltxtPrRegion() As HtmlInputText
        Dim ctrl As New HtmlInputText()
        Me.txtPrRegion = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtPrRegion"
        ctrl.Name = "txtPrRegion"
        ' Region, taluk, district and state each allow 30 characters in the browser.
        ctrl.MaxLength = 30
        ' Region, taluk and state are narrowed to 40 percent width with the plain NewText class,
        ' while district uses the PersonelRight2 class and no inline width.
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 40%;")
        CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
        CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "Region")
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewText")
        CType(ctrl, IAttributeAccessor).SetAttribute("data-manname", "Ptc_Prrgcode")
        CType(ctrl, IAttributeAccessor).SetAttribute("data-tab", "second")
        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlhidPrRegion() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        ' Region, taluk, district and state each have a hidden input built the same way: only an
        ' ID and type are set, and no initial value.
        Me.hidPrRegion = ctrl
        ctrl.ID = "hidPrRegion"
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControltxtPrPincode() As HtmlInputText
        Dim ctrl As New HtmlInputText()
        Me.txtPrPincode = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtPrPincode"
        ctrl.Name = "txtPrPincode"
        ' MaxLength 6 together with the NumbersOnly filter limits the pincode to at most six digit
        ' keystrokes, though pasted text is not checked by the keypress handler.
        ctrl.MaxLength = 6
        CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
        CType(ctrl, IAttributeAccessor).SetAttribute("onkeypress", "return NumbersOnly(event);")
        CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "Pincode")
        ' PersonelRight2 is a different class from the PersonelRight used on the address lines, so
        ' the two can be styled apart.
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewText PersonelRight2")
        CType(ctrl, IAttributeAccessor).SetAttribute("data-manname", "Ptc_Prpin")
        CType(ctrl, IAttributeAccessor).SetAttribute("data-tab", "second")
        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControltxtPrTaluk() As HtmlInputText
        Dim ctrl As New HtmlInputText()
        Me.txtPrTaluk = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtPrTaluk"
        ctrl.Name = "txtPrTaluk"
        ctrl.MaxLength = 30
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 40%;")
        CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
        CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "Taluk/PO")
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewText")
        CType(ctrl, IAttributeAccessor).SetAttribute("data-manname", "Ptc_Prtkcode")
        CType(ctrl, IAttributeAccessor).SetAttribute("data-tab", "second")
        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlhidPrTaluk() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        ' Assigns hidPrTaluk before setting the ID, the same order every builder here follows.
        Me.hidPrTaluk = ctrl
        ctrl.ID = "hidPrTaluk"
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControltxtPrDistrict() As HtmlInputText
        ' District is built like txtPrRegion except for its class, its lack of an inline width,
        ' and its data-manname value.
        Dim ctrl As New HtmlInputText()
        Me.txtPrDistrict = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtPrDistrict"
        ctrl.Name = "txtPrDistrict"
        ctrl.MaxLength = 30
        CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
        CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "District")
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewText PersonelRight2")
        CType(ctrl, IAttributeAccessor).SetAttribute("data-manname", "Ptc_Prdtcode")
        CType(ctrl, IAttributeAccessor).SetAttribute("data-tab", "second")
        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlhidPrDistrict() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        Me.hidPrDistrict = ctrl
        ctrl.ID = "hidPrDistrict"
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControllblPrState() As HtmlGenericControl
        ' Passing "label" makes the control render as a label element.
        Dim ctrl As New HtmlGenericControl("label")
        Me.lblPrState = ctrl
        ctrl.ID = "lblPrState"
        ' The label has no for attribute, so clicking it does not move focus to any input.
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "float: left; padding: 2px")
        Dim parser As IParserAccessor = ctrl
        ' Adding the LiteralControl through IParserAccessor makes "State" a child of the label, so
        ' it renders as the label's inner text, the same way markup content would be parsed.
        parser.AddParsedSubObject(New LiteralControl("State"))
        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControltxtPrState() As HtmlInputText
        Dim ctrl As New HtmlInputText()
        Me.txtPrState = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtPrState"
        ctrl.Name = "txtPrState"
        ' MaxLength 30 and data-manname "Ptc_Prstcode" follow the same pattern as the region,
        ' taluk and district boxes.
        ctrl.MaxLength = 30
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 40%;")
        CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
        CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "State")
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewText")
        CType(ctrl, IAttributeAccessor).SetAttribute("data-manname", "Ptc_Prstcode")
        CType(ctrl, IAttributeAccessor).SetAttribute("data-tab", "second")
        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlhidPrState() As HtmlInputHidden
        ' The last of the four hidden address inputs, built the same way as hidPrRegion,
        ' hidPrTaluk and hidPrDistrict.
        Dim ctrl As New HtmlInputHidden()
        Me.hidPrState = ctrl
        ctrl.ID = "hidPrState"
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControllblPrPhone() As HtmlGenericControl
        ' Built like lblPrState, but with only padding in its style, so it does not float left.
        Dim ctrl As New HtmlGenericControl("label")
        Me.lblPrPhone = ctrl
        ctrl.ID = "lblPrPhone"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "padding: 2px")
        Dim parser As IParserAccessor = ctrl
        ' "Phone" becomes the label's only child, added as parsed content the same way "State" is
        ' added to lblPrState.
        parser.AddParsedSubObject(New LiteralControl("Phone"))
        Return ctrl
    End Function

End Class
End Namespace
