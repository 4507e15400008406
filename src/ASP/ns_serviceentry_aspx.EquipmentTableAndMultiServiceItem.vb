' Builds the server controls for an equipment table: a Repeater whose header, item and footer
' templates are builder delegates, the footer row built from those delegates, and hidden inputs
' that carry values for each row. __BuildControlRptrEquiptmentTable creates the Repeater and
' points its templates at builder methods. The Repeater later calls those methods with a container
' control, and __BuildControl__control32 fills that container with literal HTML and new inputs in
' render order. Each hidden-input builder gives its input a fixed ID and a DataBinding handler.
' The handler copies one DataItem column into Value once DataBind reaches the RepeaterItem that
' holds the input.
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP

    Partial Public Class ns_serviceentry_aspx
        Inherits Global.NS_ServiceEntry

        ''' <summary>
        ''' Fills the footer container passed in by the Repeater. Every AddParsedSubObject call
        ''' appends to __ctrl's Controls collection, so the order of these calls is the order of the
        ''' rendered HTML. Moving a builder call to another place moves its input into a different
        ''' table cell. The final literal closes tbody and table, so those tags must already have
        ''' been opened by markup rendered before this footer, or the page's HTML ends up
        ''' unbalanced.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control32(ByVal __ctrl As Control)
            ' Locals are grouped by control type rather than by render order. Each one only holds
            ' the value returned by the builder with the matching number until that value is
            ' appended below.
            Dim control33, control42 As HtmlInputHidden
            Dim control43 As HtmlInputText
            Dim control44, control45, control46, control47, control48, control49, control50, control51 As HtmlInputHidden
            Dim control34 As HtmlInputText
            Dim control52, control53 As HtmlInputHidden
            Dim control54 As HtmlInputCheckBox
            Dim control55, control56 As HtmlInputHidden
            Dim control57 As HtmlInputCheckBox
            Dim control58, control59 As ImageButton
            Dim control35 As HtmlInputHidden
            Dim control36, control37, control38 As HtmlInputText
            Dim control39, control40 As HtmlInputHidden
            Dim control41 As HtmlInputText
            ' Every Control implements IParserAccessor, so this cast cannot fail for any
            ' container. Adding through the interface is how child controls and literal text are
            ' attached here.
            Dim parser As IParserAccessor = __ctrl
            ' Literal whitespace and tags are written to the response exactly as given. This
            ' literal opens the footer row and its first cell.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                <tr>" & vbCrLf & "                                    <td>" & vbCrLf & "                                        "))
            ' Each builder call returns a new control instance. That matters because the Repeater
            ' can instantiate the footer template again on later bindings, and an instance must
            ' not sit under two parents.
            control33 = __BuildControl__control33()
            parser.AddParsedSubObject(control33)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                    <td>" & vbCrLf & "                                        "))
            ' The second cell holds a text input followed by a hidden input. Their order inside
            ' the cell follows the order of these two appends.
            control34 = __BuildControl__control34()
            parser.AddParsedSubObject(control34)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
            control35 = __BuildControl__control35()
            parser.AddParsedSubObject(control35)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                    <td>" & vbCrLf & "                                        "))
            control36 = __BuildControl__control36()
            parser.AddParsedSubObject(control36)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                    <td>" & vbCrLf & "                                        "))
            control37 = __BuildControl__control37()
            parser.AddParsedSubObject(control37)
            ' The inline style right-aligns this cell and pads its left side. The cell holds the
            ' text input from control38 and the two hidden inputs that follow it.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style=""text-align: right; padding-left: 10px"">" & vbCrLf & "                                        "))
            control38 = __BuildControl__control38()
            parser.AddParsedSubObject(control38)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
            control39 = __BuildControl__control39()
            parser.AddParsedSubObject(control39)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
            control40 = __BuildControl__control40()
            parser.AddParsedSubObject(control40)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                    <td>" & vbCrLf & "                                        "))
            control41 = __BuildControl__control41()
            parser.AddParsedSubObject(control41)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
            control42 = __BuildControl__control42()
            parser.AddParsedSubObject(control42)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                    <td>" & vbCrLf & "                                        "))
            control43 = __BuildControl__control43()
            parser.AddParsedSubObject(control43)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
            control44 = __BuildControl__control44()
            parser.AddParsedSubObject(control44)
            ' This separator is taken from the page's stored string resource rather than an inline
            ' string, so its text cannot be read from this method. The last argument marks the
            ' resource text as ASCII-only.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(2365, 266, True))
            control45 = __BuildControl__control45()
            parser.AddParsedSubObject(control45)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
            control46 = __BuildControl__control46()
            parser.AddParsedSubObject(control46)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
            control47 = __BuildControl__control47()
            parser.AddParsedSubObject(control47)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
            control48 = __BuildControl__control48()
            parser.AddParsedSubObject(control48)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
            control49 = __BuildControl__control49()
            parser.AddParsedSubObject(control49)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
            control50 = __BuildControl__control50()
            parser.AddParsedSubObject(control50)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
            control51 = __BuildControl__control51()
            parser.AddParsedSubObject(control51)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
            control52 = __BuildControl__control52()
            parser.AddParsedSubObject(control52)
            ' The empty class attribute is emitted as written. Only the inline style centres the
            ' hidden input and the checkbox in this cell.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                    <td class='' style=""text-align: center"">" & vbCrLf & "                                        "))
            control53 = __BuildControl__control53()
            parser.AddParsedSubObject(control53)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
            control54 = __BuildControl__control54()
            parser.AddParsedSubObject(control54)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                    <td class='' style=""text-align: center;"">" & vbCrLf & "                                        "))
            ' This centred cell holds two hidden inputs followed by the second checkbox.
            control55 = __BuildControl__control55()
            parser.AddParsedSubObject(control55)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
            control56 = __BuildControl__control56()
            parser.AddParsedSubObject(control56)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
            control57 = __BuildControl__control57()
            parser.AddParsedSubObject(control57)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                    <td class=''>" & vbCrLf & "                                        "))
            ' Each ImageButton gets a cell of its own. Any click handling is attached inside its
            ' builder, not here.
            control58 = __BuildControl__control58()
            parser.AddParsedSubObject(control58)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                    <td class=''>" & vbCrLf & "                                        "))
            control59 = __BuildControl__control59()
            parser.AddParsedSubObject(control59)
            ' Closes the row, then the tbody and the table. This literal must remain the last
            ' child so that no control renders after the table ends.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                </tr>" & vbCrLf & "                                </tbody> </table>" & vbCrLf & "                            "))
        End Sub

        ''' <summary>
        ''' Creates the Repeater and stores it in the RptrEquiptmentTable field before configuring
        ''' it, so page code that uses the field works on this same object. TemplateControl = Me
        ''' makes templated children resolve against this page. Each CompiledTemplateBuilder wraps a
        ''' builder method. The Repeater calls that method with a RepeaterItem as the container:
        ''' once for the header, once per data row for the item template, and once for the footer.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlRptrEquiptmentTable() As Repeater
            Dim repeater As New Repeater()
            RptrEquiptmentTable = repeater
            repeater.TemplateControl = Me
            repeater.HeaderTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control3))
            repeater.ItemTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control4))
            ' The footer delegate is __BuildControl__control32 above. Renaming or re-signing that
            ' method breaks this AddressOf binding at compile time.
            repeater.FooterTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control32))
            ' The fixed ID is the server-side name used for lookup. Repeater items prefix their
            ' children's client IDs with this ID.
            repeater.ID = "RptrEquiptmentTable"
            Return repeater
        End Function

        ''' <summary>
        ''' Template body with no server controls at all. The single resource-based literal is pure
        ''' markup, so nothing in this template can be data-bound or found through FindControl.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control60(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(2631, 4105, True))
        End Sub

        ''' <summary>
        ''' Hidden input for the item serial number. The ID repeats in every row, but RepeaterItem
        ''' is a naming container, so FindControl("hidItemSlno") on a given item returns that row's
        ''' input and rendered client IDs stay distinct.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control62() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hidden.TemplateControl = Me
            ' Writes the type attribute directly into the attribute collection so the rendered tag
            ' carries type="hidden".
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            hidden.ID = "hidItemSlno"
            ' The handler runs only when DataBind reaches this control. Until then Value stays
            ' empty, and it is restored from post data on postback.
            AddHandler hidden.DataBinding, AddressOf __DataBinding__control62
            Return hidden
        End Function

        ''' <summary>
        ''' BindingContainer is the nearest naming container, here the RepeaterItem. If the input is
        ''' placed outside a repeater item, this CType throws InvalidCastException. DataItem is
        ''' typed Object, so the ("ItemSlno") lookup is late-bound and resolved at run time. A
        ''' missing column makes the data source's indexer throw.
        ''' </summary>
        Public Sub __DataBinding__control62(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim Container As RepeaterItem
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Container = CType(target.BindingContainer, RepeaterItem)
            ' Convert.ToString returns an empty string for Nothing, and DBNull also becomes an
            ' empty string. So an empty column gives an empty Value rather than an error.
            target.Value = System.Convert.ToString(Container.DataItem("ItemSlno"), System.Globalization.CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control63() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hidden.TemplateControl = Me
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            ' Carries the row's service number. It follows the same bind-by-column pattern as
            ' hidItemSlno.
            hidden.ID = "HidServiceNo"
            AddHandler hidden.DataBinding, AddressOf __DataBinding__control63
            Return hidden
        End Function

        Public Sub __DataBinding__control63(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim Container As RepeaterItem
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Container = CType(target.BindingContainer, RepeaterItem)
            ' The column key must match the data source's column name exactly.
            target.Value = System.Convert.ToString(Container.DataItem("ServiceNo"), System.Globalization.CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control64() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hidden.TemplateControl = Me
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            ' Holds the service serial for this row, next to the item serial and the service
            ' number.
            hidden.ID = "HidServiceSlno"
            AddHandler hidden.DataBinding, AddressOf __DataBinding__control64
            Return hidden
        End Function

        Public Sub __DataBinding__control64(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim Container As RepeaterItem
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Container = CType(target.BindingContainer, RepeaterItem)
            target.Value = System.Convert.ToString(Container.DataItem("ServiceSlno"), System.Globalization.CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control65() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hidden.TemplateControl = Me
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            ' Carries the procedure name. The code for the same procedure goes in the separate
            ' hidItemProcedureCode input.
            hidden.ID = "hidItemProcedureName"
            AddHandler hidden.DataBinding, AddressOf __DataBinding__control65
            Return hidden
        End Function

        Public Sub __DataBinding__control65(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim Container As RepeaterItem
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Container = CType(target.BindingContainer, RepeaterItem)
            target.Value = System.Convert.ToString(Container.DataItem("Procedure"), System.Globalization.CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control66() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hidden.TemplateControl = Me
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            ' Holds the procedure code that pairs with the name input above. Both are bound from
            ' the same DataItem, so they always describe the same row.
            hidden.ID = "hidItemProcedureCode"
            AddHandler hidden.DataBinding, AddressOf __DataBinding__control66
            Return hidden
        End Function

        Public Sub __DataBinding__control66(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim Container As RepeaterItem
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Container = CType(target.BindingContainer, RepeaterItem)
            target.Value = System.Convert.ToString(Container.DataItem("ProcedureCode"), System.Globalization.CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control67() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hidden.TemplateControl = Me
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            ' Carries the ProcRateEdit column.
            hidden.ID = "hdnItmRateEdit"
            AddHandler hidden.DataBinding, AddressOf __DataBinding__control67
            Return hidden
        End Function

        Public Sub __DataBinding__control67(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim Container As RepeaterItem
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Container = CType(target.BindingContainer, RepeaterItem)
            ' Whatever type ProcRateEdit has, it arrives as text. A Boolean, for example, becomes
            ' "True" or "False".
            target.Value = System.Convert.ToString(Container.DataItem("ProcRateEdit"), System.Globalization.CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control68() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hidden.TemplateControl = Me
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            ' Holds the doctor name. The doctor code goes into hidItemDoctorCode.
            hidden.ID = "hidItemDoctorName"
            AddHandler hidden.DataBinding, AddressOf __DataBinding__control68
            Return hidden
        End Function

        Public Sub __DataBinding__control68(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim Container As RepeaterItem
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Container = CType(target.BindingContainer, RepeaterItem)
            target.Value = System.Convert.ToString(Container.DataItem("Doctor"), System.Globalization.CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control69() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hidden.TemplateControl = Me
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            hidden.ID = "hidItemDoctorCode"
            AddHandler hidden.DataBinding, AddressOf __DataBinding__control69
            Return hidden
        End Function

        Public Sub __DataBinding__control69(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim Container As RepeaterItem
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Container = CType(target.BindingContainer, RepeaterItem)
            target.Value = System.Convert.ToString(Container.DataItem("DoctorCode"), System.Globalization.CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control70() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hidden.TemplateControl = Me
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            ' Carries the unit for the row's item.
            hidden.ID = "hidItemUnit"
            AddHandler hidden.DataBinding, AddressOf __DataBinding__control70
            Return hidden
        End Function

        Public Sub __DataBinding__control70(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim Container As RepeaterItem
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Container = CType(target.BindingContainer, RepeaterItem)
            target.Value = System.Convert.ToString(Container.DataItem("Unit"), System.Globalization.CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control71() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hidden.TemplateControl = Me
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            ' Holds the row's preQty value as text.
            hidden.ID = "hdnPrevQty"
            AddHandler hidden.DataBinding, AddressOf __DataBinding__control71
            Return hidden
        End Function

        Public Sub __DataBinding__control71(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim Container As RepeaterItem
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Container = CType(target.BindingContainer, RepeaterItem)
            ' Formatting follows the server's current culture. For example, a decimal 2.5 is
            ' written "2,5" under a culture that uses a comma as the decimal separator, so code
            ' reading the value back must parse it with the same culture.
            target.Value = System.Convert.ToString(Container.DataItem("preQty"), System.Globalization.CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control72() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hidden.TemplateControl = Me
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            ' Carries the row's rate as culture-formatted text.
            hidden.ID = "hidItemRate"
            AddHandler hidden.DataBinding, AddressOf __DataBinding__control72
            Return hidden
        End Function

        Public Sub __DataBinding__control72(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim Container As RepeaterItem
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Container = CType(target.BindingContainer, RepeaterItem)
            ' A rate of 1250.75 renders as "1250.75" in an invariant-style culture but as
            ' "1250,75" in a comma-decimal culture. No group separators are added, because
            ' Convert.ToString uses the default numeric format.
            target.Value = System.Convert.ToString(Container.DataItem("Rate"), System.Globalization.CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control73() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hidden.TemplateControl = Me
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            ' Carries the row's discount column.
            hidden.ID = "hidItemDiscount"
            AddHandler hidden.DataBinding, AddressOf __DataBinding__control73
            Return hidden
        End Function

        Public Sub __DataBinding__control73(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim Container As RepeaterItem
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Container = CType(target.BindingContainer, RepeaterItem)
            target.Value = System.Convert.ToString(Container.DataItem("Discount"), System.Globalization.CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control74() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hidden.TemplateControl = Me
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            ' Holds the row's concession column. It is bound independently of the discount, so
            ' neither value is derived from the other here.
            hidden.ID = "hidItemConcession"
            AddHandler hidden.DataBinding, AddressOf __DataBinding__control74
            Return hidden
        End Function

        Public Sub __DataBinding__control74(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim Container As RepeaterItem
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Container = CType(target.BindingContainer, RepeaterItem)
            target.Value = System.Convert.ToString(Container.DataItem("Concession"), System.Globalization.CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control75() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hidden.TemplateControl = Me
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            ' Carries the row's amount as stored in the data source. No arithmetic on rate,
            ' discount or concession takes place in this handler.
            hidden.ID = "hidItemAmount"
            AddHandler hidden.DataBinding, AddressOf __DataBinding__control75
            Return hidden
        End Function

        Public Sub __DataBinding__control75(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim Container As RepeaterItem
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Container = CType(target.BindingContainer, RepeaterItem)
            ' The value is copied as-is from the Amount column, so any total shown for the row
            ' must already be computed in the data source.
            target.Value = System.Convert.ToString(Container.DataItem("Amount"), System.Globalization.CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control76() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hidden.TemplateControl = Me
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            ' Holds the copay percentage for the row.
            hidden.ID = "hidItemCopayPerc"
            AddHandler hidden.DataBinding, AddressOf __DataBinding__control76
            Return hidden
        End Function

        Public Sub __DataBinding__control76(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim Container As RepeaterItem
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Container = CType(target.BindingContainer, RepeaterItem)
            ' The column key "Co%" includes the percent sign. The data source column must be named
            ' with that exact character, or the late-bound lookup throws.
            target.Value = System.Convert.ToString(Container.DataItem("Co%"), System.Globalization.CultureInfo.CurrentCulture)
        End Sub

        ''' <summary>
        ''' Hidden input for the row's copay. Its ID is fixed like the others, and its DataBinding
        ''' event is wired to __DataBinding__control77.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control77() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hidden.TemplateControl = Me
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            hidden.ID = "hidItemCopay"
            AddHandler hidden.DataBinding, AddressOf __DataBinding__control77
            Return hidden
        End Function

    End Class

End Namespace
