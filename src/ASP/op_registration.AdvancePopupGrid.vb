Namespace ASP
    Partial Public Class op_registration_aspx
        Inherits Global.Registration

        ''' <summary>
        ''' Builds the advance total box for the repeater footer. It starts at "0.00" and is
        ''' disabled, so the browser neither lets the user edit it nor posts its value back; any
        ''' total shown there comes from the page's own code or script.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControl__control397() As System.Web.UI.HtmlControls.HtmlInputText
            Dim e As System.Web.UI.HtmlControls.HtmlInputText
            Dim i As New System.Web.UI.HtmlControls.HtmlInputText()
            ' Pointing TemplateControl at the page ties this input to the page, even though it is
            ' created inside a repeater template rather than directly in the page tree.
            i.TemplateControl = Me
            CType(i, System.Web.UI.IAttributeAccessor).SetAttribute("type", "text")
            i.ID = "txttotaladvance"
            CType(i, System.Web.UI.IAttributeAccessor).SetAttribute("class", "txtDecimal")
            CType(i, System.Web.UI.IAttributeAccessor).SetAttribute("style", "text-align: right;width: 85%")
            i.Value = "0.00"
            i.Disabled = True
            e = i
            Return e
        End Function

        ''' <summary>
        ''' Fills the footer template's container. Parsed children render in the order they are
        ''' added, so the resource-backed literal, the total box and the closing markup must stay in
        ''' this sequence.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Sub __BuildControl__control396(ByVal __ctrl As System.Web.UI.Control)
            Dim e As System.Web.UI.HtmlControls.HtmlInputText
            Dim i As System.Web.UI.IParserAccessor = __ctrl
            i.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(79182, 501, True))
            e = __BuildControl__control397()
            i.AddParsedSubObject(e)
            ' Closes the cell, row and table tags around the total box; if this literal is dropped
            ' or moved, the footer renders broken HTML.
            i.AddParsedSubObject(New System.Web.UI.LiteralControl("                                      " & vbCrLf & "                                            </td>" & vbCrLf & "                                        </tr>" & vbCrLf & "                                        </table>" & vbCrLf & "                                    "))
        End Sub

        ''' <summary>
        ''' Creates the advance repeater with three template delegates. The header and footer
        ''' delegates run once per instantiation, and the item delegate runs once per bound row, so
        ''' each rebinding builds a fresh txttotaladvance.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlgrdAdvance() As System.Web.UI.WebControls.Repeater
            Dim e As System.Web.UI.WebControls.Repeater
            Dim i As New System.Web.UI.WebControls.Repeater()
            ' Stores the repeater in the page field before it is configured, so page code can bind
            ' it through grdAdvance.
            grdAdvance = i
            i.HeaderTemplate = New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf __BuildControl__control390))
            i.ItemTemplate = New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf __BuildControl__control391))
            i.FooterTemplate = New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf __BuildControl__control396))
            i.ID = "grdAdvance"
            e = i
            Return e
        End Function

        ''' <summary>
        ''' Builds the popup container, which starts hidden through its inline style. Its children
        ''' render in this order: the opening table markup, the chkAdvNotReq checkbox, a resource
        ''' literal, the advance repeater, and then the closing tags.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControldivadvance() As System.Web.UI.HtmlControls.HtmlGenericControl
            Dim e As System.Web.UI.HtmlControls.HtmlGenericControl
            Dim i As New System.Web.UI.HtmlControls.HtmlGenericControl("div")
            ' Assigns divadvance so page code can reach the popup.
            divadvance = i
            i.TemplateControl = Me
            i.ID = "divadvance"
            CType(i, System.Web.UI.IAttributeAccessor).SetAttribute("class", "Popup")
            CType(i, System.Web.UI.IAttributeAccessor).SetAttribute("style", "display: none;")
            Dim n As System.Web.UI.HtmlControls.HtmlInputCheckBox
            Dim o As System.Web.UI.WebControls.Repeater
            Dim p As System.Web.UI.IParserAccessor = i
            p.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                 <table style=""width:100%"">" & vbCrLf & "                    <tr>" & vbCrLf & "                        <td style=""text-align:right"">" & vbCrLf & "                        "))
            n = __BuildControlchkAdvNotReq()
            p.AddParsedSubObject(n)
            p.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(79683, 312, True))
            o = __BuildControlgrdAdvance()
            p.AddParsedSubObject(o)
            p.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                            </td>" & vbCrLf & "                        </tr>" & vbCrLf & "                    </table>" & vbCrLf & "                "))
            e = i
            Return e
        End Function

    End Class
End Namespace
