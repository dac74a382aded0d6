Option Explicit On


Namespace ASP
Partial Public Class op_registration_aspx
    Inherits Global.Registration

    '''<summary>
    '''rptlinkedpatient control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents rptlinkedpatient As Global.System.Web.UI.WebControls.Repeater

    '''<summary>
    '''DivLinkPatient control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents DivLinkPatient As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''btnlastvisit control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents btnlastvisit As Global.System.Web.UI.WebControls.LinkButton

    '''<summary>
    '''btnadvncbook control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents btnadvncbook As Global.System.Web.UI.WebControls.LinkButton

    '''<summary>
    '''btnlnkdpatient control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents btnlnkdpatient As Global.System.Web.UI.WebControls.LinkButton

    '''<summary>
    '''btnKioskRegistration control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents btnKioskRegistration As Global.System.Web.UI.WebControls.LinkButton

    '''<summary>
    '''btnservicewise control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents btnservicewise As Global.System.Web.UI.HtmlControls.HtmlAnchor

    '''<summary>
    '''btnAdvanceBooking control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents btnAdvanceBooking As Global.System.Web.UI.HtmlControls.HtmlInputButton

    '''<summary>
    '''btnAdvance control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents btnAdvance As Global.System.Web.UI.WebControls.LinkButton

    '''<summary>
    '''btlinked control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents btlinked As Global.System.Web.UI.HtmlControls.HtmlInputButton

    '''<summary>
    '''btPtAdvance control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents btPtAdvance As Global.System.Web.UI.HtmlControls.HtmlInputButton

    '''<summary>
    '''btBindRegAdv control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents btBindRegAdv As Global.System.Web.UI.HtmlControls.HtmlInputButton

    '''<summary>
    '''btservice control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents btservice As Global.System.Web.UI.HtmlControls.HtmlInputButton

    '''<summary>
    '''btnKioskReg control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents btnKioskReg As Global.System.Web.UI.HtmlControls.HtmlInputButton

    '''<summary>
    '''btAmount control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents btAmount As Global.System.Web.UI.HtmlControls.HtmlInputButton

    '''<summary>
    '''btValidate control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents btValidate As Global.System.Web.UI.HtmlControls.HtmlInputButton

    '''<summary>
    '''hidKioskRegNo control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hidKioskRegNo As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hidKioskSigned control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hidKioskSigned As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hidKioskSigFileName control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hidKioskSigFileName As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hidAppPatName control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hidAppPatName As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hidadvance control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hidadvance As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hidOrgAdvance control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hidOrgAdvance As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''EIDABtn control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents EIDABtn As Global.System.Web.UI.HtmlControls.HtmlAnchor

    '''<summary>
    '''btDelete control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents btDelete As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''divimgSearch control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents divimgSearch As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''btnPrint control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents btnPrint As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''btnadvsav control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents btnadvsav As Global.System.Web.UI.HtmlControls.HtmlInputButton

    '''<summary>
    '''btnClaimPrint control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents btnClaimPrint As Global.System.Web.UI.HtmlControls.HtmlInputButton

    ''' <summary>
    ''' Builds the server controls for the registration page's linked-patient popup and its row of
    ''' action links, buttons and hidden fields, in the form the page parser produces from markup.
    ''' Each builder creates one control, stores it in the matching WithEvents field when there is
    ''' one, sets its ID, attributes and child content, and returns it for its parent to add. The
    ''' rptlinkedpatient repeater gets its row layout from __BuildControl__control382, which runs
    ''' once per data item, so the controls built there exist once per row and are reached through
    ''' each RepeaterItem rather than through page fields. Cell text is filled in only when the
    ''' repeater is data-bound, through the DataBinding handlers wired up inside the builders.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control383() As Global.System.Web.UI.DataBoundLiteralControl
        Dim ctrl As Global.System.Web.UI.DataBoundLiteralControl = New Global.System.Web.UI.DataBoundLiteralControl(3, 2)
        ctrl.TemplateControl = Me
        ctrl.SetStaticString(0, vbCrLf & "                            <body>" & vbCrLf & "                                <tr>" & vbCrLf & "                                    <td style=""width: 1%;"">" & vbCrLf & "                                        ")
        ctrl.SetStaticString(1, vbCrLf & "                                    </td>" & vbCrLf & vbCrLf & "                                    <td style=""width: 25%;"">" & vbCrLf & "                                        ")
        ctrl.SetStaticString(2, vbCrLf & "                                        ")
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control383
        Return ctrl
    End Function

    ''' <summary>
    ''' Fills the two data slots of the row-start literal when the repeater binds. The literal
    ''' renders static 0, slot 0, static 1, slot 1, static 2, so slot 0 lands in the 1% cell and
    ''' slot 1 at the start of the 25% cell, just before the hdnptno hidden input.
    ''' </summary>
    Public Sub __DataBind__control383(ByVal sender As Object, ByVal e As Global.System.EventArgs)
        Dim target As Global.System.Web.UI.DataBoundLiteralControl = CType(sender, Global.System.Web.UI.DataBoundLiteralControl)
        ' BindingContainer is the RepeaterItem for the row being bound; the cast fails if this
        ' literal is ever placed outside a Repeater item template.
        Dim container As Global.System.Web.UI.WebControls.RepeaterItem = CType(target.BindingContainer, Global.System.Web.UI.WebControls.RepeaterItem)
        ' ItemIndex counts from 0, so adding 1 gives a one-based row number: the third data item
        ' shows 3.
        target.SetDataBoundString(0, Global.System.Convert.ToString(container.ItemIndex + 1, Global.System.Globalization.CultureInfo.CurrentCulture))
        ' DataItem("PTC_SUBPTNO") is a late-bound default-property call on the row object, so the
        ' repeater's data source must offer lookup by column name, as a DataRowView does;
        ' Convert.ToString turns Nothing or DBNull into empty text.
        target.SetDataBoundString(1, Global.System.Convert.ToString(container.DataItem("PTC_SUBPTNO"), Global.System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    ''' <summary>
    ''' Builds the hidden input hdnptno that follows PTC_SUBPTNO in the 25% cell, so the value
    ''' travels back with the form on postback. RepeaterItem is a naming container, so the same ID
    ''' in every row does not clash; read it per row with FindControl on the item.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control384() As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden = New Global.System.Web.UI.HtmlControls.HtmlInputHidden()
        ctrl.TemplateControl = Me
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdnptno"
        ' Without this handler the hidden input would post back empty, because its Value is only
        ' set during data binding.
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control384
        Return ctrl
    End Function

    ''' <summary>
    ''' Sets the hidden input to PTC_SUBPTNO, the same value the row-start literal shows in slot 1.
    ''' </summary>
    Public Sub __DataBinding__control384(ByVal sender As Object, ByVal e As Global.System.EventArgs)
        Dim target As Global.System.Web.UI.HtmlControls.HtmlInputHidden = CType(sender, Global.System.Web.UI.HtmlControls.HtmlInputHidden)
        Dim container As Global.System.Web.UI.WebControls.RepeaterItem = CType(target.BindingContainer, Global.System.Web.UI.WebControls.RepeaterItem)
        ' Me.Eval evaluates against the data item currently being bound, which here is the item of
        ' the row that owns this hidden input.
        target.Value = Global.System.Convert.ToString(Me.Eval("PTC_SUBPTNO"), Global.System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Builds the literal that closes the 25% cell and emits the name, gender, address, mobile and
    ''' relations cells, then opens the right-aligned 5% cell that the checkbox fills. Its six
    ''' static strings and five data slots interleave as static 0, slot 0, static 1 and so on,
    ''' ending with static 5.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control385() As Global.System.Web.UI.DataBoundLiteralControl
        Dim ctrl As Global.System.Web.UI.DataBoundLiteralControl = New Global.System.Web.UI.DataBoundLiteralControl(6, 5)
        ctrl.TemplateControl = Me
        ' Each static string closes the previous cell and opens the next one; edits must keep
        ' every td opened here closed either in the next static string or in the final literal of
        ' __BuildControl__control382.
        ctrl.SetStaticString(0, vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style=""width: 5%;"">" & vbCrLf & "                                        ")
        ctrl.SetStaticString(1, vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style=""width: 7%;"">" & vbCrLf & "                                        ")
        ' The address cell, which receives slot 2, is the only one carrying the columnStyle class.
        ctrl.SetStaticString(2, vbCrLf & "                                    </td>" & vbCrLf & vbCrLf & "                                    <td class=""columnStyle"" style=""width: 5%;"">" & vbCrLf & "                                        ")
        ctrl.SetStaticString(3, vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style=""width: 5%;"">" & vbCrLf & "                                        ")
        ' Static strings 4 and 5 carry extra whitespace before their closing tags; only the td
        ' structure matters to the rendered table.
        ctrl.SetStaticString(4, vbCrLf & "                                         " & vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style=""width: 5%;"">" & vbCrLf & "                                        ")
        ctrl.SetStaticString(5, vbCrLf & "                                      " & vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style=""width: 5%; text-align: right;"">" & vbCrLf & "                                        ")
        ' Data slots stay empty until this handler runs during the repeater's DataBind.
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control385
        Return ctrl
    End Function

    ''' <summary>
    ''' Maps row columns to slots in cell order: 0 PTC_PTNAME, 1 Gender, 2 the joined address, 3
    ''' PTC_MOBILE, 4 relations. Changing this order moves values into cells of the wrong width,
    ''' since the widths come from the static strings.
    ''' </summary>
    Public Sub __DataBind__control385(ByVal sender As Object, ByVal e As Global.System.EventArgs)
        Dim target As Global.System.Web.UI.DataBoundLiteralControl = CType(sender, Global.System.Web.UI.DataBoundLiteralControl)
        Dim container As Global.System.Web.UI.WebControls.RepeaterItem = CType(target.BindingContainer, Global.System.Web.UI.WebControls.RepeaterItem)
        target.SetDataBoundString(0, Global.System.Convert.ToString(container.DataItem("PTC_PTNAME"), Global.System.Globalization.CultureInfo.CurrentCulture))
        target.SetDataBoundString(1, Global.System.Convert.ToString(container.DataItem("Gender"), Global.System.Globalization.CultureInfo.CurrentCulture))
        ' Joins three address columns with late-bound +; when all three are strings they are
        ' concatenated with no separator, so "A", "B" and "C" render as "ABC".
        target.SetDataBoundString(2, Global.System.Convert.ToString(container.DataItem("PTC_LOADD1") + container.DataItem("PTC_LOADD2") + container.DataItem("PTC_LOADD4"), Global.System.Globalization.CultureInfo.CurrentCulture))
        target.SetDataBoundString(3, Global.System.Convert.ToString(container.DataItem("PTC_MOBILE"), Global.System.Globalization.CultureInfo.CurrentCulture))
        target.SetDataBoundString(4, Global.System.Convert.ToString(container.DataItem("relations"), Global.System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    ''' <summary>
    ''' Builds the chkcheck checkbox in the last cell of each row. It has no DataBinding handler, so
    ''' its state is never set from the data; page code reads the user's choice per row through
    ''' FindControl("chkcheck") on each RepeaterItem after postback.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control386() As Global.System.Web.UI.WebControls.CheckBox
        Dim ctrl As Global.System.Web.UI.WebControls.CheckBox = New Global.System.Web.UI.WebControls.CheckBox()
        ctrl.TemplateControl = Me
        ' The theme skin is applied before the ID and other settings, so any property assigned
        ' after this call overrides the skin's value.
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "chkcheck"
        Return ctrl
    End Function

    ''' <summary>
    ''' Item template body. The repeater calls it through CompiledTemplateBuilder once per item,
    ''' passing the new RepeaterItem as __ctrl, so every row gets its own literal, hidden input,
    ''' cell literal and checkbox.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control382(ByVal __ctrl As Global.System.Web.UI.Control)
        Dim literal As Global.System.Web.UI.DataBoundLiteralControl = Me.__BuildControl__control383()
        ' AddParsedSubObject appends children in call order, which is also render order; swapping
        ' these calls would break the td sequence that the static strings assume.
        Dim parser As Global.System.Web.UI.IParserAccessor = CType(__ctrl, Global.System.Web.UI.IParserAccessor)
        parser.AddParsedSubObject(literal)
        ' The hidden input goes between the two literals so it renders inside the 25% cell, right
        ' after PTC_SUBPTNO.
        Dim hidden As Global.System.Web.UI.HtmlControls.HtmlInputHidden = Me.__BuildControl__control384()
        parser.AddParsedSubObject(hidden)
        Dim cells As Global.System.Web.UI.DataBoundLiteralControl = Me.__BuildControl__control385()
        parser.AddParsedSubObject(cells)
        Dim check As Global.System.Web.UI.WebControls.CheckBox = Me.__BuildControl__control386()
        parser.AddParsedSubObject(check)
        ' Closes the checkbox cell, the row and the body element that static string 0 of the
        ' row-start literal opened, so each item renders as a complete, self-contained row.
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & vbCrLf & "                                    </td>" & vbCrLf & "                                </tr>" & vbCrLf & "                            </body>" & vbCrLf & "                        "))
    End Sub

    ''' <summary>
    ''' Footer template, instantiated once after all items; it emits only the closing table tag that
    ''' ends the markup wrapping the rows.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control387(ByVal __ctrl As Global.System.Web.UI.Control)
        Dim parser As Global.System.Web.UI.IParserAccessor = CType(__ctrl, Global.System.Web.UI.IParserAccessor)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                            </table>" & vbCrLf & "                        "))
    End Sub

    ''' <summary>
    ''' Builds the linked-patient repeater and stores it in rptlinkedpatient before anything else,
    ''' so page code sees the same instance. The three templates are only delegates at this point;
    ''' header, item and footer controls are created when the repeater binds data or rebuilds its
    ''' items from view state on postback.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlrptlinkedpatient() As Global.System.Web.UI.WebControls.Repeater
        Dim ctrl As Global.System.Web.UI.WebControls.Repeater = New Global.System.Web.UI.WebControls.Repeater()
        Me.rptlinkedpatient = ctrl
        ' The header template comes from __BuildControl__control381, instantiated once before the
        ' first item.
        ctrl.HeaderTemplate = New Global.System.Web.UI.CompiledTemplateBuilder(New Global.System.Web.UI.BuildTemplateMethod(AddressOf Me.__BuildControl__control381))
        ' The item template builder is the only one whose output holds bound controls; each call
        ' to it produces one table row.
        ctrl.ItemTemplate = New Global.System.Web.UI.CompiledTemplateBuilder(New Global.System.Web.UI.BuildTemplateMethod(AddressOf Me.__BuildControl__control382))
        ctrl.FooterTemplate = New Global.System.Web.UI.CompiledTemplateBuilder(New Global.System.Web.UI.BuildTemplateMethod(AddressOf Me.__BuildControl__control387))
        ctrl.ID = "rptlinkedpatient"
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds the Linked Patients container div around the repeater. Its inline display: none keeps
    ''' it, and every row inside it, hidden on first render until its style is changed.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlDivLinkPatient() As Global.System.Web.UI.HtmlControls.HtmlGenericControl
        Dim ctrl As Global.System.Web.UI.HtmlControls.HtmlGenericControl = New Global.System.Web.UI.HtmlControls.HtmlGenericControl("div")
        Me.DivLinkPatient = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "DivLinkPatient"
        ' The title attribute carries the Linked Patients caption for the div.
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("title", "Linked Patients")
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("style", "display: none;")
        Dim repeater As Global.System.Web.UI.WebControls.Repeater
        Dim parser As Global.System.Web.UI.IParserAccessor = CType(ctrl, Global.System.Web.UI.IParserAccessor)
        ' The whitespace literals on either side of the repeater only reproduce the markup's
        ' indentation in the rendered page.
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                    "))
        ' rptlinkedpatient is assigned inside this call, so the field stays Nothing until the div
        ' has been built.
        repeater = Me.__BuildControlrptlinkedpatient()
        parser.AddParsedSubObject(repeater)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                "))
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds the Visit History link button. Because the field is declared WithEvents, a Handles
    ''' clause on btnlastvisit.Click in the page class can receive its postback.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlbtnlastvisit() As Global.System.Web.UI.WebControls.LinkButton
        Dim ctrl As Global.System.Web.UI.WebControls.LinkButton = New Global.System.Web.UI.WebControls.LinkButton()
        Me.btnlastvisit = ctrl
        ctrl.TemplateControl = Me
        ' Skin first, then CssClass and ForeColor, so these explicit values win over any skin
        ' setting.
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "btnlastvisit"
        ctrl.CssClass = "NewButton"
        ctrl.ForeColor = Global.System.Drawing.Color.Black
        Dim parser As Global.System.Web.UI.IParserAccessor = CType(ctrl, Global.System.Web.UI.IParserAccessor)
        ' The literal child becomes the link's visible text.
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("Visit History"))
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds the Appointments link button, styled like the other NewButton links.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlbtnadvncbook() As Global.System.Web.UI.WebControls.LinkButton
        Dim ctrl As Global.System.Web.UI.WebControls.LinkButton = New Global.System.Web.UI.WebControls.LinkButton()
        Me.btnadvncbook = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "btnadvncbook"
        ctrl.CssClass = "NewButton"
        ' Turning underline off keeps this link looking like a button rather than a text link.
        ctrl.Font.Underline = False
        ctrl.ForeColor = Global.System.Drawing.Color.Black
        Dim parser As Global.System.Web.UI.IParserAccessor = CType(ctrl, Global.System.Web.UI.IParserAccessor)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("Appointments"))
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds the Linked Patients link button, the visible entry point next to the hidden
    ''' DivLinkPatient container.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlbtnlnkdpatient() As Global.System.Web.UI.WebControls.LinkButton
        Dim ctrl As Global.System.Web.UI.WebControls.LinkButton = New Global.System.Web.UI.WebControls.LinkButton()
        Me.btnlnkdpatient = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "btnlnkdpatient"
        ctrl.CssClass = "NewButton"
        ctrl.Font.Underline = False
        ctrl.ForeColor = Global.System.Drawing.Color.Black
        Dim parser As Global.System.Web.UI.IParserAccessor = CType(ctrl, Global.System.Web.UI.IParserAccessor)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("Linked Patients"))
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds the Kiosk Registration link button, present in the page but hidden by its inline
    ''' style.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlbtnKioskRegistration() As Global.System.Web.UI.WebControls.LinkButton
        Dim ctrl As Global.System.Web.UI.WebControls.LinkButton = New Global.System.Web.UI.WebControls.LinkButton()
        Me.btnKioskRegistration = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "btnKioskRegistration"
        ctrl.CssClass = "NewButton"
        ctrl.Font.Underline = False
        ctrl.ForeColor = Global.System.Drawing.Color.Black
        ' The display:none style keeps the link in the page, so it can still be reached by ID
        ' while not being shown.
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("style", "display:none;")
        Dim parser As Global.System.Web.UI.IParserAccessor = CType(ctrl, Global.System.Web.UI.IParserAccessor)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("Kiosk Registration"))
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds the Service# Wise Search anchor. As an HtmlAnchor its look comes only from the class
    ''' and style attributes set here, with no skin applied.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlbtnservicewise() As Global.System.Web.UI.HtmlControls.HtmlAnchor
        Dim ctrl As Global.System.Web.UI.HtmlControls.HtmlAnchor = New Global.System.Web.UI.HtmlControls.HtmlAnchor()
        Me.btnservicewise = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "btnservicewise"
        ' The right margin spaces this anchor from the control that follows it.
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("style", "margin-right: 6px;")
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("class", "NewButton")
        Dim parser As Global.System.Web.UI.IParserAccessor = CType(ctrl, Global.System.Web.UI.IParserAccessor)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("Service# Wise Search"))
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds the hidden btnAdvanceBooking input. An input of type button does not submit the form
    ''' by itself, and display:none keeps it off screen.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlbtnAdvanceBooking() As Global.System.Web.UI.HtmlControls.HtmlInputButton
        Dim ctrl As Global.System.Web.UI.HtmlControls.HtmlInputButton = New Global.System.Web.UI.HtmlControls.HtmlInputButton()
        Me.btnAdvanceBooking = ctrl
        ctrl.TemplateControl = Me
        ' The type attribute is set before the ID here; the order has no effect on the rendered
        ' tag.
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("type", "button")
        ctrl.ID = "btnAdvanceBooking"
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("style", "display:none;")
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds the Advance link button; its Click postback can be handled through the WithEvents
    ''' field.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlbtnAdvance() As Global.System.Web.UI.WebControls.LinkButton
        Dim ctrl As Global.System.Web.UI.WebControls.LinkButton = New Global.System.Web.UI.WebControls.LinkButton()
        Me.btnAdvance = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "btnAdvance"
        ctrl.CssClass = "NewButton"
        ctrl.ForeColor = Global.System.Drawing.Color.Black
        Dim parser As Global.System.Web.UI.IParserAccessor = CType(ctrl, Global.System.Web.UI.IParserAccessor)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("Advance"))
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds the hidden btlinked input button; it never shows on screen but stays reachable by its
    ''' ID.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlbtlinked() As Global.System.Web.UI.HtmlControls.HtmlInputButton
        Dim ctrl As Global.System.Web.UI.HtmlControls.HtmlInputButton = New Global.System.Web.UI.HtmlControls.HtmlInputButton()
        Me.btlinked = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "btlinked"
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("type", "button")
        ' Value is the button's caption text, which is never seen because the button is hidden.
        ctrl.Value = "button"
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("style", "display: none;")
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds the hidden btPtAdvance input button, set up the same way as btlinked.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlbtPtAdvance() As Global.System.Web.UI.HtmlControls.HtmlInputButton
        Dim ctrl As Global.System.Web.UI.HtmlControls.HtmlInputButton = New Global.System.Web.UI.HtmlControls.HtmlInputButton()
        Me.btPtAdvance = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "btPtAdvance"
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("type", "button")
        ctrl.Value = "button"
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("style", "display: none;")
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds the hidden btBindRegAdv input button, of type button so it does not submit the form
    ''' on its own.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlbtBindRegAdv() As Global.System.Web.UI.HtmlControls.HtmlInputButton
        Dim ctrl As Global.System.Web.UI.HtmlControls.HtmlInputButton = New Global.System.Web.UI.HtmlControls.HtmlInputButton()
        Me.btBindRegAdv = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "btBindRegAdv"
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("type", "button")
        ctrl.Value = "button"
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("style", "display: none;")
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds the hidden btservice input button with the same type, caption and hidden style as the
    ''' other hidden buttons.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlbtservice() As Global.System.Web.UI.HtmlControls.HtmlInputButton
        Dim ctrl As Global.System.Web.UI.HtmlControls.HtmlInputButton = New Global.System.Web.UI.HtmlControls.HtmlInputButton()
        Me.btservice = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "btservice"
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("type", "button")
        ctrl.Value = "button"
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("style", "display: none;")
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds the hidden btnKioskReg input button, which sits alongside the hidden kiosk fields
    ''' built below.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlbtnKioskReg() As Global.System.Web.UI.HtmlControls.HtmlInputButton
        Dim ctrl As Global.System.Web.UI.HtmlControls.HtmlInputButton = New Global.System.Web.UI.HtmlControls.HtmlInputButton()
        Me.btnKioskReg = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "btnKioskReg"
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("type", "button")
        ctrl.Value = "button"
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("style", "display: none;")
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds the btAmount input button. Unlike the plain hidden buttons it carries the NewButton
    ''' class and a Select caption, so removing display: none would show it as a styled button.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlbtAmount() As Global.System.Web.UI.HtmlControls.HtmlInputButton
        Dim ctrl As Global.System.Web.UI.HtmlControls.HtmlInputButton = New Global.System.Web.UI.HtmlControls.HtmlInputButton()
        Me.btAmount = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("type", "button")
        ctrl.ID = "btAmount"
        ctrl.Value = "Select"
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("class", "NewButton")
        ' This style value has no trailing semicolon, which is valid CSS for a single declaration.
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("style", "display: none")
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds the btValidate input button, configured exactly like btAmount apart from its ID.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlbtValidate() As Global.System.Web.UI.HtmlControls.HtmlInputButton
        Dim ctrl As Global.System.Web.UI.HtmlControls.HtmlInputButton = New Global.System.Web.UI.HtmlControls.HtmlInputButton()
        Me.btValidate = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("type", "button")
        ctrl.ID = "btValidate"
        ctrl.Value = "Select"
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("class", "NewButton")
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("style", "display: none")
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds the hidKioskRegNo hidden field. Whatever value the browser holds when the form is
    ''' submitted is loaded into Value on postback.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhidKioskRegNo() As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden = New Global.System.Web.UI.HtmlControls.HtmlInputHidden()
        Me.hidKioskRegNo = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidKioskRegNo"
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds the hidKioskSigned hidden field; it starts with no value, so the first postback
    ''' returns an empty string unless the browser sets one.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhidKioskSigned() As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden = New Global.System.Web.UI.HtmlControls.HtmlInputHidden()
        Me.hidKioskSigned = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidKioskSigned"
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds the hidKioskSigFileName hidden field, which also starts with no value.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhidKioskSigFileName() As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden = New Global.System.Web.UI.HtmlControls.HtmlInputHidden()
        Me.hidKioskSigFileName = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidKioskSigFileName"
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds the hidAppPatName hidden field, which round-trips its browser-side value on each
    ''' postback.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhidAppPatName() As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden = New Global.System.Web.UI.HtmlControls.HtmlInputHidden()
        Me.hidAppPatName = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidAppPatName"
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds the hidadvance hidden field with a starting value.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhidadvance() As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden = New Global.System.Web.UI.HtmlControls.HtmlInputHidden()
        Me.hidadvance = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidadvance"
        ' Starting at "0" means code that parses this field as a number gets zero on the first
        ' postback instead of an empty string.
        ctrl.Value = "0"
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds the hidOrgAdvance hidden field. It has no starting value, unlike hidadvance, so the
    ''' two can differ before any value is set.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhidOrgAdvance() As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden = New Global.System.Web.UI.HtmlControls.HtmlInputHidden()
        Me.hidOrgAdvance = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidOrgAdvance"
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds the Import Patient Data anchor, styled as a button through inline padding, width and
    ''' color.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlEIDABtn() As Global.System.Web.UI.HtmlControls.HtmlAnchor
        Dim ctrl As Global.System.Web.UI.HtmlControls.HtmlAnchor = New Global.System.Web.UI.HtmlControls.HtmlAnchor()
        Me.EIDABtn = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "EIDABtn"
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("class", "NewButton")
        ' A tabindex of 150 places this anchor at that position in the keyboard tab order,
        ' relative to other elements that set tabindex.
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("tabindex", "150")
        ' Title is rendered as the tooltip shown on hover.
        ctrl.Title = "Import Patient Data from registration card reader"
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("style", "padding: 7px; width: 110px; text-decoration: none; color: Black;")
        ctrl.HRef = ""
        Dim parser As Global.System.Web.UI.IParserAccessor = CType(ctrl, Global.System.Web.UI.IParserAccessor)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("Import Patient Data"))
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds the Delete button with the tooltip Cancel Registration.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlbtDelete() As Global.System.Web.UI.WebControls.Button
        Dim ctrl As Global.System.Web.UI.WebControls.Button = New Global.System.Web.UI.WebControls.Button()
        Me.btDelete = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "btDelete"
        ctrl.CssClass = "NewButton nd"
        ctrl.Text = "Delete [Alt+L]"
        ctrl.ToolTip = "Cancel Registration"
        ' The button starts disabled, so it cannot post back until code enables it.
        ctrl.Enabled = False
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("Style", "height: 30px; width: 100px;")
        ' AccessKey L matches the [Alt+L] hint in the button text; changing one without the other
        ' makes the label wrong.
        ctrl.AccessKey = "L"
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds the divimgSearch control, which is a server Button with the Search caption.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControldivimgSearch() As Global.System.Web.UI.WebControls.Button
        Dim ctrl As Global.System.Web.UI.WebControls.Button = New Global.System.Web.UI.WebControls.Button()
        Me.divimgSearch = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "divimgSearch"
        ctrl.CssClass = "NewButton nd"
        ctrl.Text = "Search [Alt+R]"
        ctrl.ToolTip = "Search Patient"
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("Style", "height: 30px; width: 100px;")
        ' AccessKey R matches the [Alt+R] hint in the button text.
        ctrl.AccessKey = "R"
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds the Print button, sized like Delete and Search through the same inline style.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlbtnPrint() As Global.System.Web.UI.WebControls.Button
        Dim ctrl As Global.System.Web.UI.WebControls.Button = New Global.System.Web.UI.WebControls.Button()
        Me.btnPrint = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "btnPrint"
        ctrl.CssClass = "NewButton nd"
        ' AccessKey P matches the [Alt+P] hint used for both the text and the tooltip.
        ctrl.AccessKey = "P"
        ctrl.Text = "Print [Alt+P]"
        ctrl.ToolTip = "Print [Alt+P]"
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("Style", "height: 30px; width: 100px;")
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds the hidden btnadvsav input button, of type button and hidden like the others.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlbtnadvsav() As Global.System.Web.UI.HtmlControls.HtmlInputButton
        Dim ctrl As Global.System.Web.UI.HtmlControls.HtmlInputButton = New Global.System.Web.UI.HtmlControls.HtmlInputButton()
        Me.btnadvsav = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "btnadvsav"
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("type", "button")
        ctrl.Value = "button"
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("style", "display: none;")
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds the hidden btnClaimPrint input button, the last of the hidden buttons, with the same
    ''' type, caption and style.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlbtnClaimPrint() As Global.System.Web.UI.HtmlControls.HtmlInputButton
        Dim ctrl As Global.System.Web.UI.HtmlControls.HtmlInputButton = New Global.System.Web.UI.HtmlControls.HtmlInputButton()
        Me.btnClaimPrint = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "btnClaimPrint"
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("type", "button")
        ctrl.Value = "button"
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("style", "display: none;")
        Return ctrl
    End Function
End Class
End Namespace
