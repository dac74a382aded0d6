Option Strict On
Option Explicit On

Namespace ASP
Partial Public Class op_registration_aspx
    Inherits Global.Registration

    '''<summary>
    '''UpdatePanel3 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents UpdatePanel3 As Global.System.Web.UI.UpdatePanel

    '''<summary>
    '''grdproced control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents grdproced As Global.System.Web.UI.WebControls.Repeater

    '''<summary>
    '''divPendingAdvance control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents divPendingAdvance As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''txtStatus_Ptname control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtStatus_Ptname As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''txtStatus_Cardno control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtStatus_Cardno As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''txtStatus_Dob control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtStatus_Dob As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''txtStatus_Gender control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtStatus_Gender As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''txtStatus_Limit control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtStatus_Limit As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''txtStatus_Payerlicno control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtStatus_Payerlicno As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''txtStatus_Phno control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtStatus_Phno As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''txtStatus_Policyholder control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtStatus_Policyholder As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''txtStatus_Policyno control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtStatus_Policyno As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''txtStatus_Validfrom control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtStatus_Validfrom As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''txtStatus_Validto control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtStatus_Validto As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''txtStatus_Payercode control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtStatus_Payercode As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''upValidator_Status control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents upValidator_Status As Global.System.Web.UI.UpdatePanel

    '''<summary>
    '''UpdateProgress3 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents UpdateProgress3 As Global.System.Web.UI.UpdateProgress

    '''<summary>
    '''lblOnline_Curdate control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblOnline_Curdate As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblOnline_Curtime control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblOnline_Curtime As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblOnline_Ptno control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblOnline_Ptno As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblOnline_Dob control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblOnline_Dob As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''imgElgOnline_Dob control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents imgElgOnline_Dob As Global.System.Web.UI.HtmlControls.HtmlImage

    '''<summary>
    '''imgErrOnline_Dob control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents imgErrOnline_Dob As Global.System.Web.UI.HtmlControls.HtmlImage

    '''<summary>
    '''lblStatus_Online_Dob control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblStatus_Online_Dob As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblOnline_Ptname control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblOnline_Ptname As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''imgElgOnline_Ptname control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents imgElgOnline_Ptname As Global.System.Web.UI.HtmlControls.HtmlImage

    '''<summary>
    '''imgErrOnline_Ptname control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents imgErrOnline_Ptname As Global.System.Web.UI.HtmlControls.HtmlImage

    '''<summary>
    '''lblStatus_Online_Ptname control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblStatus_Online_Ptname As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblOnline_Emiratesid control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblOnline_Emiratesid As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''imgElgOnline_Emiratesid control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents imgElgOnline_Emiratesid As Global.System.Web.UI.HtmlControls.HtmlImage

    '''<summary>
    '''imgErrOnline_Emiratesid control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents imgErrOnline_Emiratesid As Global.System.Web.UI.HtmlControls.HtmlImage

    '''<summary>
    '''lblStatus_Online_Emiratesid control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblStatus_Online_Emiratesid As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblOnline_Policyno control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblOnline_Policyno As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''imgElgOnline_Policyno control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents imgElgOnline_Policyno As Global.System.Web.UI.HtmlControls.HtmlImage

    '''<summary>
    '''imgErrOnline_Policyno control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents imgErrOnline_Policyno As Global.System.Web.UI.HtmlControls.HtmlImage

    ''' <summary>
    ''' Fills one Repeater item and is run once for every data item, because the repeater's
    ''' ItemTemplate is a CompiledTemplateBuilder that wraps this method. Children are appended to
    ''' the item container in call order, so the order of the calls below is the render order and
    ''' also each child's index in the container's Controls collection. Any code that reaches item
    ''' children by index, not by ID, depends on this order staying fixed.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control420(ByVal __ctrl As Global.System.Web.UI.Control)
        ' ctrl1 is built when it is declared, but every other child is built just before it is
        ' added. A new helper inserted between two calls therefore lands at that exact place in
        ' the rendered item.
        Dim ctrl1 As Global.System.Web.UI.DataBoundLiteralControl = Me.__BuildControl__control421()
        Dim ctrl10 As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl11 As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl12 As Global.System.Web.UI.DataBoundLiteralControl
        Dim ctrl2 As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl3 As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl4 As Global.System.Web.UI.DataBoundLiteralControl
        Dim ctrl5 As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl6 As Global.System.Web.UI.DataBoundLiteralControl
        Dim ctrl7 As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl8 As Global.System.Web.UI.DataBoundLiteralControl
        Dim ctrl9 As Global.System.Web.UI.WebControls.CheckBox
        ' __ctrl is the item container that the repeater passes in.
        ' IParserAccessor.AddParsedSubObject appends each object to that container's child
        ' controls, the same way parsed markup would be added.
        Dim parser As Global.System.Web.UI.IParserAccessor = __ctrl
        ' The item opens with a DataBoundLiteralControl, which mixes static text with the results
        ' of data-binding expressions. Its text is filled only when the item is data-bound, so on
        ' a postback where the item is rebuilt from view state without rebinding it shows what
        ' view state kept.
        parser.AddParsedSubObject(ctrl1)
        ctrl2 = Me.__BuildControl__control422()
        parser.AddParsedSubObject(ctrl2)
        ' This literal holds only a line break and indentation. It changes nothing but the
        ' whitespace between the hidden inputs in the HTML, and removing it only affects spacing
        ' if the page's layout depends on that whitespace.
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                                        "))
        ctrl3 = Me.__BuildControl__control423()
        parser.AddParsedSubObject(ctrl3)
        ctrl4 = Me.__BuildControl__control424()
        parser.AddParsedSubObject(ctrl4)
        ctrl5 = Me.__BuildControl__control425()
        parser.AddParsedSubObject(ctrl5)
        ctrl6 = Me.__BuildControl__control426()
        parser.AddParsedSubObject(ctrl6)
        ctrl7 = Me.__BuildControl__control427()
        parser.AddParsedSubObject(ctrl7)
        ctrl8 = Me.__BuildControl__control428()
        parser.AddParsedSubObject(ctrl8)
        ' ctrl9 is the only CheckBox in the item and the only control here that the user can
        ' change. Its checked state comes back on postback separately for each repeater item.
        ctrl9 = Me.__BuildControl__control429()
        parser.AddParsedSubObject(ctrl9)
        ' These whitespace literals come only between the checkbox and the next hidden inputs. The
        ' other controls in the item are placed next to each other with no whitespace between
        ' them.
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                                        "))
        ctrl10 = Me.__BuildControl__control430()
        parser.AddParsedSubObject(ctrl10)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                                        "))
        ctrl11 = Me.__BuildControl__control431()
        parser.AddParsedSubObject(ctrl11)
        ' The item ends with a data-bound literal, so bound text both opens and closes every item.
        ' Markup that one literal opens may be closed by another, which is why their order cannot
        ' change on its own.
        ctrl12 = Me.__BuildControl__control432()
        parser.AddParsedSubObject(ctrl12)
    End Sub

    ''' <summary>
    ''' Fills the repeater's FooterTemplate. It is rendered once after all items and holds only
    ''' static text, a closing table tag with whitespace. The matching opening tag has to appear
    ''' earlier in the repeater's output, or the HTML will not be balanced.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control433(ByVal __ctrl As Global.System.Web.UI.Control)
        Dim parser As Global.System.Web.UI.IParserAccessor = __ctrl
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                            </table>" & vbCrLf & "                        "))
    End Sub

    ''' <summary>
    ''' Creates the Repeater and stores it in grdproced, so page code can set its DataSource and
    ''' call DataBind. The three templates are only delegates at this point. The repeater runs them
    ''' when it creates its child controls, either on DataBind or when it rebuilds items from view
    ''' state on postback, and it calls the item template again for every row.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlgrdproced() As Global.System.Web.UI.WebControls.Repeater
        Dim result As Global.System.Web.UI.WebControls.Repeater
        Dim ctrl As New Global.System.Web.UI.WebControls.Repeater()
        ' The field is set before anything else, so grdproced already points to the live control
        ' when the templates later run and when page code uses it.
        Me.grdproced = ctrl
        ' Setting TemplateControl to this page makes template instantiation and relative path
        ' resolution inside the repeater use this page as their owner.
        ctrl.TemplateControl = Me
        ' The header, item and footer builders are set from separate methods. Changing what one
        ' row shows means editing the item method, not this one.
        ctrl.HeaderTemplate = New Global.System.Web.UI.CompiledTemplateBuilder(New Global.System.Web.UI.BuildTemplateMethod(AddressOf Me.__BuildControl__control418))
        ctrl.ItemTemplate = New Global.System.Web.UI.CompiledTemplateBuilder(New Global.System.Web.UI.BuildTemplateMethod(AddressOf Me.__BuildControl__control420))
        ctrl.FooterTemplate = New Global.System.Web.UI.CompiledTemplateBuilder(New Global.System.Web.UI.BuildTemplateMethod(AddressOf Me.__BuildControl__control433))
        ctrl.ID = "grdproced"
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Fills the ContentTemplate of UpdatePanel3. It puts the repeater between two whitespace
    ''' literals, so the repeater's whole output sits inside the panel's region and is redrawn with
    ''' the panel during partial postbacks.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control417(ByVal __ctrl As Global.System.Web.UI.Control)
        Dim repeater As Global.System.Web.UI.WebControls.Repeater
        Dim parser As Global.System.Web.UI.IParserAccessor = __ctrl
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                    "))
        ' The repeater is built only here, when the panel instantiates its content template.
        ' grdproced is therefore set only once this template has run during the page's control
        ' tree construction.
        repeater = Me.__BuildControlgrdproced()
        parser.AddParsedSubObject(repeater)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                "))
    End Sub

    ''' <summary>
    ''' Creates UpdatePanel3 and stores it in its field. No triggers are added and UpdateMode and
    ''' ChildrenAsTriggers are not set, so the framework defaults apply: UpdateMode is Always, which
    ''' redraws the panel on every asynchronous postback, and postbacks from controls inside it
    ''' count as triggers.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlUpdatePanel3() As Global.System.Web.UI.UpdatePanel
        Dim result As Global.System.Web.UI.UpdatePanel
        Dim ctrl As New Global.System.Web.UI.UpdatePanel()
        Me.UpdatePanel3 = ctrl
        ' The content is given as a template and not as direct children, which UpdatePanel needs
        ' for its content. The repeater inside is only created when this template is instantiated.
        ctrl.ContentTemplate = New Global.System.Web.UI.CompiledTemplateBuilder(New Global.System.Web.UI.BuildTemplateMethod(AddressOf Me.__BuildControl__control417))
        ctrl.ID = "UpdatePanel3"
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Builds the server-side div that holds the repeater's update panel and a plain HTML notes
    ''' div. The div keeps its default server Visible setting, so it is always sent to the browser,
    ''' but its inline style hides it. Client-side code has to change its display style for it to
    ''' appear.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControldivPendingAdvance() As Global.System.Web.UI.HtmlControls.HtmlGenericControl
        Dim result As Global.System.Web.UI.HtmlControls.HtmlGenericControl
        Dim ctrl As New Global.System.Web.UI.HtmlControls.HtmlGenericControl("div")
        Me.divPendingAdvance = ctrl
        ctrl.ID = "divPendingAdvance"
        ' IAttributeAccessor.SetAttribute writes the attribute exactly as given into the rendered
        ' tag. The title text and the style are static and do not change per request unless page
        ' code changes the Attributes collection.
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("title", "Advance details")
        ' overflow:hidden clips the repeater if it grows larger than the div, so long lists in
        ' this region are cut off rather than scrolling.
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("style", "display: none;overflow:hidden")
        Dim panel As Global.System.Web.UI.UpdatePanel
        Dim parser As Global.System.Web.UI.IParserAccessor = ctrl
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "            "))
        ' The update panel is the div's only server child control. Everything else added to the
        ' div is plain literal text.
        panel = Me.__BuildControlUpdatePanel3()
        parser.AddParsedSubObject(panel)
        ' DivAppointNotes is part of a static literal, not a server control. It has no field and
        ' cannot be reached through FindControl, so only client script can find it by its HTML id.
        ' It is also outside UpdatePanel3, so a partial postback of that panel does not redraw it.
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "            <div id=""DivAppointNotes"" class=""LGShadow LGBorder"" style=""display: none; width: 20%"">" & vbCrLf & "      </div>" & vbCrLf & "                "))
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Builds the first of twelve text inputs that are identical apart from their ID and field.
    ''' Each is set to type text and readonly. Readonly only stops editing in the browser: the
    ''' browser still posts the value, so on postback the server's Value is what the client sent.
    ''' Page code fills these fields and does not get user input from them.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControltxtStatus_Ptname() As Global.System.Web.UI.HtmlControls.HtmlInputText
        Dim result As Global.System.Web.UI.HtmlControls.HtmlInputText
        Dim ctrl As New Global.System.Web.UI.HtmlControls.HtmlInputText()
        ' Storing the control in its field before returning lets page code set Value once the
        ' content template of upValidator_Status has run.
        Me.txtStatus_Ptname = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "txtStatus_Ptname"
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("type", "text")
        ' The readonly attribute is written as a raw attribute, so it does not stop server code
        ' from changing Value. It only affects what the user can do in the browser.
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("readonly", "readonly")
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Same pattern as txtStatus_Ptname. This input is the second one placed in the content of
    ''' upValidator_Status, right after the second static markup slice.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControltxtStatus_Cardno() As Global.System.Web.UI.HtmlControls.HtmlInputText
        Dim result As Global.System.Web.UI.HtmlControls.HtmlInputText
        Dim ctrl As New Global.System.Web.UI.HtmlControls.HtmlInputText()
        Me.txtStatus_Cardno = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "txtStatus_Cardno"
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("type", "text")
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("readonly", "readonly")
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Same read-only pattern. The Dob value is shown as plain text with no date parsing on this
    ''' control, so whatever format page code writes is the format the user sees.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControltxtStatus_Dob() As Global.System.Web.UI.HtmlControls.HtmlInputText
        Dim result As Global.System.Web.UI.HtmlControls.HtmlInputText
        Dim ctrl As New Global.System.Web.UI.HtmlControls.HtmlInputText()
        Me.txtStatus_Dob = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "txtStatus_Dob"
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("type", "text")
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("readonly", "readonly")
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Same read-only pattern. This is the fourth input in the content of upValidator_Status, after
    ''' the fourth markup slice.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControltxtStatus_Gender() As Global.System.Web.UI.HtmlControls.HtmlInputText
        Dim result As Global.System.Web.UI.HtmlControls.HtmlInputText
        Dim ctrl As New Global.System.Web.UI.HtmlControls.HtmlInputText()
        Me.txtStatus_Gender = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "txtStatus_Gender"
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("type", "text")
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("readonly", "readonly")
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Same read-only pattern. Limit is a plain text input, so page code has to format any number
    ''' before it sets Value. This control does no numeric checks of any kind.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControltxtStatus_Limit() As Global.System.Web.UI.HtmlControls.HtmlInputText
        Dim result As Global.System.Web.UI.HtmlControls.HtmlInputText
        Dim ctrl As New Global.System.Web.UI.HtmlControls.HtmlInputText()
        Me.txtStatus_Limit = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "txtStatus_Limit"
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("type", "text")
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("readonly", "readonly")
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Same read-only pattern. This is the sixth input in the panel content, placed after the
    ''' markup slice of length 309, the longest of the twelve slices.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControltxtStatus_Payerlicno() As Global.System.Web.UI.HtmlControls.HtmlInputText
        Dim result As Global.System.Web.UI.HtmlControls.HtmlInputText
        Dim ctrl As New Global.System.Web.UI.HtmlControls.HtmlInputText()
        Me.txtStatus_Payerlicno = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "txtStatus_Payerlicno"
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("type", "text")
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("readonly", "readonly")
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Same read-only pattern, the seventh input in the content of upValidator_Status.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControltxtStatus_Phno() As Global.System.Web.UI.HtmlControls.HtmlInputText
        Dim result As Global.System.Web.UI.HtmlControls.HtmlInputText
        Dim ctrl As New Global.System.Web.UI.HtmlControls.HtmlInputText()
        Me.txtStatus_Phno = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "txtStatus_Phno"
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("type", "text")
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("readonly", "readonly")
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Same read-only pattern, the eighth input in the panel content.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControltxtStatus_Policyholder() As Global.System.Web.UI.HtmlControls.HtmlInputText
        Dim result As Global.System.Web.UI.HtmlControls.HtmlInputText
        Dim ctrl As New Global.System.Web.UI.HtmlControls.HtmlInputText()
        Me.txtStatus_Policyholder = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "txtStatus_Policyholder"
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("type", "text")
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("readonly", "readonly")
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Same read-only pattern, the ninth input. Its name is close to lblOnline_Policyno, but it is
    ''' a separate control in a different part of the page.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControltxtStatus_Policyno() As Global.System.Web.UI.HtmlControls.HtmlInputText
        Dim result As Global.System.Web.UI.HtmlControls.HtmlInputText
        Dim ctrl As New Global.System.Web.UI.HtmlControls.HtmlInputText()
        Me.txtStatus_Policyno = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "txtStatus_Policyno"
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("type", "text")
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("readonly", "readonly")
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Same read-only pattern. Validfrom and Validto are two independent text inputs, and nothing
    ''' here checks their order or format.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControltxtStatus_Validfrom() As Global.System.Web.UI.HtmlControls.HtmlInputText
        Dim result As Global.System.Web.UI.HtmlControls.HtmlInputText
        Dim ctrl As New Global.System.Web.UI.HtmlControls.HtmlInputText()
        Me.txtStatus_Validfrom = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "txtStatus_Validfrom"
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("type", "text")
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("readonly", "readonly")
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Same read-only pattern, the eleventh input in the content of upValidator_Status.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControltxtStatus_Validto() As Global.System.Web.UI.HtmlControls.HtmlInputText
        Dim result As Global.System.Web.UI.HtmlControls.HtmlInputText
        Dim ctrl As New Global.System.Web.UI.HtmlControls.HtmlInputText()
        Me.txtStatus_Validto = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "txtStatus_Validto"
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("type", "text")
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("readonly", "readonly")
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Same read-only pattern. This is the last input in the panel content, and closing table
    ''' markup follows it.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControltxtStatus_Payercode() As Global.System.Web.UI.HtmlControls.HtmlInputText
        Dim result As Global.System.Web.UI.HtmlControls.HtmlInputText
        Dim ctrl As New Global.System.Web.UI.HtmlControls.HtmlInputText()
        Me.txtStatus_Payercode = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "txtStatus_Payercode"
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("type", "text")
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("readonly", "readonly")
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Fills the ContentTemplate of upValidator_Status. It alternates twelve static markup slices
    ''' with the twelve read-only inputs and then adds closing markup. The markup slices supply the
    ''' layout and labels around each input, so an input's visible caption depends on its place in
    ''' this sequence, not on its ID.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control434(ByVal __ctrl As Global.System.Web.UI.Control)
        ' All twelve locals share one type because every child built here, apart from the
        ' literals, is an HtmlInputText.
        Dim ctrl1, ctrl10, ctrl11, ctrl12, ctrl2, ctrl3, ctrl4, ctrl5, ctrl6, ctrl7, ctrl8, ctrl9 As Global.System.Web.UI.HtmlControls.HtmlInputText
        Dim parser As Global.System.Web.UI.IParserAccessor = __ctrl
        ' CreateResourceBasedLiteralControl takes an offset, a length and an ASCII-only flag and
        ' cuts static markup out of the page's stored resource. The slices are contiguous: 123751
        ' + 295 = 124046, which is the next offset, and so on up to 127054 + 299. Changing one
        ' length without moving every later offset would shift the text of all the slices after
        ' it.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(123751, 295, True))
        ctrl1 = Me.__BuildControltxtStatus_Ptname()
        parser.AddParsedSubObject(ctrl1)
        ' The offset 124046 is exactly where the previous slice ends. The same rule holds for each
        ' slice below.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(124046, 300, True))
        ctrl2 = Me.__BuildControltxtStatus_Cardno()
        parser.AddParsedSubObject(ctrl2)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(124346, 302, True))
        ctrl3 = Me.__BuildControltxtStatus_Dob()
        parser.AddParsedSubObject(ctrl3)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(124648, 295, True))
        ctrl4 = Me.__BuildControltxtStatus_Gender()
        parser.AddParsedSubObject(ctrl4)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(124943, 294, True))
        ctrl5 = Me.__BuildControltxtStatus_Limit()
        parser.AddParsedSubObject(ctrl5)
        ' The length of this slice is 309, so the next one starts at 125237 + 309 = 125546.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(125237, 309, True))
        ctrl6 = Me.__BuildControltxtStatus_Payerlicno()
        parser.AddParsedSubObject(ctrl6)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(125546, 301, True))
        ctrl7 = Me.__BuildControltxtStatus_Phno()
        parser.AddParsedSubObject(ctrl7)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(125847, 302, True))
        ctrl8 = Me.__BuildControltxtStatus_Policyholder()
        parser.AddParsedSubObject(ctrl8)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(126149, 303, True))
        ctrl9 = Me.__BuildControltxtStatus_Policyno()
        parser.AddParsedSubObject(ctrl9)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(126452, 302, True))
        ctrl10 = Me.__BuildControltxtStatus_Validfrom()
        parser.AddParsedSubObject(ctrl10)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(126754, 300, True))
        ctrl11 = Me.__BuildControltxtStatus_Validto()
        parser.AddParsedSubObject(ctrl11)
        ' This is the last resource slice. It ends at 127054 + 299 = 127353, and the remaining
        ' markup is given as an ordinary string literal.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(127054, 299, True))
        ctrl12 = Me.__BuildControltxtStatus_Payercode()
        parser.AddParsedSubObject(ctrl12)
        ' This literal closes a cell, a row and a table. Their opening tags have to come earlier
        ' in this template's output, which here means in the resource slices, so the markup stays
        ' balanced.
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                </tr>" & vbCrLf & "                            </table>" & vbCrLf & "                            "))
    End Sub

    ''' <summary>
    ''' Creates the first trigger for upValidator_Status. The panel is refreshed asynchronously when
    ''' the control with ID btnOnline_Validate raises ServerClick. The ID is looked up at runtime.
    ''' If no such control exists, or it has no ServerClick event, the update panel throws an
    ''' InvalidOperationException when it registers its triggers.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control436() As Global.System.Web.UI.AsyncPostBackTrigger
        Dim result As Global.System.Web.UI.AsyncPostBackTrigger
        Dim trigger As New Global.System.Web.UI.AsyncPostBackTrigger()
        trigger.ControlID = "btnOnline_Validate"
        trigger.EventName = "ServerClick"
        result = trigger
        Return result
    End Function

    ''' <summary>
    ''' Second trigger: a ServerClick from btnOnline_SaveValidate also refreshes upValidator_Status.
    ''' Renaming that button requires changing this string as well.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control437() As Global.System.Web.UI.AsyncPostBackTrigger
        Dim result As Global.System.Web.UI.AsyncPostBackTrigger
        Dim trigger As New Global.System.Web.UI.AsyncPostBackTrigger()
        trigger.ControlID = "btnOnline_SaveValidate"
        trigger.EventName = "ServerClick"
        result = trigger
        Return result
    End Function

    ''' <summary>
    ''' Third trigger: btnOnline_PolicyValidate. Its ServerClick refreshes upValidator_Status in the
    ''' same way.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control438() As Global.System.Web.UI.AsyncPostBackTrigger
        Dim result As Global.System.Web.UI.AsyncPostBackTrigger
        Dim trigger As New Global.System.Web.UI.AsyncPostBackTrigger()
        trigger.ControlID = "btnOnline_PolicyValidate"
        trigger.EventName = "ServerClick"
        result = trigger
        Return result
    End Function

    ''' <summary>
    ''' Adds the three triggers, one after another, to the Triggers collection passed in. When any
    ''' of the three buttons raises ServerClick, the status panel is redrawn, which is how new input
    ''' values reach the browser without a full page reload.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control435(ByVal __ctrl As Global.System.Web.UI.UpdatePanelTriggerCollection)
        Dim trigger1 As Global.System.Web.UI.AsyncPostBackTrigger = Me.__BuildControl__control436()
        __ctrl.Add(trigger1)
        Dim trigger2 As Global.System.Web.UI.AsyncPostBackTrigger = Me.__BuildControl__control437()
        __ctrl.Add(trigger2)
        Dim trigger3 As Global.System.Web.UI.AsyncPostBackTrigger = Me.__BuildControl__control438()
        __ctrl.Add(trigger3)
    End Sub

    ''' <summary>
    ''' Creates upValidator_Status and stores it in its field. The content template and the three
    ''' triggers are attached here. UpdateMode is not set, so it keeps its default of Always and is
    ''' also redrawn on asynchronous postbacks that the listed buttons did not cause.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlupValidator_Status() As Global.System.Web.UI.UpdatePanel
        Dim result As Global.System.Web.UI.UpdatePanel
        Dim ctrl As New Global.System.Web.UI.UpdatePanel()
        Me.upValidator_Status = ctrl
        ctrl.ContentTemplate = New Global.System.Web.UI.CompiledTemplateBuilder(New Global.System.Web.UI.BuildTemplateMethod(AddressOf Me.__BuildControl__control434))
        ctrl.ID = "upValidator_Status"
        ' Triggers is filled while the panel is being built, before the panel joins the page, so
        ' the triggers are in place before the panel registers them with the script manager.
        Me.__BuildControl__control435(ctrl.Triggers)
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Fills the ProgressTemplate of UpdateProgress3. It holds only an empty center element and
    ''' whitespace, so while a partial postback is running it shows no text or image.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control439(ByVal __ctrl As Global.System.Web.UI.Control)
        Dim parser As Global.System.Web.UI.IParserAccessor = __ctrl
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("         " & vbCrLf & "                                <center>                                                                      " & vbCrLf & "                                </center>" & vbCrLf & "                            "))
    End Sub

    ''' <summary>
    ''' Creates UpdateProgress3 and stores it in its field. AssociatedUpdatePanelID is not set, so
    ''' by default it responds to asynchronous postbacks from any update panel on the page.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlUpdateProgress3() As Global.System.Web.UI.UpdateProgress
        Dim result As Global.System.Web.UI.UpdateProgress
        Dim ctrl As New Global.System.Web.UI.UpdateProgress()
        Me.UpdateProgress3 = ctrl
        ctrl.ProgressTemplate = New Global.System.Web.UI.CompiledTemplateBuilder(New Global.System.Web.UI.BuildTemplateMethod(AddressOf Me.__BuildControl__control439))
        ctrl.ID = "UpdateProgress3"
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Creates the label lblOnline_Curdate. ApplyStyleSheetSkin(Me) applies the page's style sheet
    ''' theme skin first, so properties and attributes set afterwards take priority over the skin.
    ''' The Instxt class is added as a raw attribute.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControllblOnline_Curdate() As Global.System.Web.UI.WebControls.Label
        Dim result As Global.System.Web.UI.WebControls.Label
        Dim ctrl As New Global.System.Web.UI.WebControls.Label()
        Me.lblOnline_Curdate = ctrl
        ctrl.TemplateControl = Me
        ' The skin has to be applied before the ID and attributes are set. If the skin were
        ' applied afterwards, it could override those values.
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "lblOnline_Curdate"
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("class", "Instxt")
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Same label pattern as lblOnline_Curdate: skin first, then ID, then the Instxt class
    ''' attribute. The label starts with no text, and page code has to fill it.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControllblOnline_Curtime() As Global.System.Web.UI.WebControls.Label
        Dim result As Global.System.Web.UI.WebControls.Label
        Dim ctrl As New Global.System.Web.UI.WebControls.Label()
        Me.lblOnline_Curtime = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "lblOnline_Curtime"
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("class", "Instxt")
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Same label pattern. lblOnline_Ptno gets its text only from page code.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControllblOnline_Ptno() As Global.System.Web.UI.WebControls.Label
        Dim result As Global.System.Web.UI.WebControls.Label
        Dim ctrl As New Global.System.Web.UI.WebControls.Label()
        Me.lblOnline_Ptno = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "lblOnline_Ptno"
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("class", "Instxt")
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Same label pattern for lblOnline_Dob. The icon pair and the status label built next appear
    ''' in the same order, and the same set is repeated for each field below.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControllblOnline_Dob() As Global.System.Web.UI.WebControls.Label
        Dim result As Global.System.Web.UI.WebControls.Label
        Dim ctrl As New Global.System.Web.UI.WebControls.Label()
        Me.lblOnline_Dob = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "lblOnline_Dob"
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("class", "Instxt")
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Creates an image that points to the approved icon, with Visible set to False. A server
    ''' control with Visible False is not rendered at all, so client script cannot show it. Page
    ''' code has to set Visible to True on the server before rendering.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlimgElgOnline_Dob() As Global.System.Web.UI.HtmlControls.HtmlImage
        Dim result As Global.System.Web.UI.HtmlControls.HtmlImage
        Dim ctrl As New Global.System.Web.UI.HtmlControls.HtmlImage()
        Me.imgElgOnline_Dob = ctrl
        ctrl.TemplateControl = Me
        ctrl.Alt = ""
        ' The relative path starts with ../, so it resolves against the folder the page is served
        ' from. Moving the page to another folder would break the link to the image.
        ctrl.Src = "../img/Approved.png"
        ctrl.ID = "imgElgOnline_Dob"
        ctrl.Visible = False
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Creates the other image of the Dob pair, pointing to the pending icon and also starting with
    ''' Visible False. Both images begin hidden, so nothing is shown until page code sets Visible on
    ''' one of them.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlimgErrOnline_Dob() As Global.System.Web.UI.HtmlControls.HtmlImage
        Dim result As Global.System.Web.UI.HtmlControls.HtmlImage
        Dim ctrl As New Global.System.Web.UI.HtmlControls.HtmlImage()
        Me.imgErrOnline_Dob = ctrl
        ctrl.TemplateControl = Me
        ctrl.Alt = ""
        ctrl.Src = "../img/resultpending.png"
        ctrl.ID = "imgErrOnline_Dob"
        ctrl.Visible = False
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Creates the status label for Dob. Unlike the other labels, it gets no class attribute, so it
    ''' is styled only by the skin and by any later property changes.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControllblStatus_Online_Dob() As Global.System.Web.UI.WebControls.Label
        Dim result As Global.System.Web.UI.WebControls.Label
        Dim ctrl As New Global.System.Web.UI.WebControls.Label()
        Me.lblStatus_Online_Dob = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "lblStatus_Online_Dob"
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Same label pattern, with the Instxt class, for lblOnline_Ptname.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControllblOnline_Ptname() As Global.System.Web.UI.WebControls.Label
        Dim result As Global.System.Web.UI.WebControls.Label
        Dim ctrl As New Global.System.Web.UI.WebControls.Label()
        Me.lblOnline_Ptname = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "lblOnline_Ptname"
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("class", "Instxt")
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Same hidden approved icon as the Dob pair. It is not rendered until page code sets Visible
    ''' to True.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlimgElgOnline_Ptname() As Global.System.Web.UI.HtmlControls.HtmlImage
        Dim result As Global.System.Web.UI.HtmlControls.HtmlImage
        Dim ctrl As New Global.System.Web.UI.HtmlControls.HtmlImage()
        Me.imgElgOnline_Ptname = ctrl
        ctrl.TemplateControl = Me
        ctrl.Alt = ""
        ctrl.Src = "../img/Approved.png"
        ctrl.ID = "imgElgOnline_Ptname"
        ctrl.Visible = False
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Same hidden pending icon for the Ptname pair, with Visible False so it is not rendered.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlimgErrOnline_Ptname() As Global.System.Web.UI.HtmlControls.HtmlImage
        Dim result As Global.System.Web.UI.HtmlControls.HtmlImage
        Dim ctrl As New Global.System.Web.UI.HtmlControls.HtmlImage()
        Me.imgErrOnline_Ptname = ctrl
        ctrl.TemplateControl = Me
        ctrl.Alt = ""
        ctrl.Src = "../img/resultpending.png"
        ctrl.ID = "imgErrOnline_Ptname"
        ctrl.Visible = False
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Status label for Ptname. Like lblStatus_Online_Dob, it has no class attribute and starts
    ''' empty.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControllblStatus_Online_Ptname() As Global.System.Web.UI.WebControls.Label
        Dim result As Global.System.Web.UI.WebControls.Label
        Dim ctrl As New Global.System.Web.UI.WebControls.Label()
        Me.lblStatus_Online_Ptname = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "lblStatus_Online_Ptname"
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Same label pattern, with the Instxt class, for lblOnline_Emiratesid.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControllblOnline_Emiratesid() As Global.System.Web.UI.WebControls.Label
        Dim result As Global.System.Web.UI.WebControls.Label
        Dim ctrl As New Global.System.Web.UI.WebControls.Label()
        Me.lblOnline_Emiratesid = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "lblOnline_Emiratesid"
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("class", "Instxt")
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Same hidden approved icon. Its ID differs from the other icons only by the suffix, so page
    ''' code finds it by that exact name.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlimgElgOnline_Emiratesid() As Global.System.Web.UI.HtmlControls.HtmlImage
        Dim result As Global.System.Web.UI.HtmlControls.HtmlImage
        Dim ctrl As New Global.System.Web.UI.HtmlControls.HtmlImage()
        Me.imgElgOnline_Emiratesid = ctrl
        ctrl.TemplateControl = Me
        ctrl.Alt = ""
        ctrl.Src = "../img/Approved.png"
        ctrl.ID = "imgElgOnline_Emiratesid"
        ctrl.Visible = False
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Same hidden pending icon for the Emiratesid pair.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlimgErrOnline_Emiratesid() As Global.System.Web.UI.HtmlControls.HtmlImage
        Dim result As Global.System.Web.UI.HtmlControls.HtmlImage
        Dim ctrl As New Global.System.Web.UI.HtmlControls.HtmlImage()
        Me.imgErrOnline_Emiratesid = ctrl
        ctrl.TemplateControl = Me
        ctrl.Alt = ""
        ctrl.Src = "../img/resultpending.png"
        ctrl.ID = "imgErrOnline_Emiratesid"
        ctrl.Visible = False
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Status label for Emiratesid, with no class attribute, following the same rules as the other
    ''' status labels.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControllblStatus_Online_Emiratesid() As Global.System.Web.UI.WebControls.Label
        Dim result As Global.System.Web.UI.WebControls.Label
        Dim ctrl As New Global.System.Web.UI.WebControls.Label()
        Me.lblStatus_Online_Emiratesid = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "lblStatus_Online_Emiratesid"
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Same label pattern, with the Instxt class, for lblOnline_Policyno.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControllblOnline_Policyno() As Global.System.Web.UI.WebControls.Label
        Dim result As Global.System.Web.UI.WebControls.Label
        Dim ctrl As New Global.System.Web.UI.WebControls.Label()
        Me.lblOnline_Policyno = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "lblOnline_Policyno"
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("class", "Instxt")
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Same hidden approved icon for the Policyno pair. It uses the same relative ../img path, so
    ''' the same rule about the page's folder applies.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlimgElgOnline_Policyno() As Global.System.Web.UI.HtmlControls.HtmlImage
        Dim result As Global.System.Web.UI.HtmlControls.HtmlImage
        Dim ctrl As New Global.System.Web.UI.HtmlControls.HtmlImage()
        Me.imgElgOnline_Policyno = ctrl
        ctrl.TemplateControl = Me
        ctrl.Alt = ""
        ctrl.Src = "../img/Approved.png"
        ctrl.ID = "imgElgOnline_Policyno"
        ctrl.Visible = False
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Same hidden pending icon for the Policyno pair. Both images stay unrendered until page code
    ''' sets Visible on one of them.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlimgErrOnline_Policyno() As Global.System.Web.UI.HtmlControls.HtmlImage
        Dim result As Global.System.Web.UI.HtmlControls.HtmlImage
        Dim ctrl As New Global.System.Web.UI.HtmlControls.HtmlImage()
        Me.imgErrOnline_Policyno = ctrl
        ctrl.TemplateControl = Me
        ctrl.Alt = ""
        ctrl.Src = "../img/resultpending.png"
        ctrl.ID = "imgErrOnline_Policyno"
        ctrl.Visible = False
        result = ctrl
        Return result
    End Function
End Class
End Namespace
