Namespace ASP
Partial Public Class op_registration_aspx
    Inherits Global.Registration

    '''<summary>
    '''__BuildControllblprioritytokn control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControllblprioritytokn() As System.Web.UI.HtmlControls.HtmlGenericControl

        Dim __ctrl As System.Web.UI.HtmlControls.HtmlGenericControl

        __ctrl = New System.Web.UI.HtmlControls.HtmlGenericControl("label")
        ' The field is set before the attributes and ID are assigned. It holds the same object, so
        ' those later assignments are also visible through the field.
        Me.lblprioritytokn = __ctrl
        ' Setting TemplateControl to the page ties this control to the page for template and
        ' relative path resolution, the same way a control parsed from markup is tied.
        __ctrl.TemplateControl = Me
        ' visibility:hidden hides the label but keeps its layout space. With float:right it still
        ' reserves room at the right edge, so making it visible later does not shift the content
        ' around it.
        __ctrl.Attributes("style") = "font-family: inherit;color: #353434;visibility: hidden;float:right"
        ' The ID lets page code and FindControl locate this label by name, in addition to the page
        ' field set above.
        __ctrl.ID = "lblprioritytokn"
        ' Returning the control does not put it in the control tree; the caller decides where it
        ' is placed.
        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControllblmsgsearch control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControllblmsgsearch() As System.Web.UI.HtmlControls.HtmlGenericControl

        Dim __ctrl As System.Web.UI.HtmlControls.HtmlGenericControl

        ' Like lblprioritytokn, this label is stored in a page field and starts with
        ' visibility:hidden, so it keeps its space on the page until it is made visible.
        __ctrl = New System.Web.UI.HtmlControls.HtmlGenericControl("label")
        Me.lblmsgsearch = __ctrl
        __ctrl.TemplateControl = Me
        __ctrl.Attributes("style") = "font-family: inherit;color: #353434;visibility: hidden;"
        __ctrl.ID = "lblmsgsearch"

        ' Adding through IParserAccessor appends the child as if it had been parsed from markup.
        ' For an HtmlGenericControl this puts it in the Controls collection, so it renders between
        ' the opening and closing label tags.
        Dim __parser As System.Web.UI.IParserAccessor = __ctrl
        ' The keyboard hint text is a plain LiteralControl. It is fixed when the control is built
        ' and data binding does not touch it.
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl("F8:Patient Editing  F6:Patient Search  F3:Discharge Details"))

        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control40 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control40() As System.Web.UI.DataBoundLiteralControl

        ' Produces the header row of the registration table as one DataBoundLiteralControl. Three
        ' fixed HTML fragments are interleaved with two values filled at bind time, and they
        ' render in the order static 0, bound 0, static 1, bound 1, static 2. The two bound values
        ' become the style attributes of the Tax and Tax Amt header cells.
        Dim __ctrl As System.Web.UI.DataBoundLiteralControl

        ' The constructor sizes the slot arrays at 3 static and 2 bound. The indices used below, 0
        ' to 2 for static and 0 to 1 for bound, must stay within these counts or the setters fail.
        __ctrl = New System.Web.UI.DataBoundLiteralControl(3, 2)
        ' The header literal gets TemplateControl set to the page; the per-row literals built
        ' later in this class do not set it.
        __ctrl.TemplateControl = Me
        ' This fragment ends inside an open single-quoted attribute, style=', so the first bound
        ' value becomes the Tax header's style and static 1 closes it with '>. A bound value
        ' containing a single quote would end the attribute early and break the markup.
        __ctrl.SetStaticString(0, ControlChars.CrLf + "                                                    <table id=""tblRegistriondata"" class=""CommonTable"" cellpadding=""0"" cellspacing=""0"" style=""border: none; width: 100% !important;"">" + ControlChars.CrLf + "                                                        <tr>" + ControlChars.CrLf + "                                                            <th style=""width: 2%; text-align: left;"">" + ControlChars.CrLf + "                                                                <b>Sl#</b>" + ControlChars.CrLf + "                                                            </th>" + ControlChars.CrLf + "                                                            <th style=""width: 10%;text-align: left;"">" + ControlChars.CrLf + "                                                                <b>Department</b>" + ControlChars.CrLf + "                                                            </th>" + ControlChars.CrLf + "                                                            <th style=""width: 10%;text-align: left;"">" + ControlChars.CrLf + "                                                                <b>Doctor</b>" + ControlChars.CrLf + "                                                            </th>" + ControlChars.CrLf + "                                                            <th style=""width: 10%; text-align: left;"">" + ControlChars.CrLf + "                                                                <b>Session</b>" + ControlChars.CrLf + "                                                            </th>" + ControlChars.CrLf + "                                                            <th style=""width: 10%; text-align: left;"">" + ControlChars.CrLf + "                                                                <b>Consulting Room</b>" + ControlChars.CrLf + "                                                            </th>" + ControlChars.CrLf + "                                                            <th style=""width: 9%; text-align: right;"">" + ControlChars.CrLf + "                                                                <b>Time/Token</b>" + ControlChars.CrLf + "                                                            </th>" + ControlChars.CrLf + "                                                            <th style=""width: 8%; text-align: right;"">" + ControlChars.CrLf + "                                                                <b>Consult Fee</b>" + ControlChars.CrLf + "                                                            </th>" + ControlChars.CrLf + "                                                            <th style=""width: 8%; text-align: right;"">" + ControlChars.CrLf + "                                                                <b>App. Fee</b>" + ControlChars.CrLf + "                                                            </th>" + ControlChars.CrLf + "                                                            <th style=""width: 8%; text-align: right;"">" + ControlChars.CrLf + "                                                                <b>Special Fee</b>" + ControlChars.CrLf + "                                                            </th>" + ControlChars.CrLf + "                                                            <th style=""width: 10%; text-align: right;padding-right:10px;"">" + ControlChars.CrLf + "                                                                <b>Amount</b>" + ControlChars.CrLf + "                                                            </th>                                                             " + ControlChars.CrLf + "                                                            <th style='")
        ' Same pattern again: this fragment closes the Tax header cell, then opens the style
        ' attribute of the Tax Amt header for bound slot 1.
        __ctrl.SetStaticString(1, "'>" + ControlChars.CrLf + "                                                                <b>Tax</b>" + ControlChars.CrLf + "                                                            </th>" + ControlChars.CrLf + "                                                            <th style='")
        ' Finishes the header row with two unlabeled cells and the Apply Disc. cell, then closes
        ' the row. The table element opened in static 0 is left open by this fragment.
        __ctrl.SetStaticString(2, "'>" + ControlChars.CrLf + "                                                                <b>Tax Amt</b>" + ControlChars.CrLf + "                                                            </th>" + ControlChars.CrLf + "                                                            <th style=""width: 5%; text-align: right;""></th>" + ControlChars.CrLf + "                                                            <th style=""width: 5%; text-align: right;""></th>" + ControlChars.CrLf + "                                                            <th style=""width: 5%; text-align: right;"">" + ControlChars.CrLf + "                                                                <b>Apply Disc.</b>" + ControlChars.CrLf + "                                                            </th>" + ControlChars.CrLf + "                                                        </tr>" + ControlChars.CrLf + "                                                ")
        ' The bound strings are filled only when DataBind reaches this control and raises
        ' DataBinding. If the control renders before that, both style attributes come out empty
        ' and both tax headers show with default styling.
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control40
        Return __ctrl
    End Function

    ''' <summary>
    ''' Sets the style of the two tax header cells from the page's hdnMHCGST field. When its Value
    ''' equals "N", both columns are hidden with display:none; otherwise Tax gets a 10% left-aligned
    ''' width and Tax Amt a 5% right-aligned width. Example: Value "N" gives "display:none" and
    ''' "display:none;", while "Y" or an empty string gives the two width styles, so the columns
    ''' show for anything other than "N".
    ''' </summary>
    Public Sub __DataBind__control40(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim __ctrl As System.Web.UI.DataBoundLiteralControl
        ' sender is the literal that raised DataBinding, so the handler works on whichever
        ' instance is being bound rather than on a stored field.
        __ctrl = CType(sender, System.Web.UI.DataBoundLiteralControl)
        ' The cast requires the control's binding container to be a RepeaterItem, so this literal
        ' must sit inside a Repeater template. Anywhere else CType raises an InvalidCastException
        ' before any string is set.
        Container = CType(__ctrl.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' IIf evaluates both branch values before choosing one. That costs nothing here because
        ' both are constants; Convert.ToString then turns the chosen Object back into a String.
        __ctrl.SetDataBoundString(0, System.Convert.ToString(IIf((hdnMHCGST.Value = "N"), "display:none", "width: 10%; text-align: left;"), System.Globalization.CultureInfo.CurrentCulture))
        ' Slot 1 carries the Tax Amt header style. Its hidden form ends with a semicolon while
        ' slot 0's does not; both are valid CSS.
        __ctrl.SetDataBoundString(1, System.Convert.ToString(IIf((hdnMHCGST.Value = "N"), "display:none;", "width: 5%; text-align: right;"), System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    '''<summary>
    '''__BuildControl__control39 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control39(ByVal __ctrl As System.Web.UI.Control)

        ' Fills a container supplied by the caller instead of returning a new control. Its only
        ' child is the header literal from __BuildControl__control40, so every container passed
        ' here renders the full header row and takes part in that literal's data binding.
        Dim __parser As System.Web.UI.IParserAccessor = __ctrl
        __parser.AddParsedSubObject(Me.__BuildControl__control40())

    End Sub

    '''<summary>
    '''__BuildControl__control45 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control45() As System.Web.UI.DataBoundLiteralControl

        ' Wraps the Slno value for one repeater row in line-break-and-indent whitespace, rendered
        ' as static 0, the bound value, then static 1. Unlike the header literal, it does not set
        ' TemplateControl.
        Dim __ctrl As System.Web.UI.DataBoundLiteralControl

        __ctrl = New System.Web.UI.DataBoundLiteralControl(2, 1)
        __ctrl.SetStaticString(0, ControlChars.CrLf + "                                                            ")
        __ctrl.SetStaticString(1, ControlChars.CrLf + "                                                        ")
        ' Without this handler the bound slot stays empty, and the cell renders only whitespace.
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control45
        Return __ctrl
    End Function

    ''' <summary>
    ''' Reads Slno from the row's DataItem through late-bound default indexing. This works for any
    ''' data item whose default member takes a column name, such as a DataRowView. A column missing
    ''' from the item raises an error at bind time, not at build time.
    ''' </summary>
    Public Sub __DataBind__control45(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim __ctrl As System.Web.UI.DataBoundLiteralControl
        __ctrl = CType(sender, System.Web.UI.DataBoundLiteralControl)
        Container = CType(__ctrl.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' Convert.ToString returns an empty string for DBNull and Nothing, so a null serial number
        ' gives an empty cell rather than an error. Numbers follow the current culture: for
        ' example, 1234.5 renders as "1234,5" under a culture that uses a decimal comma.
        __ctrl.SetDataBoundString(0, System.Convert.ToString(Container.DataItem("Slno"), System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    '''<summary>
    '''__BuildControl__control44 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control44() As System.Web.UI.HtmlControls.HtmlTableCell

        ' Wraps the serial number literal in a td cell 5% wide. The matching Sl# header is
        ' declared 2% wide, and the table layout settles the real column width from both.
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlTableCell

        __ctrl = New System.Web.UI.HtmlControls.HtmlTableCell("td")
        ' The style string goes into the Attributes collection exactly as written, and
        ' HtmlTableCell renders it on the td element.
        __ctrl.Attributes("style") = "width: 5%;"

        Dim __ctrl1 As System.Web.UI.DataBoundLiteralControl = Me.__BuildControl__control45()
        ' No ID is set on this cell, so it cannot be found by ID; its content comes only from the
        ' bound literal child.
        Dim __parser As System.Web.UI.IParserAccessor = __ctrl
        __parser.AddParsedSubObject(__ctrl1)

        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control47 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control47() As System.Web.UI.DataBoundLiteralControl

        ' Same whitespace, value, whitespace layout as the Slno literal, here for the Department
        ' column.
        Dim __ctrl As System.Web.UI.DataBoundLiteralControl

        __ctrl = New System.Web.UI.DataBoundLiteralControl(2, 1)
        __ctrl.SetStaticString(0, ControlChars.CrLf + "                                                            ")
        __ctrl.SetStaticString(1, ControlChars.CrLf + "                                                        ")
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control47
        Return __ctrl
    End Function

    Public Sub __DataBind__control47(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim __ctrl As System.Web.UI.DataBoundLiteralControl
        __ctrl = CType(sender, System.Web.UI.DataBoundLiteralControl)
        Container = CType(__ctrl.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' Department goes through the same null and culture handling as Slno: DBNull gives an
        ' empty string, and a missing column fails at bind time.
        __ctrl.SetDataBoundString(0, System.Convert.ToString(Container.DataItem("Department"), System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    '''<summary>
    '''__BuildControl__control46 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control46() As System.Web.UI.HtmlControls.HtmlTableCell

        ' The Department cell takes class fixedtable and sets no inline width, unlike the Slno
        ' cell. Its sizing is left to that class and to the 10% Department header.
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlTableCell

        __ctrl = New System.Web.UI.HtmlControls.HtmlTableCell("td")
        __ctrl.Attributes("class") = "fixedtable"

        Dim __ctrl1 As System.Web.UI.DataBoundLiteralControl = Me.__BuildControl__control47()
        Dim __parser As System.Web.UI.IParserAccessor = __ctrl
        __parser.AddParsedSubObject(__ctrl1)

        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control49 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control49() As System.Web.UI.DataBoundLiteralControl

        ' Doctor literal, built on the same two-static, one-bound pattern as the other text
        ' columns in this row.
        Dim __ctrl As System.Web.UI.DataBoundLiteralControl

        __ctrl = New System.Web.UI.DataBoundLiteralControl(2, 1)
        __ctrl.SetStaticString(0, ControlChars.CrLf + "                                                            ")
        __ctrl.SetStaticString(1, ControlChars.CrLf + "                                                        ")
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control49
        Return __ctrl
    End Function

    Public Sub __DataBind__control49(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim __ctrl As System.Web.UI.DataBoundLiteralControl
        __ctrl = CType(sender, System.Web.UI.DataBoundLiteralControl)
        Container = CType(__ctrl.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' The Doctor value is written as text. A null value yields an empty cell.
        __ctrl.SetDataBoundString(0, System.Convert.ToString(Container.DataItem("Doctor"), System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    '''<summary>
    '''__BuildControl__control48 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control48() As System.Web.UI.HtmlControls.HtmlTableCell

        ' The Doctor cell is set up the same way as the Department cell: class fixedtable with no
        ' inline width.
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlTableCell

        __ctrl = New System.Web.UI.HtmlControls.HtmlTableCell("td")
        __ctrl.Attributes("class") = "fixedtable"

        Dim __ctrl1 As System.Web.UI.DataBoundLiteralControl = Me.__BuildControl__control49()
        Dim __parser As System.Web.UI.IParserAccessor = __ctrl
        __parser.AddParsedSubObject(__ctrl1)

        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control51 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control51() As System.Web.UI.DataBoundLiteralControl

        ' Session literal, again with surrounding whitespace and a single bound slot.
        Dim __ctrl As System.Web.UI.DataBoundLiteralControl

        __ctrl = New System.Web.UI.DataBoundLiteralControl(2, 1)
        __ctrl.SetStaticString(0, ControlChars.CrLf + "                                                            ")
        __ctrl.SetStaticString(1, ControlChars.CrLf + "                                                        ")
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control51
        Return __ctrl
    End Function

    Public Sub __DataBind__control51(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim __ctrl As System.Web.UI.DataBoundLiteralControl
        __ctrl = CType(sender, System.Web.UI.DataBoundLiteralControl)
        Container = CType(__ctrl.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' Session is read from the current row; a value of another type is formatted with the
        ' current culture.
        __ctrl.SetDataBoundString(0, System.Convert.ToString(Container.DataItem("Session"), System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    '''<summary>
    '''__BuildControl__control50 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control50() As System.Web.UI.HtmlControls.HtmlTableCell

        ' The Session cell combines an inline 9% width with class fixedtable. Under the CSS
        ' cascade, the inline width takes precedence over a non-important width from the class.
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlTableCell

        __ctrl = New System.Web.UI.HtmlControls.HtmlTableCell("td")
        __ctrl.Attributes("style") = "width: 9%;"
        __ctrl.Attributes("class") = "fixedtable"

        Dim __ctrl1 As System.Web.UI.DataBoundLiteralControl = Me.__BuildControl__control51()
        Dim __parser As System.Web.UI.IParserAccessor = __ctrl
        __parser.AddParsedSubObject(__ctrl1)

        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control53 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control53() As System.Web.UI.DataBoundLiteralControl

        Dim __ctrl As System.Web.UI.DataBoundLiteralControl

        __ctrl = New System.Web.UI.DataBoundLiteralControl(2, 1)
        __ctrl.SetStaticString(0, ControlChars.CrLf + "                                                            ")
        __ctrl.SetStaticString(1, ControlChars.CrLf + "                                                        ")
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control53
        Return __ctrl
    End Function

    ''' <summary>
    ''' Consulting room column, bound the same way as the other per-row text cells.
    ''' </summary>
    Public Sub __DataBind__control53(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim __ctrl As System.Web.UI.DataBoundLiteralControl
        __ctrl = CType(sender, System.Web.UI.DataBoundLiteralControl)
        Container = CType(__ctrl.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' The column name here is ConsultingRoom, with no space, while the header text reads
        ' Consulting Room; the data item must expose exactly this name.
        __ctrl.SetDataBoundString(0, System.Convert.ToString(Container.DataItem("ConsultingRoom"), System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    '''<summary>
    '''__BuildControl__control52 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control52() As System.Web.UI.HtmlControls.HtmlTableCell

        ' This cell uses the same 9% inline width and fixedtable class as the Session cell, while
        ' its header declares 10%.
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlTableCell

        __ctrl = New System.Web.UI.HtmlControls.HtmlTableCell("td")
        __ctrl.Attributes("style") = "width: 9%;"
        __ctrl.Attributes("class") = "fixedtable"

        Dim __ctrl1 As System.Web.UI.DataBoundLiteralControl = Me.__BuildControl__control53()
        Dim __parser As System.Web.UI.IParserAccessor = __ctrl
        __parser.AddParsedSubObject(__ctrl1)

        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control55 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control55() As System.Web.UI.DataBoundLiteralControl

        ' Time or token literal, bound the same way as the other per-row text cells.
        Dim __ctrl As System.Web.UI.DataBoundLiteralControl

        __ctrl = New System.Web.UI.DataBoundLiteralControl(2, 1)
        __ctrl.SetStaticString(0, ControlChars.CrLf + "                                                            ")
        __ctrl.SetStaticString(1, ControlChars.CrLf + "                                                        ")
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control55
        Return __ctrl
    End Function

    Public Sub __DataBind__control55(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim __ctrl As System.Web.UI.DataBoundLiteralControl
        __ctrl = CType(sender, System.Web.UI.DataBoundLiteralControl)
        Container = CType(__ctrl.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' TimeOrToken is shown as it comes from the row. A DateTime value would be formatted in
        ' the current culture's general date and time pattern by Convert.ToString.
        __ctrl.SetDataBoundString(0, System.Convert.ToString(Container.DataItem("TimeOrToken"), System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    '''<summary>
    '''__BuildControl__control54 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control54() As System.Web.UI.HtmlControls.HtmlTableCell

        ' This cell is right-aligned to match the right-aligned Time/Token header, and it has no
        ' fixedtable class.
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlTableCell

        __ctrl = New System.Web.UI.HtmlControls.HtmlTableCell("td")
        __ctrl.Attributes("style") = "width: 9%; text-align: right;"

        Dim __ctrl1 As System.Web.UI.DataBoundLiteralControl = Me.__BuildControl__control55()
        Dim __parser As System.Web.UI.IParserAccessor = __ctrl
        __parser.AddParsedSubObject(__ctrl1)

        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control58 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control58() As System.Web.UI.DataBoundLiteralControl

        ' One static slot and one bound slot, and only the bound slot is set. The control
        ' therefore renders just the ConsultFee value with no surrounding whitespace, which makes
        ' it the whole text of the label it sits in.
        Dim __ctrl As System.Web.UI.DataBoundLiteralControl

        __ctrl = New System.Web.UI.DataBoundLiteralControl(1, 1)
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control58
        Return __ctrl
    End Function

    Public Sub __DataBind__control58(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim __ctrl As System.Web.UI.DataBoundLiteralControl
        __ctrl = CType(sender, System.Web.UI.DataBoundLiteralControl)
        Container = CType(__ctrl.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' ConsultFee becomes the label's only content. A DBNull fee leaves the label empty, and a
        ' decimal fee follows the current culture's separators.
        __ctrl.SetDataBoundString(0, System.Convert.ToString(Container.DataItem("ConsultFee"), System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    '''<summary>
    '''__BuildControl__control57 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control57() As System.Web.UI.HtmlControls.HtmlGenericControl

        ' Builds the per-row consult fee label. Its siblings' bindings require a RepeaterItem
        ' container, so each row gets its own txtrptconsultfee; RepeaterItem is a naming
        ' container, so FindControl on a given item returns that item's label. The label is not
        ' stored in a page field, because there is one per row.
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlGenericControl

        __ctrl = New System.Web.UI.HtmlControls.HtmlGenericControl("label")
        __ctrl.ID = "txtrptconsultfee"
        ' The class disclabel is the only styling the label carries, and the same class is applied
        ' to the label in every row.
        __ctrl.Attributes("class") = "disclabel"

        Dim __ctrl1 As System.Web.UI.DataBoundLiteralControl = Me.__BuildControl__control58()
        Dim __parser As System.Web.UI.IParserAccessor = __ctrl
        __parser.AddParsedSubObject(__ctrl1)

        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control59 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control59() As System.Web.UI.HtmlControls.HtmlInputHidden

        ' Builds the hidden input hidconsultfeedis, one per row, placed next to the fee label in
        ' the same cell. Its value comes from the row's ConDisAmount column at bind time.
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl.Attributes("type") = "hidden"
        __ctrl.ID = "hidconsultfeedis"
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control59
        Return __ctrl

    End Function

    ''' <summary>
    ''' Sets Value, not a raw attribute. HtmlInputHidden renders Value as its value attribute, and
    ''' after a postback it reloads Value from the posted form field, so a change made in the
    ''' browser reaches the server on this control.
    ''' </summary>
    Public Sub __DataBinding__control59(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(__ctrl.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' A null ConDisAmount becomes an empty string, and a missing column stops binding with an
        ' error. Numeric amounts follow the current culture, so a decimal separator may be a
        ' comma.
        __ctrl.Value = System.Convert.ToString(Container.DataItem("ConDisAmount"), System.Globalization.CultureInfo.CurrentCulture)

    End Sub

    '''<summary>
    '''__BuildControl__control60 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control60() As System.Web.UI.HtmlControls.HtmlInputHidden

        ' Hidden input hidconsultfeedisp, filled from the ConDisPerc column, sits in the same row
        ' cell as the fee label.
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl.Attributes("type") = "hidden"
        __ctrl.ID = "hidconsultfeedisp"
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control60
        Return __ctrl

    End Function

    Public Sub __DataBinding__control60(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(__ctrl.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' The percentage is stored as text. For example, 12.5 is stored as "12.5" or "12,5",
        ' depending on the current culture.
        __ctrl.Value = System.Convert.ToString(Container.DataItem("ConDisPerc"), System.Globalization.CultureInfo.CurrentCulture)

    End Sub

    '''<summary>
    '''__BuildControl__control61 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control61() As System.Web.UI.HtmlControls.HtmlInputHidden

        ' Hidden input hidconsdacode, filled from the condacode column, is one more per-row value
        ' carried next to the fee label.
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl.Attributes("type") = "hidden"
        __ctrl.ID = "hidconsdacode"
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control61
        Return __ctrl

    End Function

    Public Sub __DataBinding__control61(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(__ctrl.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' Whatever the column holds is stored in its string form; DBNull yields an empty value.
        __ctrl.Value = System.Convert.ToString(Container.DataItem("condacode"), System.Globalization.CultureInfo.CurrentCulture)

    End Sub

    '''<summary>
    '''__BuildControl__control62 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control62() As System.Web.UI.HtmlControls.HtmlInputHidden

        ' Hidden input hidconsdccode, filled from the condccode column, follows the same per-row
        ' pattern.
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl.Attributes("type") = "hidden"
        __ctrl.ID = "hidconsdccode"
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control62
        Return __ctrl

    End Function

    Public Sub __DataBinding__control62(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(__ctrl.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        __ctrl.Value = System.Convert.ToString(Container.DataItem("condccode"), System.Globalization.CultureInfo.CurrentCulture)

    End Sub

    '''<summary>
    '''__BuildControl__control63 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control63() As System.Web.UI.HtmlControls.HtmlInputHidden

        ' The input's ID is hidFeesFlag, but its value comes from the VstFees column; trace data
        ' through the column name, not the ID.
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl.Attributes("type") = "hidden"
        __ctrl.ID = "hidFeesFlag"
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control63
        Return __ctrl

    End Function

    Public Sub __DataBinding__control63(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(__ctrl.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' VstFees is converted with the current culture like the other columns, so a numeric value
        ' may use a culture-specific decimal separator.
        __ctrl.Value = System.Convert.ToString(Container.DataItem("VstFees"), System.Globalization.CultureInfo.CurrentCulture)

    End Sub

    '''<summary>
    '''__BuildControl__control64 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control64() As System.Web.UI.HtmlControls.HtmlInputHidden

        ' Hidden input hidFirstConFeeType takes its value from the VSC_CONFEE_RENEWED column.
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl.Attributes("type") = "hidden"
        __ctrl.ID = "hidFirstConFeeType"
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control64
        Return __ctrl

    End Function

    Public Sub __DataBinding__control64(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(__ctrl.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' If the column holds a Boolean, Convert.ToString writes "True" or "False", whatever the
        ' culture.
        __ctrl.Value = System.Convert.ToString(Container.DataItem("VSC_CONFEE_RENEWED"), System.Globalization.CultureInfo.CurrentCulture)

    End Sub

    '''<summary>
    '''__BuildControl__control56 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control56() As System.Web.UI.HtmlControls.HtmlTableCell

        ' Assembles the consult fee cell: the fee label followed by six hidden inputs, separated
        ' by whitespace literals. Children render in the order they are added. Each call builds
        ' new instances, so each repeater item gets its own set, and DataBind on the item fills
        ' all seven from that item's row.
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlTableCell

        __ctrl = New System.Web.UI.HtmlControls.HtmlTableCell("td")
        __ctrl.Attributes("style") = "width: 9%; text-align: right;"

        Dim __parser As System.Web.UI.IParserAccessor = __ctrl
        ' The whitespace literals keep the markup's line breaks and indentation; removing them
        ' changes only the whitespace in the rendered HTML.
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(ControlChars.CrLf + "                                                            "))
        ' The label comes first, so the fee text is the cell's visible content; the hidden inputs
        ' after it take no space.
        Dim __ctrl1 As System.Web.UI.HtmlControls.HtmlGenericControl = Me.__BuildControl__control57()
        __parser.AddParsedSubObject(__ctrl1)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(ControlChars.CrLf + "                                                            "))
        Dim __ctrl2 As System.Web.UI.HtmlControls.HtmlInputHidden = Me.__BuildControl__control59()
        __parser.AddParsedSubObject(__ctrl2)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(ControlChars.CrLf + "                                                            "))
        Dim __ctrl3 As System.Web.UI.HtmlControls.HtmlInputHidden = Me.__BuildControl__control60()
        __parser.AddParsedSubObject(__ctrl3)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(ControlChars.CrLf + "                                                            "))
        Dim __ctrl4 As System.Web.UI.HtmlControls.HtmlInputHidden = Me.__BuildControl__control61()
        __parser.AddParsedSubObject(__ctrl4)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(ControlChars.CrLf + "                                                            "))
        Dim __ctrl5 As System.Web.UI.HtmlControls.HtmlInputHidden = Me.__BuildControl__control62()
        __parser.AddParsedSubObject(__ctrl5)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(ControlChars.CrLf + "                                                            "))
        ' hidFeesFlag and hidFirstConFeeType are added last. Reordering the hidden inputs changes
        ' only the order of form fields in the HTML, not their values.
        Dim __ctrl6 As System.Web.UI.HtmlControls.HtmlInputHidden = Me.__BuildControl__control63()
        __parser.AddParsedSubObject(__ctrl6)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(ControlChars.CrLf + "                                                            "))
        Dim __ctrl7 As System.Web.UI.HtmlControls.HtmlInputHidden = Me.__BuildControl__control64()
        __parser.AddParsedSubObject(__ctrl7)
        ' The final literal has a shorter indent, matching where the closing td tag falls in the
        ' rendered markup.
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(ControlChars.CrLf + "                                                        "))
        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control67 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control67() As System.Web.UI.DataBoundLiteralControl

        ' Like the ConsultFee literal, this one has a single static slot that is never set and one
        ' bound slot. It renders only the value written by __DataBind__control67 when data binding
        ' runs.
        Dim __ctrl As System.Web.UI.DataBoundLiteralControl

        __ctrl = New System.Web.UI.DataBoundLiteralControl(1, 1)
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control67
        Return __ctrl
    End Function

End Class
End Namespace
