Namespace ASP
Partial Public Class op_registration_aspx
    Inherits Global.Registration
    
    '''<summary>
    '''__BuildControl__control399 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control399() As Global.System.Web.UI.AsyncPostBackTrigger
        ' Builds an asynchronous trigger so that a ServerClick on the control whose ID is
        ' "Submit1" refreshes the owning UpdatePanel through a partial postback instead of a full
        ' page reload. The panel looks up ControlID when it registers its triggers. If no control
        ' with that ID can be found, or that control has no event named by EventName, ASP.NET
        ' throws while the page loads, so renaming the control requires changing this string as
        ' well.
        Dim ctrl As Global.System.Web.UI.AsyncPostBackTrigger
        ctrl = New Global.System.Web.UI.AsyncPostBackTrigger()
        ctrl.ControlID = "Submit1"
        ' ServerClick is the server-side click event of the HTML button controls. The name must
        ' match an event on the referenced control exactly, or trigger validation fails.
        ctrl.EventName = "ServerClick"
        
        Return ctrl
        
    End Function
    
    '''<summary>
    '''__BuildControl__control400 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control400() As Global.System.Web.UI.AsyncPostBackTrigger
        ' Follows the same pattern, bound to "btnPolicyDetails". Each of these builders creates a
        ' new, detached trigger and keeps no state, so calling one twice gives two independent
        ' triggers.
        Dim ctrl As Global.System.Web.UI.AsyncPostBackTrigger
        ctrl = New Global.System.Web.UI.AsyncPostBackTrigger()
        ctrl.ControlID = "btnPolicyDetails"
        ctrl.EventName = "ServerClick"
        
        Return ctrl
        
    End Function
    
    '''<summary>
    '''__BuildControl__control401 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control401() As Global.System.Web.UI.AsyncPostBackTrigger
        ' Trigger for "btnRegistration". Building it changes no panel by itself; the trigger only
        ' takes effect once control398 adds it to a Triggers collection.
        Dim ctrl As Global.System.Web.UI.AsyncPostBackTrigger
        ctrl = New Global.System.Web.UI.AsyncPostBackTrigger()
        ctrl.ControlID = "btnRegistration"
        ctrl.EventName = "ServerClick"
        
        Return ctrl
        
    End Function
    
    '''<summary>
    '''__BuildControl__control402 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control402() As Global.System.Web.UI.AsyncPostBackTrigger
        ' Trigger for "btBindRegAdv". Like its siblings, it listens only for ServerClick, so other
        ' events raised by that control still cause a full postback unless something else
        ' registers them.
        Dim ctrl As Global.System.Web.UI.AsyncPostBackTrigger
        ctrl = New Global.System.Web.UI.AsyncPostBackTrigger()
        ctrl.ControlID = "btBindRegAdv"
        ctrl.EventName = "ServerClick"
        
        Return ctrl
        
    End Function
    
    '''<summary>
    '''__BuildControl__control403 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control403() As Global.System.Web.UI.AsyncPostBackTrigger
        ' Trigger for "btnorgcredit". The ID string is matched as written, so it must match the
        ' control's ID attribute letter for letter.
        Dim ctrl As Global.System.Web.UI.AsyncPostBackTrigger
        ctrl = New Global.System.Web.UI.AsyncPostBackTrigger()
        ctrl.ControlID = "btnorgcredit"
        ctrl.EventName = "ServerClick"
        
        Return ctrl
        
    End Function
    
    '''<summary>
    '''__BuildControl__control404 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control404() As Global.System.Web.UI.AsyncPostBackTrigger
        ' Trigger for "btncreditlmit". The spelling here has to stay identical to the control's
        ' declared ID, whatever that ID looks like.
        Dim ctrl As Global.System.Web.UI.AsyncPostBackTrigger
        ctrl = New Global.System.Web.UI.AsyncPostBackTrigger()
        ctrl.ControlID = "btncreditlmit"
        ctrl.EventName = "ServerClick"
        
        Return ctrl
        
    End Function
    
    '''<summary>
    '''__BuildControl__control405 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control405() As Global.System.Web.UI.AsyncPostBackTrigger
        ' Trigger for "btnCloseImgUpload". A ServerClick on it refreshes the panel's content
        ' without reloading the rest of the page.
        Dim ctrl As Global.System.Web.UI.AsyncPostBackTrigger
        ctrl = New Global.System.Web.UI.AsyncPostBackTrigger()
        ctrl.ControlID = "btnCloseImgUpload"
        ctrl.EventName = "ServerClick"
        
        Return ctrl
        
    End Function
    
    '''<summary>
    '''__BuildControl__control406 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control406() As Global.System.Web.UI.AsyncPostBackTrigger
        ' Trigger for "btDoctor", built and returned in the same way as the others in this group.
        Dim ctrl As Global.System.Web.UI.AsyncPostBackTrigger
        ctrl = New Global.System.Web.UI.AsyncPostBackTrigger()
        ctrl.ControlID = "btDoctor"
        ctrl.EventName = "ServerClick"
        
        Return ctrl
        
    End Function
    
    '''<summary>
    '''__BuildControl__control407 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control407() As Global.System.Web.UI.AsyncPostBackTrigger
        ' Trigger for "btEIDAimg". Only the ID and event name differ from the neighbouring
        ' builders.
        Dim ctrl As Global.System.Web.UI.AsyncPostBackTrigger
        ctrl = New Global.System.Web.UI.AsyncPostBackTrigger()
        ctrl.ControlID = "btEIDAimg"
        ctrl.EventName = "ServerClick"
        
        Return ctrl
        
    End Function
    
    '''<summary>
    '''__BuildControl__control408 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control408() As Global.System.Web.UI.AsyncPostBackTrigger
        ' Trigger for "btSession". As with every builder here, ControlID and EventName are fixed
        ' strings set once, before the trigger is returned.
        Dim ctrl As Global.System.Web.UI.AsyncPostBackTrigger
        ctrl = New Global.System.Web.UI.AsyncPostBackTrigger()
        ctrl.ControlID = "btSession"
        ctrl.EventName = "ServerClick"
        
        Return ctrl
        
    End Function
    
    '''<summary>
    '''__BuildControl__control409 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control409() As Global.System.Web.UI.AsyncPostBackTrigger
        ' Trigger for "btnschemecunslt". The lookup is by ID, so moving that control into a
        ' different naming container can stop the panel from finding it.
        Dim ctrl As Global.System.Web.UI.AsyncPostBackTrigger
        ctrl = New Global.System.Web.UI.AsyncPostBackTrigger()
        ctrl.ControlID = "btnschemecunslt"
        ctrl.EventName = "ServerClick"
        
        Return ctrl
        
    End Function
    
    '''<summary>
    '''__BuildControl__control410 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control410() As Global.System.Web.UI.AsyncPostBackTrigger
        ' Trigger for "btnPatientType", producing a partial refresh of the panel on its
        ' ServerClick.
        Dim ctrl As Global.System.Web.UI.AsyncPostBackTrigger
        ctrl = New Global.System.Web.UI.AsyncPostBackTrigger()
        ctrl.ControlID = "btnPatientType"
        ctrl.EventName = "ServerClick"
        
        Return ctrl
        
    End Function
    
    '''<summary>
    '''__BuildControl__control411 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control411() As Global.System.Web.UI.AsyncPostBackTrigger
        ' Trigger for "btPatientSearch". The panel registers it together with the other triggers
        ' when control398 fills the collection.
        Dim ctrl As Global.System.Web.UI.AsyncPostBackTrigger
        ctrl = New Global.System.Web.UI.AsyncPostBackTrigger()
        ctrl.ControlID = "btPatientSearch"
        ctrl.EventName = "ServerClick"
        
        Return ctrl
        
    End Function
    
    '''<summary>
    '''__BuildControl__control412 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control412() As Global.System.Web.UI.AsyncPostBackTrigger
        ' Trigger for "btbindinsurancegrid", bound to ServerClick like the rest.
        Dim ctrl As Global.System.Web.UI.AsyncPostBackTrigger
        ctrl = New Global.System.Web.UI.AsyncPostBackTrigger()
        ctrl.ControlID = "btbindinsurancegrid"
        ctrl.EventName = "ServerClick"
        
        Return ctrl
        
    End Function
    
    '''<summary>
    '''__BuildControl__control413 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control413() As Global.System.Web.UI.AsyncPostBackTrigger
        ' Trigger for "btnSchemeDoctor". Its ID must resolve when the panel registers it, just
        ' like the other triggers.
        Dim ctrl As Global.System.Web.UI.AsyncPostBackTrigger
        ctrl = New Global.System.Web.UI.AsyncPostBackTrigger()
        ctrl.ControlID = "btnSchemeDoctor"
        ctrl.EventName = "ServerClick"
        
        Return ctrl
        
    End Function
    
    '''<summary>
    '''__BuildControl__control414 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control414() As Global.System.Web.UI.AsyncPostBackTrigger
        ' Trigger for "btAttachDoc", returned unattached for control398 to add.
        Dim ctrl As Global.System.Web.UI.AsyncPostBackTrigger
        ctrl = New Global.System.Web.UI.AsyncPostBackTrigger()
        ctrl.ControlID = "btAttachDoc"
        ctrl.EventName = "ServerClick"
        
        Return ctrl
        
    End Function
    
    '''<summary>
    '''__BuildControl__control415 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control415() As Global.System.Web.UI.AsyncPostBackTrigger
        ' Trigger for "btnAdvanceSplit", the last of the seventeen builders that control398 calls.
        Dim ctrl As Global.System.Web.UI.AsyncPostBackTrigger
        ctrl = New Global.System.Web.UI.AsyncPostBackTrigger()
        ctrl.ControlID = "btnAdvanceSplit"
        ctrl.EventName = "ServerClick"
        
        Return ctrl
        
    End Function
    
    '''<summary>
    '''__BuildControl__control398 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub __BuildControl__control398(ByVal __ctrl As Global.System.Web.UI.UpdatePanelTriggerCollection)
        
        ' Fills the trigger collection it receives in place, adding the seventeen triggers built
        ' by control399 through control415 one at a time and in that order. It returns nothing;
        ' the collection passed in is changed directly. Because the collection belongs to
        ' UpdatePanel2, every ServerClick listed here refreshes that panel.
        Dim __ctrl1 As Global.System.Web.UI.AsyncPostBackTrigger
        __ctrl1 = Me.__BuildControl__control399()
        ' Adding the trigger to the collection ties it to the panel that owns the collection. A
        ' trigger that was built but never added here would have no effect.
        __ctrl.Add(__ctrl1)
        
        Dim __ctrl2 As Global.System.Web.UI.AsyncPostBackTrigger
        __ctrl2 = Me.__BuildControl__control400()
        __ctrl.Add(__ctrl2)
        
        Dim __ctrl3 As Global.System.Web.UI.AsyncPostBackTrigger
        __ctrl3 = Me.__BuildControl__control401()
        __ctrl.Add(__ctrl3)
        
        Dim __ctrl4 As Global.System.Web.UI.AsyncPostBackTrigger
        __ctrl4 = Me.__BuildControl__control402()
        __ctrl.Add(__ctrl4)
        
        Dim __ctrl5 As Global.System.Web.UI.AsyncPostBackTrigger
        __ctrl5 = Me.__BuildControl__control403()
        __ctrl.Add(__ctrl5)
        
        Dim __ctrl6 As Global.System.Web.UI.AsyncPostBackTrigger
        __ctrl6 = Me.__BuildControl__control404()
        __ctrl.Add(__ctrl6)
        
        Dim __ctrl7 As Global.System.Web.UI.AsyncPostBackTrigger
        __ctrl7 = Me.__BuildControl__control405()
        __ctrl.Add(__ctrl7)
        
        Dim __ctrl8 As Global.System.Web.UI.AsyncPostBackTrigger
        __ctrl8 = Me.__BuildControl__control406()
        __ctrl.Add(__ctrl8)
        
        Dim __ctrl9 As Global.System.Web.UI.AsyncPostBackTrigger
        __ctrl9 = Me.__BuildControl__control407()
        __ctrl.Add(__ctrl9)
        
        Dim __ctrl10 As Global.System.Web.UI.AsyncPostBackTrigger
        __ctrl10 = Me.__BuildControl__control408()
        __ctrl.Add(__ctrl10)
        
        Dim __ctrl11 As Global.System.Web.UI.AsyncPostBackTrigger
        __ctrl11 = Me.__BuildControl__control409()
        __ctrl.Add(__ctrl11)
        
        Dim __ctrl12 As Global.System.Web.UI.AsyncPostBackTrigger
        __ctrl12 = Me.__BuildControl__control410()
        __ctrl.Add(__ctrl12)
        
        Dim __ctrl13 As Global.System.Web.UI.AsyncPostBackTrigger
        __ctrl13 = Me.__BuildControl__control411()
        __ctrl.Add(__ctrl13)
        
        Dim __ctrl14 As Global.System.Web.UI.AsyncPostBackTrigger
        __ctrl14 = Me.__BuildControl__control412()
        __ctrl.Add(__ctrl14)
        
        Dim __ctrl15 As Global.System.Web.UI.AsyncPostBackTrigger
        __ctrl15 = Me.__BuildControl__control413()
        __ctrl.Add(__ctrl15)
        
        Dim __ctrl16 As Global.System.Web.UI.AsyncPostBackTrigger
        __ctrl16 = Me.__BuildControl__control414()
        __ctrl.Add(__ctrl16)
        
        Dim __ctrl17 As Global.System.Web.UI.AsyncPostBackTrigger
        __ctrl17 = Me.__BuildControl__control415()
        ' This is the final Add. A new refresh source needs its own builder plus one more Add in
        ' this method.
        __ctrl.Add(__ctrl17)
        
    End Sub
    
    '''<summary>
    '''__BuildControlUpdatePanel2 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControlUpdatePanel2() As Global.System.Web.UI.UpdatePanel
        ' Creates UpdatePanel2 and stores it in the page field before setting anything else, so
        ' that other page code reaches this same instance.
        Dim ctrl As Global.System.Web.UI.UpdatePanel
        ctrl = New Global.System.Web.UI.UpdatePanel()
        Me.UpdatePanel2 = ctrl
        
        ' The content is not created here. CompiledTemplateBuilder wraps a delegate to control3,
        ' and the panel calls that delegate later to build its content inside its own template
        ' container.
        ctrl.ContentTemplate = New Global.System.Web.UI.CompiledTemplateBuilder(New Global.System.Web.UI.BuildTemplateMethod(AddressOf Me.__BuildControl__control3))
        ctrl.ID = "UpdatePanel2"
        ' The triggers are added after the ID is set. The panel's own Triggers collection is
        ' handed to control398, which fills it directly.
        Me.__BuildControl__control398(ctrl.Triggers)
        
        Return ctrl
        
    End Function
    
    '''<summary>
    '''__BuildControltxtpatpayPOP control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControltxtpatpayPOP() As Global.System.Web.UI.HtmlControls.HtmlInputText
        ' Read-only display field. With readonly the browser still posts the value but the user
        ' cannot type into it, unlike the disabled fields below, whose values the browser never
        ' sends. The inline width of 30% comes from the style attribute set here.
        Dim ctrl As Global.System.Web.UI.HtmlControls.HtmlInputText
        ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputText()
        Me.txtpatpayPOP = ctrl
        
        ctrl.TemplateControl = Me
        ctrl.Attributes("type") = "text"
        ctrl.ID = "txtpatpayPOP"
        ctrl.Attributes("readonly") = "readonly"
        ctrl.Attributes("style") = "text-align: right; width: 30%"
        ctrl.Attributes("class") = "txtreadonly Dtxt"
        
        Return ctrl
        
    End Function
    
    '''<summary>
    '''__BuildControltxtcashPOP control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControltxtcashPOP() As Global.System.Web.UI.HtmlControls.HtmlInputText
        Dim ctrl As Global.System.Web.UI.HtmlControls.HtmlInputText
        ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputText()
        Me.txtcashPOP = ctrl
        
        ctrl.TemplateControl = Me
        ctrl.Attributes("type") = "text"
        ctrl.ID = "txtcashPOP"
        ' Inline onkeypress returns the result of NumbersOnly, so a false result cancels the
        ' keystroke in the browser. Pasting or dropping text raises no key press, so this handler
        ' does not filter those inputs, and the server receives whatever text arrives.
        ctrl.Attributes("onkeypress") = "return NumbersOnly(event);"
        ctrl.Attributes("class") = "Dtxt"
        ctrl.Attributes("style") = "text-align: right"
        
        Return ctrl
        
    End Function
    
    '''<summary>
    '''__BuildControltxtcheqPOP control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControltxtcheqPOP() As Global.System.Web.UI.HtmlControls.HtmlInputText
        Dim ctrl As Global.System.Web.UI.HtmlControls.HtmlInputText
        ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputText()
        Me.txtcheqPOP = ctrl
        
        ' Editable amount field set up the same way as txtcashPOP: right-aligned text, keystrokes
        ' filtered through NumbersOnly, and no server-side length limit.
        ctrl.TemplateControl = Me
        ctrl.Attributes("type") = "text"
        ctrl.ID = "txtcheqPOP"
        ctrl.Attributes("onkeypress") = "return NumbersOnly(event);"
        ctrl.Attributes("class") = "Dtxt"
        ctrl.Attributes("style") = "text-align: right"
        
        Return ctrl
        
    End Function
    
    '''<summary>
    '''__BuildControltxtcreditPOP control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControltxtcreditPOP() As Global.System.Web.UI.HtmlControls.HtmlInputText
        Dim ctrl As Global.System.Web.UI.HtmlControls.HtmlInputText
        ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputText()
        Me.txtcreditPOP = ctrl
        
        ' The third editable amount field. It has the same key filter and right alignment as the
        ' cash and cheque fields above.
        ctrl.TemplateControl = Me
        ctrl.Attributes("type") = "text"
        ctrl.ID = "txtcreditPOP"
        ctrl.Attributes("onkeypress") = "return NumbersOnly(event);"
        ctrl.Attributes("class") = "Dtxt"
        ctrl.Attributes("style") = "text-align: right"
        
        Return ctrl
        
    End Function
    
    '''<summary>
    '''__BuildControltxtcashsettle control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControltxtcashsettle() As Global.System.Web.UI.HtmlControls.HtmlInputText
        Dim ctrl As Global.System.Web.UI.HtmlControls.HtmlInputText
        ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputText()
        Me.txtcashsettle = ctrl
        
        ' Starts disabled, so the browser leaves it out of the form post. After a postback its
        ' server Value is whatever the server or view state already held, not anything a client
        ' script wrote into it.
        ctrl.TemplateControl = Me
        ctrl.Attributes("type") = "text"
        ctrl.ID = "txtcashsettle"
        ctrl.Attributes("class") = "ds"
        ctrl.Disabled = True
        ctrl.Attributes("style") = "text-align: right"
        
        Return ctrl
        
    End Function
    
    '''<summary>
    '''__BuildControlddlBankpymt control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControlddlBankpymt() As Global.System.Web.UI.WebControls.DropDownList
        ' ApplyStyleSheetSkin runs before ID, CssClass and Width are set, so these explicit
        ' settings override any matching values from the page's style sheet theme skin.
        Dim ctrl As Global.System.Web.UI.WebControls.DropDownList
        ctrl = New Global.System.Web.UI.WebControls.DropDownList()
        Me.ddlBankpymt = ctrl
        
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "ddlBankpymt"
        ctrl.CssClass = "Mandatoryinpage ds"
        ' SelectEntry runs only in the browser. AutoPostBack is not set, so changing the selection
        ' does not post back by itself.
        ctrl.Attributes("onchange") = "SelectEntry()"
        ' Unit(88, Percentage) renders as a width of 88% of the containing element.
        ctrl.Width = New Global.System.Web.UI.WebControls.Unit(88, Global.System.Web.UI.WebControls.UnitType.Percentage)
        
        Return ctrl
        
    End Function
    
    '''<summary>
    '''__BuildControlcardnoPOP control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControlcardnoPOP() As Global.System.Web.UI.HtmlControls.HtmlInputText
        Dim ctrl As Global.System.Web.UI.HtmlControls.HtmlInputText
        ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputText()
        Me.cardnoPOP = ctrl
        
        ' Starts disabled and numeric-filtered. MaxLength 4 renders a maxlength attribute, so the
        ' browser stops typing after four characters, but nothing here enforces that length on the
        ' posted value.
        ctrl.TemplateControl = Me
        ctrl.Attributes("type") = "text"
        ctrl.ID = "cardnoPOP"
        ctrl.Disabled = True
        ctrl.Attributes("onkeypress") = "return NumbersOnly(event);"
        ctrl.Attributes("class") = " Mandatoryinpage ds"
        ctrl.MaxLength = 4
        
        Return ctrl
        
    End Function
    
    '''<summary>
    '''__BuildControltxttotalsettle control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControltxttotalsettle() As Global.System.Web.UI.HtmlControls.HtmlInputText
        Dim ctrl As Global.System.Web.UI.HtmlControls.HtmlInputText
        ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputText()
        Me.txttotalsettle = ctrl
        
        ' A disabled, right-aligned total. Like txtcashsettle, the browser never posts its value
        ' while it stays disabled.
        ctrl.TemplateControl = Me
        ctrl.Attributes("type") = "text"
        ctrl.ID = "txttotalsettle"
        ctrl.Attributes("class") = "ds"
        ctrl.Disabled = True
        ctrl.Attributes("style") = "text-align: right"
        
        Return ctrl
        
    End Function
    
    '''<summary>
    '''__BuildControltxtchqnoPOP control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControltxtchqnoPOP() As Global.System.Web.UI.HtmlControls.HtmlInputText
        Dim ctrl As Global.System.Web.UI.HtmlControls.HtmlInputText
        ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputText()
        Me.txtchqnoPOP = ctrl
        
        ' MaxLength 20 caps typed input at twenty characters, and NumbersOnly filters keystrokes.
        ' The field is disabled at first, so neither takes effect until script enables it.
        ctrl.TemplateControl = Me
        ctrl.Attributes("type") = "text"
        ctrl.ID = "txtchqnoPOP"
        ctrl.MaxLength = 20
        ctrl.Disabled = True
        ctrl.Attributes("onkeypress") = "return NumbersOnly(event);"
        ctrl.Attributes("class") = " Mandatoryinpage ds"
        
        Return ctrl
        
    End Function
    
    '''<summary>
    '''__BuildControltxtcardnmPOP control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControltxtcardnmPOP() As Global.System.Web.UI.HtmlControls.HtmlInputText
        Dim ctrl As Global.System.Web.UI.HtmlControls.HtmlInputText
        ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputText()
        Me.txtcardnmPOP = ctrl
        
        ' Disabled text field with a 30-character maxlength and no key filter, so any characters
        ' can be typed once it is enabled.
        ctrl.TemplateControl = Me
        ctrl.Attributes("type") = "text"
        ctrl.ID = "txtcardnmPOP"
        ctrl.MaxLength = 30
        ctrl.Disabled = True
        ctrl.Attributes("class") = "ds"
        
        Return ctrl
        
    End Function
    
    '''<summary>
    '''__BuildControllblretnamt control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControllblretnamt() As Global.System.Web.UI.HtmlControls.HtmlGenericControl
        Dim ctrl As Global.System.Web.UI.HtmlControls.HtmlGenericControl
        ' Passing "label" makes HtmlGenericControl render a label element. No for attribute is set
        ' here, so the label is not linked to any input.
        ctrl = New Global.System.Web.UI.HtmlControls.HtmlGenericControl("label")
        Me.lblretnamt = ctrl
        
        ctrl.TemplateControl = Me
        ctrl.ID = "lblretnamt"
        ' The literal keeps the line break and indentation from the markup. Browsers collapse that
        ' whitespace, so the text shows as "Return Amount".
        ctrl.Controls.Add(New Global.System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                        Return Amount"))
        
        Return ctrl
        
    End Function
    
    '''<summary>
    '''__BuildControltxtreturnamt control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControltxtreturnamt() As Global.System.Web.UI.HtmlControls.HtmlInputText
        Dim ctrl As Global.System.Web.UI.HtmlControls.HtmlInputText
        ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputText()
        Me.txtreturnamt = ctrl
        
        ' Disabled output field. Its value is set by the server or by script, never by typing, and
        ' it is not posted back while disabled.
        ctrl.TemplateControl = Me
        ctrl.Attributes("type") = "text"
        ctrl.ID = "txtreturnamt"
        ctrl.Attributes("class") = "ds"
        ctrl.Disabled = True
        ctrl.Attributes("style") = "text-align: right"
        
        Return ctrl
        
    End Function
    
    '''<summary>
    '''__BuildControltxtchqdatePOP control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControltxtchqdatePOP() As Global.System.Web.UI.HtmlControls.HtmlInputText
        Dim ctrl As Global.System.Web.UI.HtmlControls.HtmlInputText
        ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputText()
        Me.txtchqdatePOP = ctrl
        
        ' The onfocus handler passes the literal string 'txtchqdatePOP' to NewCal, so changing
        ' this control's ID also means changing that string. A disabled field cannot take focus,
        ' so the handler cannot run until the field is enabled.
        ctrl.TemplateControl = Me
        ctrl.Attributes("type") = "text"
        ctrl.ID = "txtchqdatePOP"
        ctrl.Disabled = True
        ctrl.Attributes("class") = "Mandatoryinpage ds"
        ctrl.Attributes("onfocus") = "javascript:NewCal('txtchqdatePOP','ddmmyyyy')"
        
        Return ctrl
        
    End Function
    
    '''<summary>
    '''__BuildControltxtexpdatePOP control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControltxtexpdatePOP() As Global.System.Web.UI.HtmlControls.HtmlInputText
        Dim ctrl As Global.System.Web.UI.HtmlControls.HtmlInputText
        ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputText()
        Me.txtexpdatePOP = ctrl
        
        ' Both disabled and readonly. Even after script enables it, readonly still blocks typing,
        ' so the value can only change through script such as the NewCalExp call on focus, which
        ' also names the field by its literal ID.
        ctrl.TemplateControl = Me
        ctrl.Attributes("type") = "text"
        ctrl.ID = "txtexpdatePOP"
        ctrl.Disabled = True
        ctrl.Attributes("readonly") = "readonly"
        ctrl.Attributes("class") = "Mandatoryinpage ds"
        ctrl.Attributes("onfocus") = "javascript:NewCalExp('txtexpdatePOP','ddmmyyyy')"
        
        Return ctrl
        
    End Function
    
    '''<summary>
    '''__BuildControltxtaccnoPOP control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControltxtaccnoPOP() As Global.System.Web.UI.HtmlControls.HtmlInputText
        Dim ctrl As Global.System.Web.UI.HtmlControls.HtmlInputText
        ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputText()
        Me.txtaccnoPOP = ctrl
        
        ' Disabled text field with a 30-character maxlength. The leading space in the class value
        ' does not change which CSS classes apply.
        ctrl.TemplateControl = Me
        ctrl.Attributes("type") = "text"
        ctrl.ID = "txtaccnoPOP"
        ctrl.MaxLength = 30
        ctrl.Disabled = True
        ctrl.Attributes("class") = " ds"
        
        Return ctrl
        
    End Function
    
    '''<summary>
    '''__BuildControltxtauthcodePOP control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControltxtauthcodePOP() As Global.System.Web.UI.HtmlControls.HtmlInputText
        Dim ctrl As Global.System.Web.UI.HtmlControls.HtmlInputText
        ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputText()
        Me.txtauthcodePOP = ctrl
        
        ' Same setup as txtaccnoPOP: disabled at first, 30-character maxlength, and no key filter.
        ctrl.TemplateControl = Me
        ctrl.Attributes("type") = "text"
        ctrl.ID = "txtauthcodePOP"
        ctrl.MaxLength = 30
        ctrl.Disabled = True
        ctrl.Attributes("class") = "ds"
        
        Return ctrl
        
    End Function
    
    '''<summary>
    '''__BuildControltxtbanknmPOP control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControltxtbanknmPOP() As Global.System.Web.UI.HtmlControls.HtmlInputText
        Dim ctrl As Global.System.Web.UI.HtmlControls.HtmlInputText
        ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputText()
        Me.txtbanknmPOP = ctrl
        
        ' Same setup again: a 30-character maxlength, disabled at first, with class "ds".
        ctrl.TemplateControl = Me
        ctrl.Attributes("type") = "text"
        ctrl.ID = "txtbanknmPOP"
        ctrl.MaxLength = 30
        ctrl.Disabled = True
        ctrl.Attributes("class") = "ds"
        
        Return ctrl
        
    End Function
    
    '''<summary>
    '''__BuildControlddlBank control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControlddlBank() As Global.System.Web.UI.WebControls.DropDownList
        Dim ctrl As Global.System.Web.UI.WebControls.DropDownList
        ctrl = New Global.System.Web.UI.WebControls.DropDownList()
        Me.ddlBank = ctrl
        
        ' The skin is applied first, then CssClass and a 100% width, so these explicit values win
        ' over the skin.
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "ddlBank"
        ctrl.CssClass = "Mandatoryinpage ds"
        ctrl.Width = New Global.System.Web.UI.WebControls.Unit(100, Global.System.Web.UI.WebControls.UnitType.Percentage)
        
        Return ctrl
        
    End Function
    
    '''<summary>
    '''__BuildControlddlSwipe control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControlddlSwipe() As Global.System.Web.UI.WebControls.DropDownList
        Dim ctrl As Global.System.Web.UI.WebControls.DropDownList
        ctrl = New Global.System.Web.UI.WebControls.DropDownList()
        Me.ddlSwipe = ctrl
        
        ' Unlike ddlBank, the class is given through the Attributes collection rather than
        ' CssClass, and the width is again 100% of the container.
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "ddlSwipe"
        ctrl.Attributes("class") = "Mandatoryinpage ds"
        ctrl.Width = New Global.System.Web.UI.WebControls.Unit(100, Global.System.Web.UI.WebControls.UnitType.Percentage)
        
        Return ctrl
        
    End Function
    
    '''<summary>
    '''__BuildControlbtnok control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControlbtnok() As Global.System.Web.UI.HtmlControls.HtmlInputButton
        Dim ctrl As Global.System.Web.UI.HtmlControls.HtmlInputButton
        ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputButton()
        Me.btnok = ctrl
        
        ' With type "button" the browser does not submit the form when this is clicked, so any
        ' effect of clicking comes from client script. Value supplies the caption "OK", and the
        ' inline style fixes the size at 85 by 30 pixels.
        ctrl.TemplateControl = Me
        ctrl.Attributes("type") = "button"
        ctrl.ID = "btnok"
        ctrl.Value = "OK"
        ctrl.Attributes("class") = "NewButton AddButton"
        ctrl.Attributes("style") = "width: 85px;height: 30px;"
        
        Return ctrl
        
    End Function
    
End Class
End Namespace
