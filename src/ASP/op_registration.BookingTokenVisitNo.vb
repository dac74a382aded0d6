Imports System.Web.UI
Imports System.Web.UI.HtmlControls

Namespace ASP
Partial Public Class op_registration_aspx
    Inherits Global.Registration

    Protected WithEvents hidportaltab As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hdnbkslno As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hdntime As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hdntoken As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hdnapptime As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hdnautodob As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hdntabid As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hdnvisitcount As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hdnisseparate As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hdncomplsryvisit As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hidnoninsureddisclimit As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hidinsureddisclimit As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hidschemedislimit As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hdnopccashcollect As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hdncashcollpage As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hdntimeortoken As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hdnvsreqslno As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hidRegTaxAmount As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hidMlcTaxAmount As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hidEIDsessionid As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hidEIDpath As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hidEIDAimgpath As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hiduae As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hdnoucode As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hidPatientIDOPB As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hidNewChildptno As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hidChildPatientAge As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hidUploadpath As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hidOnlineValidation As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hidSelToken As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents txtMemberIdFormat As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents txtMemberIdFormatTop As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents btnTokenSelection As Global.System.Web.UI.HtmlControls.HtmlInputButton
    Protected WithEvents hdnAttchFrom As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hdnAttachSlno As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hdnServerpath As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hdnSourse As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hdnFileName As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hdnSourseIDCard As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hdnFileNameIDCard As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents lblRegDate As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents txtRegDate As Global.System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents hdnRenRegdate As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents lblDate As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents txtDate As Global.System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents lblVisit As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents txtVisitNo As Global.System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents lblbillno As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    ''' <summary>
    ''' Builds the hidden input with ID "hidportaltab" and returns it to the caller, which decides
    ''' where it goes in the control tree, because this method adds it to no parent. The new control
    ''' is stored in the field before it is configured. TemplateControl ties it to this page as its
    ''' owning template. The ID becomes the rendered id and name, and it is the key used to match
    ''' the posted value on postback, so renaming it breaks anything that looks the element up by
    ''' "hidportaltab". Every HtmlInputHidden builder below repeats these steps with its own field
    ''' and ID.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlhidportaltab() As HtmlInputHidden
        ' e only carries the return value; after "e = i" both locals refer to the same single
        ' control object.
        Dim e As HtmlInputHidden
        Dim i As HtmlInputHidden = New HtmlInputHidden()
        ' Because the field is set first, it already points at the new control while the remaining
        ' properties are applied. Any change made later through the field or through the returned
        ' reference affects the same object.
        hidportaltab = i
        ' TemplateControl names the template that owns the control, and the framework uses it for
        ' things such as resolving relative paths. Here it is always this page.
        i.TemplateControl = Me
        i.ID = "hidportaltab"
        ' SetAttribute writes into the control's Attributes collection, the same place an
        ' attribute written in markup would be stored. The HtmlInputHidden constructor already
        ' makes the input hidden, so this entry only repeats that type as an attribute.
        CType(i, IAttributeAccessor).SetAttribute("type", "hidden")
        e = i
        Return e
    End Function

    ''' <summary>
    ''' Builds hdnbkslno in the same way as hidportaltab; only the field and the ID differ.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlhdnbkslno() As HtmlInputHidden
        Dim e As HtmlInputHidden
        Dim i As HtmlInputHidden = New HtmlInputHidden()
        hdnbkslno = i
        i.TemplateControl = Me
        i.ID = "hdnbkslno"
        CType(i, IAttributeAccessor).SetAttribute("type", "hidden")
        e = i
        Return e
    End Function

    ''' <summary>
    ''' Builds hdntime in the same way, with no starting Value, so nothing is set here for the first
    ''' render.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlhdntime() As HtmlInputHidden
        Dim e As HtmlInputHidden
        Dim i As HtmlInputHidden = New HtmlInputHidden()
        hdntime = i
        i.TemplateControl = Me
        i.ID = "hdntime"
        CType(i, IAttributeAccessor).SetAttribute("type", "hidden")
        e = i
        Return e
    End Function

    ''' <summary>
    ''' Builds hdntoken in the same way; like the builders above, it leaves Value unset.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlhdntoken() As HtmlInputHidden
        Dim e As HtmlInputHidden
        Dim i As HtmlInputHidden = New HtmlInputHidden()
        hdntoken = i
        i.TemplateControl = Me
        i.ID = "hdntoken"
        CType(i, IAttributeAccessor).SetAttribute("type", "hidden")
        e = i
        Return e
    End Function

    ''' <summary>
    ''' Builds hdnapptime and also sets Value to an empty string. From here through hdncashcollpage,
    ''' every hidden-input builder does the same; the builders before and after these leave Value
    ''' unset.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlhdnapptime() As HtmlInputHidden
        Dim e As HtmlInputHidden
        Dim i As HtmlInputHidden = New HtmlInputHidden()
        hdnapptime = i
        i.TemplateControl = Me
        i.ID = "hdnapptime"
        CType(i, IAttributeAccessor).SetAttribute("type", "hidden")
        ' The empty string only affects the first render. On a postback, the browser's submitted
        ' value for "hdnapptime" replaces it during post-data loading.
        i.Value = ""
        e = i
        Return e
    End Function

    ''' <summary>
    ''' Builds hdnautodob with the same steps and an empty starting Value.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlhdnautodob() As HtmlInputHidden
        Dim e As HtmlInputHidden
        Dim i As HtmlInputHidden = New HtmlInputHidden()
        hdnautodob = i
        i.TemplateControl = Me
        i.ID = "hdnautodob"
        CType(i, IAttributeAccessor).SetAttribute("type", "hidden")
        i.Value = ""
        e = i
        Return e
    End Function

    ''' <summary>
    ''' Builds hdntabid with the same steps and an empty starting Value.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlhdntabid() As HtmlInputHidden
        Dim e As HtmlInputHidden
        Dim i As HtmlInputHidden = New HtmlInputHidden()
        hdntabid = i
        i.TemplateControl = Me
        i.ID = "hdntabid"
        CType(i, IAttributeAccessor).SetAttribute("type", "hidden")
        i.Value = ""
        e = i
        Return e
    End Function

    ''' <summary>
    ''' Builds hdnvisitcount. Here the type attribute is set before the ID, the reverse of the
    ''' builders above; the two lines touch separate properties, so the order makes no difference to
    ''' the result.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlhdnvisitcount() As HtmlInputHidden
        Dim e As HtmlInputHidden
        Dim i As HtmlInputHidden = New HtmlInputHidden()
        hdnvisitcount = i
        i.TemplateControl = Me
        CType(i, IAttributeAccessor).SetAttribute("type", "hidden")
        i.ID = "hdnvisitcount"
        i.Value = ""
        e = i
        Return e
    End Function

    ''' <summary>
    ''' Builds hdnisseparate, also setting the type before the ID, with an empty starting Value.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlhdnisseparate() As HtmlInputHidden
        Dim e As HtmlInputHidden
        Dim i As HtmlInputHidden = New HtmlInputHidden()
        hdnisseparate = i
        i.TemplateControl = Me
        CType(i, IAttributeAccessor).SetAttribute("type", "hidden")
        i.ID = "hdnisseparate"
        i.Value = ""
        e = i
        Return e
    End Function

    ''' <summary>
    ''' Builds hdncomplsryvisit with the usual order, ID then type, and an empty starting Value.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlhdncomplsryvisit() As HtmlInputHidden
        Dim e As HtmlInputHidden
        Dim i As HtmlInputHidden = New HtmlInputHidden()
        hdncomplsryvisit = i
        i.TemplateControl = Me
        i.ID = "hdncomplsryvisit"
        CType(i, IAttributeAccessor).SetAttribute("type", "hidden")
        i.Value = ""
        e = i
        Return e
    End Function

    ''' <summary>
    ''' Builds hidnoninsureddisclimit with an empty starting Value. The value travels as a string,
    ''' so any code that treats it as a number must handle the empty case.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlhidnoninsureddisclimit() As HtmlInputHidden
        Dim e As HtmlInputHidden
        Dim i As HtmlInputHidden = New HtmlInputHidden()
        hidnoninsureddisclimit = i
        i.TemplateControl = Me
        i.ID = "hidnoninsureddisclimit"
        CType(i, IAttributeAccessor).SetAttribute("type", "hidden")
        i.Value = ""
        e = i
        Return e
    End Function

    ''' <summary>
    ''' Builds hidinsureddisclimit in the same way, starting empty. Any numeric reading must cope
    ''' with "".
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlhidinsureddisclimit() As HtmlInputHidden
        Dim e As HtmlInputHidden
        Dim i As HtmlInputHidden = New HtmlInputHidden()
        hidinsureddisclimit = i
        i.TemplateControl = Me
        i.ID = "hidinsureddisclimit"
        CType(i, IAttributeAccessor).SetAttribute("type", "hidden")
        i.Value = ""
        e = i
        Return e
    End Function

    ''' <summary>
    ''' Builds hidschemedislimit in the same way, starting empty, with the same caution for numeric
    ''' use.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlhidschemedislimit() As HtmlInputHidden
        Dim e As HtmlInputHidden
        Dim i As HtmlInputHidden = New HtmlInputHidden()
        hidschemedislimit = i
        i.TemplateControl = Me
        i.ID = "hidschemedislimit"
        CType(i, IAttributeAccessor).SetAttribute("type", "hidden")
        i.Value = ""
        e = i
        Return e
    End Function

    ''' <summary>
    ''' Builds hdnopccashcollect with an empty starting Value.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlhdnopccashcollect() As HtmlInputHidden
        Dim e As HtmlInputHidden
        Dim i As HtmlInputHidden = New HtmlInputHidden()
        hdnopccashcollect = i
        i.TemplateControl = Me
        i.ID = "hdnopccashcollect"
        CType(i, IAttributeAccessor).SetAttribute("type", "hidden")
        i.Value = ""
        e = i
        Return e
    End Function

    ''' <summary>
    ''' Builds hdncashcollpage, the last builder here that sets an empty starting Value.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlhdncashcollpage() As HtmlInputHidden
        Dim e As HtmlInputHidden
        Dim i As HtmlInputHidden = New HtmlInputHidden()
        hdncashcollpage = i
        i.TemplateControl = Me
        i.ID = "hdncashcollpage"
        CType(i, IAttributeAccessor).SetAttribute("type", "hidden")
        i.Value = ""
        e = i
        Return e
    End Function

    ''' <summary>
    ''' Builds hdntimeortoken. From here on, the hidden-input builders set no Value, so the first
    ''' render carries whatever the Value property holds by default.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlhdntimeortoken() As HtmlInputHidden
        Dim e As HtmlInputHidden
        Dim i As HtmlInputHidden = New HtmlInputHidden()
        hdntimeortoken = i
        i.TemplateControl = Me
        i.ID = "hdntimeortoken"
        CType(i, IAttributeAccessor).SetAttribute("type", "hidden")
        e = i
        Return e
    End Function

    ''' <summary>
    ''' Builds hdnvsreqslno with the usual steps and no starting Value.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlhdnvsreqslno() As HtmlInputHidden
        Dim e As HtmlInputHidden
        Dim i As HtmlInputHidden = New HtmlInputHidden()
        hdnvsreqslno = i
        i.TemplateControl = Me
        i.ID = "hdnvsreqslno"
        CType(i, IAttributeAccessor).SetAttribute("type", "hidden")
        e = i
        Return e
    End Function

    ''' <summary>
    ''' Builds hidRegTaxAmount. It carries the value as text, so any arithmetic must parse it first
    ''' and handle an empty or non-numeric string.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlhidRegTaxAmount() As HtmlInputHidden
        Dim e As HtmlInputHidden
        Dim i As HtmlInputHidden = New HtmlInputHidden()
        hidRegTaxAmount = i
        i.TemplateControl = Me
        i.ID = "hidRegTaxAmount"
        CType(i, IAttributeAccessor).SetAttribute("type", "hidden")
        e = i
        Return e
    End Function

    ''' <summary>
    ''' Builds hidMlcTaxAmount with the same steps and the same text-only handling of its value.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlhidMlcTaxAmount() As HtmlInputHidden
        Dim e As HtmlInputHidden
        Dim i As HtmlInputHidden = New HtmlInputHidden()
        hidMlcTaxAmount = i
        i.TemplateControl = Me
        i.ID = "hidMlcTaxAmount"
        CType(i, IAttributeAccessor).SetAttribute("type", "hidden")
        e = i
        Return e
    End Function

    ''' <summary>
    ''' Builds hidEIDsessionid with the usual steps.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlhidEIDsessionid() As HtmlInputHidden
        Dim e As HtmlInputHidden
        Dim i As HtmlInputHidden = New HtmlInputHidden()
        hidEIDsessionid = i
        i.TemplateControl = Me
        i.ID = "hidEIDsessionid"
        CType(i, IAttributeAccessor).SetAttribute("type", "hidden")
        e = i
        Return e
    End Function

    ''' <summary>
    ''' Builds hidEIDpath with the usual steps.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlhidEIDpath() As HtmlInputHidden
        Dim e As HtmlInputHidden
        Dim i As HtmlInputHidden = New HtmlInputHidden()
        hidEIDpath = i
        i.TemplateControl = Me
        i.ID = "hidEIDpath"
        CType(i, IAttributeAccessor).SetAttribute("type", "hidden")
        e = i
        Return e
    End Function

    ''' <summary>
    ''' Builds hidEIDAimgpath with the usual steps.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlhidEIDAimgpath() As HtmlInputHidden
        Dim e As HtmlInputHidden
        Dim i As HtmlInputHidden = New HtmlInputHidden()
        hidEIDAimgpath = i
        i.TemplateControl = Me
        i.ID = "hidEIDAimgpath"
        CType(i, IAttributeAccessor).SetAttribute("type", "hidden")
        e = i
        Return e
    End Function

    ''' <summary>
    ''' Builds hiduae with the usual steps.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlhiduae() As HtmlInputHidden
        Dim e As HtmlInputHidden
        Dim i As HtmlInputHidden = New HtmlInputHidden()
        hiduae = i
        i.TemplateControl = Me
        i.ID = "hiduae"
        CType(i, IAttributeAccessor).SetAttribute("type", "hidden")
        e = i
        Return e
    End Function

    ''' <summary>
    ''' Builds hdnoucode with the usual steps.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlhdnoucode() As HtmlInputHidden
        Dim e As HtmlInputHidden
        Dim i As HtmlInputHidden = New HtmlInputHidden()
        hdnoucode = i
        i.TemplateControl = Me
        i.ID = "hdnoucode"
        CType(i, IAttributeAccessor).SetAttribute("type", "hidden")
        e = i
        Return e
    End Function

    ''' <summary>
    ''' Builds hidPatientIDOPB. It sets the type before the ID, as do the next four builders; the
    ''' result is the same either way.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlhidPatientIDOPB() As HtmlInputHidden
        Dim e As HtmlInputHidden
        Dim i As HtmlInputHidden = New HtmlInputHidden()
        hidPatientIDOPB = i
        i.TemplateControl = Me
        CType(i, IAttributeAccessor).SetAttribute("type", "hidden")
        i.ID = "hidPatientIDOPB"
        e = i
        Return e
    End Function

    ''' <summary>
    ''' Builds hidNewChildptno with the type-then-ID order.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlhidNewChildptno() As HtmlInputHidden
        Dim e As HtmlInputHidden
        Dim i As HtmlInputHidden = New HtmlInputHidden()
        hidNewChildptno = i
        i.TemplateControl = Me
        CType(i, IAttributeAccessor).SetAttribute("type", "hidden")
        i.ID = "hidNewChildptno"
        e = i
        Return e
    End Function

    ''' <summary>
    ''' Builds hidChildPatientAge. Like every hidden input, it posts back a string, so age
    ''' arithmetic needs parsing first.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlhidChildPatientAge() As HtmlInputHidden
        Dim e As HtmlInputHidden
        Dim i As HtmlInputHidden = New HtmlInputHidden()
        hidChildPatientAge = i
        i.TemplateControl = Me
        CType(i, IAttributeAccessor).SetAttribute("type", "hidden")
        i.ID = "hidChildPatientAge"
        e = i
        Return e
    End Function

    ''' <summary>
    ''' Builds hidUploadpath with the type-then-ID order.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlhidUploadpath() As HtmlInputHidden
        Dim e As HtmlInputHidden
        Dim i As HtmlInputHidden = New HtmlInputHidden()
        hidUploadpath = i
        i.TemplateControl = Me
        CType(i, IAttributeAccessor).SetAttribute("type", "hidden")
        i.ID = "hidUploadpath"
        e = i
        Return e
    End Function

    ''' <summary>
    ''' Builds hidOnlineValidation with the type-then-ID order.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlhidOnlineValidation() As HtmlInputHidden
        Dim e As HtmlInputHidden
        Dim i As HtmlInputHidden = New HtmlInputHidden()
        hidOnlineValidation = i
        i.TemplateControl = Me
        CType(i, IAttributeAccessor).SetAttribute("type", "hidden")
        i.ID = "hidOnlineValidation"
        e = i
        Return e
    End Function

    ''' <summary>
    ''' Builds hidSelToken with the usual ID-then-type order.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlhidSelToken() As HtmlInputHidden
        Dim e As HtmlInputHidden
        Dim i As HtmlInputHidden = New HtmlInputHidden()
        hidSelToken = i
        i.TemplateControl = Me
        i.ID = "hidSelToken"
        CType(i, IAttributeAccessor).SetAttribute("type", "hidden")
        e = i
        Return e
    End Function

    ''' <summary>
    ''' Builds txtMemberIdFormat. Despite the txt prefix, this is a hidden input like the rest, not
    ''' a visible text box.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControltxtMemberIdFormat() As HtmlInputHidden
        Dim e As HtmlInputHidden
        Dim i As HtmlInputHidden = New HtmlInputHidden()
        txtMemberIdFormat = i
        i.TemplateControl = Me
        i.ID = "txtMemberIdFormat"
        CType(i, IAttributeAccessor).SetAttribute("type", "hidden")
        e = i
        Return e
    End Function

    ''' <summary>
    ''' Builds txtMemberIdFormatTop, which is also a hidden input.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControltxtMemberIdFormatTop() As HtmlInputHidden
        Dim e As HtmlInputHidden
        Dim i As HtmlInputHidden = New HtmlInputHidden()
        txtMemberIdFormatTop = i
        i.TemplateControl = Me
        i.ID = "txtMemberIdFormatTop"
        CType(i, IAttributeAccessor).SetAttribute("type", "hidden")
        e = i
        Return e
    End Function

    ''' <summary>
    ''' Builds btnTokenSelection, the one HtmlInputButton among these builders. It renders as a
    ''' plain button that stays hidden from view.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlbtnTokenSelection() As HtmlInputButton
        Dim e As HtmlInputButton
        Dim i As HtmlInputButton = New HtmlInputButton()
        btnTokenSelection = i
        i.TemplateControl = Me
        i.ID = "btnTokenSelection"
        ' With type "button", a browser click does not submit the form by itself. A round trip
        ' happens only through whatever script or server-side click wiring is attached to it.
        CType(i, IAttributeAccessor).SetAttribute("type", "button")
        ' Value is the button's caption text. Because of the style set below, no user ever sees
        ' it.
        i.Value = "button"
        ' display:none keeps the button out of the layout, so users cannot click it directly. Only
        ' script that triggers its click can activate it.
        CType(i, IAttributeAccessor).SetAttribute("style", "display:none")
        e = i
        Return e
    End Function

    ''' <summary>
    ''' Builds hdnAttchFrom with the type-then-ID order. This order is shared by the next five
    ''' hidden-input builders.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlhdnAttchFrom() As HtmlInputHidden
        Dim e As HtmlInputHidden
        Dim i As HtmlInputHidden = New HtmlInputHidden()
        hdnAttchFrom = i
        i.TemplateControl = Me
        CType(i, IAttributeAccessor).SetAttribute("type", "hidden")
        i.ID = "hdnAttchFrom"
        e = i
        Return e
    End Function

    ''' <summary>
    ''' Builds hdnAttachSlno with the type-then-ID order.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlhdnAttachSlno() As HtmlInputHidden
        Dim e As HtmlInputHidden
        Dim i As HtmlInputHidden = New HtmlInputHidden()
        hdnAttachSlno = i
        i.TemplateControl = Me
        CType(i, IAttributeAccessor).SetAttribute("type", "hidden")
        i.ID = "hdnAttachSlno"
        e = i
        Return e
    End Function

    ''' <summary>
    ''' Builds hdnServerpath. Whatever path the server stores here is rendered into the page source,
    ''' where anyone viewing the page can read it.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlhdnServerpath() As HtmlInputHidden
        Dim e As HtmlInputHidden
        Dim i As HtmlInputHidden = New HtmlInputHidden()
        hdnServerpath = i
        i.TemplateControl = Me
        CType(i, IAttributeAccessor).SetAttribute("type", "hidden")
        i.ID = "hdnServerpath"
        e = i
        Return e
    End Function

    ''' <summary>
    ''' Builds hdnSourse with the type-then-ID order, keeping the ID spelled exactly as it stands.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlhdnSourse() As HtmlInputHidden
        Dim e As HtmlInputHidden
        Dim i As HtmlInputHidden = New HtmlInputHidden()
        hdnSourse = i
        i.TemplateControl = Me
        CType(i, IAttributeAccessor).SetAttribute("type", "hidden")
        i.ID = "hdnSourse"
        e = i
        Return e
    End Function

    ''' <summary>
    ''' Builds hdnFileName with the type-then-ID order.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlhdnFileName() As HtmlInputHidden
        Dim e As HtmlInputHidden
        Dim i As HtmlInputHidden = New HtmlInputHidden()
        hdnFileName = i
        i.TemplateControl = Me
        CType(i, IAttributeAccessor).SetAttribute("type", "hidden")
        i.ID = "hdnFileName"
        e = i
        Return e
    End Function

    ''' <summary>
    ''' Builds hdnSourseIDCard with the type-then-ID order.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlhdnSourseIDCard() As HtmlInputHidden
        Dim e As HtmlInputHidden
        Dim i As HtmlInputHidden = New HtmlInputHidden()
        hdnSourseIDCard = i
        i.TemplateControl = Me
        CType(i, IAttributeAccessor).SetAttribute("type", "hidden")
        i.ID = "hdnSourseIDCard"
        e = i
        Return e
    End Function

    ''' <summary>
    ''' Builds hdnFileNameIDCard, the last hidden input before the visible date and visit fields.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlhdnFileNameIDCard() As HtmlInputHidden
        Dim e As HtmlInputHidden
        Dim i As HtmlInputHidden = New HtmlInputHidden()
        hdnFileNameIDCard = i
        i.TemplateControl = Me
        CType(i, IAttributeAccessor).SetAttribute("type", "hidden")
        i.ID = "hdnFileNameIDCard"
        e = i
        Return e
    End Function

    ''' <summary>
    ''' Builds lblRegDate as a label element whose visible text is a child literal. It is given no
    ''' "for" attribute here, so clicking it does not focus txtRegDate.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControllblRegDate() As HtmlGenericControl
        Dim e As HtmlGenericControl
        ' The tag name passed to HtmlGenericControl is the element that gets rendered, so this
        ' produces a <label> tag.
        Dim i As HtmlGenericControl = New HtmlGenericControl("label")
        lblRegDate = i
        i.TemplateControl = Me
        i.ID = "lblRegDate"
        ' AddParsedSubObject appends the literal as a child control. Browsers collapse the leading
        ' line break and spaces, so the label displays as "Reg. Date". Setting InnerText or
        ' InnerHtml later replaces this child.
        Dim n As IParserAccessor = i
        n.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        Reg. Date"))
        e = i
        Return e
    End Function

    ''' <summary>
    ''' Builds txtRegDate, a read-only text box for a date in DD/MM/YYYY form.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControltxtRegDate() As HtmlInputText
        Dim e As HtmlInputText
        Dim i As HtmlInputText = New HtmlInputText()
        txtRegDate = i
        i.TemplateControl = Me
        CType(i, IAttributeAccessor).SetAttribute("type", "text")
        ' readonly stops the user from typing, but a read-only input is still submitted with the
        ' form, unlike a disabled one. Its value therefore posts back.
        CType(i, IAttributeAccessor).SetAttribute("readonly", "readonly")
        i.ID = "txtRegDate"
        CType(i, IAttributeAccessor).SetAttribute("placeholder", "DD/MM/YYYY")
        ' MaxLength 10 fits the DD/MM/YYYY pattern exactly: 2 + 1 + 2 + 1 + 4 = 10 characters.
        ' Browsers apply maxlength to typing only, not to values set by script.
        i.MaxLength = 10
        CType(i, IAttributeAccessor).SetAttribute("class", "AppSearchText")
        ' The inline width of 40% is relative to the containing element, so the box resizes with
        ' its container.
        CType(i, IAttributeAccessor).SetAttribute("style", "width: 40%;")
        e = i
        Return e
    End Function

    ''' <summary>
    ''' Builds hdnRenRegdate, the hidden input placed between the registration date and the date
    ''' fields, with the usual steps.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlhdnRenRegdate() As HtmlInputHidden
        Dim e As HtmlInputHidden
        Dim i As HtmlInputHidden = New HtmlInputHidden()
        hdnRenRegdate = i
        i.TemplateControl = Me
        i.ID = "hdnRenRegdate"
        CType(i, IAttributeAccessor).SetAttribute("type", "hidden")
        e = i
        Return e
    End Function

    ''' <summary>
    ''' Builds lblDate in the same way as lblRegDate; its visible text collapses to "Date".
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControllblDate() As HtmlGenericControl
        Dim e As HtmlGenericControl
        Dim i As HtmlGenericControl = New HtmlGenericControl("label")
        lblDate = i
        i.TemplateControl = Me
        i.ID = "lblDate"
        Dim n As IParserAccessor = i
        n.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        Date"))
        e = i
        Return e
    End Function

    ''' <summary>
    ''' Builds txtDate exactly like txtRegDate, read-only, in DD/MM/YYYY form with a 10-character
    ''' limit, except that its width is 12% instead of 40%.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControltxtDate() As HtmlInputText
        Dim e As HtmlInputText
        Dim i As HtmlInputText = New HtmlInputText()
        txtDate = i
        i.TemplateControl = Me
        CType(i, IAttributeAccessor).SetAttribute("type", "text")
        CType(i, IAttributeAccessor).SetAttribute("readonly", "readonly")
        i.ID = "txtDate"
        CType(i, IAttributeAccessor).SetAttribute("placeholder", "DD/MM/YYYY")
        i.MaxLength = 10
        CType(i, IAttributeAccessor).SetAttribute("class", "AppSearchText")
        CType(i, IAttributeAccessor).SetAttribute("style", "width: 12%;")
        e = i
        Return e
    End Function

    ''' <summary>
    ''' Builds lblVisit. Its literal also ends with a line break and spaces, which collapse away, so
    ''' the text displays as "Visit#".
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControllblVisit() As HtmlGenericControl
        Dim e As HtmlGenericControl
        Dim i As HtmlGenericControl = New HtmlGenericControl("label")
        lblVisit = i
        i.TemplateControl = Me
        i.ID = "lblVisit"
        Dim n As IParserAccessor = i
        n.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        Visit#" & vbCrLf & "                                    "))
        e = i
        Return e
    End Function

    ''' <summary>
    ''' Builds txtVisitNo, a read-only text box that uses the NewText class instead of AppSearchText
    ''' and has no placeholder.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControltxtVisitNo() As HtmlInputText
        Dim e As HtmlInputText
        Dim i As HtmlInputText = New HtmlInputText()
        txtVisitNo = i
        i.TemplateControl = Me
        CType(i, IAttributeAccessor).SetAttribute("type", "text")
        CType(i, IAttributeAccessor).SetAttribute("readonly", "readonly")
        i.ID = "txtVisitNo"
        CType(i, IAttributeAccessor).SetAttribute("class", "NewText")
        ' MaxLength 10 caps only what a user could type; since the field is read-only, its content
        ' comes from the server or from script.
        i.MaxLength = 10
        CType(i, IAttributeAccessor).SetAttribute("style", "width: 6%")
        e = i
        Return e
    End Function

    ''' <summary>
    ''' Builds lblbillno in the same way as lblVisit; its text collapses to "Bill#" when displayed.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControllblbillno() As HtmlGenericControl
        Dim e As HtmlGenericControl
        Dim i As HtmlGenericControl = New HtmlGenericControl("label")
        lblbillno = i
        i.TemplateControl = Me
        i.ID = "lblbillno"
        Dim n As IParserAccessor = i
        n.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        Bill#" & vbCrLf & "                                    "))
        e = i
        Return e
    End Function

End Class
End Namespace
