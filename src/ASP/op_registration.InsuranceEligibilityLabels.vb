Imports System.Globalization
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP
Partial Public Class op_registration_aspx
    Inherits Global.Registration

    ''' <summary>
    ''' Each WithEvents field is filled by the matching builder method below. The builder stores the
    ''' new control here before configuring it, so page code reaches the live control through these
    ''' fields, and any Handles clauses on a field attach at that assignment.
    ''' </summary>
    Protected WithEvents DdlAuthority As DropDownList
    ''' <summary>
    ''' The label fields from here down all follow one pattern. Each is a bold label element whose
    ''' only initial content is a line break plus indentation, and page code supplies its text.
    ''' </summary>
    Protected WithEvents lblinsdate As HtmlGenericControl
    Protected WithEvents lbltime As HtmlGenericControl
    Protected WithEvents lblpatientno As HtmlGenericControl
    Protected WithEvents lbldob As HtmlGenericControl
    Protected WithEvents lblpatientname As HtmlGenericControl
    Protected WithEvents lblpolicyno As HtmlGenericControl
    Protected WithEvents lblinsurance As HtmlGenericControl
    Protected WithEvents lblpolicy As HtmlGenericControl
    Protected WithEvents lblstatus As HtmlGenericControl
    Protected WithEvents lblbeneficiaryname As HtmlGenericControl
    Protected WithEvents lblcard As HtmlGenericControl
    Protected WithEvents lblldob As HtmlGenericControl
    Protected WithEvents lblgender As HtmlGenericControl
    Protected WithEvents lbltelephone As HtmlGenericControl
    Protected WithEvents lblpolicyholder As HtmlGenericControl
    Protected WithEvents lblpolicynumber As HtmlGenericControl
    Protected WithEvents lblvalidfrom As HtmlGenericControl
    Protected WithEvents lblvalidto As HtmlGenericControl
    Protected WithEvents lbldeductible As HtmlGenericControl
    Protected WithEvents lblcopart As HtmlGenericControl
    Protected WithEvents lbllimit As HtmlGenericControl
    Protected WithEvents lblconsultation As HtmlGenericControl
    Protected WithEvents lblpharmacy As HtmlGenericControl

    ''' <summary>
    ''' Builds the drop-down with mandatory-style classes, sized to 88 percent of its container, and
    ''' returns it for the caller to place in the control tree. The list options come from
    ''' __BuildControl__control364, which receives the Items collection after the other settings are
    ''' in place.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlDdlAuthority() As DropDownList
        Dim ctrl As New DropDownList()
        ' Storing the control in the field first means DdlAuthority already refers to this
        ' instance while it is still being configured.
        DdlAuthority = ctrl
        ctrl.TemplateControl = Me
        ' The stylesheet skin is applied before ID, class and Width are set, so these explicit
        ' values take precedence over any matching skin property.
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "DdlAuthority"
        ' Set through IAttributeAccessor, so the string is written as-is into the rendered select
        ' element's class attribute: two class names separated by a space.
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "chooseCombo Mandatory")
        ' 88.0R is a Double literal, and UnitType.Percentage makes the rendered width "88%" rather
        ' than a pixel value.
        ctrl.Width = New Unit(88.0R, UnitType.Percentage)
        ' The options are added only after the list itself is configured; the helper fills the
        ' collection passed to it, so DdlAuthority.Items holds them when this function returns.
        __BuildControl__control364(ctrl.Items)
        Return ctrl
    End Function

    ''' <summary>
    ''' Creates the label stored in lblinsdate and returns it to the caller for placement. The label
    ''' renders roughly as &lt;label id="lblinsdate" style="font-weight: bold;"&gt; followed by the
    ''' whitespace child and the closing tag.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControllblinsdate() As HtmlGenericControl
        ' Passing "label" as the tag name makes HtmlGenericControl render a label element instead
        ' of its default span.
        Dim ctrl As New HtmlGenericControl("label")
        lblinsdate = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "lblinsdate"
        ' The inline style makes every label built this way bold, with no stylesheet class
        ' involved.
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "font-weight: bold;")
        ' AddParsedSubObject adds the whitespace literal as the label's only child. If page code
        ' later assigns InnerText or InnerHtml, that replaces this child rather than appending to
        ' it.
        CType(ctrl, IParserAccessor).AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
        Return ctrl
    End Function

    ''' <summary>
    ''' Same bold label pattern as lblinsdate, assigned to lbltime before its ID and style are set.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControllbltime() As HtmlGenericControl
        Dim ctrl As New HtmlGenericControl("label")
        lbltime = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "lbltime"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "font-weight: bold;")
        CType(ctrl, IParserAccessor).AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
        Return ctrl
    End Function

    ''' <summary>
    ''' Same pattern for lblpatientno. Each builder creates a new control per call and overwrites
    ''' its field, so a second call would leave the field pointing at the newer instance.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControllblpatientno() As HtmlGenericControl
        Dim ctrl As New HtmlGenericControl("label")
        lblpatientno = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "lblpatientno"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "font-weight: bold;")
        CType(ctrl, IParserAccessor).AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
        Return ctrl
    End Function

    ''' <summary>
    ''' Same pattern for lbldob. A separate field, lblldob, is built further down with its own ID,
    ''' so the two are distinct controls.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControllbldob() As HtmlGenericControl
        Dim ctrl As New HtmlGenericControl("label")
        lbldob = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "lbldob"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "font-weight: bold;")
        CType(ctrl, IParserAccessor).AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
        Return ctrl
    End Function

    ''' <summary>
    ''' Bold label for lblpatientname, built exactly like the others; only the field and ID differ.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControllblpatientname() As HtmlGenericControl
        Dim ctrl As New HtmlGenericControl("label")
        lblpatientname = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "lblpatientname"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "font-weight: bold;")
        CType(ctrl, IParserAccessor).AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControllblpolicyno() As HtmlGenericControl
        Dim ctrl As New HtmlGenericControl("label")
        lblpolicyno = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "lblpolicyno"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "font-weight: bold;")
        CType(ctrl, IParserAccessor).AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
        Return ctrl
    End Function

    ''' <summary>
    ''' Bold label for lblinsurance; the ID string set below must match what any FindControl lookup
    ''' uses.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControllblinsurance() As HtmlGenericControl
        Dim ctrl As New HtmlGenericControl("label")
        lblinsurance = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "lblinsurance"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "font-weight: bold;")
        CType(ctrl, IParserAccessor).AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControllblpolicy() As HtmlGenericControl
        Dim ctrl As New HtmlGenericControl("label")
        lblpolicy = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "lblpolicy"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "font-weight: bold;")
        CType(ctrl, IParserAccessor).AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControllblstatus() As HtmlGenericControl
        Dim ctrl As New HtmlGenericControl("label")
        lblstatus = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "lblstatus"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "font-weight: bold;")
        CType(ctrl, IParserAccessor).AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
        Return ctrl
    End Function

    ''' <summary>
    ''' Bold label for lblbeneficiaryname, with the same whitespace placeholder content as the rest.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControllblbeneficiaryname() As HtmlGenericControl
        Dim ctrl As New HtmlGenericControl("label")
        lblbeneficiaryname = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "lblbeneficiaryname"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "font-weight: bold;")
        CType(ctrl, IParserAccessor).AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControllblcard() As HtmlGenericControl
        Dim ctrl As New HtmlGenericControl("label")
        lblcard = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "lblcard"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "font-weight: bold;")
        CType(ctrl, IParserAccessor).AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds lblldob. Its ID differs from "lbldob" by one letter, so lookups by ID must use the
    ''' exact string.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControllblldob() As HtmlGenericControl
        Dim ctrl As New HtmlGenericControl("label")
        lblldob = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "lblldob"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "font-weight: bold;")
        CType(ctrl, IParserAccessor).AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControllblgender() As HtmlGenericControl
        Dim ctrl As New HtmlGenericControl("label")
        lblgender = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "lblgender"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "font-weight: bold;")
        CType(ctrl, IParserAccessor).AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControllbltelephone() As HtmlGenericControl
        Dim ctrl As New HtmlGenericControl("label")
        lbltelephone = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "lbltelephone"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "font-weight: bold;")
        CType(ctrl, IParserAccessor).AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
        Return ctrl
    End Function

    ''' <summary>
    ''' Bold label for lblpolicyholder; lblpolicyno, lblpolicy and lblpolicynumber are separate
    ''' fields with their own builders.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControllblpolicyholder() As HtmlGenericControl
        Dim ctrl As New HtmlGenericControl("label")
        lblpolicyholder = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "lblpolicyholder"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "font-weight: bold;")
        CType(ctrl, IParserAccessor).AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControllblpolicynumber() As HtmlGenericControl
        Dim ctrl As New HtmlGenericControl("label")
        lblpolicynumber = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "lblpolicynumber"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "font-weight: bold;")
        CType(ctrl, IParserAccessor).AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
        Return ctrl
    End Function

    ''' <summary>
    ''' Bold labels for lblvalidfrom and, next, lblvalidto follow the same pattern.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControllblvalidfrom() As HtmlGenericControl
        Dim ctrl As New HtmlGenericControl("label")
        lblvalidfrom = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "lblvalidfrom"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "font-weight: bold;")
        CType(ctrl, IParserAccessor).AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControllblvalidto() As HtmlGenericControl
        Dim ctrl As New HtmlGenericControl("label")
        lblvalidto = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "lblvalidto"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "font-weight: bold;")
        CType(ctrl, IParserAccessor).AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControllbldeductible() As HtmlGenericControl
        Dim ctrl As New HtmlGenericControl("label")
        lbldeductible = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "lbldeductible"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "font-weight: bold;")
        CType(ctrl, IParserAccessor).AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControllblcopart() As HtmlGenericControl
        Dim ctrl As New HtmlGenericControl("label")
        lblcopart = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "lblcopart"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "font-weight: bold;")
        CType(ctrl, IParserAccessor).AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControllbllimit() As HtmlGenericControl
        Dim ctrl As New HtmlGenericControl("label")
        lbllimit = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "lbllimit"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "font-weight: bold;")
        CType(ctrl, IParserAccessor).AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControllblconsultation() As HtmlGenericControl
        Dim ctrl As New HtmlGenericControl("label")
        lblconsultation = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "lblconsultation"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "font-weight: bold;")
        CType(ctrl, IParserAccessor).AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
        Return ctrl
    End Function

    ''' <summary>
    ''' Last label in the set, lblpharmacy, built the same way as lblinsdate.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControllblpharmacy() As HtmlGenericControl
        Dim ctrl As New HtmlGenericControl("label")
        lblpharmacy = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "lblpharmacy"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "font-weight: bold;")
        CType(ctrl, IParserAccessor).AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
        Return ctrl
    End Function

    ''' <summary>
    ''' Adds one block of static markup to parentControl. The text is read from the page's embedded
    ''' string resource at a fixed position and length rather than written inline.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control366(parentControl As Control)
        ' Every Control implements IParserAccessor, so this widening assignment always succeeds
        ' for a non-null argument.
        Dim parser As IParserAccessor = parentControl
        ' The final True tells CreateResourceBasedLiteralControl that the resource span holds
        ' ASCII-only text.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(73864, 942, True))
    End Sub

    ''' <summary>
    ''' Builds the literal that opens a repeater row. It renders static string 0, then the bound
    ''' PT_NO value, then static string 1. For a PT_NO of "P123" the output is the body, tr and
    ''' opening td class="TAL" tags, then P123, then indentation.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control368() As DataBoundLiteralControl
        ' The arguments reserve two static strings and one data-bound slot. Rendering alternates
        ' static and bound parts starting with a static one, so the trailing static string follows
        ' the single bound value.
        Dim ctrl As New DataBoundLiteralControl(2, 1)
        ctrl.TemplateControl = Me
        ctrl.SetStaticString(0, vbCrLf & "                                <body>" & vbCrLf & "                                    <tr>" & vbCrLf & "                                        <td class=""TAL"">" & vbCrLf & "                                            ")
        ctrl.SetStaticString(1, vbCrLf & "                                             ")
        ' The bound slot stays empty until DataBinding fires, which happens when the containing
        ' repeater item is data-bound.
        AddHandler ctrl.DataBinding, AddressOf __DataBind__control368
        Return ctrl
    End Function

    ''' <summary>
    ''' Fills the literal's only bound slot from the current row's PT_NO column.
    ''' </summary>
    Public Sub __DataBind__control368(sender As Object, e As EventArgs)
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        ' The literal must sit inside a Repeater item template; a BindingContainer of any other
        ' type makes this CType throw InvalidCastException.
        Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        ' DataItem is typed Object, so the ("PT_NO") index is resolved late-bound at run time, for
        ' example against a DataRowView. Convert.ToString turns Nothing or DBNull into an empty
        ' string.
        target.SetDataBoundString(0, Convert.ToString(container.DataItem("PT_NO"), CultureInfo.CurrentCulture))
    End Sub

    ''' <summary>
    ''' Builds the hidden input hidAdd1. Its value is set per repeater row from PTC_LOADD1 when that
    ''' row data-binds.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control369() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ' RepeaterItem is a naming container, so each row's hidAdd1 gets a distinct client ID even
        ' though every row uses the same ID string.
        ctrl.ID = "hidAdd1"
        AddHandler ctrl.DataBinding, AddressOf __DataBinding__control369
        Return ctrl
    End Function

    ''' <summary>
    ''' Copies PTC_LOADD1 from the bound row into the hidden field's value; a null or DBNull column
    ''' yields an empty value.
    ''' </summary>
    Public Sub __DataBinding__control369(sender As Object, e As EventArgs)
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        target.Value = Convert.ToString(container.DataItem("PTC_LOADD1"), CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Second of the four hidden fields hidAdd1 to hidAdd4. Each is built the same way and differs
    ''' only in its ID and the PTC_LOADD column it reads.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control370() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidAdd2"
        AddHandler ctrl.DataBinding, AddressOf __DataBinding__control370
        Return ctrl
    End Function

    ''' <summary>
    ''' Same as the hidAdd1 handler, reading PTC_LOADD2; the same RepeaterItem requirement on
    ''' BindingContainer applies.
    ''' </summary>
    Public Sub __DataBinding__control370(sender As Object, e As EventArgs)
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        target.Value = Convert.ToString(container.DataItem("PTC_LOADD2"), CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Third address field, hidAdd3, fed from PTC_LOADD3.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control371() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidAdd3"
        AddHandler ctrl.DataBinding, AddressOf __DataBinding__control371
        Return ctrl
    End Function

    Public Sub __DataBinding__control371(sender As Object, e As EventArgs)
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        target.Value = Convert.ToString(container.DataItem("PTC_LOADD3"), CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Fourth address field, hidAdd4, fed from PTC_LOADD4.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control372() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidAdd4"
        AddHandler ctrl.DataBinding, AddressOf __DataBinding__control372
        Return ctrl
    End Function

    Public Sub __DataBinding__control372(sender As Object, e As EventArgs)
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        target.Value = Convert.ToString(container.DataItem("PTC_LOADD4"), CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Hidden field hidPhone, whose value comes from PTC_LOPHONE at row data-binding.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control373() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidPhone"
        AddHandler ctrl.DataBinding, AddressOf __DataBinding__control373
        Return ctrl
    End Function

    ''' <summary>
    ''' Writes PTC_LOPHONE into hidPhone. Because the value is held in a hidden input, it renders
    ''' into the row's markup without being shown on screen.
    ''' </summary>
    Public Sub __DataBinding__control373(sender As Object, e As EventArgs)
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        target.Value = Convert.ToString(container.DataItem("PTC_LOPHONE"), CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Hidden field hidPIN, whose value comes from PTC_LOPIN at row data-binding.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control374() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidPIN"
        AddHandler ctrl.DataBinding, AddressOf __DataBinding__control374
        Return ctrl
    End Function

    ''' <summary>
    ''' Writes PTC_LOPIN into hidPIN, with the same empty-string result for null data as the other
    ''' hidden fields.
    ''' </summary>
    Public Sub __DataBinding__control374(sender As Object, e As EventArgs)
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        target.Value = Convert.ToString(container.DataItem("PTC_LOPIN"), CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Builds the literal that finishes the row, with five static strings and four bound slots. It
    ''' renders static 0, bound 0, static 1, bound 1, static 2, bound 2, static 3, bound 3, static
    ''' 4. Bound values 0 and 3 each fill a TAL cell alone, while values 1 and 2 share one cell.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control375() As DataBoundLiteralControl
        ' Five static strings and four bound slots keep the alternation consistent: one more
        ' static part than bound parts, so markup both starts and ends the output.
        Dim ctrl As New DataBoundLiteralControl(5, 4)
        ctrl.TemplateControl = Me
        ' Closes the cell holding PT_NO and the hidden inputs, then opens the next TAL cell for
        ' bound value 0.
        ctrl.SetStaticString(0, vbCrLf & "                                        </td>" & vbCrLf & "                                        <td class=""TAL"">" & vbCrLf & "                                            ")
        ctrl.SetStaticString(1, vbCrLf & "                                        </td>" & vbCrLf & "                                        <td class=""TAL"">" & vbCrLf & "                                            ")
        ' Contains only whitespace, separating bound values 1 and 2 inside the same cell.
        ctrl.SetStaticString(2, vbCrLf & "                                            ")
        ctrl.SetStaticString(3, vbCrLf & "                                        </td>" & vbCrLf & "                                        <td class=""TAL"">" & vbCrLf & "                                            ")
        ' Closes the last cell, the row and the body element opened by the control368 literal, so
        ' the two literals render as a matching pair around the hidden inputs.
        ctrl.SetStaticString(4, vbCrLf & "                                        </td>" & vbCrLf & "                                    </tr>" & vbCrLf & "                                </body>" & vbCrLf & "                            ")
        ' Wires the handler that fills the four bound slots; until DataBinding fires, those slots
        ' render empty.
        AddHandler ctrl.DataBinding, AddressOf __DataBind__control375
        Return ctrl
    End Function
End Class
End Namespace
