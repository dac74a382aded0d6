Option Strict On
Option Explicit On

Imports System.Web
Imports System.Web.Caching
Imports System.Web.Security
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls
Imports System.Web.UI.WebControls.WebControl

Namespace ASP
Partial Public Class op_registration_aspx
    Inherits Global.Registration

    ''' <summary>
    ''' Every control field is declared WithEvents, so any Handles clause on it in this partial
    ''' class attaches when the field is assigned and follows the field if a new instance is stored.
    ''' Hidden1 is filled by __BuildControlHidden1, which starts it with an empty value. On a
    ''' postback, the value the browser sends back replaces that empty value.
    ''' </summary>
    Protected WithEvents Hidden1 As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    ''' <summary>
    ''' btDeletePatient and each other plain button declared from here down to btnSchemeDoctor is
    ''' built the same way. Each is an input of type button with the caption "button", hidden by an
    ''' inline display:none style, so it stays in the rendered form under its ID without taking up
    ''' space on screen.
    ''' </summary>
    Protected WithEvents btDeletePatient As Global.System.Web.UI.HtmlControls.HtmlInputButton

    Protected WithEvents btPatientSearch As Global.System.Web.UI.HtmlControls.HtmlInputButton

    Protected WithEvents btReloadPatientData As Global.System.Web.UI.HtmlControls.HtmlInputButton

    Protected WithEvents btbindinsurancegrid As Global.System.Web.UI.HtmlControls.HtmlInputButton

    Protected WithEvents crosscnlBTN As Global.System.Web.UI.HtmlControls.HtmlInputButton

    Protected WithEvents btSex As Global.System.Web.UI.HtmlControls.HtmlInputButton

    Protected WithEvents btTitle As Global.System.Web.UI.HtmlControls.HtmlInputButton

    Protected WithEvents btnPolicyDetails As Global.System.Web.UI.HtmlControls.HtmlInputButton

    Protected WithEvents btnorgcredit As Global.System.Web.UI.HtmlControls.HtmlInputButton

    Protected WithEvents btncreditlmit As Global.System.Web.UI.HtmlControls.HtmlInputButton

    Protected WithEvents btnSchemeDoctor As Global.System.Web.UI.HtmlControls.HtmlInputButton

    ''' <summary>
    ''' The fields from chkTPAtop to hdncopayforalltop are children of div4. They are only assigned
    ''' when __BuildControldiv4 runs, because that method calls each of their builders in turn.
    ''' </summary>
    Protected WithEvents chkTPAtop As Global.System.Web.UI.HtmlControls.HtmlInputCheckBox

    Protected WithEvents txtTPAINstop As Global.System.Web.UI.HtmlControls.HtmlInputText

    Protected WithEvents hidTPACodetop As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    Protected WithEvents txtInsurancetop As Global.System.Web.UI.HtmlControls.HtmlInputText

    Protected WithEvents hidInsurancetop As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    Protected WithEvents hidInsCompanyTypetop As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    Protected WithEvents txtPolicytop As Global.System.Web.UI.HtmlControls.HtmlInputText

    Protected WithEvents hidPolicytop As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    ''' <summary>
    ''' hdncopayforalltop, like hidInsurancetop, hidInsCompanyTypetop and hidPolicytop, gets no
    ''' initial value from its builder. It carries nothing until the server assigns a value or one
    ''' is posted back.
    ''' </summary>
    Protected WithEvents hdncopayforalltop As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    Protected WithEvents div4 As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    ''' <summary>
    ''' The fields from txtTPAIDtop to txtInsuValidTotop, plus the validator, are children of div5.
    ''' They are assigned only while __BuildControldiv5 runs.
    ''' </summary>
    Protected WithEvents txtTPAIDtop As Global.System.Web.UI.HtmlControls.HtmlInputText

    Protected WithEvents hidTpCodetop As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    Protected WithEvents txtPolicyNotop As Global.System.Web.UI.HtmlControls.HtmlInputText

    Protected WithEvents rgvpolicynotop As Global.System.Web.UI.WebControls.RegularExpressionValidator

    Protected WithEvents txtMemberIDtop As Global.System.Web.UI.HtmlControls.HtmlInputText

    Protected WithEvents txtInsuValidFromtop As Global.System.Web.UI.HtmlControls.HtmlInputText

    Protected WithEvents txtInsuValidTotop As Global.System.Web.UI.HtmlControls.HtmlInputText

    Protected WithEvents div5 As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    ''' <summary>
    ''' addtopupBTN, cleartopupBTN, btnPolicyDetailstop and the three hidden fields after it are
    ''' built on their own. Their builders only create and configure the control and hand it back,
    ''' so whoever calls them decides where it is placed.
    ''' </summary>
    Protected WithEvents addtopupBTN As Global.System.Web.UI.HtmlControls.HtmlInputButton

    Protected WithEvents cleartopupBTN As Global.System.Web.UI.HtmlControls.HtmlInputButton

    Protected WithEvents btnPolicyDetailstop As Global.System.Web.UI.HtmlControls.HtmlInputButton

    Protected WithEvents hidOPMaxLimittop As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    Protected WithEvents hidCoPayPertop As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    Protected WithEvents hidCoPayProcPertop As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    ''' <summary>
    ''' DebuggerNonUserCode makes the debugger step over this method. Every builder follows the same
    ''' order: create the control, store it in its field at once, configure it, then return the same
    ''' instance. The field and the control placed in the page are therefore always one object.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlHidden1() As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        Me.Hidden1 = ctrl
        ctrl.TemplateControl = Me
        ' SetAttribute through IAttributeAccessor writes into the control's Attributes collection,
        ' which is rendered into the tag as given.
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ' The empty Value gives the first render an empty value attribute.
        ctrl.Value = ""
        ctrl.ID = "Hidden1"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlbtDeletePatient() As HtmlInputButton
        Dim ctrl As HtmlInputButton = New HtmlInputButton()
        Me.btDeletePatient = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "btDeletePatient"
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "button")
        ' The caption is set, but the display:none style on the next line keeps the button from
        ' being seen.
        ctrl.Value = "button"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "display: none;")
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlbtPatientSearch() As HtmlInputButton
        Dim ctrl As HtmlInputButton = New HtmlInputButton()
        Me.btPatientSearch = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "btPatientSearch"
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "button")
        ctrl.Value = "button"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "display: none;")
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlbtReloadPatientData() As HtmlInputButton
        Dim ctrl As HtmlInputButton = New HtmlInputButton()
        Me.btReloadPatientData = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "btReloadPatientData"
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "button")
        ctrl.Value = "button"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "display: none;")
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlbtbindinsurancegrid() As HtmlInputButton
        Dim ctrl As HtmlInputButton = New HtmlInputButton()
        Me.btbindinsurancegrid = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "btbindinsurancegrid"
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "button")
        ctrl.Value = "button"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "display: none;")
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlcrosscnlBTN() As HtmlInputButton
        Dim ctrl As HtmlInputButton = New HtmlInputButton()
        Me.crosscnlBTN = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "crosscnlBTN"
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "button")
        ctrl.Value = "button"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "display: none;")
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlbtSex() As HtmlInputButton
        Dim ctrl As HtmlInputButton = New HtmlInputButton()
        Me.btSex = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "btSex"
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "button")
        ctrl.Value = "button"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "display: none;")
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlbtTitle() As HtmlInputButton
        Dim ctrl As HtmlInputButton = New HtmlInputButton()
        Me.btTitle = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "btTitle"
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "button")
        ctrl.Value = "button"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "display: none;")
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlbtnPolicyDetails() As HtmlInputButton
        Dim ctrl As HtmlInputButton = New HtmlInputButton()
        Me.btnPolicyDetails = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "btnPolicyDetails"
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "button")
        ctrl.Value = "button"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "display: none;")
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlbtnorgcredit() As HtmlInputButton
        Dim ctrl As HtmlInputButton = New HtmlInputButton()
        Me.btnorgcredit = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "btnorgcredit"
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "button")
        ctrl.Value = "button"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "display: none;")
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlbtncreditlmit() As HtmlInputButton
        Dim ctrl As HtmlInputButton = New HtmlInputButton()
        Me.btncreditlmit = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "btncreditlmit"
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "button")
        ctrl.Value = "button"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "display: none;")
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlbtnSchemeDoctor() As HtmlInputButton
        Dim ctrl As HtmlInputButton = New HtmlInputButton()
        Me.btnSchemeDoctor = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "btnSchemeDoctor"
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "button")
        ctrl.Value = "button"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "display: none;")
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlchkTPAtop() As HtmlInputCheckBox
        Dim ctrl As HtmlInputCheckBox = New HtmlInputCheckBox()
        Me.chkTPAtop = ctrl
        ' Browsers post a checkbox only when it is ticked. On postback, a missing entry for this
        ' box is therefore read as unchecked.
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "checkbox")
        ctrl.Name = "chkTPAtop"
        ctrl.ID = "chkTPAtop"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControltxtTPAINstop() As HtmlInputText
        Dim ctrl As HtmlInputText = New HtmlInputText()
        Me.txtTPAINstop = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtTPAINstop"
        CType(ctrl, IAttributeAccessor).SetAttribute("data-name", "")
        ' autocomplete off stops the browser from offering saved entries for this box.
        CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "input_type_tble5")
        ctrl.Value = ""
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "margin-left: 2px")
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhidTPACodetop() As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        Me.hidTPACodetop = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidTPACodetop"
        ctrl.Value = ""
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControltxtInsurancetop() As HtmlInputText
        Dim ctrl As HtmlInputText = New HtmlInputText()
        Me.txtInsurancetop = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtInsurancetop"
        ctrl.Name = "txtInsurancetop"
        CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "Insurance")
        ' The class Mandatoryinpage is given to txtInsurancetop, txtPolicytop, txtPolicyNotop and
        ' both validity date boxes. txtTPAIDtop and txtMemberIDtop get only NewText.
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewText Mandatoryinpage")
        ' MaxLength is rendered as the maxlength attribute, which the browser enforces while
        ' typing. The server code here does not check the length of posted text.
        ctrl.MaxLength = 50
        CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 96%")
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhidInsurancetop() As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        Me.hidInsurancetop = ctrl
        ctrl.ID = "hidInsurancetop"
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhidInsCompanyTypetop() As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        Me.hidInsCompanyTypetop = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidInsCompanyTypetop"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControltxtPolicytop() As HtmlInputText
        Dim ctrl As HtmlInputText = New HtmlInputText()
        Me.txtPolicytop = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtPolicytop"
        ctrl.Name = "txtPolicytop"
        CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "Policy Name")
        ctrl.MaxLength = 50
        CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewText Mandatoryinpage")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 96%")
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhidPolicytop() As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        Me.hidPolicytop = ctrl
        ctrl.ID = "hidPolicytop"
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhdncopayforalltop() As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        Me.hdncopayforalltop = ctrl
        ctrl.ID = "hdncopayforalltop"
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControldiv4() As HtmlGenericControl
        ' The order of the AddParsedSubObject calls is the order of the rendered HTML. The static
        ' chunks hold the table cells, and the literals hold closing tags such as </td>, </tr> and
        ' </table>. Together with the controls they form one table, so moving a call or dropping a
        ' literal breaks the nesting. Each child builder also sets its own field, so once div4 is
        ' built, all of its field references are live.
        Dim ctrl As HtmlGenericControl = New HtmlGenericControl("div")
        Me.div4 = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "div4"
        Dim chkTPAtopControl As HtmlInputCheckBox
        Dim txtTPAINstopControl As HtmlInputText
        Dim hidTPACodetopControl As HtmlInputHidden
        Dim txtInsurancetopControl As HtmlInputText
        Dim hidInsurancetopControl, hidInsCompanyTypetopControl As HtmlInputHidden
        Dim txtPolicytopControl As HtmlInputText
        Dim hidPolicytopControl, hdncopayforalltopControl As HtmlInputHidden
        ' AddParsedSubObject through IParserAccessor appends the object to the div's Controls
        ' collection, in call order.
        Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
        ' CreateResourceBasedLiteralControl reads a block of static markup stored with the page,
        ' located by the two numbers. Those numbers are tied to that stored text, so they must
        ' stay exactly as they are.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(67099, 366, True))
        ' Building the checkbox here also assigns chkTPAtop, and the local variable holds the same
        ' instance.
        chkTPAtopControl = Me.__BuildControlchkTPAtop()
        parser.AddParsedSubObject(chkTPAtopControl)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(67465, 341, True))
        txtTPAINstopControl = Me.__BuildControltxtTPAINstop()
        parser.AddParsedSubObject(txtTPAINstopControl)
        ' This literal adds only a line break and indentation, keeping the rendered source laid
        ' out. It does not affect the structure.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                    "))
        hidTPACodetopControl = Me.__BuildControlhidTPACodetop()
        parser.AddParsedSubObject(hidTPACodetopControl)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(67806, 525, True))
        txtInsurancetopControl = Me.__BuildControltxtInsurancetop()
        parser.AddParsedSubObject(txtInsurancetopControl)
        ' This closes the table cell that holds the insurance text box. The hidden fields that
        ' follow are rendered after that cell.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                </td>" & vbCrLf & "                                                                "))
        hidInsurancetopControl = Me.__BuildControlhidInsurancetop()
        parser.AddParsedSubObject(hidInsurancetopControl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                "))
        hidInsCompanyTypetopControl = Me.__BuildControlhidInsCompanyTypetop()
        parser.AddParsedSubObject(hidInsCompanyTypetopControl)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(68331, 451, True))
        txtPolicytopControl = Me.__BuildControltxtPolicytop()
        parser.AddParsedSubObject(txtPolicytopControl)
        ' This closes the policy name cell in the same way as for the insurance box above.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                </td>" & vbCrLf & "                                                                "))
        hidPolicytopControl = Me.__BuildControlhidPolicytop()
        parser.AddParsedSubObject(hidPolicytopControl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                "))
        hdncopayforalltopControl = Me.__BuildControlhdncopayforalltop()
        parser.AddParsedSubObject(hdncopayforalltopControl)
        ' This final literal closes the table row and the table that were opened in the earlier
        ' static markup.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            </tr>" & vbCrLf & "                                                        </table>" & vbCrLf & "                                                    "))
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControltxtTPAIDtop() As HtmlInputText
        Dim ctrl As HtmlInputText = New HtmlInputText()
        Me.txtTPAIDtop = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtTPAIDtop"
        ' A maximum length of 10 characters is rendered for the ID box.
        ctrl.MaxLength = 10
        CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
        ctrl.Name = "txtTPAIDtop"
        CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "TPA ID")
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewText")
        ' Disabled renders the disabled attribute. The user cannot edit the box, and browsers do
        ' not post disabled fields, so the server receives no posted value for it.
        ctrl.Disabled = True
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 96%; margin-left: 2px")
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhidTpCodetop() As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        Me.hidTpCodetop = ctrl
        ctrl.ID = "hidTpCodetop"
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControltxtPolicyNotop() As HtmlInputText
        Dim ctrl As HtmlInputText = New HtmlInputText()
        Me.txtPolicyNotop = ctrl
        ctrl.Name = "txtPolicyNotop"
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewText Mandatoryinpage")
        ctrl.ID = "txtPolicyNotop"
        ' The policy number allows up to 25 characters, which is shorter than the 50 allowed for
        ' the insurance and policy name boxes.
        ctrl.MaxLength = 25
        CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
        CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "Policy No")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 96%")
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlrgvpolicynotop() As RegularExpressionValidator
        ' The validator checks txtPolicyNotop against ValidationExpression. A
        ' RegularExpressionValidator always passes an empty box, so it only judges text that was
        ' actually entered.
        Dim ctrl As RegularExpressionValidator = New RegularExpressionValidator()
        Me.rgvpolicynotop = ctrl
        ' The theme skin is applied before any property is set, so the explicit settings below
        ' override any matching values from the skin.
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "rgvpolicynotop"
        ctrl.ErrorMessage = ""
        ' ControlToValidate is resolved by server ID within the same naming container. It must
        ' match the ID given to txtPolicyNotop, or the validator throws when it cannot find its
        ' target.
        ctrl.ControlToValidate = "txtPolicyNotop"
        ctrl.ValidationExpression = ""
        ' With Dynamic display, the message takes up layout space only while validation fails.
        ctrl.Display = ValidatorDisplay.Dynamic
        ' When this check fails, focus moves back to the policy number box.
        ctrl.SetFocusOnError = True
        ctrl.ForeColor = Global.System.Drawing.Color.Red
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControltxtMemberIDtop() As HtmlInputText
        Dim ctrl As HtmlInputText = New HtmlInputText()
        Me.txtMemberIDtop = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtMemberIDtop"
        ctrl.Name = "txtMemberIDtop"
        ctrl.MaxLength = 50
        CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
        CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "MemberID")
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewText")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 96%")
        ' Masking receives this.id, the rendered client ID, so it follows any change to the
        ' control's ID. Because the handler returns Masking's result, a false return cancels the
        ' key press.
        CType(ctrl, IAttributeAccessor).SetAttribute("onkeypress", "return Masking(event,this.id);")
        ' When the user leaves the box, checkMemberID is called with the same rendered client ID.
        CType(ctrl, IAttributeAccessor).SetAttribute("onblur", "checkMemberID(this.id);")
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControltxtInsuValidFromtop() As HtmlInputText
        Dim ctrl As HtmlInputText = New HtmlInputText()
        Me.txtInsuValidFromtop = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtInsuValidFromtop"
        ctrl.Name = "txtInsuValidFromtop"
        CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "DD/MM/YYYY")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 25%;")
        CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
        ' The maximum length of 10 fits the placeholder format exactly: dd/mm/yyyy is 2+1+2+1+4 =
        ' 10 characters, which leaves no room for anything after the year.
        ctrl.MaxLength = 10
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewText Mandatoryinpage datefortxt")
        ' Unlike the this.id used by the member ID box, this handler passes the ID as a fixed
        ' string. Renaming the control, or any difference between its ID and its client ID, breaks
        ' the link to the calendar. The format 'ddmmyyyy' follows the same day-month-year order as
        ' the placeholder.
        CType(ctrl, IAttributeAccessor).SetAttribute("onfocus", "javascript:NewCal('txtInsuValidFromtop','ddmmyyyy')")
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControltxtInsuValidTotop() As HtmlInputText
        Dim ctrl As HtmlInputText = New HtmlInputText()
        Me.txtInsuValidTotop = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtInsuValidTotop"
        ctrl.Name = "txtInsuValidTotop"
        CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "DD/MM/YYYY")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 25%;")
        CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
        ' The same 10-character limit applies to the end date as to the start date.
        ctrl.MaxLength = 10
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewText Mandatoryinpage datefortxt")
        ' The end date opens the same calendar with its own fixed ID, so this string must be kept
        ' in step with the ID set above.
        CType(ctrl, IAttributeAccessor).SetAttribute("onfocus", "javascript:NewCal('txtInsuValidTotop','ddmmyyyy')")
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControldiv5() As HtmlGenericControl
        ' This builds div5 in the same way as div4: static chunks and child controls are appended
        ' in render order. The validator is added directly after the policy number box, inside the
        ' same div, so it renders beside that box. This also keeps it in the same naming container
        ' that its ControlToValidate lookup needs.
        Dim ctrl As HtmlGenericControl = New HtmlGenericControl("div")
        Me.div5 = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "div5"
        Dim txtTPAIDtopControl As HtmlInputText
        Dim hidTpCodetopControl As HtmlInputHidden
        Dim txtPolicyNotopControl As HtmlInputText
        Dim rgvpolicynotopControl As RegularExpressionValidator
        Dim txtMemberIDtopControl, txtInsuValidFromtopControl, txtInsuValidTotopControl As HtmlInputText
        Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(68782, 484, True))
        ' Building the ID box here also assigns txtTPAIDtop, so the field is ready once div5
        ' returns.
        txtTPAIDtopControl = Me.__BuildControltxtTPAIDtop()
        parser.AddParsedSubObject(txtTPAIDtopControl)
        ' This closes the ID cell and adds an empty cell before the hidden code field is rendered.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                </td>" & vbCrLf & "                                                                <td></td>" & vbCrLf & "                                                                "))
        hidTpCodetopControl = Me.__BuildControlhidTpCodetop()
        parser.AddParsedSubObject(hidTpCodetopControl)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(69266, 459, True))
        txtPolicyNotopControl = Me.__BuildControltxtPolicyNotop()
        parser.AddParsedSubObject(txtPolicyNotopControl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                    "))
        ' The validator is built only after the text box, but it looks up its target by ID, so
        ' this order matters only for where it renders.
        rgvpolicynotopControl = Me.__BuildControlrgvpolicynotop()
        parser.AddParsedSubObject(rgvpolicynotopControl)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(69725, 997, True))
        txtMemberIDtopControl = Me.__BuildControltxtMemberIDtop()
        parser.AddParsedSubObject(txtMemberIDtopControl)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(70722, 601, True))
        txtInsuValidFromtopControl = Me.__BuildControltxtInsuValidFromtop()
        parser.AddParsedSubObject(txtInsuValidFromtopControl)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(71323, 599, True))
        txtInsuValidTotopControl = Me.__BuildControltxtInsuValidTotop()
        parser.AddParsedSubObject(txtInsuValidTotopControl)
        ' The last static chunk is appended after the end date box, completing div5's markup.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(71922, 333, True))
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControladdtopupBTN() As HtmlInputButton
        Dim ctrl As HtmlInputButton = New HtmlInputButton()
        Me.addtopupBTN = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "button")
        ctrl.ID = "addtopupBTN"
        ' For an input button, Value is the visible caption, so this button shows "Add".
        ctrl.Value = "Add"
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewButton")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 100px")
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlcleartopupBTN() As HtmlInputButton
        Dim ctrl As HtmlInputButton = New HtmlInputButton()
        Me.cleartopupBTN = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "button")
        ctrl.ID = "cleartopupBTN"
        ' This button shows "Clear" and has the same class and 100px width as the Add button, so
        ' the two render as a matched pair.
        ctrl.Value = "Clear"
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewButton")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 100px")
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlbtnPolicyDetailstop() As HtmlInputButton
        Dim ctrl As HtmlInputButton = New HtmlInputButton()
        Me.btnPolicyDetailstop = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "btnPolicyDetailstop"
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "button")
        ' btnPolicyDetailstop uses the same hidden, captioned "button" pattern as the hidden
        ' buttons declared at the top.
        ctrl.Value = "button"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "display: none;")
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhidOPMaxLimittop() As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        Me.hidOPMaxLimittop = ctrl
        ' The three hidden fields built from here on are linked to this page as their
        ' TemplateControl, have no initial value, and render only their type and ID until a value
        ' is assigned.
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidOPMaxLimittop"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhidCoPayPertop() As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        Me.hidCoPayPertop = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidCoPayPertop"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhidCoPayProcPertop() As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        Me.hidCoPayProcPertop = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidCoPayProcPertop"
        Return ctrl
    End Function

End Class
End Namespace
