Option Strict On
Option Explicit On

Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP
Partial Public Class op_registration_aspx
    Inherits Global.Registration

    '''<summary>
    '''txtMobile control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtMobile As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''hdnMobileNoFormat control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hdnMobileNoFormat As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''txtNationality control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtNationality As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''hidNationality control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hidNationality As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''lblEmirates control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblEmirates As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''hdnNationalIdFormat control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hdnNationalIdFormat As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''txtEmiratesID control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtEmiratesID As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''txtRefhospital control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtRefhospital As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''hdnrefhocode control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hdnrefhocode As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hdnrefhoname control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hdnrefhoname As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''txtrefdoctor control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtrefdoctor As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''hdnrefdocode control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hdnrefdocode As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hdnRefDocName control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hdnRefDocName As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''registrationlablId control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents registrationlablId As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''txtRegRenewalAmt control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtRegRenewalAmt As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''hdgrowscount control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hdgrowscount As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''txtregdisc control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtregdisc As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''hiddispreg control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hiddispreg As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''txtservice control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtservice As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''chkMLCForPatient control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents chkMLCForPatient As Global.System.Web.UI.HtmlControls.HtmlInputCheckBox

    '''<summary>
    '''hidMlcType control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hidMlcType As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''txtMlcType control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtMlcType As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''txtMLCAmount control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtMLCAmount As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''radVVIP control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents radVVIP As Global.System.Web.UI.WebControls.RadioButton

    '''<summary>
    '''radVIP control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents radVIP As Global.System.Web.UI.WebControls.RadioButton

    '''<summary>
    '''radnone control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents radnone As Global.System.Web.UI.WebControls.RadioButton

    '''<summary>
    '''chkTaxReqd control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents chkTaxReqd As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''TaxReq control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents TaxReq As Global.System.Web.UI.HtmlControls.HtmlTableRow

    '''<summary>
    '''chkEmergency control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents chkEmergency As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''imgPhoto control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents imgPhoto As Global.System.Web.UI.HtmlControls.HtmlImage

    '''<summary>
    '''lblgrossAmt control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblgrossAmt As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''lbldisAmt control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lbldisAmt As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''lblnetAmt control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblnetAmt As Global.System.Web.UI.HtmlControls.HtmlInputText

    <DebuggerNonUserCode()>
    Private Function __BuildControltxtMobile() As HtmlInputText
        Dim built As HtmlInputText
        Dim ctrl As HtmlInputText = New HtmlInputText()
        txtMobile = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtMobile"
        ctrl.Name = "txtMobile"
        CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "Mobile Number")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 40%; float: right; margin-right: 2%;")
        CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
        ctrl.MaxLength = 20
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewText")
        CType(ctrl, IAttributeAccessor).SetAttribute("data-manname", "ptc_mobile")
        CType(ctrl, IAttributeAccessor).SetAttribute("data-tab", "first")
        CType(ctrl, IAttributeAccessor).SetAttribute("pasteable", "")
        CType(ctrl, IAttributeAccessor).SetAttribute("onfocus", "javascript:maskeditMobileNo(hdnMobileNoFormat.value)")
        built = ctrl
        Return built
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhdnMobileNoFormat() As HtmlInputHidden
        Dim built As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        hdnMobileNoFormat = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdnMobileNoFormat"
        built = ctrl
        Return built
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControltxtNationality() As HtmlInputText
        Dim built As HtmlInputText
        Dim ctrl As HtmlInputText = New HtmlInputText()
        txtNationality = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtNationality"
        ctrl.Name = "txtNationality"
        CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "Nationality")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 37%;")
        CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
        ctrl.MaxLength = 40
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewText")
        CType(ctrl, IAttributeAccessor).SetAttribute("data-manname", "Ptc_Nationality")
        CType(ctrl, IAttributeAccessor).SetAttribute("data-tab", "first")
        built = ctrl
        Return built
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhidNationality() As HtmlInputHidden
        Dim built As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        hidNationality = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "hidNationality"
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        built = ctrl
        Return built
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControllblEmirates() As HtmlGenericControl
        Dim built As HtmlGenericControl
        Dim ctrl As HtmlGenericControl = New HtmlGenericControl("label")
        lblEmirates = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "lblEmirates"
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl("Emirates ID"))
        built = ctrl
        Return built
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhdnNationalIdFormat() As HtmlInputHidden
        Dim built As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        hdnNationalIdFormat = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdnNationalIdFormat"
        built = ctrl
        Return built
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControltxtEmiratesID() As HtmlInputText
        Dim built As HtmlInputText
        Dim ctrl As HtmlInputText = New HtmlInputText()
        txtEmiratesID = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtEmiratesID"
        ctrl.Name = "txtEmiratesID"
        CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "National ID")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 40%; float: right; margin-right: 2%;")
        CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
        ctrl.MaxLength = 50
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewText")
        CType(ctrl, IAttributeAccessor).SetAttribute("onfocus", "javascript:maskedit(hdnNationalIdFormat.value)")
        CType(ctrl, IAttributeAccessor).SetAttribute("pasteable", "")
        CType(ctrl, IAttributeAccessor).SetAttribute("data-manname", "Ptc_Civilcardno")
        CType(ctrl, IAttributeAccessor).SetAttribute("data-tab", "first")
        built = ctrl
        Return built
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControltxtRefhospital() As HtmlInputText
        Dim built As HtmlInputText
        Dim ctrl As HtmlInputText = New HtmlInputText()
        txtRefhospital = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtRefhospital"
        ctrl.Name = "txtRefhospital"
        CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "Reference Hospital")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 37%;")
        CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
        ctrl.MaxLength = 40
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewText")
        CType(ctrl, IAttributeAccessor).SetAttribute("data-manname", "Vsc_Refreqhocode")
        CType(ctrl, IAttributeAccessor).SetAttribute("data-tab", "first")
        built = ctrl
        Return built
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhdnrefhocode() As HtmlInputHidden
        Dim built As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        hdnrefhocode = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "hdnrefhocode"
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        built = ctrl
        Return built
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhdnrefhoname() As HtmlInputHidden
        Dim built As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        hdnrefhoname = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "hdnrefhoname"
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        built = ctrl
        Return built
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControltxtrefdoctor() As HtmlInputText
        Dim built As HtmlInputText
        Dim ctrl As HtmlInputText = New HtmlInputText()
        txtrefdoctor = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtrefdoctor"
        ctrl.Name = "txtrefdoctor"
        CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "Reference Doctor")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 40%; float: right; margin-right: 2%;")
        CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
        ctrl.MaxLength = 40
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewText")
        CType(ctrl, IAttributeAccessor).SetAttribute("data-manname", "Vsc_Refreqdocode")
        CType(ctrl, IAttributeAccessor).SetAttribute("data-tab", "first")
        built = ctrl
        Return built
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhdnrefdocode() As HtmlInputHidden
        Dim built As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        hdnrefdocode = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "hdnrefdocode"
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        built = ctrl
        Return built
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhdnRefDocName() As HtmlInputHidden
        Dim built As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        hdnRefDocName = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "hdnRefDocName"
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        built = ctrl
        Return built
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlregistrationlablId() As HtmlGenericControl
        Dim built As HtmlGenericControl
        Dim ctrl As HtmlGenericControl = New HtmlGenericControl("label")
        registrationlablId = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "registrationlablId"
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(68) & "Reg. Renewal" & vbCrLf & Space(64)))
        built = ctrl
        Return built
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControltxtRegRenewalAmt() As HtmlInputText
        Dim built As HtmlInputText
        Dim ctrl As HtmlInputText = New HtmlInputText()
        txtRegRenewalAmt = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtRegRenewalAmt"
        CType(ctrl, IAttributeAccessor).SetAttribute("onkeypress", "return NumbersOnly(event);")
        ctrl.Name = "txtRegRenewalAmt"
        CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "0.00")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 16%; text-align: right")
        CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
        ctrl.MaxLength = 7
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewText disctxt")
        CType(ctrl, IAttributeAccessor).SetAttribute("onfocus", "$(this).select()")
        built = ctrl
        Return built
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhdgrowscount() As HtmlInputHidden
        Dim built As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        hdgrowscount = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdgrowscount"
        built = ctrl
        Return built
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControltxtregdisc() As HtmlInputText
        Dim built As HtmlInputText
        Dim ctrl As HtmlInputText = New HtmlInputText()
        txtregdisc = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtregdisc"
        ctrl.Name = "txtregdisc"
        ctrl.Value = "0.00"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 11.5%; text-align: right")
        CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
        ctrl.MaxLength = 7
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewText disctxt")
        CType(ctrl, IAttributeAccessor).SetAttribute("readonly", "readonly")
        built = ctrl
        Return built
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhiddispreg() As HtmlInputHidden
        Dim built As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        hiddispreg = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hiddispreg"
        ctrl.Value = "0"
        built = ctrl
        Return built
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControltxtservice() As HtmlInputText
        Dim built As HtmlInputText
        Dim ctrl As HtmlInputText = New HtmlInputText()
        txtservice = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtservice"
        ctrl.Name = "txtservice"
        CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "Service")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 40%; margin-right: 2%; float: right;text-transform:uppercase")
        CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
        ctrl.MaxLength = 15
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewText")
        CType(ctrl, IAttributeAccessor).SetAttribute("data-manname", "ptc_servno")
        CType(ctrl, IAttributeAccessor).SetAttribute("data-tab", "first")
        built = ctrl
        Return built
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlchkMLCForPatient() As HtmlInputCheckBox
        Dim built As HtmlInputCheckBox
        Dim ctrl As HtmlInputCheckBox = New HtmlInputCheckBox()
        chkMLCForPatient = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "chkMLCForPatient"
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "checkbox")
        ctrl.Name = "chkMLC"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "vertical-align: middle;")
        built = ctrl
        Return built
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhidMlcType() As HtmlInputHidden
        Dim built As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        hidMlcType = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "hidMlcType"
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        built = ctrl
        Return built
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControltxtMlcType() As HtmlInputText
        Dim built As HtmlInputText
        Dim ctrl As HtmlInputText = New HtmlInputText()
        txtMlcType = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtMlcType"
        ctrl.Name = "txtMlcType"
        CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "MLC Type")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 16%")
        CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
        ctrl.MaxLength = 40
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewText")
        ctrl.Disabled = True
        built = ctrl
        Return built
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControltxtMLCAmount() As HtmlInputText
        Dim built As HtmlInputText
        Dim ctrl As HtmlInputText = New HtmlInputText()
        txtMLCAmount = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtMLCAmount"
        ctrl.Name = "txtMLCAmount"
        CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "0.00")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 19.3%; text-align: right;")
        CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
        ctrl.MaxLength = 7
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewText")
        CType(ctrl, IAttributeAccessor).SetAttribute("onkeypress", "return NumbersOnly(event);")
        CType(ctrl, IAttributeAccessor).SetAttribute("onfocus", "$(this).select()")
        built = ctrl
        Return built
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlradVVIP() As RadioButton
        Dim built As RadioButton
        Dim ctrl As RadioButton = New RadioButton()
        radVVIP = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "radVVIP"
        ctrl.Text = "VVIP"
        ctrl.GroupName = "patientclass"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "margin-left:6%")
        built = ctrl
        Return built
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlradVIP() As RadioButton
        Dim built As RadioButton
        Dim ctrl As RadioButton = New RadioButton()
        radVIP = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "radVIP"
        ctrl.Text = "VIP"
        ctrl.GroupName = "patientclass"
        built = ctrl
        Return built
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlradnone() As RadioButton
        Dim built As RadioButton
        Dim ctrl As RadioButton = New RadioButton()
        radnone = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "radnone"
        ctrl.Text = "none"
        ctrl.GroupName = "patientclass"
        ctrl.Checked = True
        built = ctrl
        Return built
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control24() As HtmlTableCell
        Dim built As HtmlTableCell
        Dim ctrl As HtmlTableCell = New HtmlTableCell("td")
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "style2")
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(64) & "<label for=""chkTaxReqd"">Tax Required</label>" & vbCrLf & Space(60)))
        built = ctrl
        Return built
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlchkTaxReqd() As CheckBox
        Dim built As CheckBox
        Dim ctrl As CheckBox = New CheckBox()
        chkTaxReqd = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "chkTaxReqd"
        ctrl.Enabled = True
        ctrl.AutoPostBack = True
        built = ctrl
        Return built
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control25() As HtmlTableCell
        Dim built As HtmlTableCell
        Dim ctrl As HtmlTableCell = New HtmlTableCell("td")
        Dim taxCheckBox As CheckBox
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(64)))
        taxCheckBox = __BuildControlchkTaxReqd()
        parser.AddParsedSubObject(taxCheckBox)
        parser.AddParsedSubObject(New LiteralControl(Space(64) & vbCrLf & Space(60)))
        built = ctrl
        Return built
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control23(ByVal __ctrl As HtmlTableCellCollection)
        Dim labelCell As HtmlTableCell = __BuildControl__control24()
        __ctrl.Add(labelCell)
        Dim checkBoxCell As HtmlTableCell = __BuildControl__control25()
        __ctrl.Add(checkBoxCell)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlTaxReq() As HtmlTableRow
        Dim built As HtmlTableRow
        Dim ctrl As HtmlTableRow = New HtmlTableRow()
        TaxReq = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "TaxReq"
        __BuildControl__control23(ctrl.Cells)
        built = ctrl
        Return built
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlchkEmergency() As CheckBox
        Dim built As CheckBox
        Dim ctrl As CheckBox = New CheckBox()
        chkEmergency = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "chkEmergency"
        CType(ctrl, IAttributeAccessor).SetAttribute("Style", "margin-left: 5px;")
        ctrl.AutoPostBack = True
        built = ctrl
        Return built
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlimgPhoto() As HtmlImage
        Dim built As HtmlImage
        Dim ctrl As HtmlImage = New HtmlImage()
        imgPhoto = ctrl
        ctrl.TemplateControl = Me
        ctrl.Src = "../Img/nophoto.png"
        ctrl.ID = "imgPhoto"
        CType(ctrl, IAttributeAccessor).SetAttribute("class", " LGBorder")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "padding: 4px; border-color: rgb(168, 168, 168); height: 64px;margin-left:10px; width: 17%;")
        built = ctrl
        Return built
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControllblgrossAmt() As HtmlInputText
        Dim built As HtmlInputText
        Dim ctrl As HtmlInputText = New HtmlInputText()
        lblgrossAmt = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "lblgrossAmt"
        ctrl.Value = "0.000"
        CType(ctrl, IAttributeAccessor).SetAttribute("readonly", "readonly")
        CType(ctrl, IAttributeAccessor).SetAttribute("class", " ")
        CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width:95%;border:none;text-align:right;background: transparent;color: rgb(187, 53, 4)!important;font-weight: bold;box-shadow: none;")
        built = ctrl
        Return built
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControllbldisAmt() As HtmlInputText
        Dim built As HtmlInputText
        Dim ctrl As HtmlInputText = New HtmlInputText()
        lbldisAmt = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "lbldisAmt"
        ctrl.Value = "0.000"
        CType(ctrl, IAttributeAccessor).SetAttribute("readonly", "readonly")
        CType(ctrl, IAttributeAccessor).SetAttribute("class", " ")
        CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width:95%;border:none;text-align:right;background: transparent;color: rgb(187, 53, 4)!important;font-weight: bold;box-shadow: none;")
        built = ctrl
        Return built
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControllblnetAmt() As HtmlInputText
        Dim built As HtmlInputText
        Dim ctrl As HtmlInputText = New HtmlInputText()
        lblnetAmt = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "lblnetAmt"
        ctrl.Value = "0.000"
        CType(ctrl, IAttributeAccessor).SetAttribute("readonly", "readonly")
        CType(ctrl, IAttributeAccessor).SetAttribute("class", " ")
        CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width:95%;border:none;text-align:right;background: transparent;color: rgb(187, 53, 4)!important;font-weight: bold;box-shadow: none;")
        built = ctrl
        Return built
    End Function

End Class
End Namespace
