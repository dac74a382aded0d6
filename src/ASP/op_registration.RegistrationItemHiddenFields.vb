Imports System.Globalization
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP
    Partial Public Class op_registration_aspx
        Inherits Global.Registration

        ''' <summary>
        ''' Creates the hidden input fields for each repeater row on the registration page and fills
        ''' each one with a single column of that row's data item. Every field has a builder
        ''' function and a matching handler. The builder makes the HtmlInputHidden, gives it a fixed
        ''' ID and hooks its DataBinding event to the handler. When the row binds, the handler casts
        ''' the field's BindingContainer to a RepeaterItem, reads one named column from its DataItem
        ''' and stores the value as text in Value. A builder must run, and its field must sit inside
        ''' a repeater item, before that item binds, or the handler never fires. The hidAmount
        ''' handler also writes a data-amt attribute.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control90() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            ' The attribute goes through IAttributeAccessor, which writes straight into the
            ' control's attribute collection, so it renders exactly as given.
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ' The ID only has to be unique within the naming container. Each RepeaterItem is one,
            ' so every row can carry its own hidConsultingRoom with a distinct client ID, and
            ' server code finds a row's copy with that item's FindControl.
            ctrl.ID = "hidConsultingRoom"
            ' The handler is attached before the control joins the tree, so it runs when DataBind
            ' reaches this field. A field added after its item has bound keeps an empty Value.
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control90
            ' The field is returned unattached, and the caller decides where it sits in the item's
            ' control tree.
            Return ctrl
        End Function

        Public Sub __DataBinding__control90(ByVal sender As Object, ByVal e As EventArgs)
            Dim ctrl As HtmlInputHidden = CType(sender, HtmlInputHidden)
            ' The cast assumes the nearest binding container is a RepeaterItem, and throws
            ' InvalidCastException if the field is placed under any other data-bound container.
            Dim container As RepeaterItem = CType(ctrl.BindingContainer, RepeaterItem)
            ' DataItem is typed Object, so the column lookup is a late-bound call to the item's
            ' default indexer with a string key. It fails at run time if the item has no such
            ' indexer or lacks the column. A Nothing or DBNull value becomes an empty string
            ' rather than an error. Header and footer items have a Nothing DataItem, so this
            ' handler can only succeed in data rows.
            ctrl.Value = Convert.ToString(container.DataItem("ConsultingRoom"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control91() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidConRoomCode"
            ' As with every field here, the handler is wired before binding. If this line is
            ' removed, hidConRoomCode posts back empty.
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control91
            Return ctrl
        End Function

        Public Sub __DataBinding__control91(ByVal sender As Object, ByVal e As EventArgs)
            Dim ctrl As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim container As RepeaterItem = CType(ctrl.BindingContainer, RepeaterItem)
            ' The room code comes from its own ConRoomCode column and does not depend on the
            ' ConsultingRoom text read in the handler above.
            ctrl.Value = Convert.ToString(container.DataItem("ConRoomCode"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control92() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidTimeOrToken"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control92
            Return ctrl
        End Function

        Public Sub __DataBinding__control92(ByVal sender As Object, ByVal e As EventArgs)
            Dim ctrl As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim container As RepeaterItem = CType(ctrl.BindingContainer, RepeaterItem)
            ' If the column holds a DateTime, Convert.ToString uses the current culture's general
            ' date and time pattern. The posted text then changes with the thread culture, and any
            ' parsing of it must use the same culture.
            ctrl.Value = Convert.ToString(container.DataItem("TimeOrToken"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control93() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidToken"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control93
            Return ctrl
        End Function

        Public Sub __DataBinding__control93(ByVal sender As Object, ByVal e As EventArgs)
            Dim ctrl As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim container As RepeaterItem = CType(ctrl.BindingContainer, RepeaterItem)
            ' Token is a separate column from TimeOrToken, so a row can carry different values in
            ' hidTimeOrToken and hidToken.
            ctrl.Value = Convert.ToString(container.DataItem("Token"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control94() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidConsultFee"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control94
            Return ctrl
        End Function

        Public Sub __DataBinding__control94(ByVal sender As Object, ByVal e As EventArgs)
            Dim ctrl As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim container As RepeaterItem = CType(ctrl.BindingContainer, RepeaterItem)
            ' Numbers are formatted with CurrentCulture. A decimal fee of 150.5 renders as "150.5"
            ' under an English culture and as "150,5" under a culture with a comma decimal
            ' separator, so script or postback code reading this field must expect either form.
            ctrl.Value = Convert.ToString(container.DataItem("ConsultFee"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control95() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidAdvFee"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control95
            ' The builder only creates and wires the field, and leaves the value to be set later
            ' during binding.
            Return ctrl
        End Function

        Public Sub __DataBinding__control95(ByVal sender As Object, ByVal e As EventArgs)
            Dim ctrl As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim container As RepeaterItem = CType(ctrl.BindingContainer, RepeaterItem)
            ' AdvFee follows the same culture rules as ConsultFee. An empty result means the
            ' column was null, not zero.
            ctrl.Value = Convert.ToString(container.DataItem("AdvFee"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control96() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidSpecialFee"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control96
            Return ctrl
        End Function

        Public Sub __DataBinding__control96(ByVal sender As Object, ByVal e As EventArgs)
            Dim ctrl As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim container As RepeaterItem = CType(ctrl.BindingContainer, RepeaterItem)
            ' SpecialFee is copied as stored. No total is formed here from the consult, advance
            ' and special fees.
            ctrl.Value = Convert.ToString(container.DataItem("SpecialFee"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control97() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidAmount"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control97
            Return ctrl
        End Function

        Public Sub __DataBinding__control97(ByVal sender As Object, ByVal e As EventArgs)
            Dim ctrl As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim container As RepeaterItem = CType(ctrl.BindingContainer, RepeaterItem)
            ' Value takes Amount from the repeater item, the same way every other field here gets
            ' its value.
            ctrl.Value = Convert.ToString(container.DataItem("Amount"), CultureInfo.CurrentCulture)
            ' Me.Eval resolves Amount through the page's current data-binding context instead of
            ' the container, and during this item's binding that context points at the same row.
            ' It throws InvalidOperationException if it runs outside data binding. The result
            ' lands in a data-amt attribute, so the amount is also readable on the client
            ' separately from the field's value.
            CType(ctrl, IAttributeAccessor).SetAttribute("data-amt", Convert.ToString(Me.Eval("Amount"), CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control98() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidDisPerc"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control98
            Return ctrl
        End Function

        Public Sub __DataBinding__control98(ByVal sender As Object, ByVal e As EventArgs)
            Dim ctrl As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim container As RepeaterItem = CType(ctrl.BindingContainer, RepeaterItem)
            ' The percentage is copied unscaled, so a stored 10 renders as "10" and not "0.1".
            ctrl.Value = Convert.ToString(container.DataItem("DisPerc"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control99() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidDisAmt"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control99
            Return ctrl
        End Function

        Public Sub __DataBinding__control99(ByVal sender As Object, ByVal e As EventArgs)
            Dim ctrl As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim container As RepeaterItem = CType(ctrl.BindingContainer, RepeaterItem)
            ' The control ID and the column name differ here: hidDisAmt reads DisAmount. Renaming
            ' either one does not change the other, and both must be kept in step with their
            ' users.
            ctrl.Value = Convert.ToString(container.DataItem("DisAmount"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control100() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidSavd"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control100
            Return ctrl
        End Function

        Public Sub __DataBinding__control100(ByVal sender As Object, ByVal e As EventArgs)
            Dim ctrl As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim container As RepeaterItem = CType(ctrl.BindingContainer, RepeaterItem)
            ' If Saved holds a Boolean, Convert.ToString gives "True" or "False" under any
            ' culture, so client checks against these strings behave the same everywhere.
            ctrl.Value = Convert.ToString(container.DataItem("Saved"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control101() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidRemovd"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control101
            Return ctrl
        End Function

        Public Sub __DataBinding__control101(ByVal sender As Object, ByVal e As EventArgs)
            Dim ctrl As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim container As RepeaterItem = CType(ctrl.BindingContainer, RepeaterItem)
            ' Removed uses the same Boolean-to-text rule as Saved. A null column gives "" rather
            ' than "False".
            ctrl.Value = Convert.ToString(container.DataItem("Removed"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control102() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidEditd"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control102
            Return ctrl
        End Function

        Public Sub __DataBinding__control102(ByVal sender As Object, ByVal e As EventArgs)
            Dim ctrl As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim container As RepeaterItem = CType(ctrl.BindingContainer, RepeaterItem)
            ' Edited is read the same way. The hidden ID is abbreviated (hidEditd), while the
            ' column keeps its full name.
            ctrl.Value = Convert.ToString(container.DataItem("Edited"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control103() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hiddacode"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control103
            Return ctrl
        End Function

        Public Sub __DataBinding__control103(ByVal sender As Object, ByVal e As EventArgs)
            Dim ctrl As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim container As RepeaterItem = CType(ctrl.BindingContainer, RepeaterItem)
            ' The column carries an "rg" prefix that the ID drops, so rgdacode feeds hiddacode.
            ctrl.Value = Convert.ToString(container.DataItem("rgdacode"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control104() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hiddccode"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control104
            Return ctrl
        End Function

        Public Sub __DataBinding__control104(ByVal sender As Object, ByVal e As EventArgs)
            Dim ctrl As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim container As RepeaterItem = CType(ctrl.BindingContainer, RepeaterItem)
            ' rgdccode feeds hiddccode in the same prefix-dropping pattern as the field above.
            ctrl.Value = Convert.ToString(container.DataItem("rgdccode"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control105() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hiddeduct"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control105
            Return ctrl
        End Function

        Public Sub __DataBinding__control105(ByVal sender As Object, ByVal e As EventArgs)
            Dim ctrl As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim container As RepeaterItem = CType(ctrl.BindingContainer, RepeaterItem)
            ' The deduct value is formatted with CurrentCulture like the fees, so decimal
            ' separators follow the thread culture.
            ctrl.Value = Convert.ToString(container.DataItem("deduct"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control106() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidcopayper"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control106
            Return ctrl
        End Function

        Public Sub __DataBinding__control106(ByVal sender As Object, ByVal e As EventArgs)
            Dim ctrl As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim container As RepeaterItem = CType(ctrl.BindingContainer, RepeaterItem)
            ' copayper is copied as stored with no conversion, the same way DisPerc is.
            ctrl.Value = Convert.ToString(container.DataItem("copayper"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control107() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidcopay"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control107
            Return ctrl
        End Function

        Public Sub __DataBinding__control107(ByVal sender As Object, ByVal e As EventArgs)
            Dim ctrl As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim container As RepeaterItem = CType(ctrl.BindingContainer, RepeaterItem)
            ' copay sits next to copayper as its own column. Nothing here derives one from the
            ' other.
            ctrl.Value = Convert.ToString(container.DataItem("copay"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control108() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidItemSlno"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control108
            Return ctrl
        End Function

        Public Sub __DataBinding__control108(ByVal sender As Object, ByVal e As EventArgs)
            Dim ctrl As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim container As RepeaterItem = CType(ctrl.BindingContainer, RepeaterItem)
            ' For an integer column the default format adds no group separators under any culture,
            ' so 1200 renders as "1200". Server code can parse it back with the same culture.
            ctrl.Value = Convert.ToString(container.DataItem("ItemSlno"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control109() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidpd_code"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control109
            Return ctrl
        End Function

        Public Sub __DataBinding__control109(ByVal sender As Object, ByVal e As EventArgs)
            Dim ctrl As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim container As RepeaterItem = CType(ctrl.BindingContainer, RepeaterItem)
            ' The ID is written hidpd_code while the column is Pd_Code. The lookup uses the
            ' column's spelling, whatever case the control ID uses.
            ctrl.Value = Convert.ToString(container.DataItem("Pd_Code"), CultureInfo.CurrentCulture)
        End Sub
    End Class
End Namespace
