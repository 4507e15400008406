Option Explicit On

Namespace ASP
Partial Public Class ns_serviceentry_aspx
    Inherits Global.NS_ServiceEntry

    ''' <summary>
    ''' Fills the row's copay hidden field when the repeater row data-binds. The sender is cast to
    ''' the hidden input and its BindingContainer to the RepeaterItem, then the row's "Copay" value
    ''' is looked up by name on DataItem. The lookup is late-bound, so a renamed or absent column
    ''' shows up only at run time, when the row binds. The cast needs the control to sit in a
    ''' Repeater item; anywhere else, CType throws InvalidCastException.
    ''' </summary>
    Public Sub __DataBinding__control77(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim c As System.Web.UI.WebControls.RepeaterItem
        Dim t As System.Web.UI.HtmlControls.HtmlInputHidden
        t = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        c = CType(t.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' Convert.ToString turns Nothing or DBNull into an empty string, so a row with no copay
        ' posts back "". Formatting follows the current culture: a decimal 12.5 becomes "12,5"
        ' under a culture that uses a comma separator, and any code that parses this field must
        ' expect that.
        t.Value = Convert.ToString(c.DataItem("Copay"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Builds the hidden input that carries the row's "authority" value. The DebuggerNonUserCode
    ''' attribute makes the debugger step over this builder. The returned control holds no value
    ''' until its DataBinding event fires for its row.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control78() As System.Web.UI.HtmlControls.HtmlInputHidden

        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden
        ' Ties the control to this page as its template control, the same page that supplies the
        ' data-binding handler attached below.
        __ctrl.TemplateControl = Me
        ' Writes type="hidden" through IAttributeAccessor, so it is emitted as a plain HTML
        ' attribute when the input renders.
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ' Each RepeaterItem is a naming container, so every row gets its own "hidItemAuthority"
        ' input with a distinct client ID. Server code must find it with FindControl on the row,
        ' using this exact string.
        __ctrl.ID = "hidItemAuthority"
        ' The handler is attached before the control is returned, so it is in place when the
        ' repeater raises DataBinding for the row. Without it the field would render with no
        ' value.
        AddHandler __ctrl.DataBinding, New System.EventHandler(AddressOf Me.__DataBinding__control78)
        Return __ctrl
    End Function

    ''' <summary>
    ''' Copies the row's "authority" column into hidItemAuthority. It uses the same container cast
    ''' and null-to-empty conversion as the copay handler above.
    ''' </summary>
    Public Sub __DataBinding__control78(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim c As System.Web.UI.WebControls.RepeaterItem
        Dim t As System.Web.UI.HtmlControls.HtmlInputHidden
        t = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        c = CType(t.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        t.Value = Convert.ToString(c.DataItem("authority"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Builds hidItemAuthorityCode, which the paired handler fills from the "authorityCode" column.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control79() As System.Web.UI.HtmlControls.HtmlInputHidden

        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl.TemplateControl = Me
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        __ctrl.ID = "hidItemAuthorityCode"
        AddHandler __ctrl.DataBinding, New System.EventHandler(AddressOf Me.__DataBinding__control79)
        Return __ctrl
    End Function

    ''' <summary>
    ''' Same pattern, for "authorityCode". This field and its sibling hidItemAuthority are set
    ''' independently, so a row can carry a value in one and an empty string in the other.
    ''' </summary>
    Public Sub __DataBinding__control79(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim c As System.Web.UI.WebControls.RepeaterItem
        Dim t As System.Web.UI.HtmlControls.HtmlInputHidden
        t = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        c = CType(t.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        t.Value = Convert.ToString(c.DataItem("authorityCode"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Builds hdnItemDisCatCode. Its ID differs from its source column, which is "categCode" in the
    ''' paired handler.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control80() As System.Web.UI.HtmlControls.HtmlInputHidden

        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl.TemplateControl = Me
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        __ctrl.ID = "hdnItemDisCatCode"
        AddHandler __ctrl.DataBinding, New System.EventHandler(AddressOf Me.__DataBinding__control80)
        Return __ctrl
    End Function

    ''' <summary>
    ''' Fills hdnItemDisCatCode from "categCode". Renaming the column touches only this handler, but
    ''' anything that reads the field by ID depends on the builder's string.
    ''' </summary>
    Public Sub __DataBinding__control80(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim c As System.Web.UI.WebControls.RepeaterItem
        Dim t As System.Web.UI.HtmlControls.HtmlInputHidden
        t = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        c = CType(t.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        t.Value = Convert.ToString(c.DataItem("categCode"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Builds hdnItemDisCategory, whose value comes from the "category" column.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control81() As System.Web.UI.HtmlControls.HtmlInputHidden

        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl.TemplateControl = Me
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        __ctrl.ID = "hdnItemDisCategory"
        AddHandler __ctrl.DataBinding, New System.EventHandler(AddressOf Me.__DataBinding__control81)
        Return __ctrl
    End Function

    ''' <summary>
    ''' Reads "category" for the row. Like the other fields, it holds whatever text Convert.ToString
    ''' produces, which is empty when the column is null.
    ''' </summary>
    Public Sub __DataBinding__control81(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim c As System.Web.UI.WebControls.RepeaterItem
        Dim t As System.Web.UI.HtmlControls.HtmlInputHidden
        t = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        c = CType(t.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        t.Value = Convert.ToString(c.DataItem("category"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Builds hidProInsured, fed from the row's "Insured" column.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control82() As System.Web.UI.HtmlControls.HtmlInputHidden

        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl.TemplateControl = Me
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        __ctrl.ID = "hidProInsured"
        AddHandler __ctrl.DataBinding, New System.EventHandler(AddressOf Me.__DataBinding__control82)
        Return __ctrl
    End Function

    ''' <summary>
    ''' An "Insured" value of Boolean True is written as "True", because converting a Boolean to
    ''' text does not depend on the culture.
    ''' </summary>
    Public Sub __DataBinding__control82(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim c As System.Web.UI.WebControls.RepeaterItem
        Dim t As System.Web.UI.HtmlControls.HtmlInputHidden
        t = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        c = CType(t.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        t.Value = Convert.ToString(c.DataItem("Insured"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Builds hidProPk, which the paired handler fills from the "pk" column.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control83() As System.Web.UI.HtmlControls.HtmlInputHidden

        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl.TemplateControl = Me
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        __ctrl.ID = "hidProPk"
        AddHandler __ctrl.DataBinding, New System.EventHandler(AddressOf Me.__DataBinding__control83)
        Return __ctrl
    End Function

    ''' <summary>
    ''' Copies "pk" into hidProPk. An integer key goes through the current culture but gets no group
    ''' separators, so 1234 stays "1234".
    ''' </summary>
    Public Sub __DataBinding__control83(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim c As System.Web.UI.WebControls.RepeaterItem
        Dim t As System.Web.UI.HtmlControls.HtmlInputHidden
        t = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        c = CType(t.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        t.Value = Convert.ToString(c.DataItem("pk"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Builds hidProPkRate, sourced from "pkRate".
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control84() As System.Web.UI.HtmlControls.HtmlInputHidden

        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl.TemplateControl = Me
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        __ctrl.ID = "hidProPkRate"
        AddHandler __ctrl.DataBinding, New System.EventHandler(AddressOf Me.__DataBinding__control84)
        Return __ctrl
    End Function

    ''' <summary>
    ''' Fills hidProPkRate from "pkRate". A fractional rate uses the current culture's decimal
    ''' separator, as described for the copay field.
    ''' </summary>
    Public Sub __DataBinding__control84(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim c As System.Web.UI.WebControls.RepeaterItem
        Dim t As System.Web.UI.HtmlControls.HtmlInputHidden
        t = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        c = CType(t.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        t.Value = Convert.ToString(c.DataItem("pkRate"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Builds hidServiceCancel, sourced from "ServiceCancel".
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control85() As System.Web.UI.HtmlControls.HtmlInputHidden

        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl.TemplateControl = Me
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        __ctrl.ID = "hidServiceCancel"
        AddHandler __ctrl.DataBinding, New System.EventHandler(AddressOf Me.__DataBinding__control85)
        Return __ctrl
    End Function

    ''' <summary>
    ''' Copies the row's "ServiceCancel" value into the hidden field as text.
    ''' </summary>
    Public Sub __DataBinding__control85(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim c As System.Web.UI.WebControls.RepeaterItem
        Dim t As System.Web.UI.HtmlControls.HtmlInputHidden
        t = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        c = CType(t.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        t.Value = Convert.ToString(c.DataItem("ServiceCancel"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Builds hidItemvalidated. The ID has a lower-case "v" while the column is "ItemValidated",
    ''' and client script that looks up the rendered id must match that case.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control86() As System.Web.UI.HtmlControls.HtmlInputHidden

        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl.TemplateControl = Me
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        __ctrl.ID = "hidItemvalidated"
        AddHandler __ctrl.DataBinding, New System.EventHandler(AddressOf Me.__DataBinding__control86)
        Return __ctrl
    End Function

    ''' <summary>
    ''' Fills hidItemvalidated from "ItemValidated".
    ''' </summary>
    Public Sub __DataBinding__control86(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim c As System.Web.UI.WebControls.RepeaterItem
        Dim t As System.Web.UI.HtmlControls.HtmlInputHidden
        t = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        c = CType(t.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        t.Value = Convert.ToString(c.DataItem("ItemValidated"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Builds hdnTaxDesc, sourced from "TaxDesc".
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control87() As System.Web.UI.HtmlControls.HtmlInputHidden

        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl.TemplateControl = Me
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        __ctrl.ID = "hdnTaxDesc"
        AddHandler __ctrl.DataBinding, New System.EventHandler(AddressOf Me.__DataBinding__control87)
        Return __ctrl
    End Function

    ''' <summary>
    ''' Copies the row's tax description text into hdnTaxDesc.
    ''' </summary>
    Public Sub __DataBinding__control87(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim c As System.Web.UI.WebControls.RepeaterItem
        Dim t As System.Web.UI.HtmlControls.HtmlInputHidden
        t = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        c = CType(t.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        t.Value = Convert.ToString(c.DataItem("TaxDesc"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Builds hdnTaxPer. Its value comes from the "TaxPerValue" column, not from a column named
    ''' TaxPer.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control88() As System.Web.UI.HtmlControls.HtmlInputHidden

        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl.TemplateControl = Me
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        __ctrl.ID = "hdnTaxPer"
        AddHandler __ctrl.DataBinding, New System.EventHandler(AddressOf Me.__DataBinding__control88)
        Return __ctrl
    End Function

    ''' <summary>
    ''' Fills hdnTaxPer from "TaxPerValue", formatted with the current culture.
    ''' </summary>
    Public Sub __DataBinding__control88(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim c As System.Web.UI.WebControls.RepeaterItem
        Dim t As System.Web.UI.HtmlControls.HtmlInputHidden
        t = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        c = CType(t.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        t.Value = Convert.ToString(c.DataItem("TaxPerValue"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Builds hdnTaxAmount, which the paired handler fills from "TaxPerAmount".
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control89() As System.Web.UI.HtmlControls.HtmlInputHidden

        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl.TemplateControl = Me
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        __ctrl.ID = "hdnTaxAmount"
        AddHandler __ctrl.DataBinding, New System.EventHandler(AddressOf Me.__DataBinding__control89)
        Return __ctrl
    End Function

    ''' <summary>
    ''' Copies "TaxPerAmount" into hdnTaxAmount. Together with hdnTaxPer, the row carries both tax
    ''' columns side by side.
    ''' </summary>
    Public Sub __DataBinding__control89(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim c As System.Web.UI.WebControls.RepeaterItem
        Dim t As System.Web.UI.HtmlControls.HtmlInputHidden
        t = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        c = CType(t.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        t.Value = Convert.ToString(c.DataItem("TaxPerAmount"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Builds hidResSerialno, fed from the "Svc_Restaurantserialno" column.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control90() As System.Web.UI.HtmlControls.HtmlInputHidden

        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl.TemplateControl = Me
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        __ctrl.ID = "hidResSerialno"
        AddHandler __ctrl.DataBinding, New System.EventHandler(AddressOf Me.__DataBinding__control90)
        Return __ctrl
    End Function

    ''' <summary>
    ''' Copies "Svc_Restaurantserialno" for the row; the result is empty when the column is null.
    ''' </summary>
    Public Sub __DataBinding__control90(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim c As System.Web.UI.WebControls.RepeaterItem
        Dim t As System.Web.UI.HtmlControls.HtmlInputHidden
        t = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        c = CType(t.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        t.Value = Convert.ToString(c.DataItem("Svc_Restaurantserialno"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Builds the literal that renders the row's visible cells: nine static HTML fragments
    ''' interleaved with eight bound values.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control91() As System.Web.UI.DataBoundLiteralControl

        Dim __ctrl As System.Web.UI.DataBoundLiteralControl

        ' The constructor sets 9 static and 8 bound strings. Rendering alternates static 0, bound
        ' 0, static 1, bound 1 and so on, ending with static 8. Adding a column means raising both
        ' counts and shifting every later index, both here and in __DataBind__control91.
        __ctrl = New System.Web.UI.DataBoundLiteralControl(9, 8)
        __ctrl.TemplateControl = Me
        ' Static 0 is only whitespace, so bound 0 (Slno) lands in a cell opened before this
        ' literal.
        __ctrl.SetStaticString(0, "" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                        ")
        ' Static 1 closes that cell and opens an 8% left-aligned cell whose title attribute is
        ' left open. Bound 1, the full procedure text, therefore becomes the cell's tooltip.
        __ctrl.SetStaticString(1, "" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                    </td>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                    <td class='' style=""text-align: left" & _
                "; width: 8%; white-space: normal; word-break: break-word;""" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                        title='")
        ' Static 2 closes the title attribute and the tag. Bound 2, the shortened procedure text,
        ' becomes the visible cell content.
        __ctrl.SetStaticString(2, "'>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                        ")
        ' Static 3 opens the doctor cell and writes a literal "Dr." before bound 3, so the doctor
        ' value should hold only the name.
        __ctrl.SetStaticString(3, "" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                    </td>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                    <td class='' style=""text-align: le" & _
                "ft; width: 8%; white-space: normal; word-break: break-word;"">" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                        Dr." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                        ")
        ' Static 4 opens a right-aligned 4% cell for bound 4, the unit.
        __ctrl.SetStaticString(4, "" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                    </td>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                    <td class='' style=""text-align: right;" & _
                " width: 4%;"">" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                        ")
        ' Static 5 opens a right-aligned 5% cell for bound 5, the rate.
        __ctrl.SetStaticString(5, "" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                    </td>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                    <td class='' style=""text-align: right;" & _
                " width: 5%;"">" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                        ")
        ' Static 6 opens a right-aligned 3% cell for bound 6, the discount.
        __ctrl.SetStaticString(6, "" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                    </td>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                    <td class='' style=""text-align: right;" & _
                " width: 3%;"">" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                        ")
        ' Static 7 opens a right-aligned 5% cell for bound 7, the concession. Static 8 below is
        ' only whitespace, so that cell stays open for the markup that follows.
        __ctrl.SetStaticString(7, "" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                    </td>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                    <td class='' style=""text-align: right;" & _
                " width: 5%;"">" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                        ")
        __ctrl.SetStaticString(8, "" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                        ")
        ' The binding handler fills all eight bound slots when the repeater binds the row.
        AddHandler __ctrl.DataBinding, New System.EventHandler(AddressOf Me.__DataBind__control91)
        Return __ctrl
    End Function

    ''' <summary>
    ''' Reads each visible column from the row by name and stores it in the slot whose position
    ''' matches the static fragments around it.
    ''' </summary>
    Public Sub __DataBind__control91(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.DataBoundLiteralControl
        target = CType(sender, System.Web.UI.DataBoundLiteralControl)
        Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        target.SetDataBoundString(0, System.Convert.ToString(Container.DataItem("Slno"), System.Globalization.CultureInfo.CurrentCulture))
        target.SetDataBoundString(1, System.Convert.ToString(Container.DataItem("Procedure"), System.Globalization.CultureInfo.CurrentCulture))
        ' A procedure longer than 32 characters is cut to its first 32 characters plus "....". A
        ' 40-character name therefore renders as 36 characters, while one of exactly 32 shows
        ' unchanged. The full text still appears in the tooltip from slot 1.
        target.SetDataBoundString(2, System.Convert.ToString(IIf(Container.DataItem("Procedure").ToString().Length > 32, Left(Container.DataItem("Procedure"), 32) + "....", Container.DataItem("Procedure")), System.Globalization.CultureInfo.CurrentCulture))
        ' Bound 3 follows the "Dr." prefix written by static 3.
        target.SetDataBoundString(3, System.Convert.ToString(Container.DataItem("Doctor"), System.Globalization.CultureInfo.CurrentCulture))
        target.SetDataBoundString(4, System.Convert.ToString(Container.DataItem("Unit"), System.Globalization.CultureInfo.CurrentCulture))
        target.SetDataBoundString(5, System.Convert.ToString(Container.DataItem("Rate"), System.Globalization.CultureInfo.CurrentCulture))
        target.SetDataBoundString(6, System.Convert.ToString(Container.DataItem("Discount"), System.Globalization.CultureInfo.CurrentCulture))
        ' Bound 7 is the last slot; index 8 would exceed the count of 8 given to the constructor.
        target.SetDataBoundString(7, System.Convert.ToString(Container.DataItem("Concession"), System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    ''' <summary>
    ''' Builds hdnPrevAmount. Its value comes from the "PrevDiscAmount" column rather than one named
    ''' PrevAmount.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control92() As System.Web.UI.HtmlControls.HtmlInputHidden

        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl.TemplateControl = Me
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        __ctrl.ID = "hdnPrevAmount"
        AddHandler __ctrl.DataBinding, New System.EventHandler(AddressOf Me.__DataBinding__control92)
        Return __ctrl
    End Function

    ''' <summary>
    ''' Copies "PrevDiscAmount" into hdnPrevAmount, which is empty when the column is null.
    ''' </summary>
    Public Sub __DataBinding__control92(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim c As System.Web.UI.WebControls.RepeaterItem
        Dim t As System.Web.UI.HtmlControls.HtmlInputHidden
        t = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        c = CType(t.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        t.Value = Convert.ToString(c.DataItem("PrevDiscAmount"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Builds the literal for the amount cell: two static fragments around one bound value.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control93() As System.Web.UI.DataBoundLiteralControl

        Dim __ctrl As System.Web.UI.DataBoundLiteralControl

        ' The counts are 2 static and 1 bound, so the output is static 0, then bound 0, then
        ' static 1.
        __ctrl = New System.Web.UI.DataBoundLiteralControl(2, 1)
        __ctrl.TemplateControl = Me
        ' Static 0 closes the preceding cell and opens a right-aligned 5% cell for the amount.
        __ctrl.SetStaticString(0, "" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                    </td>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                    <td class='' style=""text-align: right;" & _
                " width: 5%;"">" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                        ")
        ' Static 1 is only whitespace, leaving the amount cell open for the markup that follows.
        __ctrl.SetStaticString(1, "" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                        ")
        AddHandler __ctrl.DataBinding, New System.EventHandler(AddressOf Me.__DataBind__control93)
        Return __ctrl
    End Function

    ''' <summary>
    ''' Writes the row's "Amount" into the single bound slot.
    ''' </summary>
    Public Sub __DataBind__control93(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.DataBoundLiteralControl
        target = CType(sender, System.Web.UI.DataBoundLiteralControl)
        Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' The same "Amount" column also feeds hdnProAmount below. Both use the current culture, so
        ' the visible text and the hidden value match for a given row.
        target.SetDataBoundString(0, System.Convert.ToString(Container.DataItem("Amount"), System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    ''' <summary>
    ''' Builds hdnProAmount, the hidden copy of the row's amount.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control94() As System.Web.UI.HtmlControls.HtmlInputHidden

        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl.TemplateControl = Me
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        __ctrl.ID = "hdnProAmount"
        AddHandler __ctrl.DataBinding, New System.EventHandler(AddressOf Me.__DataBinding__control94)
        Return __ctrl
    End Function

    ''' <summary>
    ''' Fills hdnProAmount from "Amount", the same value the visible amount cell shows.
    ''' </summary>
    Public Sub __DataBinding__control94(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim c As System.Web.UI.WebControls.RepeaterItem
        Dim t As System.Web.UI.HtmlControls.HtmlInputHidden
        t = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        c = CType(t.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        t.Value = Convert.ToString(c.DataItem("Amount"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

End Class
End Namespace
