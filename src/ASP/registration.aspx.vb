' Builds, for each Repeater item, right-aligned table cells with a visible label for one fee or
' amount field and hidden inputs carrying related fields of the same data row. Each
' __BuildControl__ function creates one control, sets its ID and attributes, and attaches a
' DataBinding handler. The cell builders call the label and hidden-input builders in a fixed order
' and add them as children. No value is filled in at build time; values arrive only when DataBind
' runs over the item. Each handler then climbs from its control to the enclosing RepeaterItem and
' copies one named field of DataItem into the control as text, so every handler needs a
' RepeaterItem whose DataItem can be indexed by field name.
Imports Microsoft.VisualBasic
Imports System.Web

Namespace ASP
Partial Public Class op_registration_aspx
    Inherits Global.Registration

''' <summary>
''' Fills a label literal with the item's AdvFee field. It must be hooked to the DataBinding event
''' of a DataBoundLiteralControl, because sender is cast to that type and any other sender throws
''' InvalidCastException.
''' </summary>
Public Sub __DataBind__control67(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.DataBoundLiteralControl = CType(sender, System.Web.UI.DataBoundLiteralControl)
        ' BindingContainer is the nearest naming container, which here must be the RepeaterItem;
        ' placing the literal in another template container or outside the Repeater makes this
        ' cast throw.
        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' DataItem is typed Object, so the string index is resolved by late binding at run time
        ' against the row object's default indexer; a missing field, or an item without such an
        ' indexer, fails only at bind time. Convert.ToString turns DBNull or Nothing into an empty
        ' string and formats numbers by the current culture, so 1500.5 renders as 1500.5 under
        ' en-US and as 1500,5 under de-DE.
        target.SetDataBoundString(0, System.Convert.ToString(container.DataItem("AdvFee"), System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    ''' <summary>
    ''' Creates the label element that displays AdvFee: an HtmlGenericControl rendered as a label
    ''' tag with class disclabel, whose inner text is whatever its child literal receives at bind
    ''' time.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control66() As System.Web.UI.HtmlControls.HtmlGenericControl
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlGenericControl
        __ctrl = New System.Web.UI.HtmlControls.HtmlGenericControl("label")
        ' The ID only has to be unique within the RepeaterItem; because a RepeaterItem is a naming
        ' container, the rendered id is prefixed per item, so every row reuses this ID and
        ' FindControl on the item finds the label by it.
        __ctrl.ID = "txtrptadvfee"
        __ctrl.Attributes("class") = "disclabel"
        Dim __ctrl1 As System.Web.UI.DataBoundLiteralControl
        __ctrl1 = Me.__BuildControl__control67()
        ' Going through IParserAccessor adds the literal as the label's child the same way markup
        ' children are added, so the literal is bound whenever the label's subtree is bound.
        CType(__ctrl, System.Web.UI.IParserAccessor).AddParsedSubObject(__ctrl1)
        Return __ctrl
    End Function

''' <summary>
''' Copies AdvDisAmount into the hidden input's value when the item binds; the value is written into
''' the page as the input's value attribute and comes back with the form on postback.
''' </summary>
Public Sub __DataBinding__control68(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' As with the label handlers, a DBNull field gives an empty string rather than an error,
        ' and numbers keep the current culture's decimal separator, so anything parsing this value
        ' later must use the same culture.
        target.Value = System.Convert.ToString(container.DataItem("AdvDisAmount"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Creates the hidden input for AdvDisAmount and wires the handler above; the handler is
    ''' attached per instance, so each RepeaterItem's copy binds to its own DataItem.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control68() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl.ID = "hidrptadvfeedis"
        __ctrl.Attributes("type") = "hidden"
        ' Without this handler the input would render with an empty value, since nothing else in
        ' the builder assigns Value.
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control68
        Return __ctrl
    End Function

''' <summary>
''' Same pattern as the AdvDisAmount handler, reading AdvDisPerc instead; the text is copied with no
''' rounding or range check, so whatever scale the field holds, such as 12.5 or 0.125, passes
''' through unchanged.
''' </summary>
Public Sub __DataBinding__control69(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        target.Value = System.Convert.ToString(container.DataItem("AdvDisPerc"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Builds hidrptadvfeedisp, which carries AdvDisPerc; its ID differs from the AdvDisAmount
    ''' input's only by a trailing p, so the two are easy to confuse when looked up by ID.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control69() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl.ID = "hidrptadvfeedisp"
        __ctrl.Attributes("type") = "hidden"
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control69
        Return __ctrl
    End Function

''' <summary>
''' Copies the advdacode field. The field name is lower-case here while AdvDisAmount is mixed-case;
''' whether case matters depends on the DataItem's indexer, and a DataRowView column lookup, for
''' example, ignores case.
''' </summary>
Public Sub __DataBinding__control70(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        target.Value = System.Convert.ToString(container.DataItem("advdacode"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Builds hidadvdacode, the hidden input whose value comes from advdacode through the handler
    ''' above.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control70() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl.ID = "hidadvdacode"
        __ctrl.Attributes("type") = "hidden"
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control70
        Return __ctrl
    End Function

''' <summary>
''' Copies advdccode into its hidden input; the text is exactly what Convert.ToString produces, so a
''' code stored as the integer 7 is written as 7 with no padding.
''' </summary>
Public Sub __DataBinding__control71(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        target.Value = System.Convert.ToString(container.DataItem("advdccode"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Builds hidadvdccode for advdccode; the input is created empty and gets its value only when
    ''' DataBind reaches it.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control71() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl.ID = "hidadvdccode"
        __ctrl.Attributes("type") = "hidden"
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control71
        Return __ctrl
    End Function

''' <summary>
''' Copies AdvTaxAmt. A Decimal such as 18.00 keeps its stored scale and renders as 18.00, while a
''' Double 18.0 renders as 18, because Convert.ToString uses the value's own formatting.
''' </summary>
Public Sub __DataBinding__control72(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        target.Value = System.Convert.ToString(container.DataItem("AdvTaxAmt"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Builds hidAdvTaxAmount, the hidden input for AdvTaxAmt and the last child element of the
    ''' AdvFee cell.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control72() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl.ID = "hidAdvTaxAmount"
        __ctrl.Attributes("type") = "hidden"
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control72
        Return __ctrl
    End Function

    ''' <summary>
    ''' Assembles the first cell, 9% wide and right-aligned: the AdvFee label followed by five
    ''' hidden inputs for the related discount, code and tax fields. Children are added in render
    ''' order, so the label text is what the cell shows, and the hidden inputs render after it
    ''' without taking space.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control65() As System.Web.UI.HtmlControls.HtmlTableCell

        Dim __ctrl As New System.Web.UI.HtmlControls.HtmlTableCell("td")
        __ctrl.Attributes("style") = "width: 9%; text-align: right;"

        ' The line break plus spaces reproduces the markup's indentation between child tags and
        ' changes only HTML whitespace. Each such literal also occupies a slot in Controls, so
        ' element k sits at index 2k+1: the label is Controls(1) and the first hidden input is
        ' Controls(3).
        __ctrl.Controls.Add(New System.Web.UI.LiteralControl(ControlChars.CrLf & "                                                            "))

        Dim __ctrl1 As System.Web.UI.HtmlControls.HtmlGenericControl
        ' The label builder is called fresh for each cell, so every item gets its own label and
        ' literal instances.
        __ctrl1 = Me.__BuildControl__control66()
        __ctrl.Controls.Add(__ctrl1)

        __ctrl.Controls.Add(New System.Web.UI.LiteralControl(ControlChars.CrLf & "                                                            "))

        Dim __ctrl2 As System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl2 = Me.__BuildControl__control68
        __ctrl.Controls.Add(__ctrl2)

        __ctrl.Controls.Add(New System.Web.UI.LiteralControl(ControlChars.CrLf & "                                                            "))

        Dim __ctrl3 As System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl3 = Me.__BuildControl__control69
        __ctrl.Controls.Add(__ctrl3)

        __ctrl.Controls.Add(New System.Web.UI.LiteralControl(ControlChars.CrLf & "                                                            "))

        Dim __ctrl4 As System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl4 = Me.__BuildControl__control70
        __ctrl.Controls.Add(__ctrl4)

        __ctrl.Controls.Add(New System.Web.UI.LiteralControl(ControlChars.CrLf & "                                                            "))

        Dim __ctrl5 As System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl5 = Me.__BuildControl__control71
        __ctrl.Controls.Add(__ctrl5)

        __ctrl.Controls.Add(New System.Web.UI.LiteralControl(ControlChars.CrLf & "                                                            "))

        Dim __ctrl6 As System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl6 = Me.__BuildControl__control72
        __ctrl.Controls.Add(__ctrl6)

        ' The closing literal uses a shorter run of spaces, matching the indentation before the
        ' closing td tag.
        __ctrl.Controls.Add(New System.Web.UI.LiteralControl(ControlChars.CrLf & "                                                        "))

        ' The returned cell is not yet bound; its children pick up their values when the item
        ' containing the cell is data-bound.
        Return __ctrl
    End Function

    ''' <summary>
    ''' Creates the literal placed inside the SpecialFee label. The constructor arguments reserve
    ''' one static string slot and one data-bound string slot, and the handler below fills
    ''' data-bound slot 0.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control75() As System.Web.UI.DataBoundLiteralControl
        Dim __ctrl As System.Web.UI.DataBoundLiteralControl
        __ctrl = New System.Web.UI.DataBoundLiteralControl(1, 1)
        ' The handler is attached before the literal is returned, so it is in place when the
        ' parent's subtree is bound.
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control75
        Return __ctrl
    End Function

''' <summary>
''' Sets the SpecialFee label text at bind time by writing the field into the literal's data slot;
''' an empty or DBNull field leaves the label with no visible text.
''' </summary>
Public Sub __DataBind__control75(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.DataBoundLiteralControl = CType(sender, System.Web.UI.DataBoundLiteralControl)
        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        target.SetDataBoundString(0, System.Convert.ToString(container.DataItem("SpecialFee"), System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    ''' <summary>
    ''' Creates label txtrptsplfee with class disclabel and the SpecialFee literal as its only
    ''' child, mirroring the AdvFee label.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control74() As System.Web.UI.HtmlControls.HtmlGenericControl
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlGenericControl
        __ctrl = New System.Web.UI.HtmlControls.HtmlGenericControl("label")
        __ctrl.ID = "txtrptsplfee"
        __ctrl.Attributes("class") = "disclabel"
        Dim __ctrl1 As System.Web.UI.DataBoundLiteralControl
        __ctrl1 = Me.__BuildControl__control75()
        CType(__ctrl, System.Web.UI.IParserAccessor).AddParsedSubObject(__ctrl1)
        Return __ctrl
    End Function

''' <summary>
''' Copies SplDisAmount into the hidden input built next, with the same empty-on-null and
''' culture-dependent formatting as the other handlers.
''' </summary>
Public Sub __DataBinding__control76(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        target.Value = System.Convert.ToString(container.DataItem("SplDisAmount"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Builds hidrptsplfeedis. The handler registration is what ties this input to SplDisAmount, so
    ''' changing the field means editing the handler, not this builder.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control76() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl.ID = "hidrptsplfeedis"
        __ctrl.Attributes("type") = "hidden"
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control76
        Return __ctrl
    End Function

''' <summary>
''' Reads SplDisPerc; if the Repeater is bound to objects without a default string indexer, this
''' late-bound call raises an exception at bind time.
''' </summary>
Public Sub __DataBinding__control77(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        target.Value = System.Convert.ToString(container.DataItem("SplDisPerc"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Builds hidrptsplfeedisp, which carries SplDisPerc.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control77() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl.ID = "hidrptsplfeedisp"
        __ctrl.Attributes("type") = "hidden"
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control77
        Return __ctrl
    End Function

''' <summary>
''' Copies spldacode into the hidden input built next.
''' </summary>
Public Sub __DataBinding__control78(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        target.Value = System.Convert.ToString(container.DataItem("spldacode"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Builds hidspldacode, the fourth element of the SpecialFee cell, found at Controls(7) once
    ''' the whitespace literals are counted.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control78() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl.ID = "hidspldacode"
        __ctrl.Attributes("type") = "hidden"
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control78
        Return __ctrl
    End Function

''' <summary>
''' Copies spldccode; a field holding Nothing rather than DBNull also yields an empty string.
''' </summary>
Public Sub __DataBinding__control79(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        target.Value = System.Convert.ToString(container.DataItem("spldccode"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Builds hidspldccode for spldccode.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control79() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl.ID = "hidspldccode"
        __ctrl.Attributes("type") = "hidden"
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control79
        Return __ctrl
    End Function

''' <summary>
''' Copies SplTaxAmt into the last hidden input of the SpecialFee cell.
''' </summary>
Public Sub __DataBinding__control80(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        target.Value = System.Convert.ToString(container.DataItem("SplTaxAmt"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Builds hidSplTaxAmount, added to the SpecialFee cell just before the closing whitespace
    ''' literal.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control80() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl.ID = "hidSplTaxAmount"
        __ctrl.Attributes("type") = "hidden"
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control80
        Return __ctrl
    End Function

    ''' <summary>
    ''' Assembles the second cell, 10% wide and right-aligned, in the same order as the AdvFee cell:
    ''' the SpecialFee label, then hidden inputs for SplDisAmount, SplDisPerc, spldacode, spldccode
    ''' and SplTaxAmt. Because both cells share this layout, the same child positions apply to each.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control73() As System.Web.UI.HtmlControls.HtmlTableCell

        Dim __ctrl As New System.Web.UI.HtmlControls.HtmlTableCell("td")
        ' The style string is written to the td unchanged, so this width, together with the 9% of
        ' the AdvFee cell, sets how much of the row the two fee columns take.
        __ctrl.Attributes("style") = "width: 10%; text-align: right;"

        __ctrl.Controls.Add(New System.Web.UI.LiteralControl(ControlChars.CrLf & "                                                            "))

        Dim __ctrl1 As System.Web.UI.HtmlControls.HtmlGenericControl
        __ctrl1 = Me.__BuildControl__control74()
        __ctrl.Controls.Add(__ctrl1)

        __ctrl.Controls.Add(New System.Web.UI.LiteralControl(ControlChars.CrLf & "                                                            "))

        Dim __ctrl2 As System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl2 = Me.__BuildControl__control76()
        __ctrl.Controls.Add(__ctrl2)

        __ctrl.Controls.Add(New System.Web.UI.LiteralControl(ControlChars.CrLf & "                                                            "))

        Dim __ctrl3 As System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl3 = Me.__BuildControl__control77()
        __ctrl.Controls.Add(__ctrl3)

        __ctrl.Controls.Add(New System.Web.UI.LiteralControl(ControlChars.CrLf & "                                                            "))

        Dim __ctrl4 As System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl4 = Me.__BuildControl__control78()
        __ctrl.Controls.Add(__ctrl4)

        __ctrl.Controls.Add(New System.Web.UI.LiteralControl(ControlChars.CrLf & "                                                            "))

        Dim __ctrl5 As System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl5 = Me.__BuildControl__control79()
        __ctrl.Controls.Add(__ctrl5)

        __ctrl.Controls.Add(New System.Web.UI.LiteralControl(ControlChars.CrLf & "                                                            "))

        Dim __ctrl6 As System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl6 = Me.__BuildControl__control80()
        __ctrl.Controls.Add(__ctrl6)

        __ctrl.Controls.Add(New System.Web.UI.LiteralControl(ControlChars.CrLf & "                                                        "))

        Return __ctrl
    End Function

    ''' <summary>
    ''' Creates the literal with one static and one data-bound slot for the Amount label.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control83() As System.Web.UI.DataBoundLiteralControl
        Dim __ctrl As System.Web.UI.DataBoundLiteralControl
        __ctrl = New System.Web.UI.DataBoundLiteralControl(1, 1)
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control83
        Return __ctrl
    End Function

''' <summary>
''' Writes the Amount field into the literal of the txtrptnetamnt label when the item binds.
''' </summary>
Public Sub __DataBind__control83(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.DataBoundLiteralControl = CType(sender, System.Web.UI.DataBoundLiteralControl)
        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        target.SetDataBoundString(0, System.Convert.ToString(container.DataItem("Amount"), System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    ''' <summary>
    ''' Creates label txtrptnetamnt. Unlike the two fee labels it carries two classes, rptnet and
    ''' disclabel, so a style or script selecting by rptnet matches this label but not those.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control82() As System.Web.UI.HtmlControls.HtmlGenericControl
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlGenericControl
        __ctrl = New System.Web.UI.HtmlControls.HtmlGenericControl("label")
        __ctrl.ID = "txtrptnetamnt"
        __ctrl.Attributes("class") = "rptnet disclabel"
        Dim __ctrl1 As System.Web.UI.DataBoundLiteralControl
        __ctrl1 = Me.__BuildControl__control83()
        CType(__ctrl, System.Web.UI.IParserAccessor).AddParsedSubObject(__ctrl1)
        Return __ctrl
    End Function

''' <summary>
''' Copies Department into a hidden input; this and the following handlers carry descriptive row
''' fields rather than amounts, yet use the same text conversion.
''' </summary>
Public Sub __DataBinding__control84(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        target.Value = System.Convert.ToString(container.DataItem("Department"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Builds hiddepartment for Department.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control84() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl.ID = "hiddepartment"
        __ctrl.Attributes("type") = "hidden"
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control84
        Return __ctrl
    End Function

''' <summary>
''' Copies Dpcode into the hidden input built next.
''' </summary>
Public Sub __DataBinding__control85(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        target.Value = System.Convert.ToString(container.DataItem("Dpcode"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Builds hiddpcode; its ID is all lower-case while the field is Dpcode.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control85() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl.ID = "hiddpcode"
        __ctrl.Attributes("type") = "hidden"
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control85
        Return __ctrl
    End Function

''' <summary>
''' Copies Doctor into the hidden input built next.
''' </summary>
Public Sub __DataBinding__control86(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        target.Value = System.Convert.ToString(container.DataItem("Doctor"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Builds hidDoctor for Doctor.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control86() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl.ID = "hidDoctor"
        __ctrl.Attributes("type") = "hidden"
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control86
        Return __ctrl
    End Function

''' <summary>
''' Copies DoCode, a separate field from the Dpcode read two handlers above.
''' </summary>
Public Sub __DataBinding__control87(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        target.Value = System.Convert.ToString(container.DataItem("DoCode"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control87() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl.ID = "hidDoCode"
        __ctrl.Attributes("type") = "hidden"
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control87
        Return __ctrl
    End Function

''' <summary>
''' Copies the field named Session from the data row; it is a column of the item, unrelated to the
''' page's Session property.
''' </summary>
Public Sub __DataBinding__control88(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        target.Value = System.Convert.ToString(container.DataItem("Session"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Builds hidSession for the Session field.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control88() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl.ID = "hidSession"
        __ctrl.Attributes("type") = "hidden"
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control88
        Return __ctrl
    End Function

''' <summary>
''' Copies SessionCode into the hidden input built next.
''' </summary>
Public Sub __DataBinding__control89(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        target.Value = System.Convert.ToString(container.DataItem("SessionCode"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Builds hidSessionCode; like the other hidden inputs, it renders with a per-item prefixed
    ''' name, so each row posts its own value.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control89() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl.ID = "hidSessionCode"
        __ctrl.Attributes("type") = "hidden"
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control89
        Return __ctrl
    End Function

End Class
End Namespace
