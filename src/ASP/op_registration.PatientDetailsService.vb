Option Explicit On


Namespace ASP
Partial Public Class op_registration_aspx
    Inherits Global.Registration

    '''<summary>
    '''rptPatientDetails control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents rptPatientDetails As Global.System.Web.UI.WebControls.Repeater

    '''<summary>
    '''txtaddrss1 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtaddrss1 As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''txtaddrss2 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtaddrss2 As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''txtaddrss3 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtaddrss3 As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''txtaddrss4 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtaddrss4 As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''txtptphone control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtptphone As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''txtptpin control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtptpin As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''rptLastFee control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents rptLastFee As Global.System.Web.UI.WebControls.Repeater

    '''<summary>
    '''txtservic control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtservic As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label1 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''chkstart control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents chkstart As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''btnshow control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents btnshow As Global.System.Web.UI.HtmlControls.HtmlInputButton

    '''<summary>
    '''txtPtName control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtPtName As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''txtaddr1 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtaddr1 As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''txtaddr2 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtaddr2 As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''txtaddr3 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtaddr3 As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''txtaddr4 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtaddr4 As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''txtphone control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtphone As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''txtservpin control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtservpin As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''btnServiceLoad control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents btnServiceLoad As Global.System.Web.UI.HtmlControls.HtmlInputButton

    '''<summary>
    '''hdServicePtno control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hdServicePtno As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    ''' <summary>
    ''' Fills the four data-bound slots of the literal passed as sender with the current row's
    ''' PTD_DATE, SAC_ALIAS, PTC_PTNAME and a sex label. It runs during data binding, once for each
    ''' repeater item, so a row's values reach only that row's own literal instance.
    ''' </summary>
    Public Sub __DataBind__control375(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim item As System.Web.UI.WebControls.RepeaterItem
        ' The cast assumes the handler is attached only to a DataBoundLiteralControl; any other
        ' sender type makes CType throw InvalidCastException.
        Dim target As System.Web.UI.DataBoundLiteralControl = CType(sender, System.Web.UI.DataBoundLiteralControl)
        ' The literal sits directly inside an item template, so its BindingContainer is the
        ' RepeaterItem whose DataItem holds the row. item.DataItem("...") is late-bound indexing,
        ' so each column name must exist in the bound source or the lookup fails at run time.
        item = CType(CObj(target.BindingContainer), System.Web.UI.WebControls.RepeaterItem)
        ' Database text is HTML-encoded before it goes into the markup, so characters such as < or
        ' & in a value show as text rather than tags. Convert.ToString with CurrentCulture means a
        ' date value is formatted by the request thread's culture, so the same date can print
        ' differently under different cultures.
        target.SetDataBoundString(0, System.Web.HttpUtility.HtmlEncode(System.Convert.ToString(item.DataItem("PTD_DATE"), System.Globalization.CultureInfo.CurrentCulture)))
        target.SetDataBoundString(1, System.Web.HttpUtility.HtmlEncode(System.Convert.ToString(item.DataItem("SAC_ALIAS"), System.Globalization.CultureInfo.CurrentCulture)))
        target.SetDataBoundString(2, System.Web.HttpUtility.HtmlEncode(System.Convert.ToString(item.DataItem("PTC_PTNAME"), System.Globalization.CultureInfo.CurrentCulture)))
        ' Only a value equal to "F" gives "Female"; every other value, including an empty string,
        ' falls to "Male". Both results are fixed literals, so this slot is not HTML-encoded. IIf
        ' evaluates both branches, which is harmless here because both are constants.
        target.SetDataBoundString(3, System.Convert.ToString(IIf(item.DataItem("PTC_SEX") = "F", "Female", "Male"), System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    ''' <summary>
    ''' DebuggerNonUserCode makes the debugger step over this builder instead of into it.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control367(ByVal container As System.Web.UI.Control)
        ' Item template for rptPatientDetails. The order of the AddParsedSubObject calls below is
        ' the render order: a leading data-bound literal, six hidden inputs separated by
        ' whitespace literals, then a trailing data-bound literal. Moving a call moves that
        ' markup.
        Dim headLiteral As System.Web.UI.DataBoundLiteralControl = Me.__BuildControl__control368()
        ' The Repeater runs this builder once for each data item, so every row gets new hidden
        ' inputs. RepeaterItem is a naming container, so their rendered ids and names carry a
        ' row-specific prefix and do not collide.
        Dim hidden1, hidden2, hidden3, hidden4, hidden5, hidden6 As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim tailLiteral As System.Web.UI.DataBoundLiteralControl
        Dim parser As System.Web.UI.IParserAccessor = container
        ' Added first so it renders before the hidden inputs of the same row.
        parser.AddParsedSubObject(headLiteral)
        hidden1 = Me.__BuildControl__control369()
        parser.AddParsedSubObject(hidden1)
        ' Whitespace-only literals keep the rendered HTML laid out; removing them changes no
        ' behaviour, only the spacing of the output.
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                             "))
        hidden2 = Me.__BuildControl__control370()
        parser.AddParsedSubObject(hidden2)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                             "))
        hidden3 = Me.__BuildControl__control371()
        parser.AddParsedSubObject(hidden3)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                             "))
        hidden4 = Me.__BuildControl__control372()
        parser.AddParsedSubObject(hidden4)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                             "))
        hidden5 = Me.__BuildControl__control373()
        parser.AddParsedSubObject(hidden5)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                             "))
        hidden6 = Me.__BuildControl__control374()
        parser.AddParsedSubObject(hidden6)
        ' Added last so its data-bound text renders after all six hidden inputs.
        tailLiteral = Me.__BuildControl__control375()
        parser.AddParsedSubObject(tailLiteral)
    End Sub

    ''' <summary>
    ''' Footer template for rptPatientDetails. It renders once, after all items, and emits only
    ''' whitespace and a closing table tag.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control376(ByVal container As System.Web.UI.Control)
        Dim parser As System.Web.UI.IParserAccessor = container
        ' The closing tag has to match a table opened earlier in the repeater's output; changing
        ' the header or items to drop that table would leave this tag unbalanced.
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                </table>" & vbCrLf & "                            "))
    End Sub

    ''' <summary>
    ''' Builds the patient-details repeater and wires its three templates. A Repeater renders the
    ''' header once, the item template once for each bound row and the footer once, and with zero
    ''' rows it still renders header and footer.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlrptPatientDetails() As System.Web.UI.WebControls.Repeater
        Dim ctrl As System.Web.UI.WebControls.Repeater = New System.Web.UI.WebControls.Repeater()
        ' The page field is assigned here, so code-behind using rptPatientDetails (for example to
        ' set DataSource and call DataBind) works on this exact instance.
        Me.rptPatientDetails = ctrl
        ctrl.TemplateControl = Me
        ' CompiledTemplateBuilder wraps a build method as an ITemplate; the Repeater calls that
        ' method each time it instantiates the template, passing the container the controls must
        ' be added to.
        ctrl.HeaderTemplate = New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf Me.__BuildControl__control366))
        ' __BuildControl__control367 is called once for each data row, so the row literals and
        ' hidden inputs inside it are rebuilt for every item.
        ctrl.ItemTemplate = New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf Me.__BuildControl__control367))
        ctrl.FooterTemplate = New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf Me.__BuildControl__control376))
        ' The ID gives the server-side name that FindControl and the rendered client id are
        ' derived from.
        ctrl.ID = "rptPatientDetails"
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds the first address input. The four txtaddrss builders differ only in ID, so a change
    ''' to their shared attributes has to be made in all four.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControltxtaddrss1() As System.Web.UI.HtmlControls.HtmlInputText
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputText = New System.Web.UI.HtmlControls.HtmlInputText()
        Me.txtaddrss1 = ctrl
        ctrl.TemplateControl = Me
        ' type="text" is written directly as a markup attribute through IAttributeAccessor, the
        ' same way as the other raw attributes set below.
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtaddrss1"
        ' MaxLength renders as the maxlength attribute, so the browser stops typing at 40
        ' characters.
        ctrl.MaxLength = 40
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 90%;")
        ' autocomplete="off" asks the browser not to offer previously typed values in this field.
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("autocomplete", "off")
        ctrl.Name = "txtaddrss1"
        ' The NewText class carries this input's visual styling; the width is set separately by
        ' the inline style above.
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "NewText")
        Return ctrl
    End Function

    ''' <summary>
    ''' Second address input; same settings as txtaddrss1 except ID.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControltxtaddrss2() As System.Web.UI.HtmlControls.HtmlInputText
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputText = New System.Web.UI.HtmlControls.HtmlInputText()
        Me.txtaddrss2 = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtaddrss2"
        ctrl.MaxLength = 40
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 90%;")
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("autocomplete", "off")
        ctrl.Name = "txtaddrss2"
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "NewText")
        Return ctrl
    End Function

    ''' <summary>
    ''' Third address input; same settings as txtaddrss1 except ID.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControltxtaddrss3() As System.Web.UI.HtmlControls.HtmlInputText
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputText = New System.Web.UI.HtmlControls.HtmlInputText()
        Me.txtaddrss3 = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtaddrss3"
        ctrl.MaxLength = 40
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 90%;")
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("autocomplete", "off")
        ctrl.Name = "txtaddrss3"
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "NewText")
        Return ctrl
    End Function

    ''' <summary>
    ''' Fourth address input; same settings as txtaddrss1 except ID.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControltxtaddrss4() As System.Web.UI.HtmlControls.HtmlInputText
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputText = New System.Web.UI.HtmlControls.HtmlInputText()
        Me.txtaddrss4 = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtaddrss4"
        ctrl.MaxLength = 40
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 90%;")
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("autocomplete", "off")
        ctrl.Name = "txtaddrss4"
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "NewText")
        Return ctrl
    End Function

    ''' <summary>
    ''' Phone input in the same group as the txtaddrss fields, with the same 40-character limit and
    ''' styling.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControltxtptphone() As System.Web.UI.HtmlControls.HtmlInputText
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputText = New System.Web.UI.HtmlControls.HtmlInputText()
        Me.txtptphone = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtptphone"
        ctrl.MaxLength = 40
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 90%;")
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("autocomplete", "off")
        ctrl.Name = "txtptphone"
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "NewText")
        Return ctrl
    End Function

    ''' <summary>
    ''' txtptpin input in the same group, with the same 40-character limit, styling and autocomplete
    ''' setting as the address fields.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControltxtptpin() As System.Web.UI.HtmlControls.HtmlInputText
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputText = New System.Web.UI.HtmlControls.HtmlInputText()
        Me.txtptpin = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtptpin"
        ctrl.MaxLength = 40
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 90%;")
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("autocomplete", "off")
        ctrl.Name = "txtptpin"
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "NewText")
        Return ctrl
    End Function

    ''' <summary>
    ''' Header template for rptLastFee. It renders once before the rows and adds one block of static
    ''' markup.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control377(ByVal container As System.Web.UI.Control)
        Dim parser As System.Web.UI.IParserAccessor = container
        ' The markup text is read from the page's resource by CreateResourceBasedLiteralControl
        ' rather than written inline; the three arguments must stay matched to that resource,
        ' because a mismatch would render the wrong text.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(74806, 1407, True))
    End Sub

    ''' <summary>
    ''' Builds one rptLastFee row as a single literal whose fixed HTML and per-row values alternate.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control379() As System.Web.UI.DataBoundLiteralControl
        ' The arguments are the static-string count (10) and the data-bound count (9). Output
        ' alternates static 0, bound 0, static 1 and so on up to static 9, so adding a column
        ' means raising both counts and shifting the indices in this function and in
        ' __DataBind__control379 together.
        Dim ctrl As System.Web.UI.DataBoundLiteralControl = New System.Web.UI.DataBoundLiteralControl(10, 9)
        ctrl.TemplateControl = Me
        ' Static string 0 opens the row and the first cell; data-bound slot 0 (the row number)
        ' renders right after it.
        ctrl.SetStaticString(0, vbCrLf & "                            <body>" & vbCrLf & "                                <tr>" & vbCrLf & "                                    <td style=""width: 1%;"">" & vbCrLf & "                                        ")
        ctrl.SetStaticString(1, vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style=""width: 10%;"">" & vbCrLf & "                                        ")
        ctrl.SetStaticString(2, vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style=""width: 5%;"">" & vbCrLf & "                                        ")
        ctrl.SetStaticString(3, vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style=""width: 25%;"">" & vbCrLf & "                                        ")
        ctrl.SetStaticString(4, vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style=""width: 5%;"">" & vbCrLf & "                                        ")
        ctrl.SetStaticString(5, vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style=""width: 5%;"">" & vbCrLf & "                                        ")
        ' Static strings 6 and 7 open right-aligned cells, so the two fee amounts bound into slots
        ' 6 and 7 line up on the right.
        ctrl.SetStaticString(6, vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style=""width: 5%; text-align: right;"">" & vbCrLf & "                                        ")
        ctrl.SetStaticString(7, vbCrLf & "                                    </td>" & vbCrLf & "                                     <td style=""width: 5%; text-align: right;"">" & vbCrLf & "                                        ")
        ' Static string 8 opens a red bold label; data-bound slot 8 (the refund mark) renders
        ' inside it, and static string 9 closes the label.
        ctrl.SetStaticString(8, vbCrLf & "                                    </td>" & vbCrLf & "                                    <td>" & vbCrLf & "                                     <label class=""lblRefundInd"" style=""color:Red;font-weight:bold;"">")
        ' Static string 9 is the last piece of output and closes the label, the cell and the row.
        ctrl.SetStaticString(9, "</label> " & vbCrLf & "                                    </td>" & vbCrLf & "                                </tr>" & vbCrLf & "                            </body>" & vbCrLf & "                        ")
        ' DataBinding fires when the Repeater binds this item; the handler fills the nine
        ' data-bound slots from that item's row.
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control379
        Return ctrl
    End Function

    ''' <summary>
    ''' Fills the rptLastFee row literal: a running row number, visit date, visit type, doctor name,
    ''' department description, a Yes/No fee flag, two amounts with two decimals and a refund mark.
    ''' </summary>
    Public Sub __DataBind__control379(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim item As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.DataBoundLiteralControl = CType(sender, System.Web.UI.DataBoundLiteralControl)
        item = CType(CObj(target.BindingContainer), System.Web.UI.WebControls.RepeaterItem)
        ' ItemIndex is zero-based, so adding 1 gives a 1-based row number; for example the third
        ' row has ItemIndex 2 and shows "3".
        target.SetDataBoundString(0, System.Convert.ToString(item.ItemIndex + 1, System.Globalization.CultureInfo.CurrentCulture))
        target.SetDataBoundString(1, System.Web.HttpUtility.HtmlEncode(System.Convert.ToString(item.DataItem("VSD_DATE"), System.Globalization.CultureInfo.CurrentCulture)))
        target.SetDataBoundString(2, System.Web.HttpUtility.HtmlEncode(System.Convert.ToString(item.DataItem("VisitType"), System.Globalization.CultureInfo.CurrentCulture)))
        target.SetDataBoundString(3, System.Web.HttpUtility.HtmlEncode(System.Convert.ToString(item.DataItem("DOC_NAME"), System.Globalization.CultureInfo.CurrentCulture)))
        target.SetDataBoundString(4, System.Web.HttpUtility.HtmlEncode(System.Convert.ToString(item.DataItem("DPC_DESC"), System.Globalization.CultureInfo.CurrentCulture)))
        ' Only "Y" gives "Yes"; any other value shows "No". Both outputs are fixed words, so they
        ' need no HTML encoding.
        target.SetDataBoundString(5, System.Convert.ToString(IIf(item.DataItem("VSC_FEES") = "Y", "Yes", "No"), System.Globalization.CultureInfo.CurrentCulture))
        ' The f2 format gives two decimal places for numeric values, so 150 becomes "150.00" and
        ' 12.5 becomes "12.50", with the decimal separator taken from the current culture. A value
        ' that is already a string ignores the format and passes through unchanged.
        target.SetDataBoundString(6, System.Web.HttpUtility.HtmlEncode(System.Convert.ToString(String.Format("{0:f2}", item.DataItem("FEE")), System.Globalization.CultureInfo.CurrentCulture)))
        ' Renewelfee is formatted the same way as FEE, into the second right-aligned cell.
        target.SetDataBoundString(7, System.Web.HttpUtility.HtmlEncode(System.Convert.ToString(String.Format("{0:f2}", item.DataItem("Renewelfee")), System.Globalization.CultureInfo.CurrentCulture)))
        ' Rows with REFUND equal to "Y" show "(R)" inside the red label; every other row leaves
        ' the label empty but still renders it.
        target.SetDataBoundString(8, System.Convert.ToString(IIf(item.DataItem("REFUND") = "Y", "(R)", ""), System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    ''' <summary>
    ''' Item template for rptLastFee: one literal per row, so the whole row's markup comes from
    ''' __BuildControl__control379.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control378(ByVal container As System.Web.UI.Control)
        Dim rowLiteral As System.Web.UI.DataBoundLiteralControl = Me.__BuildControl__control379()
        Dim parser As System.Web.UI.IParserAccessor = container
        parser.AddParsedSubObject(rowLiteral)
    End Sub

    ''' <summary>
    ''' Footer template for rptLastFee. It renders once after the rows and closes the table markup.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control380(ByVal container As System.Web.UI.Control)
        Dim parser As System.Web.UI.IParserAccessor = container
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                            </table>" & vbCrLf & "                        "))
    End Sub

    ''' <summary>
    ''' Builds the last-fee repeater the same way as rptPatientDetails: the header comes from a
    ''' resource block, each row from one data-bound literal and the footer from a closing-tag
    ''' literal.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlrptLastFee() As System.Web.UI.WebControls.Repeater
        Dim ctrl As System.Web.UI.WebControls.Repeater = New System.Web.UI.WebControls.Repeater()
        ' Assigned before the templates are set, so the rptLastFee field refers to the configured
        ' instance.
        Me.rptLastFee = ctrl
        ctrl.TemplateControl = Me
        ctrl.HeaderTemplate = New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf Me.__BuildControl__control377))
        ctrl.ItemTemplate = New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf Me.__BuildControl__control378))
        ctrl.FooterTemplate = New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf Me.__BuildControl__control380))
        ctrl.ID = "rptLastFee"
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds the txtservic server TextBox. Unlike the HtmlInputText fields, it is a WebControl, so
    ''' it takes part in skins and keeps its text in the page's posted form data under its own name.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControltxtservic() As System.Web.UI.WebControls.TextBox
        Dim ctrl As System.Web.UI.WebControls.TextBox = New System.Web.UI.WebControls.TextBox()
        Me.txtservic = ctrl
        ctrl.TemplateControl = Me
        ' ApplyStyleSheetSkin runs before the ID and attributes are set, so values assigned
        ' afterwards override anything the page's style sheet theme supplies.
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "txtservic"
        ' The field gets two CSS classes, NewText and Mandatory, written as one class attribute
        ' value.
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "NewText Mandatory")
        Return ctrl
    End Function

    ''' <summary>
    ''' Caption label shown beside the chkstart checkbox.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlLabel1() As System.Web.UI.WebControls.Label
        Dim ctrl As System.Web.UI.WebControls.Label = New System.Web.UI.WebControls.Label()
        Me.Label1 = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "Label1"
        ' The inline left margin shifts the label by 15% of its container's width.
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("Style", "margin-left: 15%;")
        ctrl.Text = "From Starting"
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds the chkstart checkbox; it is unchecked unless the posted form or code-behind sets it.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlchkstart() As System.Web.UI.WebControls.CheckBox
        Dim ctrl As System.Web.UI.WebControls.CheckBox = New System.Web.UI.WebControls.CheckBox()
        Me.chkstart = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "chkstart"
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds the Search button.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlbtnshow() As System.Web.UI.HtmlControls.HtmlInputButton
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputButton = New System.Web.UI.HtmlControls.HtmlInputButton()
        Me.btnshow = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "btnshow"
        ' type="button" renders a plain button rather than a submit button, so clicking it does
        ' not submit the form by itself.
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "button")
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "NewButton")
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "width:100px")
        ' Value is the caption the browser shows on the button.
        ctrl.Value = "Search"
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds the patient-name input with the same limit and styling as the address fields, plus an
    ''' explicit empty initial value.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControltxtPtName() As System.Web.UI.HtmlControls.HtmlInputText
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputText = New System.Web.UI.HtmlControls.HtmlInputText()
        Me.txtPtName = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtPtName"
        ctrl.MaxLength = 40
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 90%;")
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("autocomplete", "off")
        ctrl.Name = "txtPtName"
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "NewText")
        ' The initial value is empty; on a postback the posted text is loaded into Value later in
        ' the page lifecycle and replaces it.
        ctrl.Value = ""
        Return ctrl
    End Function

    ''' <summary>
    ''' First of four address inputs that, unlike the txtaddrss group, start with an explicit empty
    ''' value; all four differ only in ID.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControltxtaddr1() As System.Web.UI.HtmlControls.HtmlInputText
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputText = New System.Web.UI.HtmlControls.HtmlInputText()
        Me.txtaddr1 = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtaddr1"
        ctrl.MaxLength = 40
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 90%;")
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("autocomplete", "off")
        ctrl.Name = "txtaddr1"
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "NewText")
        ctrl.Value = ""
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControltxtaddr2() As System.Web.UI.HtmlControls.HtmlInputText
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputText = New System.Web.UI.HtmlControls.HtmlInputText()
        Me.txtaddr2 = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtaddr2"
        ctrl.MaxLength = 40
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 90%;")
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("autocomplete", "off")
        ctrl.Name = "txtaddr2"
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "NewText")
        ctrl.Value = ""
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControltxtaddr3() As System.Web.UI.HtmlControls.HtmlInputText
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputText = New System.Web.UI.HtmlControls.HtmlInputText()
        Me.txtaddr3 = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtaddr3"
        ctrl.MaxLength = 40
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 90%;")
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("autocomplete", "off")
        ctrl.Name = "txtaddr3"
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "NewText")
        ctrl.Value = ""
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControltxtaddr4() As System.Web.UI.HtmlControls.HtmlInputText
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputText = New System.Web.UI.HtmlControls.HtmlInputText()
        Me.txtaddr4 = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtaddr4"
        ctrl.MaxLength = 40
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 90%;")
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("autocomplete", "off")
        ctrl.Name = "txtaddr4"
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "NewText")
        ctrl.Value = ""
        Return ctrl
    End Function

    ''' <summary>
    ''' Phone input in the txtaddr group, with an explicit empty initial value.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControltxtphone() As System.Web.UI.HtmlControls.HtmlInputText
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputText = New System.Web.UI.HtmlControls.HtmlInputText()
        Me.txtphone = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtphone"
        ctrl.MaxLength = 40
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 90%;")
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("autocomplete", "off")
        ctrl.Name = "txtphone"
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "NewText")
        ctrl.Value = ""
        Return ctrl
    End Function

    ''' <summary>
    ''' txtservpin input in the txtaddr group, with the same 40-character limit and an explicit
    ''' empty initial value.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControltxtservpin() As System.Web.UI.HtmlControls.HtmlInputText
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputText = New System.Web.UI.HtmlControls.HtmlInputText()
        Me.txtservpin = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtservpin"
        ctrl.MaxLength = 40
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 90%;")
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("autocomplete", "off")
        ctrl.Name = "txtservpin"
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "NewText")
        ctrl.Value = ""
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds the OK button, rendered as a plain button that does not submit the form.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlbtnServiceLoad() As System.Web.UI.HtmlControls.HtmlInputButton
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputButton = New System.Web.UI.HtmlControls.HtmlInputButton()
        Me.btnServiceLoad = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "button")
        ctrl.ID = "btnServiceLoad"
        ctrl.Value = "OK"
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "NewButton nd")
        ' display:none keeps the button hidden when the page first renders, so it stays invisible
        ' until something changes its style.
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 100px; font-weight: bold; margin-top: 5px;display:none;")
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds the hdServicePtno hidden input. It has no initial value, so it posts an empty string
    ''' until something assigns it one.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhdServicePtno() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden = New System.Web.UI.HtmlControls.HtmlInputHidden()
        Me.hdServicePtno = ctrl
        ctrl.TemplateControl = Me
        ' type="hidden" keeps the field out of view while its value still goes back with the form
        ' on a postback.
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdServicePtno"
        Return ctrl
    End Function

    ''' <summary>
    ''' Template builder that adds one resource-based block of static markup to the container it is
    ''' given.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control381(ByVal container As System.Web.UI.Control)
        Dim parser As System.Web.UI.IParserAccessor = container
        ' As in the rptLastFee header, the text comes from the page's resource, and the arguments
        ' have to stay matched to that resource.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(76213, 1283, True))
    End Sub
End Class
End Namespace
