Option Strict On
Option Explicit On

Namespace ASP

    Partial Public Class op_registration_aspx
        Inherits Global.Registration

        ''' <summary>
        ''' Creates the read-only bill number text box and stores it in the page's txtBillNo field,
        ''' so page code reaches this same instance. It then returns the box to the caller that adds
        ''' it to the control tree. The DebuggerNonUserCode attribute, here and on every method
        ''' below, makes the debugger step over the method when only user code is debugged.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Function __BuildControltxtBillNo() As Global.System.Web.UI.HtmlControls.HtmlInputText
            Dim arg As Global.System.Web.UI.HtmlControls.HtmlInputText
            Dim ctrl As New Global.System.Web.UI.HtmlControls.HtmlInputText
            ' The field is assigned before any property is set, so the instance that page code
            ' sees is the one configured and returned here.
            Me.txtBillNo = ctrl
            ' TemplateControl ties the control to this page, which the framework uses when it
            ' resolves relative paths and resources for the control.
            ctrl.TemplateControl = Me
            ctrl.Attributes("type") = "text"
            ' A readonly input is still submitted with the form, so the shown number posts back
            ' even though the user cannot type into it.
            ctrl.Attributes("readonly") = "readonly"
            ctrl.ID = "txtBillNo"
            ' MaxLength renders a maxlength attribute of 8, which the browser applies to typing;
            ' this control does not check the length again on postback.
            ctrl.MaxLength = 8
            ctrl.Attributes("class") = "NewText"
            ctrl.Attributes("style") = "width: 6%"
            arg = ctrl
            Return arg
        End Function

        ''' <summary>
        ''' Creates the patient type drop-down and stores it in cmbPatientType.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Function __BuildControlcmbPatientType() As Global.System.Web.UI.WebControls.DropDownList
            Dim arg As Global.System.Web.UI.WebControls.DropDownList
            Dim ctrl As New Global.System.Web.UI.WebControls.DropDownList
            Me.cmbPatientType = ctrl
            ctrl.TemplateControl = Me
            ' ApplyStyleSheetSkin applies the page's stylesheet-theme skin first, so every
            ' property set after this call takes precedence over the skin's values.
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "cmbPatientType"
            ctrl.Attributes("name") = "cmbPatientType"
            ctrl.Attributes("size") = "1"
            ctrl.Attributes("Style") = "width: 13%;"
            ' AutoPostBack submits the form as soon as the selection changes, so the server
            ' receives each new patient type straight away rather than with the next button press.
            ctrl.AutoPostBack = True
            arg = ctrl
            Return arg
        End Function

        ''' <summary>
        ''' Creates the payment type drop-down. AutoPostBack is False, so a change never submits the
        ''' form by itself, and the browser-side onchange handler is the only immediate reaction to
        ''' a new selection.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Function __BuildControlcmbPaymentType() As Global.System.Web.UI.WebControls.DropDownList
            Dim arg As Global.System.Web.UI.WebControls.DropDownList
            Dim ctrl As New Global.System.Web.UI.WebControls.DropDownList
            Me.cmbPaymentType = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "cmbPaymentType"
            ctrl.AutoPostBack = False
            ctrl.Attributes("name") = "ddlBill"
            ' The handler is passed this.name, which is the element's name as read in the browser,
            ' so the name attribute set above and this call go together.
            ctrl.Attributes("onchange") = "DisableCustomer(this.name)"
            ctrl.Attributes("size") = "1"
            ctrl.Attributes("Style") = "width: 10%;"
            arg = ctrl
            Return arg
        End Function

        ''' <summary>
        ''' Creates an empty label element and stores it in txtmrdserial. Its only child is a
        ''' whitespace literal, and setting InnerText or InnerHtml through the field later replaces
        ''' that child.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Function __BuildControltxtmrdserial() As Global.System.Web.UI.HtmlControls.HtmlGenericControl
            Dim arg As Global.System.Web.UI.HtmlControls.HtmlGenericControl
            Dim ctrl As New Global.System.Web.UI.HtmlControls.HtmlGenericControl("label")
            Me.txtmrdserial = ctrl
            ctrl.ID = "txtmrdserial"
            Dim parser As Global.System.Web.UI.IParserAccessor = CType(ctrl, Global.System.Web.UI.IParserAccessor)
            ' AddParsedSubObject through IParserAccessor appends a child the same way the page
            ' parser does, so children render in the order they are added.
            parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                                    "))
            arg = ctrl
            Return arg
        End Function

        ''' <summary>
        ''' Creates the right-floated div that holds the serial label. It adds three children in
        ''' order: a literal from the page's resources, the label from __BuildControltxtmrdserial,
        ''' and a literal that closes a span and restores the indentation.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Function __BuildControlDivmrd() As Global.System.Web.UI.HtmlControls.HtmlGenericControl
            Dim arg As Global.System.Web.UI.HtmlControls.HtmlGenericControl
            Dim ctrl As New Global.System.Web.UI.HtmlControls.HtmlGenericControl("div")
            Me.Divmrd = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "Divmrd"
            ' The style string is split across two source lines only for length; joined, the width
            ' reads 230px.
            ctrl.Attributes("style") = "margin-right: 13px;float: right;margin-top: 16px;background-color: #f6f6f6cc;width: 23" & _
                "0px;font-size: 16px;padding: 2px;"
            Dim serialLabel As Global.System.Web.UI.HtmlControls.HtmlGenericControl
            Dim parser As Global.System.Web.UI.IParserAccessor = CType(ctrl, Global.System.Web.UI.IParserAccessor)
            ' CreateResourceBasedLiteralControl takes its literal markup from the page's stored
            ' resources rather than from a string here, and its arguments locate that stored
            ' block.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(0, 258, True))
            serialLabel = Me.__BuildControltxtmrdserial
            ' The label is built, stored in its field and then appended, so it renders between the
            ' resource markup and the closing literal.
            parser.AddParsedSubObject(serialLabel)
            ' Keep this literal last: it ends the div's content with a closing span tag and the
            ' whitespace that follows it in the markup.
            parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                                </span>" & vbCrLf & "                            "))
            arg = ctrl
            Return arg
        End Function

        ''' <summary>
        ''' Creates the cross consultation checkbox and stores it in chkcrosscnsltn, through which
        ''' server code can read its Checked state after a postback.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Function __BuildControlchkcrosscnsltn() As Global.System.Web.UI.HtmlControls.HtmlInputCheckBox
            Dim arg As Global.System.Web.UI.HtmlControls.HtmlInputCheckBox
            Dim ctrl As New Global.System.Web.UI.HtmlControls.HtmlInputCheckBox
            Me.chkcrosscnsltn = ctrl
            ctrl.Attributes("type") = "checkbox"
            ctrl.ID = "chkcrosscnsltn"
            arg = ctrl
            Return arg
        End Function

        ''' <summary>
        ''' Creates the right-floated div that wraps the checkbox and its caption, appending a
        ''' whitespace literal, then the checkbox, then a literal holding a plain HTML label.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Function __BuildControlcrosscnltnDIV() As Global.System.Web.UI.HtmlControls.HtmlGenericControl
            Dim arg As Global.System.Web.UI.HtmlControls.HtmlGenericControl
            Dim ctrl As New Global.System.Web.UI.HtmlControls.HtmlGenericControl("div")
            Me.crosscnltnDIV = ctrl
            ctrl.TemplateControl = Me
            ctrl.Attributes("style") = "margin-right: 80px;float: right;margin-top: 18.4px;"
            ctrl.ID = "crosscnltnDIV"
            Dim crossCheckBox As Global.System.Web.UI.HtmlControls.HtmlInputCheckBox
            Dim parser As Global.System.Web.UI.IParserAccessor = CType(ctrl, Global.System.Web.UI.IParserAccessor)
            parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                                "))
            crossCheckBox = Me.__BuildControlchkcrosscnsltn
            parser.AddParsedSubObject(crossCheckBox)
            ' The caption is raw HTML whose for attribute names chkcrosscnsltn, so clicking the
            ' text toggles the box only while the checkbox renders with that id. Renaming the
            ' checkbox ID means updating this literal as well.
            parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                                <label for=""chkcrosscnsltn"" style=""font-weight:bold;curs" & _
                    "or: pointer;"">Cross consultation</label> " & vbCrLf & "                            "))
            arg = ctrl
            Return arg
        End Function

        ''' <summary>
        ''' Creates the red cancel message label, hidden by default and stored in lblcancel.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Function __BuildControllblcancel() As Global.System.Web.UI.HtmlControls.HtmlGenericControl
            Dim arg As Global.System.Web.UI.HtmlControls.HtmlGenericControl
            Dim ctrl As New Global.System.Web.UI.HtmlControls.HtmlGenericControl("label")
            Me.lblcancel = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "lblcancel"
            ctrl.Attributes("style") = "color: red; font-size: 17px;"
            ' With Visible set to False, the label and its children render nothing at all, not
            ' even an empty tag, until page code sets Visible to True.
            ctrl.Visible = False
            Dim parser As Global.System.Web.UI.IParserAccessor = CType(ctrl, Global.System.Web.UI.IParserAccessor)
            parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                                "))
            arg = ctrl
            Return arg
        End Function

        ''' <summary>
        ''' Creates the small red credit-limit message label, which starts hidden in the same way as
        ''' lblcancel.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Function __BuildControllblcreditlimit() As Global.System.Web.UI.HtmlControls.HtmlGenericControl
            Dim arg As Global.System.Web.UI.HtmlControls.HtmlGenericControl
            Dim ctrl As New Global.System.Web.UI.HtmlControls.HtmlGenericControl("label")
            Me.lblcreditlimit = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "lblcreditlimit"
            ' The margin rule sits inside a CSS comment, so only the colour and font size take
            ' effect.
            ctrl.Attributes("style") = "/*margin-left: 24%;*/ color: red; font-size: 11px;"
            ctrl.Visible = False
            Dim parser As Global.System.Web.UI.IParserAccessor = CType(ctrl, Global.System.Web.UI.IParserAccessor)
            parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                                                                "))
            arg = ctrl
            Return arg
        End Function

        ''' <summary>
        ''' Creates the hidden credit limit field. Its Value is written into the page and posted
        ''' back with the form, which lets a value travel between server code and browser script on
        ''' each round trip.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Function __BuildControlhdncreditlimit() As Global.System.Web.UI.HtmlControls.HtmlInputHidden
            Dim arg As Global.System.Web.UI.HtmlControls.HtmlInputHidden
            Dim ctrl As New Global.System.Web.UI.HtmlControls.HtmlInputHidden
            Me.hdncreditlimit = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "hdncreditlimit"
            ctrl.Attributes("type") = "hidden"
            arg = ctrl
            Return arg
        End Function

        ''' <summary>
        ''' Creates the title drop-down, whose selection is handled in the browser: AutoPostBack is
        ''' False and onchange calls GetSex().
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Function __BuildControlcmbtitle() As Global.System.Web.UI.WebControls.DropDownList
            Dim arg As Global.System.Web.UI.WebControls.DropDownList
            Dim ctrl As New Global.System.Web.UI.WebControls.DropDownList
            Me.cmbtitle = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "cmbtitle"
            ctrl.AutoPostBack = False
            ctrl.Attributes("name") = "cmbtitle"
            ctrl.Attributes("onchange") = "GetSex()"
            ctrl.Attributes("size") = "1"
            ctrl.Attributes("Style") = "width: 100%;padding:2.2px;"
            ctrl.Attributes("class") = "NewText"
            ' The data-manname and data-tab attributes render unchanged as data attributes for
            ' browser script to read; the middle name and surname boxes carry the same data-tab
            ' value.
            ctrl.Attributes("data-manname") = "Sa_Code"
            ctrl.Attributes("data-tab") = "first"
            arg = ctrl
            Return arg
        End Function

        ''' <summary>
        ''' Creates the first name box and stores it in txtFirstName.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Function __BuildControltxtFirstName() As Global.System.Web.UI.HtmlControls.HtmlInputText
            Dim arg As Global.System.Web.UI.HtmlControls.HtmlInputText
            Dim ctrl As New Global.System.Web.UI.HtmlControls.HtmlInputText
            Me.txtFirstName = ctrl
            ctrl.TemplateControl = Me
            ctrl.Attributes("type") = "text"
            ctrl.ID = "txtFirstName"
            ctrl.Attributes("title") = "First Name"
            ctrl.Name = "txtFirstName"
            ctrl.Attributes("placeholder") = "First Name"
            ' text-transform changes only how the letters are displayed; the posted value keeps
            ' the case the user typed, so server code can still receive lower or mixed case.
            ctrl.Attributes("style") = "width:95%; text-transform: uppercase;"
            ctrl.Attributes("autocomplete") = "off"
            ' The 35-character limit is applied by the browser as a maxlength attribute; it is not
            ' checked by this control when the form posts back.
            ctrl.MaxLength = 35
            ' Unlike the middle name and surname boxes, this box carries the Mandatoryinpage class
            ' and has no data-manname or data-tab attributes.
            ctrl.Attributes("class") = "NewText Mandatoryinpage AlphabetsOnly"
            ' pasteable is rendered as an attribute with no value; nothing on the server side
            ' reads it, so it exists for browser script or CSS to detect.
            ctrl.Attributes("pasteable") = ""
            arg = ctrl
            Return arg
        End Function

        ''' <summary>
        ''' Creates the hidden first-name field, which posts its Value back with the form alongside
        ''' the visible first name box.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Function __BuildControlhdnFirstName() As Global.System.Web.UI.HtmlControls.HtmlInputHidden
            Dim arg As Global.System.Web.UI.HtmlControls.HtmlInputHidden
            Dim ctrl As New Global.System.Web.UI.HtmlControls.HtmlInputHidden
            Me.hdnFirstName = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "hdnFirstName"
            ctrl.Attributes("type") = "hidden"
            arg = ctrl
            Return arg
        End Function

        ''' <summary>
        ''' Creates the middle name box. It follows the same pattern as the first name box, with a
        ''' 30-character limit, no Mandatoryinpage class, and data attributes for browser script.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Function __BuildControltxtMidname() As Global.System.Web.UI.HtmlControls.HtmlInputText
            Dim arg As Global.System.Web.UI.HtmlControls.HtmlInputText
            Dim ctrl As New Global.System.Web.UI.HtmlControls.HtmlInputText
            Me.txtMidname = ctrl
            ctrl.TemplateControl = Me
            ctrl.Attributes("type") = "text"
            ctrl.ID = "txtMidname"
            ctrl.Attributes("title") = "Middle Name"
            ctrl.Name = "txtMidname"
            ctrl.Attributes("placeholder") = "Middle name"
            ctrl.Attributes("style") = "width: 95%; text-transform: uppercase;"
            ctrl.Attributes("autocomplete") = "off"
            ctrl.MaxLength = 30
            ctrl.Attributes("class") = "NewText AlphabetsOnly"
            ctrl.Attributes("pasteable") = ""
            ctrl.Attributes("data-manname") = "Middlename"
            ctrl.Attributes("data-tab") = "first"
            arg = ctrl
            Return arg
        End Function

        ''' <summary>
        ''' Creates the surname box, which has the same 35-character limit as the first name box and
        ''' the same data-tab value as the middle name box.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Function __BuildControltxtSurname() As Global.System.Web.UI.HtmlControls.HtmlInputText
            Dim arg As Global.System.Web.UI.HtmlControls.HtmlInputText
            Dim ctrl As New Global.System.Web.UI.HtmlControls.HtmlInputText
            Me.txtSurname = ctrl
            ctrl.TemplateControl = Me
            ctrl.Attributes("type") = "text"
            ctrl.ID = "txtSurname"
            ctrl.Attributes("title") = "Surname"
            ctrl.Name = "txtSurname"
            ctrl.Attributes("placeholder") = "Surname"
            ctrl.Attributes("style") = "width: 95%; text-transform: uppercase;"
            ctrl.Attributes("autocomplete") = "off"
            ctrl.MaxLength = 35
            ctrl.Attributes("class") = "NewText AlphabetsOnly"
            ctrl.Attributes("pasteable") = ""
            ctrl.Attributes("data-manname") = "Lastname"
            ctrl.Attributes("data-tab") = "first"
            arg = ctrl
            Return arg
        End Function

        ''' <summary>
        ''' Creates the label that shows the text Customer; the browser collapses the line break and
        ''' spaces in front of the word when it renders them.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Function __BuildControllblCustomer() As Global.System.Web.UI.HtmlControls.HtmlGenericControl
            Dim arg As Global.System.Web.UI.HtmlControls.HtmlGenericControl
            Dim ctrl As New Global.System.Web.UI.HtmlControls.HtmlGenericControl("label")
            Me.lblCustomer = ctrl
            ctrl.ID = "lblCustomer"
            Dim parser As Global.System.Web.UI.IParserAccessor = CType(ctrl, Global.System.Web.UI.IParserAccessor)
            parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                                                                    Customer"))
            arg = ctrl
            Return arg
        End Function

        ''' <summary>
        ''' Creates the left table cell of the customer row, whose nowrap style keeps the Customer
        ''' label on one line. The cell has no ID, so it is reached only through the row's Cells
        ''' collection.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Function __BuildControl__control6() As Global.System.Web.UI.HtmlControls.HtmlTableCell
            Dim arg As Global.System.Web.UI.HtmlControls.HtmlTableCell
            Dim ctrl As New Global.System.Web.UI.HtmlControls.HtmlTableCell("td")
            ctrl.Attributes("style") = "white-space: nowrap;"
            ctrl.Attributes("class") = "LeftLabel"
            Dim customerLabel As Global.System.Web.UI.HtmlControls.HtmlGenericControl
            Dim parser As Global.System.Web.UI.IParserAccessor = CType(ctrl, Global.System.Web.UI.IParserAccessor)
            parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                                                                "))
            customerLabel = Me.__BuildControllblCustomer
            parser.AddParsedSubObject(customerLabel)
            parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                                                            "))
            arg = ctrl
            Return arg
        End Function

        ''' <summary>
        ''' Creates the customer text box; autocomplete off tells the browser not to offer earlier
        ''' entries for it.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Function __BuildControltxtCustomer() As Global.System.Web.UI.HtmlControls.HtmlInputText
            Dim arg As Global.System.Web.UI.HtmlControls.HtmlInputText
            Dim ctrl As New Global.System.Web.UI.HtmlControls.HtmlInputText
            Me.txtCustomer = ctrl
            ctrl.Name = "txtCustomer"
            ctrl.Attributes("type") = "text"
            ctrl.ID = "txtCustomer"
            ctrl.Attributes("autocomplete") = "off"
            arg = ctrl
            Return arg
        End Function

        ''' <summary>
        ''' Creates the hidden customer code field, rendered next to the customer box in the same
        ''' cell.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Function __BuildControlhidCustCode() As Global.System.Web.UI.HtmlControls.HtmlInputHidden
            Dim arg As Global.System.Web.UI.HtmlControls.HtmlInputHidden
            Dim ctrl As New Global.System.Web.UI.HtmlControls.HtmlInputHidden
            Me.hidCustCode = ctrl
            ctrl.ID = "hidCustCode"
            ctrl.Attributes("type") = "hidden"
            arg = ctrl
            Return arg
        End Function

        ''' <summary>
        ''' Creates the hidden CMT code field, which, like hidCustCode, shows nothing and posts its
        ''' Value back with the form.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Function __BuildControlhidCMTCode() As Global.System.Web.UI.HtmlControls.HtmlInputHidden
            Dim arg As Global.System.Web.UI.HtmlControls.HtmlInputHidden
            Dim ctrl As New Global.System.Web.UI.HtmlControls.HtmlInputHidden
            Me.hidCMTCode = ctrl
            ctrl.ID = "hidCMTCode"
            ctrl.Attributes("type") = "hidden"
            arg = ctrl
            Return arg
        End Function

        ''' <summary>
        ''' Creates the label showing the text Chart For, spaced 15px from the fields before it in
        ''' the same cell.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Function __BuildControllblNotUAE() As Global.System.Web.UI.HtmlControls.HtmlGenericControl
            Dim arg As Global.System.Web.UI.HtmlControls.HtmlGenericControl
            Dim ctrl As New Global.System.Web.UI.HtmlControls.HtmlGenericControl("label")
            Me.lblNotUAE = ctrl
            ctrl.ID = "lblNotUAE"
            ctrl.Attributes("style") = "margin-left:15px;"
            Dim parser As Global.System.Web.UI.IParserAccessor = CType(ctrl, Global.System.Web.UI.IParserAccessor)
            parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("Chart For"))
            arg = ctrl
            Return arg
        End Function

        ''' <summary>
        ''' Creates the chart-for drop-down, which submits the form on every change because
        ''' AutoPostBack is True.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Function __BuildControlcmbChartFor() As Global.System.Web.UI.WebControls.DropDownList
            Dim arg As Global.System.Web.UI.WebControls.DropDownList
            Dim ctrl As New Global.System.Web.UI.WebControls.DropDownList
            Me.cmbChartFor = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "cmbChartFor"
            ctrl.Attributes("name") = "cmbChartFor"
            ctrl.Attributes("size") = "1"
            ctrl.AutoPostBack = True
            Dim listControl As Global.System.Web.UI.WebControls.DropDownList = ctrl
            ' The Width property is set as a Unit of 34 percent, so the control renders a width of
            ' 34%. This is kept apart from the style string set below, which adds only margin,
            ' padding and float.
            Dim chartWidth As New Global.System.Web.UI.WebControls.Unit(34.0R, Global.System.Web.UI.WebControls.UnitType.Percentage)
            listControl.Width = chartWidth
            ctrl.Attributes("style") = "margin-right:2%;padding:2.4px; float:right"
            arg = ctrl
            Return arg
        End Function

        ''' <summary>
        ''' Creates the right cell of the customer row. It appends, in render order, the customer
        ''' box, the customer code field, the CMT code field, the Chart For label and the chart-for
        ''' list, with each preceded by a whitespace literal.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Function __BuildControl__control7() As Global.System.Web.UI.HtmlControls.HtmlTableCell
            Dim arg As Global.System.Web.UI.HtmlControls.HtmlTableCell
            Dim ctrl As New Global.System.Web.UI.HtmlControls.HtmlTableCell("td")
            Dim customerText As Global.System.Web.UI.HtmlControls.HtmlInputText
            Dim custCodeHidden As Global.System.Web.UI.HtmlControls.HtmlInputHidden
            Dim cmtCodeHidden As Global.System.Web.UI.HtmlControls.HtmlInputHidden
            Dim chartForLabel As Global.System.Web.UI.HtmlControls.HtmlGenericControl
            Dim chartForList As Global.System.Web.UI.WebControls.DropDownList
            Dim parser As Global.System.Web.UI.IParserAccessor = CType(ctrl, Global.System.Web.UI.IParserAccessor)
            parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                                                                "))
            ' Each child method also stores its control in a page field, so calling one of them a
            ' second time would point that field at the newer instance.
            customerText = Me.__BuildControltxtCustomer
            parser.AddParsedSubObject(customerText)
            parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                                                                "))
            custCodeHidden = Me.__BuildControlhidCustCode
            parser.AddParsedSubObject(custCodeHidden)
            parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                                                                "))
            cmtCodeHidden = Me.__BuildControlhidCMTCode
            parser.AddParsedSubObject(cmtCodeHidden)
            parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                                                                "))
            chartForLabel = Me.__BuildControllblNotUAE
            parser.AddParsedSubObject(chartForLabel)
            parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                                                                "))
            chartForList = Me.__BuildControlcmbChartFor
            parser.AddParsedSubObject(chartForList)
            parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                                                            "))
            arg = ctrl
            Return arg
        End Function

        ''' <summary>
        ''' Fills a row's cell collection with the label cell and then the input cell; the order of
        ''' the Add calls is the left-to-right order of the cells.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Sub __BuildControl__control5(ByVal __ctrl As Global.System.Web.UI.HtmlControls.HtmlTableCellCollection)
            Dim cell As Global.System.Web.UI.HtmlControls.HtmlTableCell
            cell = Me.__BuildControl__control6
            __ctrl.Add(cell)
            cell = Me.__BuildControl__control7
            __ctrl.Add(cell)
        End Sub

        ''' <summary>
        ''' Creates the customer table row. The row is created first and its Cells collection is
        ''' passed to __BuildControl__control5 to fill, so both cells belong to this row.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Function __BuildControl__control4() As Global.System.Web.UI.HtmlControls.HtmlTableRow
            Dim arg As Global.System.Web.UI.HtmlControls.HtmlTableRow
            Dim ctrl As New Global.System.Web.UI.HtmlControls.HtmlTableRow
            ctrl.TemplateControl = Me
            Me.__BuildControl__control5(ctrl.Cells)
            arg = ctrl
            Return arg
        End Function

        ''' <summary>
        ''' Creates the first gender option, which shows the word Select and has an empty Value.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Function __BuildControl__control9() As Global.System.Web.UI.WebControls.ListItem
            Dim arg As Global.System.Web.UI.WebControls.ListItem
            Dim ctrl As New Global.System.Web.UI.WebControls.ListItem
            ctrl.Value = ""
            ctrl.Text = "Select"
            arg = ctrl
            Return arg
        End Function

        ''' <summary>
        ''' The Value M is what posts back when this option is chosen, while the Text Male is what
        ''' the user sees.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Function __BuildControl__control10() As Global.System.Web.UI.WebControls.ListItem
            Dim arg As Global.System.Web.UI.WebControls.ListItem
            Dim ctrl As New Global.System.Web.UI.WebControls.ListItem
            ctrl.Value = "M"
            ctrl.Text = "Male"
            arg = ctrl
            Return arg
        End Function

        ''' <summary>
        ''' The Female option posts F, following the same Value and Text split.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Function __BuildControl__control11() As Global.System.Web.UI.WebControls.ListItem
            Dim arg As Global.System.Web.UI.WebControls.ListItem
            Dim ctrl As New Global.System.Web.UI.WebControls.ListItem
            ctrl.Value = "F"
            ctrl.Text = "Female"
            arg = ctrl
            Return arg
        End Function

        ''' <summary>
        ''' The Transgender option posts T.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Function __BuildControl__control12() As Global.System.Web.UI.WebControls.ListItem
            Dim arg As Global.System.Web.UI.WebControls.ListItem
            Dim ctrl As New Global.System.Web.UI.WebControls.ListItem
            ctrl.Value = "T"
            ctrl.Text = "Transgender"
            arg = ctrl
            Return arg
        End Function

        ''' <summary>
        ''' The Others option posts O and is added last.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Function __BuildControl__control13() As Global.System.Web.UI.WebControls.ListItem
            Dim arg As Global.System.Web.UI.WebControls.ListItem
            Dim ctrl As New Global.System.Web.UI.WebControls.ListItem
            ctrl.Value = "O"
            ctrl.Text = "Others"
            arg = ctrl
            Return arg
        End Function

        ''' <summary>
        ''' Adds the five gender options in display order. Select is added first, so it sits at
        ''' index 0 and is the selected option whenever no other option is chosen.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Sub __BuildControl__control8(ByVal __ctrl As Global.System.Web.UI.WebControls.ListItemCollection)
            Dim item As Global.System.Web.UI.WebControls.ListItem
            item = Me.__BuildControl__control9
            __ctrl.Add(item)
            item = Me.__BuildControl__control10
            __ctrl.Add(item)
            item = Me.__BuildControl__control11
            __ctrl.Add(item)
            item = Me.__BuildControl__control12
            __ctrl.Add(item)
            item = Me.__BuildControl__control13
            __ctrl.Add(item)
        End Sub

        ''' <summary>
        ''' Creates the gender drop-down and stores it in cmbGender. AutoPostBack is not set, so the
        ''' default of False applies and a new selection is sent only with the next form submit.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Function __BuildControlcmbGender() As Global.System.Web.UI.WebControls.DropDownList
            Dim arg As Global.System.Web.UI.WebControls.DropDownList
            Dim ctrl As New Global.System.Web.UI.WebControls.DropDownList
            Me.cmbGender = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.Attributes("name") = "cmbGender"
            ctrl.Attributes("size") = "1"
            ctrl.ID = "cmbGender"
            ' CssClass renders the class attribute, which the HTML input boxes set directly
            ' through Attributes instead.
            ctrl.CssClass = "NewText Mandatoryinpage"
            ctrl.Attributes("Style") = "width: 100px;padding:2.4px;"
            ' The five static options are added on each request after the other properties are
            ' set, and a posted value then selects among them.
            Me.__BuildControl__control8(ctrl.Items)
            arg = ctrl
            Return arg
        End Function

        ''' <summary>
        ''' Creates the date of birth box, which opens the NewCal2 picker on focus and passes it the
        ''' field id and a ddmmyyyy format.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Function __BuildControltxtDOB() As Global.System.Web.UI.HtmlControls.HtmlInputText
            Dim arg As Global.System.Web.UI.HtmlControls.HtmlInputText
            Dim ctrl As New Global.System.Web.UI.HtmlControls.HtmlInputText
            Me.txtDOB = ctrl
            ctrl.Attributes("type") = "text"
            ctrl.ID = "txtDOB"
            ctrl.Attributes("autocomplete") = "off"
            ctrl.Attributes("placeholder") = "DD/MM/YYYY"
            ' MaxLength caps the typed date at 11 characters in the browser.
            ctrl.MaxLength = 11
            ctrl.Attributes("class") = "NewText Mandatoryinpage datefortxt"
            ctrl.Attributes("style") = "width: 80%"
            ' The picker finds the box by the string txtDOB, which must match the rendered id, so
            ' changing this control's ID also means changing this string.
            ctrl.Attributes("onfocus") = "javascript:NewCal2('txtDOB','ddmmyyyy')"
            arg = ctrl
            Return arg
        End Function

        ''' <summary>
        ''' Creates the age-in-years box. On each keypress it returns the result of
        ''' NumbersOnly(event), and a false return cancels the key, so the filtering happens only in
        ''' the browser.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Function __BuildControltxtAgeYears() As Global.System.Web.UI.HtmlControls.HtmlInputText
            Dim arg As Global.System.Web.UI.HtmlControls.HtmlInputText
            Dim ctrl As New Global.System.Web.UI.HtmlControls.HtmlInputText
            Me.txtAgeYears = ctrl
            ctrl.Attributes("type") = "text"
            ctrl.ID = "txtAgeYears"
            ctrl.Attributes("onkeypress") = "return NumbersOnly(event);"
            ctrl.Attributes("autocomplete") = "off"
            ctrl.Attributes("placeholder") = "YY"
            ' Three digits allow an age of up to 999 years, while the months and days boxes below
            ' take two digits each.
            ctrl.MaxLength = 3
            ctrl.Attributes("class") = "NewText AppSearchText"
            ctrl.Attributes("style") = "width: 20%; padding-left: 3px;"
            arg = ctrl
            Return arg
        End Function

        ''' <summary>
        ''' Creates the age-in-months box, which uses the same numeric key filter as the years box
        ''' and a limit of two digits.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Function __BuildControltxtAgeMonths() As Global.System.Web.UI.HtmlControls.HtmlInputText
            Dim arg As Global.System.Web.UI.HtmlControls.HtmlInputText
            Dim ctrl As New Global.System.Web.UI.HtmlControls.HtmlInputText
            Me.txtAgeMonths = ctrl
            ctrl.Attributes("type") = "text"
            ctrl.ID = "txtAgeMonths"
            ctrl.Attributes("onkeypress") = "return NumbersOnly(event);"
            ctrl.Attributes("autocomplete") = "off"
            ctrl.Attributes("placeholder") = "MM"
            ctrl.MaxLength = 2
            ctrl.Attributes("class") = "NewText AppSearchText"
            ctrl.Attributes("style") = "width: 25%; padding-left: 3px;"
            arg = ctrl
            Return arg
        End Function

        ''' <summary>
        ''' Creates the age-in-days box, the last of the three age parts. Each part is a separate
        ''' text box, and the years, months and days boxes have widths of 20%, 25% and 30%
        ''' respectively.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Function __BuildControltxtAgeDays() As Global.System.Web.UI.HtmlControls.HtmlInputText
            Dim arg As Global.System.Web.UI.HtmlControls.HtmlInputText
            Dim ctrl As New Global.System.Web.UI.HtmlControls.HtmlInputText
            Me.txtAgeDays = ctrl
            ctrl.Attributes("type") = "text"
            ctrl.ID = "txtAgeDays"
            ctrl.Attributes("onkeypress") = "return NumbersOnly(event);"
            ctrl.Attributes("autocomplete") = "off"
            ctrl.Attributes("placeholder") = "DD"
            ctrl.MaxLength = 2
            ctrl.Attributes("class") = "NewText AppSearchText"
            ctrl.Attributes("style") = "width: 30%; padding-left: 3px;"
            arg = ctrl
            Return arg
        End Function
    End Class
End Namespace
