Imports System.Web.UI
Imports System.Web.UI.HtmlControls

Namespace ASP
Partial Public Class op_registration_aspx
    Inherits Global.Registration

    '''<summary>
    '''btnPatientPrint control.
    '''</summary>
    Protected WithEvents btnPatientPrint As Global.System.Web.UI.HtmlControls.HtmlInputButton

    '''<summary>
    '''btnRegistration control.
    '''</summary>
    Protected WithEvents btnRegistration As Global.System.Web.UI.HtmlControls.HtmlInputSubmit

    '''<summary>
    '''btnreg control.
    '''</summary>
    Protected WithEvents btnreg As Global.System.Web.UI.HtmlControls.HtmlInputButton

    '''<summary>
    '''btnCancel control.
    '''</summary>
    Protected WithEvents btnCancel As Global.System.Web.UI.HtmlControls.HtmlInputButton

    '''<summary>
    '''btnRegClose control.
    '''</summary>
    Protected WithEvents btnRegClose As Global.System.Web.UI.HtmlControls.HtmlInputSubmit

    '''<summary>
    '''btnCloseImgUpload control.
    '''</summary>
    Protected WithEvents btnCloseImgUpload As Global.System.Web.UI.HtmlControls.HtmlInputSubmit

    '''<summary>
    '''amntconsultation control.
    '''</summary>
    Protected WithEvents amntconsultation As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''disperconsultation control.
    '''</summary>
    Protected WithEvents disperconsultation As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''disconsultation control.
    '''</summary>
    Protected WithEvents disconsultation As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''netconsultation control.
    '''</summary>
    Protected WithEvents netconsultation As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''TaxheadCons control.
    '''</summary>
    Protected WithEvents TaxheadCons As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''hidConheadtxcode control.
    '''</summary>
    Protected WithEvents hidConheadtxcode As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hidConheadtxper control.
    '''</summary>
    Protected WithEvents hidConheadtxper As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''Taxconsultation control.
    '''</summary>
    Protected WithEvents Taxconsultation As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''cmbauthconsultation control.
    '''</summary>
    Protected WithEvents cmbauthconsultation As Global.System.Web.UI.HtmlControls.HtmlSelect

    '''<summary>
    '''cmbcatgconsultation control.
    '''</summary>
    Protected WithEvents cmbcatgconsultation As Global.System.Web.UI.HtmlControls.HtmlSelect

    '''<summary>
    '''deductconsultation control.
    '''</summary>
    Protected WithEvents deductconsultation As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''copyperconsultation control.
    '''</summary>
    Protected WithEvents copyperconsultation As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''copyconsultation control.
    '''</summary>
    Protected WithEvents copyconsultation As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''amntadvbook control.
    '''</summary>
    Protected WithEvents amntadvbook As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''disperadvbook control.
    '''</summary>
    Protected WithEvents disperadvbook As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''disadvbook control.
    '''</summary>
    Protected WithEvents disadvbook As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''netadvbook control.
    '''</summary>
    Protected WithEvents netadvbook As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''TaxheadAdv control.
    '''</summary>
    Protected WithEvents TaxheadAdv As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''hidAdvheadtxcode control.
    '''</summary>
    Protected WithEvents hidAdvheadtxcode As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hidAdvheadtxper control.
    '''</summary>
    Protected WithEvents hidAdvheadtxper As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''Taxadvbook control.
    '''</summary>
    Protected WithEvents Taxadvbook As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''cmbauthadvbook control.
    '''</summary>
    Protected WithEvents cmbauthadvbook As Global.System.Web.UI.HtmlControls.HtmlSelect

    '''<summary>
    '''cmbcatgadvbook control.
    '''</summary>
    Protected WithEvents cmbcatgadvbook As Global.System.Web.UI.HtmlControls.HtmlSelect

    '''<summary>
    '''rpttxtrmrks control.
    '''</summary>
    Protected WithEvents rpttxtrmrks As Global.System.Web.UI.HtmlControls.HtmlTextArea

    '''<summary>
    '''amntsplfee control.
    '''</summary>
    Protected WithEvents amntsplfee As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''dispersplfee control.
    '''</summary>
    Protected WithEvents dispersplfee As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''dissplfee control.
    '''</summary>
    Protected WithEvents dissplfee As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''netsplfee control.
    '''</summary>
    Protected WithEvents netsplfee As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''TaxheadSpl control.
    '''</summary>
    Protected WithEvents TaxheadSpl As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''hidSplheadtxcode control.
    '''</summary>
    Protected WithEvents hidSplheadtxcode As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hidSplheadtxper control.
    '''</summary>
    Protected WithEvents hidSplheadtxper As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''TaxSplfee control.
    '''</summary>
    Protected WithEvents TaxSplfee As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''cmbauthsplfee control.
    '''</summary>
    Protected WithEvents cmbauthsplfee As Global.System.Web.UI.HtmlControls.HtmlSelect

    ''' <summary>
    ''' Builds the print button and stores it in btnPatientPrint; assigning a WithEvents field
    ''' attaches any handlers declared with Handles on that field, so the assignment must come
    ''' before the control is used. DebuggerNonUserCode makes the debugger step over this and every
    ''' other builder below.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlbtnPatientPrint() As HtmlInputButton
        Dim e As HtmlInputButton
        Dim i As New HtmlInputButton()
        btnPatientPrint = i
        ' TemplateControl = Me ties the control to this page, so relative paths and template
        ' lookups resolve against the page.
        i.TemplateControl = Me
        ' SetAttribute through IAttributeAccessor writes a raw attribute that renders as given.
        ' With type button, the browser does not submit the form when the element is clicked.
        CType(i, IAttributeAccessor).SetAttribute("type", "button")
        i.ID = "btnPatientPrint"
        ' display: none keeps the button out of the layout, so a user cannot click it; only script
        ' acting on the element can fire it.
        CType(i, IAttributeAccessor).SetAttribute("style", "display: none;")
        e = i
        Return e
    End Function

    ''' <summary>
    ''' Builds the Save button. Being an HtmlInputSubmit, it posts the whole form, so the readonly
    ''' fee boxes below travel back with it and the disabled selects do not.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlbtnRegistration() As HtmlInputSubmit
        Dim e As HtmlInputSubmit
        Dim i As New HtmlInputSubmit()
        btnRegistration = i
        i.TemplateControl = Me
        i.ID = "btnRegistration"
        CType(i, IAttributeAccessor).SetAttribute("type", "submit")
        ' The [Alt+S] in the caption mirrors the accesskey S set below; changing one without the
        ' other leaves the label wrong.
        i.Value = "Save [Alt+S]"
        CType(i, IAttributeAccessor).SetAttribute("class", "NewButton nd")
        CType(i, IAttributeAccessor).SetAttribute("accesskey", "S")
        ' The fixed 100 by 30 px size matches the Clear and Close buttons, so the three render at
        ' one size.
        CType(i, IAttributeAccessor).SetAttribute("style", "height: 30px; width: 100px;")
        e = i
        Return e
    End Function

    ''' <summary>
    ''' Builds a placeholder button whose caption is just "button". Type button plus display: none
    ''' means it neither submits nor shows, so anything it does comes from script driving it.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlbtnreg() As HtmlInputButton
        Dim e As HtmlInputButton
        Dim i As New HtmlInputButton()
        btnreg = i
        i.TemplateControl = Me
        i.ID = "btnreg"
        CType(i, IAttributeAccessor).SetAttribute("type", "button")
        i.Value = "button"
        CType(i, IAttributeAccessor).SetAttribute("style", "display: none;")
        e = i
        Return e
    End Function

    ''' <summary>
    ''' Builds the Clear button. Its type is button, so neither a click nor Alt+C posts the form by
    ''' itself; any clearing has to come from client script or a server handler wired to the field.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlbtnCancel() As HtmlInputButton
        Dim e As HtmlInputButton
        Dim i As New HtmlInputButton()
        btnCancel = i
        i.TemplateControl = Me
        CType(i, IAttributeAccessor).SetAttribute("type", "button")
        i.ID = "btnCancel"
        CType(i, IAttributeAccessor).SetAttribute("accesskey", "C")
        CType(i, IAttributeAccessor).SetAttribute("class", "NewButton nd")
        CType(i, IAttributeAccessor).SetAttribute("style", "width: 100px; height: 30px;")
        ' The title attribute gives the tooltip Clear, while the visible caption set next also
        ' shows the Alt+C shortcut.
        CType(i, IAttributeAccessor).SetAttribute("title", "Clear")
        i.Value = "Clear [Alt+C]"
        e = i
        Return e
    End Function

    ''' <summary>
    ''' Builds the Close submit button. Accesskey O matches the [Alt+O] in its caption, and clicking
    ''' it posts the form like Save.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlbtnRegClose() As HtmlInputSubmit
        Dim e As HtmlInputSubmit
        Dim i As New HtmlInputSubmit()
        btnRegClose = i
        i.TemplateControl = Me
        i.ID = "btnRegClose"
        CType(i, IAttributeAccessor).SetAttribute("type", "submit")
        CType(i, IAttributeAccessor).SetAttribute("class", "NewButton nd")
        i.Value = "Close [Alt+O]"
        CType(i, IAttributeAccessor).SetAttribute("accesskey", "O")
        ' Same 100 by 30 px size as Save and Clear; the extra 1% right margin keeps a gap on its
        ' right side.
        CType(i, IAttributeAccessor).SetAttribute("style", "height: 30px; width: 100px; margin-right: 1%;")
        e = i
        Return e
    End Function

    ''' <summary>
    ''' Builds the Back submit button, which starts hidden and posts the form once script has shown
    ''' it and it is clicked.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlbtnCloseImgUpload() As HtmlInputSubmit
        Dim e As HtmlInputSubmit
        Dim i As New HtmlInputSubmit()
        btnCloseImgUpload = i
        i.TemplateControl = Me
        CType(i, IAttributeAccessor).SetAttribute("type", "submit")
        CType(i, IAttributeAccessor).SetAttribute("class", "NewButton nd")
        i.ID = "btnCloseImgUpload"
        i.Value = "Back"
        ' Absolute positioning 3% from the right with z-index 100000 lifts the button above other
        ' positioned content when it is shown, independent of the surrounding flow.
        CType(i, IAttributeAccessor).SetAttribute("style", "display: none; right: 3%; position: absolute; margin-top: 0.5%; z-index: 100000")
        e = i
        Return e
    End Function

    ''' <summary>
    ''' Builds a td cell with the literal text Tax, left-aligned at 6% width. No field refers to it,
    ''' so server code can reach it only through its parent's Controls collection.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control388() As HtmlTableCell
        Dim e As HtmlTableCell
        Dim i As New HtmlTableCell("td")
        i.TemplateControl = Me
        CType(i, IAttributeAccessor).SetAttribute("style", "text-align: left;width:6%")
        CType(i, IAttributeAccessor).SetAttribute("class", "TaxDisc")
        Dim n As IParserAccessor = i
        ' AddParsedSubObject appends the literal as the cell's only child, so the text renders
        ' between the td tags exactly as written.
        n.AddParsedSubObject(New LiteralControl("Tax"))
        e = i
        Return e
    End Function

    ''' <summary>
    ''' Builds a second td cell in the same way, holding Tax Amount, right-aligned at 8% width and
    ''' sharing the TaxDisc class with the Tax cell.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control389() As HtmlTableCell
        Dim e As HtmlTableCell
        Dim i As New HtmlTableCell("td")
        i.TemplateControl = Me
        CType(i, IAttributeAccessor).SetAttribute("style", "text-align: right;width:8%")
        CType(i, IAttributeAccessor).SetAttribute("class", "TaxDisc")
        Dim n As IParserAccessor = i
        n.AddParsedSubObject(New LiteralControl("Tax Amount"))
        e = i
        Return e
    End Function

    ''' <summary>
    ''' Builds the consultation row's amntconsultation box. readonly stops typing, but unlike a
    ''' disabled field its value is still posted, so the server sees whatever script or server code
    ''' put there.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlamntconsultation() As HtmlInputText
        Dim e As HtmlInputText
        Dim i As New HtmlInputText()
        amntconsultation = i
        i.TemplateControl = Me
        CType(i, IAttributeAccessor).SetAttribute("type", "text")
        CType(i, IAttributeAccessor).SetAttribute("readonly", "readonly")
        ' disctxt is the class shared by every amount, discount, net, tax, deduct and copy box
        ' here, so one style rule governs all of them.
        CType(i, IAttributeAccessor).SetAttribute("class", "disctxt")
        i.ID = "amntconsultation"
        e = i
        Return e
    End Function

    ''' <summary>
    ''' Builds the editable disperconsultation box. The keypress handler returns NumbersOnly(event),
    ''' and a false return from onkeypress cancels the keystroke, so that client function decides
    ''' which characters are accepted.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControldisperconsultation() As HtmlInputText
        Dim e As HtmlInputText
        Dim i As New HtmlInputText()
        disperconsultation = i
        i.TemplateControl = Me
        CType(i, IAttributeAccessor).SetAttribute("type", "text")
        CType(i, IAttributeAccessor).SetAttribute("class", "disctxt")
        CType(i, IAttributeAccessor).SetAttribute("onkeypress", "return NumbersOnly(event);")
        i.ID = "disperconsultation"
        e = i
        Return e
    End Function

    ''' <summary>
    ''' Builds disconsultation with the same NumbersOnly keypress filter. It has no readonly, so
    ''' together with disperconsultation it is one of the row's two user-editable numeric cells.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControldisconsultation() As HtmlInputText
        Dim e As HtmlInputText
        Dim i As New HtmlInputText()
        disconsultation = i
        i.TemplateControl = Me
        CType(i, IAttributeAccessor).SetAttribute("type", "text")
        CType(i, IAttributeAccessor).SetAttribute("class", "disctxt")
        CType(i, IAttributeAccessor).SetAttribute("onkeypress", "return NumbersOnly(event);")
        i.ID = "disconsultation"
        e = i
        Return e
    End Function

    ''' <summary>
    ''' Builds netconsultation as a readonly box, so the user cannot type into it, yet its value is
    ''' still submitted with the form.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlnetconsultation() As HtmlInputText
        Dim e As HtmlInputText
        Dim i As New HtmlInputText()
        netconsultation = i
        i.TemplateControl = Me
        CType(i, IAttributeAccessor).SetAttribute("type", "text")
        CType(i, IAttributeAccessor).SetAttribute("readonly", "readonly")
        CType(i, IAttributeAccessor).SetAttribute("class", "disctxt")
        i.ID = "netconsultation"
        e = i
        Return e
    End Function

    ''' <summary>
    ''' Builds TaxheadCons as free text: no readonly and no keypress filter. It fills its cell at
    ''' width 100% and uses the taxHead class instead of disctxt.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlTaxheadCons() As HtmlInputText
        Dim e As HtmlInputText
        Dim i As New HtmlInputText()
        TaxheadCons = i
        i.TemplateControl = Me
        CType(i, IAttributeAccessor).SetAttribute("type", "text")
        i.ID = "TaxheadCons"
        CType(i, IAttributeAccessor).SetAttribute("style", "width:100%")
        CType(i, IAttributeAccessor).SetAttribute("class", "taxHead")
        e = i
        Return e
    End Function

    ''' <summary>
    ''' Builds a hidden input. Hidden inputs are posted with the form and keep their value across
    ''' postbacks, so client script can leave a value here for the server to read under the id
    ''' hidConheadtxcode.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhidConheadtxcode() As HtmlInputHidden
        Dim e As HtmlInputHidden
        Dim i As New HtmlInputHidden()
        hidConheadtxcode = i
        i.TemplateControl = Me
        CType(i, IAttributeAccessor).SetAttribute("type", "hidden")
        i.ID = "hidConheadtxcode"
        e = i
        Return e
    End Function

    ''' <summary>
    ''' Second hidden input for the consultation row, posted in the same way; no value is set here,
    ''' so whatever it carries is supplied later by script or server code.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhidConheadtxper() As HtmlInputHidden
        Dim e As HtmlInputHidden
        Dim i As New HtmlInputHidden()
        hidConheadtxper = i
        i.TemplateControl = Me
        CType(i, IAttributeAccessor).SetAttribute("type", "hidden")
        i.ID = "hidConheadtxper"
        e = i
        Return e
    End Function

    ''' <summary>
    ''' Builds Taxconsultation as another readonly disctxt box, so its value is set by code, not by
    ''' the user, and is still submitted.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlTaxconsultation() As HtmlInputText
        Dim e As HtmlInputText
        Dim i As New HtmlInputText()
        Taxconsultation = i
        i.TemplateControl = Me
        CType(i, IAttributeAccessor).SetAttribute("type", "text")
        CType(i, IAttributeAccessor).SetAttribute("readonly", "readonly")
        CType(i, IAttributeAccessor).SetAttribute("class", "disctxt")
        i.ID = "Taxconsultation"
        e = i
        Return e
    End Function

    ''' <summary>
    ''' Builds cmbauthconsultation as a select with no items and 80% width. Browsers do not submit
    ''' disabled fields, so a postback brings no choice from it, and its server-side selection stays
    ''' whatever the server last set.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlcmbauthconsultation() As HtmlSelect
        Dim e As HtmlSelect
        Dim i As New HtmlSelect()
        cmbauthconsultation = i
        i.TemplateControl = Me
        i.ID = "cmbauthconsultation"
        CType(i, IAttributeAccessor).SetAttribute("style", "width: 80%")
        ' Disabled = True renders the disabled attribute. Server code must clear it before the
        ' user can pick from the list and have the choice posted back.
        i.Disabled = True
        e = i
        Return e
    End Function

    ''' <summary>
    ''' Builds cmbcatgconsultation, empty and disabled like cmbauthconsultation, so it too sends no
    ''' value on postback until it is enabled.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlcmbcatgconsultation() As HtmlSelect
        Dim e As HtmlSelect
        Dim i As New HtmlSelect()
        cmbcatgconsultation = i
        i.TemplateControl = Me
        i.ID = "cmbcatgconsultation"
        CType(i, IAttributeAccessor).SetAttribute("style", "width: 80%")
        i.Disabled = True
        e = i
        Return e
    End Function

    ''' <summary>
    ''' Builds deductconsultation as readonly, yet it also carries the NumbersOnly keypress handler
    ''' that the editable discount boxes use.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControldeductconsultation() As HtmlInputText
        Dim e As HtmlInputText
        Dim i As New HtmlInputText()
        deductconsultation = i
        i.TemplateControl = Me
        CType(i, IAttributeAccessor).SetAttribute("type", "text")
        CType(i, IAttributeAccessor).SetAttribute("class", "disctxt")
        i.ID = "deductconsultation"
        CType(i, IAttributeAccessor).SetAttribute("readonly", "readonly")
        CType(i, IAttributeAccessor).SetAttribute("onkeypress", "return NumbersOnly(event);")
        e = i
        Return e
    End Function

    ''' <summary>
    ''' Builds copyperconsultation as a readonly disctxt box; its value posts back but cannot be
    ''' typed by the user.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlcopyperconsultation() As HtmlInputText
        Dim e As HtmlInputText
        Dim i As New HtmlInputText()
        copyperconsultation = i
        i.TemplateControl = Me
        CType(i, IAttributeAccessor).SetAttribute("type", "text")
        CType(i, IAttributeAccessor).SetAttribute("readonly", "readonly")
        CType(i, IAttributeAccessor).SetAttribute("class", "disctxt")
        i.ID = "copyperconsultation"
        e = i
        Return e
    End Function

    ''' <summary>
    ''' Builds copyconsultation as readonly too, so deductconsultation, copyperconsultation and
    ''' copyconsultation all reach the server only with values set by code.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlcopyconsultation() As HtmlInputText
        Dim e As HtmlInputText
        Dim i As New HtmlInputText()
        copyconsultation = i
        i.TemplateControl = Me
        CType(i, IAttributeAccessor).SetAttribute("type", "text")
        CType(i, IAttributeAccessor).SetAttribute("readonly", "readonly")
        CType(i, IAttributeAccessor).SetAttribute("class", "disctxt")
        i.ID = "copyconsultation"
        e = i
        Return e
    End Function

    ''' <summary>
    ''' Builds amntadvbook, the first box of the advbook row. That row follows the consultation
    ''' pattern: readonly amount, net and tax; NumbersOnly-filtered editable discount boxes;
    ''' free-text tax head; two hidden inputs; two disabled selects.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlamntadvbook() As HtmlInputText
        Dim e As HtmlInputText
        Dim i As New HtmlInputText()
        amntadvbook = i
        i.TemplateControl = Me
        CType(i, IAttributeAccessor).SetAttribute("type", "text")
        CType(i, IAttributeAccessor).SetAttribute("readonly", "readonly")
        CType(i, IAttributeAccessor).SetAttribute("class", "disctxt")
        i.ID = "amntadvbook"
        e = i
        Return e
    End Function

    ''' <summary>
    ''' Builds the editable disperadvbook box; keystrokes pass through NumbersOnly and are dropped
    ''' when it returns false.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControldisperadvbook() As HtmlInputText
        Dim e As HtmlInputText
        Dim i As New HtmlInputText()
        disperadvbook = i
        i.TemplateControl = Me
        CType(i, IAttributeAccessor).SetAttribute("type", "text")
        CType(i, IAttributeAccessor).SetAttribute("class", "disctxt")
        CType(i, IAttributeAccessor).SetAttribute("onkeypress", "return NumbersOnly(event);")
        i.ID = "disperadvbook"
        e = i
        Return e
    End Function

    ''' <summary>
    ''' Builds disadvbook with the same filter and no readonly, the advbook row's second
    ''' user-editable numeric cell.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControldisadvbook() As HtmlInputText
        Dim e As HtmlInputText
        Dim i As New HtmlInputText()
        disadvbook = i
        i.TemplateControl = Me
        CType(i, IAttributeAccessor).SetAttribute("type", "text")
        CType(i, IAttributeAccessor).SetAttribute("class", "disctxt")
        CType(i, IAttributeAccessor).SetAttribute("onkeypress", "return NumbersOnly(event);")
        i.ID = "disadvbook"
        e = i
        Return e
    End Function

    ''' <summary>
    ''' Builds netadvbook as readonly, so it is filled by code and still submitted with the form.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlnetadvbook() As HtmlInputText
        Dim e As HtmlInputText
        Dim i As New HtmlInputText()
        netadvbook = i
        i.TemplateControl = Me
        CType(i, IAttributeAccessor).SetAttribute("type", "text")
        CType(i, IAttributeAccessor).SetAttribute("readonly", "readonly")
        CType(i, IAttributeAccessor).SetAttribute("class", "disctxt")
        i.ID = "netadvbook"
        e = i
        Return e
    End Function

    ''' <summary>
    ''' Builds TaxheadAdv as free text at full cell width with the taxHead class, like TaxheadCons.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlTaxheadAdv() As HtmlInputText
        Dim e As HtmlInputText
        Dim i As New HtmlInputText()
        TaxheadAdv = i
        i.TemplateControl = Me
        CType(i, IAttributeAccessor).SetAttribute("type", "text")
        i.ID = "TaxheadAdv"
        CType(i, IAttributeAccessor).SetAttribute("style", "width:100%")
        CType(i, IAttributeAccessor).SetAttribute("class", "taxHead")
        e = i
        Return e
    End Function

    ''' <summary>
    ''' Builds the hidden input hidAdvheadtxcode, posted with the form so a value set on the client
    ''' reaches the server.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhidAdvheadtxcode() As HtmlInputHidden
        Dim e As HtmlInputHidden
        Dim i As New HtmlInputHidden()
        hidAdvheadtxcode = i
        i.TemplateControl = Me
        CType(i, IAttributeAccessor).SetAttribute("type", "hidden")
        i.ID = "hidAdvheadtxcode"
        e = i
        Return e
    End Function

    ''' <summary>
    ''' Builds the hidden input hidAdvheadtxper, the advbook counterpart of hidConheadtxper, with no
    ''' starting value.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhidAdvheadtxper() As HtmlInputHidden
        Dim e As HtmlInputHidden
        Dim i As New HtmlInputHidden()
        hidAdvheadtxper = i
        i.TemplateControl = Me
        CType(i, IAttributeAccessor).SetAttribute("type", "hidden")
        i.ID = "hidAdvheadtxper"
        e = i
        Return e
    End Function

    ''' <summary>
    ''' Builds Taxadvbook as a readonly disctxt box, paired with the tax head and hidden inputs of
    ''' the same row.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlTaxadvbook() As HtmlInputText
        Dim e As HtmlInputText
        Dim i As New HtmlInputText()
        Taxadvbook = i
        i.TemplateControl = Me
        CType(i, IAttributeAccessor).SetAttribute("type", "text")
        CType(i, IAttributeAccessor).SetAttribute("readonly", "readonly")
        CType(i, IAttributeAccessor).SetAttribute("class", "disctxt")
        i.ID = "Taxadvbook"
        e = i
        Return e
    End Function

    ''' <summary>
    ''' Builds cmbauthadvbook as an empty, disabled select at 80% width; while disabled it
    ''' contributes nothing to a postback.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlcmbauthadvbook() As HtmlSelect
        Dim e As HtmlSelect
        Dim i As New HtmlSelect()
        cmbauthadvbook = i
        i.TemplateControl = Me
        i.ID = "cmbauthadvbook"
        CType(i, IAttributeAccessor).SetAttribute("style", "width: 80%")
        i.Disabled = True
        e = i
        Return e
    End Function

    ''' <summary>
    ''' Builds cmbcatgadvbook, empty and disabled in the same way, so the server keeps its own
    ''' selection state for it.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlcmbcatgadvbook() As HtmlSelect
        Dim e As HtmlSelect
        Dim i As New HtmlSelect()
        cmbcatgadvbook = i
        i.TemplateControl = Me
        i.ID = "cmbcatgadvbook"
        CType(i, IAttributeAccessor).SetAttribute("style", "width: 80%")
        i.Disabled = True
        e = i
        Return e
    End Function

    ''' <summary>
    ''' Builds the rpttxtrmrks remarks box, 4 rows by 50 columns. resize:none stops the user from
    ''' dragging it larger.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlrpttxtrmrks() As HtmlTextArea
        Dim e As HtmlTextArea
        Dim i As New HtmlTextArea()
        rpttxtrmrks = i
        i.TemplateControl = Me
        i.ID = "rpttxtrmrks"
        CType(i, IAttributeAccessor).SetAttribute("style", "resize:none")
        i.Rows = 4
        i.Cols = 50
        ' maxlength 250 is an HTML attribute that the browser enforces while typing; the server
        ' still receives whatever text is posted.
        CType(i, IAttributeAccessor).SetAttribute("maxlength", "250")
        Dim n As IParserAccessor = i
        ' The literal child becomes the textarea's starting content, a run of spaces, a line break
        ' and more spaces, so the box is not empty on first render, and its value holds that
        ' whitespace until code replaces it or a postback supplies the browser's text.
        n.AddParsedSubObject(New LiteralControl("               " & vbCrLf & "                                "))
        e = i
        Return e
    End Function

    ''' <summary>
    ''' Builds amntsplfee, which starts the splfee row with the same readonly amount box as the
    ''' other two rows.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlamntsplfee() As HtmlInputText
        Dim e As HtmlInputText
        Dim i As New HtmlInputText()
        amntsplfee = i
        i.TemplateControl = Me
        CType(i, IAttributeAccessor).SetAttribute("type", "text")
        CType(i, IAttributeAccessor).SetAttribute("readonly", "readonly")
        CType(i, IAttributeAccessor).SetAttribute("class", "disctxt")
        i.ID = "amntsplfee"
        e = i
        Return e
    End Function

    ''' <summary>
    ''' Builds dispersplfee as an editable box whose keystrokes are filtered by NumbersOnly.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControldispersplfee() As HtmlInputText
        Dim e As HtmlInputText
        Dim i As New HtmlInputText()
        dispersplfee = i
        i.TemplateControl = Me
        CType(i, IAttributeAccessor).SetAttribute("type", "text")
        CType(i, IAttributeAccessor).SetAttribute("class", "disctxt")
        CType(i, IAttributeAccessor).SetAttribute("onkeypress", "return NumbersOnly(event);")
        i.ID = "dispersplfee"
        e = i
        Return e
    End Function

    ''' <summary>
    ''' Builds dissplfee with the same filter; like the other discount boxes it is not readonly.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControldissplfee() As HtmlInputText
        Dim e As HtmlInputText
        Dim i As New HtmlInputText()
        dissplfee = i
        i.TemplateControl = Me
        CType(i, IAttributeAccessor).SetAttribute("type", "text")
        CType(i, IAttributeAccessor).SetAttribute("class", "disctxt")
        CType(i, IAttributeAccessor).SetAttribute("onkeypress", "return NumbersOnly(event);")
        i.ID = "dissplfee"
        e = i
        Return e
    End Function

    ''' <summary>
    ''' Builds netsplfee as readonly, so its value comes from code but is still posted.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlnetsplfee() As HtmlInputText
        Dim e As HtmlInputText
        Dim i As New HtmlInputText()
        netsplfee = i
        i.TemplateControl = Me
        CType(i, IAttributeAccessor).SetAttribute("type", "text")
        CType(i, IAttributeAccessor).SetAttribute("readonly", "readonly")
        CType(i, IAttributeAccessor).SetAttribute("class", "disctxt")
        i.ID = "netsplfee"
        e = i
        Return e
    End Function

    ''' <summary>
    ''' Builds TaxheadSpl as free text at full width with the taxHead class, the splfee counterpart
    ''' of TaxheadCons and TaxheadAdv.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlTaxheadSpl() As HtmlInputText
        Dim e As HtmlInputText
        Dim i As New HtmlInputText()
        TaxheadSpl = i
        i.TemplateControl = Me
        CType(i, IAttributeAccessor).SetAttribute("type", "text")
        i.ID = "TaxheadSpl"
        CType(i, IAttributeAccessor).SetAttribute("style", "width:100%")
        CType(i, IAttributeAccessor).SetAttribute("class", "taxHead")
        e = i
        Return e
    End Function

    ''' <summary>
    ''' Builds the hidden input hidSplheadtxcode, posted with the form and kept across postbacks.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhidSplheadtxcode() As HtmlInputHidden
        Dim e As HtmlInputHidden
        Dim i As New HtmlInputHidden()
        hidSplheadtxcode = i
        i.TemplateControl = Me
        CType(i, IAttributeAccessor).SetAttribute("type", "hidden")
        i.ID = "hidSplheadtxcode"
        e = i
        Return e
    End Function

    ''' <summary>
    ''' Builds the hidden input hidSplheadtxper, with no value set here, in the same way as its
    ''' consultation and advbook counterparts.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhidSplheadtxper() As HtmlInputHidden
        Dim e As HtmlInputHidden
        Dim i As New HtmlInputHidden()
        hidSplheadtxper = i
        i.TemplateControl = Me
        CType(i, IAttributeAccessor).SetAttribute("type", "hidden")
        i.ID = "hidSplheadtxper"
        e = i
        Return e
    End Function

    ''' <summary>
    ''' Builds TaxSplfee as a readonly disctxt box, filled by code and submitted with the form.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlTaxSplfee() As HtmlInputText
        Dim e As HtmlInputText
        Dim i As New HtmlInputText()
        TaxSplfee = i
        i.TemplateControl = Me
        CType(i, IAttributeAccessor).SetAttribute("type", "text")
        CType(i, IAttributeAccessor).SetAttribute("readonly", "readonly")
        CType(i, IAttributeAccessor).SetAttribute("class", "disctxt")
        i.ID = "TaxSplfee"
        e = i
        Return e
    End Function

    ''' <summary>
    ''' Builds cmbauthsplfee as an empty select that starts disabled, so it sends nothing on
    ''' postback until server code clears Disabled.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlcmbauthsplfee() As HtmlSelect
        Dim e As HtmlSelect
        Dim i As New HtmlSelect()
        cmbauthsplfee = i
        i.TemplateControl = Me
        i.ID = "cmbauthsplfee"
        CType(i, IAttributeAccessor).SetAttribute("style", "width: 80%")
        i.Disabled = True
        e = i
        Return e
    End Function
End Class
End Namespace
