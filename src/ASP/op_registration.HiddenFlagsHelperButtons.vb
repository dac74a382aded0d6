Option Strict On
Option Explicit On

Imports System.Web.UI
Imports System.Web.UI.HtmlControls

Namespace ASP
Partial Public Class op_registration_aspx
    Inherits Global.Registration

    ''' <summary>
    ''' Creates the hidden input for hfpendingvisitdoname and returns it. DebuggerNonUserCode makes
    ''' the debugger step over this body. Each call builds a new instance and overwrites the page
    ''' field, so calling it twice would leave the field pointing at the second control and detach
    ''' the first.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlhfpendingvisitdoname() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        ' The page field is assigned before any property is set, so code that reads
        ' hfpendingvisitdoname gets the same object that this method goes on to configure and
        ' return.
        hfpendingvisitdoname = ctrl
        ' Setting TemplateControl to the page gives the control the page as its template context,
        ' which the control relies on when it resolves paths.
        ctrl.TemplateControl = Me
        ' The type is written through IAttributeAccessor into the control's attribute collection,
        ' so the rendered input carries type="hidden".
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ' The ID is the basis of the rendered name and id. The posted value is matched back to
        ' this control by that name, so renaming it breaks the round trip of the value and any
        ' FindControl lookup that uses the old string.
        ctrl.ID = "hfpendingvisitdoname"
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds hfInsuranceNo in the same way. No Value is set, so the input renders with no value
    ''' until a postback or an assignment fills it.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlhfInsuranceNo() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        hfInsuranceNo = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hfInsuranceNo"
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds hfschemes with the same steps. It starts without a value and holds whatever the
    ''' browser posts back under the ID "hfschemes".
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlhfschemes() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        hfschemes = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hfschemes"
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds hfconfirm. The field, TemplateControl, type and ID are set in the same order as in
    ''' the other hidden inputs, and no starting value is given.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlhfconfirm() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        hfconfirm = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hfconfirm"
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds hfblockstatus. The only thing that separates it from its neighbours is the field and
    ''' the ID string, and the two must stay identical.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlhfblockstatus() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        hfblockstatus = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hfblockstatus"
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds hidconsfeeright as a hidden input with no starting value. Its posted value comes back
    ''' under "hidconsfeeright".
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlhidconsfeeright() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        hidconsfeeright = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidconsfeeright"
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds hidconsldays. This input also starts without a value, so a reader that expects a
    ''' number has to handle an empty or missing value.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlhidconsldays() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        hidconsldays = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidconsldays"
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds hdnvisitslno, and the next method builds hdnvisitslnouniq. The two IDs differ only by
    ''' a suffix, so each must stay unique on the page for the posted values to reach the right
    ''' field.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlhdnvisitslno() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        hdnvisitslno = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdnvisitslno"
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds hdnvisitslnouniq. The ID here must match the field name it is assigned to.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlhdnvisitslnouniq() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        hdnvisitslnouniq = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdnvisitslnouniq"
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds hdIsdoctor with no starting value, so an empty string is what a first render posts
    ''' back.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlhdIsdoctor() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        hdIsdoctor = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdIsdoctor"
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds hdnptcent as a plain hidden input with no starting value.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlhdnptcent() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        hdnptcent = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdnptcent"
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds hdIsBarcodePrint, and the next method builds hdCardPrint. Neither sets Value, so both
    ''' start empty rather than with a flag such as "N".
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlhdIsBarcodePrint() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        hdIsBarcodePrint = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdIsBarcodePrint"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhdCardPrint() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        hdCardPrint = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdCardPrint"
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds hidregdacode. The ID string is the key under which its posted value is read.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlhidregdacode() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        hidregdacode = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidregdacode"
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds hidCitizenAge with no starting value. Any conversion of it to a number must handle
    ''' the empty case.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlhidCitizenAge() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        hidCitizenAge = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidCitizenAge"
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds hidVisitalertYear in the same four steps.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlhidVisitalertYear() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        hidVisitalertYear = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidVisitalertYear"
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds hidforeignsccode in the same way, with no starting value.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlhidforeignsccode() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        hidforeignsccode = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidforeignsccode"
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds hidopdocvisit in the same way.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlhidopdocvisit() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        hidopdocvisit = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidopdocvisit"
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds hidinspaymode. Later in this file, hdnInsDeptpaymode is built as a separate input, so
    ''' the two values travel under different names.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlhidinspaymode() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        hidinspaymode = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidinspaymode"
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds hidactfeedslno with no starting value.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlhidactfeedslno() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        hidactfeedslno = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidactfeedslno"
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds hidsencitizen_ptcode. The underscore is part of the ID and of the rendered name.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlhidsencitizen_ptcode() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        hidsencitizen_ptcode = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidsencitizen_ptcode"
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds hidregdccode, and hidregdacode is built earlier in this file. The two IDs differ by
    ''' one letter, so a typo in either string would send a value to the wrong field.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlhidregdccode() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        hidregdccode = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidregdccode"
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds hidVrqSlNo in the same four steps.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlhidVrqSlNo() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        hidVrqSlNo = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidVrqSlNo"
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds hidonlvld, and hidonlvldtop is built near the end of this file. Each posts back under
    ''' its own ID.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlhidonlvld() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        hidonlvld = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidonlvld"
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds hidCash, and the next method builds hidCredit. Both start empty.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlhidCash() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        hidCash = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidCash"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhidCredit() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        hidCredit = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidCredit"
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds hidPatientRecord with no starting value.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlhidPatientRecord() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        hidPatientRecord = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidPatientRecord"
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds hidtopup in the same way.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlhidtopup() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        hidtopup = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidtopup"
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds hidMinPatDOB and gives it an explicit empty Value.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlhidMinPatDOB() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        hidMinPatDOB = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidMinPatDOB"
        ' The empty value holds only until a posted value replaces it. On a postback, what the
        ' browser sends takes the place of this starting value.
        ctrl.Value = ""
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds hidpatinfofromcardreader and also starts it at an empty string.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlhidpatinfofromcardreader() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        hidpatinfofromcardreader = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidpatinfofromcardreader"
        ctrl.Value = ""
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds hdnBlockVisitLeave with an explicit empty starting value.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlhdnBlockVisitLeave() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        hdnBlockVisitLeave = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdnBlockVisitLeave"
        ctrl.Value = ""
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds hidonlvldtop. Unlike the three methods above it, it sets no Value at all.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlhidonlvldtop() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        hidonlvldtop = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidonlvldtop"
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds btDoctor as a hidden push button. The NewButton class styles it, and its caption is
    ''' "Select".
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlbtDoctor() As HtmlInputButton
        Dim ctrl As New HtmlInputButton()
        btDoctor = ctrl
        ctrl.TemplateControl = Me
        ' Type "button" rather than "submit" means a click in the browser does not submit the form
        ' by itself.
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "button")
        ctrl.ID = "btDoctor"
        ctrl.Value = "Select"
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewButton")
        ' display: none keeps the button out of the layout, so a user cannot see or click it
        ' unless this style is changed.
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "display: none")
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds btEIDAimg with the same attributes as btDoctor. Only the field and the ID differ.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlbtEIDAimg() As HtmlInputButton
        Dim ctrl As New HtmlInputButton()
        btEIDAimg = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "button")
        ctrl.ID = "btEIDAimg"
        ctrl.Value = "Select"
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewButton")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "display: none")
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds btSession, the third "Select" button that is styled as NewButton and hidden with
    ''' display: none.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlbtSession() As HtmlInputButton
        Dim ctrl As New HtmlInputButton()
        btSession = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "button")
        ctrl.ID = "btSession"
        ctrl.Value = "Select"
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewButton")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "display: none")
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds hdnedit and starts it at an empty string.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlhdnedit() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        hdnedit = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdnedit"
        ctrl.Value = ""
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds hdnpatientdupli with a starting value of "N". Code that reads it sees "N" until a
    ''' posted or assigned value replaces it.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlhdnpatientdupli() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        hdnpatientdupli = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdnpatientdupli"
        ctrl.Value = "N"
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds hidMessage, which also starts at "N".
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlhidMessage() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        hidMessage = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidMessage"
        ctrl.Value = "N"
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds hidPatientEditing with a starting value of "N".
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlhidPatientEditing() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        hidPatientEditing = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidPatientEditing"
        ctrl.Value = "N"
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds hidTaxchange, also starting at "N". Four of the hidden inputs in this file start at
    ''' "N" and the rest start empty or unset, so a reader has to allow for both.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlhidTaxchange() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        hidTaxchange = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidTaxchange"
        ctrl.Value = "N"
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds btnschemecunslt. Here the ID is set before the type, but the order has no effect
    ''' because each line sets an independent property. Its caption is "button", and no class is
    ''' applied.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlbtnschemecunslt() As HtmlInputButton
        Dim ctrl As New HtmlInputButton()
        btnschemecunslt = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "btnschemecunslt"
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "button")
        ctrl.Value = "button"
        ' The trailing semicolon in "display: none;" makes no difference to CSS. The button is
        ' hidden just like the ones that omit it.
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "display: none;")
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds btnPatientType with the same steps, caption and hidden style as btnschemecunslt.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlbtnPatientType() As HtmlInputButton
        Dim ctrl As New HtmlInputButton()
        btnPatientType = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "btnPatientType"
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "button")
        ctrl.Value = "button"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "display: none;")
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds btAttachDoc as another hidden "Select" button with the NewButton class.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlbtAttachDoc() As HtmlInputButton
        Dim ctrl As New HtmlInputButton()
        btAttachDoc = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "button")
        ctrl.ID = "btAttachDoc"
        ctrl.Value = "Select"
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewButton")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "display: none")
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds hidShowKioskReg, which starts at "N".
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlhidShowKioskReg() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        hidShowKioskReg = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidShowKioskReg"
        ctrl.Value = "N"
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds hdnSplFeeBasedConsFee, which also starts at "N".
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlhdnSplFeeBasedConsFee() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        hdnSplFeeBasedConsFee = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdnSplFeeBasedConsFee"
        ctrl.Value = "N"
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds hdnManualRefDr with no starting value.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlhdnManualRefDr() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        hdnManualRefDr = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdnManualRefDr"
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds hdnInsDeptpaymode with no starting value. It is distinct from hidinspaymode, so each
    ''' holds its own posted value.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlhdnInsDeptpaymode() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        hdnInsDeptpaymode = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdnInsDeptpaymode"
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds userdislimitLBL as an HtmlGenericControl created with the tag "label", so it renders
    ''' a label element. It is assigned to its field and tied to the page like the inputs.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControluserdislimitLBL() As HtmlGenericControl
        Dim ctrl As New HtmlGenericControl("label")
        userdislimitLBL = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "userdislimitLBL"
        ' The inline style shows the text in bold red. No content is set here, so the label
        ' renders empty unless its text is assigned.
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "color: Red; font-weight: bold;")
        Return ctrl
    End Function

End Class
End Namespace
