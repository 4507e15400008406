Option Explicit On

Imports System.Web
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Web.Security
Imports System.ComponentModel
Imports System.Web.UI
Imports System.Web.UI.WebControls


Namespace ASP
    Partial Public Class ns_serviceentry_aspx
        Inherits Global.NS_ServiceEntry

        '''<summary>
        '''__BuildControlcontrol95 control.
        '''</summary>
        '''<remarks>
        '''Auto-generated method.
        '''</remarks>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControl__control95() As System.Web.UI.DataBoundLiteralControl

            ' Declared as the return type; the method returns the instance it configures below,
            ' ready for the caller to put into the control tree.
            Dim __ctrl As System.Web.UI.DataBoundLiteralControl

            ' The sizes (2, 1) mean two static strings and one data-bound string. At render time
            ' they alternate: static 0, then bound 0, then static 1. The column value therefore
            ' lands between the markup that opens the cell and the whitespace after it.
            Dim __tempControl As New System.Web.UI.DataBoundLiteralControl(2, 1)

            ' Ties the literal to this page as its template control, so it is built and bound in
            ' this page's context.
            __tempControl.TemplateControl = Me

            ' Static string 0 first closes the cell left open by earlier markup, then opens a
            ' right-aligned cell 7% wide. Bound string 0 is written straight after it, inside that
            ' cell.
            __tempControl.SetStaticString(0, vbCrLf + "                                    </td>" + vbCrLf + "                                    <td style=" +
                    """text-align: right; width: 7%;"">" + vbCrLf + "                                        ")

            ' Static string 1 is only line breaks and indentation. This literal never closes its
            ' cell. Every literal in this class starts with its own "</td>", which closes the cell
            ' the previous literal opened, so controls placed in between, such as the hidden
            ' fields below, render inside it.
            __tempControl.SetStaticString(1, vbCrLf + "                                        " + vbCrLf + "                                        ")

            ' The DataBinding handler is the only thing that fills bound slot 0. Without it, the
            ' literal renders just its static markup, with nothing between the two strings.
            AddHandler __tempControl.DataBinding, New System.EventHandler(AddressOf Me.__DataBind__control95)

            __ctrl = __tempControl

            Return __ctrl

        End Function

        '''<summary>
        '''__DataBind__control95 method.
        '''</summary>
        '''<remarks>
        '''Auto-generated method.
        '''</remarks>
        Public Sub __DataBind__control95(ByVal sender As Object, ByVal e As System.EventArgs)

            ' The handler receives the literal as sender. This cast is how it reaches the control
            ' whose slot it fills, and it would throw InvalidCastException if the handler were
            ' attached to a control of another type.
            Dim target As System.Web.UI.DataBoundLiteralControl
            target = CType(sender, System.Web.UI.DataBoundLiteralControl)

            Dim Container As System.Web.UI.WebControls.RepeaterItem
            ' BindingContainer should be the RepeaterItem for the row being bound. If this literal
            ' were moved outside a Repeater template, the CType would throw InvalidCastException.
            Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)

            ' DataItem is indexed by late binding with the key "Co%", so a missing column fails
            ' only at run time. Convert.ToString with CurrentCulture formats numbers for the
            ' request's culture, so 12.5 renders as "12,5" where the decimal separator is a comma.
            ' DBNull or Nothing becomes an empty string, which leaves the cell blank.
            target.SetDataBoundString(0, System.Convert.ToString(Container.DataItem("Co%"), System.Globalization.CultureInfo.CurrentCulture))

        End Sub


        '''<summary>
        '''__BuildControlcontrol96 control.
        '''</summary>
        '''<remarks>
        '''Auto-generated method.
        '''</remarks>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControl__control96() As System.Web.UI.HtmlControls.HtmlInputHidden

            Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

            ' A new hidden input is created for each row. RepeaterItem is a naming container, so
            ' the fixed ID below repeats in every row without clashing, and each row gets its own
            ' client ID.
            Dim __ctrl2 As New System.Web.UI.HtmlControls.HtmlInputHidden

            __ctrl2.TemplateControl = Me

            ' Writing type through the attribute collection makes the rendered tag carry
            ' type="hidden" explicitly.
            CType(__ctrl2, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")

            ' Server code can find this row's field with FindControl("hidCoPerc") on the
            ' RepeaterItem. The ID is unique only within one item.
            __ctrl2.ID = "hidCoPerc"

            ' Value is not set here but during data binding, so the field stays empty until the
            ' Repeater binds its data source.
            AddHandler __ctrl2.DataBinding, New System.EventHandler(AddressOf Me.__DataBinding__control96)

            __ctrl = __ctrl2

            Return __ctrl

        End Function

        '''<summary>
        '''__DataBinding__control96 method.
        '''</summary>
        '''<remarks>
        '''Auto-generated method.
        '''</remarks>
        Public Sub __DataBinding__control96(ByVal sender As Object, ByVal e As System.EventArgs)

            Dim target As System.Web.UI.HtmlControls.HtmlInputHidden
            target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)

            Dim Container As System.Web.UI.WebControls.RepeaterItem
            Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)

            ' Holds the same "Co%" text as the visible cell, formatted the same way. A posted-back
            ' value is therefore in the culture it was rendered in: "12,5" under a comma-decimal
            ' culture, not "12.5". An empty string stands for DBNull.
            target.Value = System.Convert.ToString(Container.DataItem("Co%"), System.Globalization.CultureInfo.CurrentCulture)

        End Sub


        '''<summary>
        '''__BuildControlcontrol97 control.
        '''</summary>
        '''<remarks>
        '''Auto-generated method.
        '''</remarks>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControl__control97() As System.Web.UI.HtmlControls.HtmlInputHidden

            Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

            ' A second hidden input in the same cell, built the same way as hidCoPerc but with a
            ' different ID.
            Dim __ctrl2 As New System.Web.UI.HtmlControls.HtmlInputHidden

            __ctrl2.TemplateControl = Me

            CType(__ctrl2, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")

            ' Bound below to the same "Co%" column as hidCoPerc, so in each row both fields start
            ' with identical values.
            __ctrl2.ID = "hidFootCoPerc"

            AddHandler __ctrl2.DataBinding, New System.EventHandler(AddressOf Me.__DataBinding__control97)

            __ctrl = __ctrl2

            Return __ctrl

        End Function

        '''<summary>
        '''__DataBinding__control97 method.
        '''</summary>
        '''<remarks>
        '''Auto-generated method.
        '''</remarks>
        Public Sub __DataBinding__control97(ByVal sender As Object, ByVal e As System.EventArgs)

            Dim target As System.Web.UI.HtmlControls.HtmlInputHidden
            target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)

            Dim Container As System.Web.UI.WebControls.RepeaterItem
            Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)

            ' Same conversion as hidCoPerc: a row whose "Co%" is 20 gives both fields the value
            ' "20", and DBNull gives both an empty string.
            target.Value = System.Convert.ToString(Container.DataItem("Co%"), System.Globalization.CultureInfo.CurrentCulture)

        End Sub


        '''<summary>
        '''__BuildControlcontrol98 control.
        '''</summary>
        '''<remarks>
        '''Auto-generated method.
        '''</remarks>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControl__control98() As System.Web.UI.DataBoundLiteralControl

            Dim __ctrl As System.Web.UI.DataBoundLiteralControl

            ' Two static strings and one bound string again. The order is the closing "</td>", a
            ' new cell, the Copay value, then whitespace.
            Dim __tempControl As New System.Web.UI.DataBoundLiteralControl(2, 1)

            __tempControl.TemplateControl = Me

            ' The new cell is right-aligned at 5% width and carries an empty class attribute. Its
            ' bound value is the Copay column.
            __tempControl.SetStaticString(0, vbCrLf + "                                    </td>" + vbCrLf + "                                    <td class='' s" +
                    "tyle=""text-align: right; width: 5%;"">" + vbCrLf + "                                        ")

            __tempControl.SetStaticString(1, vbCrLf + "                                        ")

            AddHandler __tempControl.DataBinding, New System.EventHandler(AddressOf Me.__DataBind__control98)

            __ctrl = __tempControl

            Return __ctrl

        End Function

        '''<summary>
        '''__DataBind__control98 method.
        '''</summary>
        '''<remarks>
        '''Auto-generated method.
        '''</remarks>
        Public Sub __DataBind__control98(ByVal sender As Object, ByVal e As System.EventArgs)

            Dim target As System.Web.UI.DataBoundLiteralControl
            target = CType(sender, System.Web.UI.DataBoundLiteralControl)

            Dim Container As System.Web.UI.WebControls.RepeaterItem
            Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)

            ' Reads "Copay" by late binding. A value of 150.75 renders as "150.75" under a culture
            ' with a point decimal separator and as "150,75" under a comma one. DBNull yields an
            ' empty cell.
            target.SetDataBoundString(0, System.Convert.ToString(Container.DataItem("Copay"), System.Globalization.CultureInfo.CurrentCulture))

        End Sub


        '''<summary>
        '''__BuildControlcontrol99 control.
        '''</summary>
        '''<remarks>
        '''Auto-generated method.
        '''</remarks>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControl__control99() As System.Web.UI.HtmlControls.HtmlInputHidden

            Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

            Dim __ctrl2 As New System.Web.UI.HtmlControls.HtmlInputHidden

            __ctrl2.TemplateControl = Me

            CType(__ctrl2, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")

            ' Per-row hidden copy of the copay. The ID is resolved within the RepeaterItem, so
            ' FindControl("hdnCopayAmt") on a given item returns that row's field.
            __ctrl2.ID = "hdnCopayAmt"

            AddHandler __ctrl2.DataBinding, New System.EventHandler(AddressOf Me.__DataBinding__control99)

            __ctrl = __ctrl2

            Return __ctrl

        End Function

        '''<summary>
        '''__DataBinding__control99 method.
        '''</summary>
        '''<remarks>
        '''Auto-generated method.
        '''</remarks>
        Public Sub __DataBinding__control99(ByVal sender As Object, ByVal e As System.EventArgs)

            Dim target As System.Web.UI.HtmlControls.HtmlInputHidden
            target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)

            Dim Container As System.Web.UI.WebControls.RepeaterItem
            Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)

            ' Mirrors the visible Copay cell, so the hidden value and the displayed text always
            ' come from the same column and the same culture formatting.
            target.Value = System.Convert.ToString(Container.DataItem("Copay"), System.Globalization.CultureInfo.CurrentCulture)

        End Sub


        '''<summary>
        '''__BuildControlcontrol100 control.
        '''</summary>
        '''<remarks>
        '''Auto-generated method.
        '''</remarks>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControl__control100() As System.Web.UI.DataBoundLiteralControl

            Dim __ctrl As System.Web.UI.DataBoundLiteralControl

            Dim __tempControl As New System.Web.UI.DataBoundLiteralControl(2, 1)

            __tempControl.TemplateControl = Me

            ' This cell is left-aligned, unlike the numeric cells around it, and 8% wide. It holds
            ' the TaxDesc text.
            __tempControl.SetStaticString(0, vbCrLf + "                                    </td>" + vbCrLf + "                                    <td class='' s" +
                    "tyle=""text-align: left; width: 8%;"">" + vbCrLf + "                                        ")

            __tempControl.SetStaticString(1, vbCrLf + "                                        ")

            AddHandler __tempControl.DataBinding, New System.EventHandler(AddressOf Me.__DataBind__control100)

            __ctrl = __tempControl

            Return __ctrl

        End Function

        '''<summary>
        '''__DataBind__control100 method.
        '''</summary>
        '''<remarks>
        '''Auto-generated method.
        '''</remarks>
        Public Sub __DataBind__control100(ByVal sender As Object, ByVal e As System.EventArgs)

            Dim target As System.Web.UI.DataBoundLiteralControl
            target = CType(sender, System.Web.UI.DataBoundLiteralControl)

            Dim Container As System.Web.UI.WebControls.RepeaterItem
            Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)

            ' TaxDesc goes into the markup as it stands. Convert.ToString leaves strings unchanged
            ' and does not HTML-encode them, so any markup characters in the column reach the page
            ' as markup.
            target.SetDataBoundString(0, System.Convert.ToString(Container.DataItem("TaxDesc"), System.Globalization.CultureInfo.CurrentCulture))

        End Sub


        '''<summary>
        '''__BuildControlcontrol101 control.
        '''</summary>
        '''<remarks>
        '''Auto-generated method.
        '''</remarks>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControl__control101() As System.Web.UI.HtmlControls.HtmlInputHidden

            Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

            Dim __ctrl2 As New System.Web.UI.HtmlControls.HtmlInputHidden

            __ctrl2.TemplateControl = Me

            CType(__ctrl2, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")

            ' The tax code travels only in this hidden field; none of the literals in this class
            ' writes the TaxCode column as visible text.
            __ctrl2.ID = "hidTaxCode"

            AddHandler __ctrl2.DataBinding, New System.EventHandler(AddressOf Me.__DataBinding__control101)

            __ctrl = __ctrl2

            Return __ctrl

        End Function

        '''<summary>
        '''__DataBinding__control101 method.
        '''</summary>
        '''<remarks>
        '''Auto-generated method.
        '''</remarks>
        Public Sub __DataBinding__control101(ByVal sender As Object, ByVal e As System.EventArgs)

            Dim target As System.Web.UI.HtmlControls.HtmlInputHidden
            target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)

            Dim Container As System.Web.UI.WebControls.RepeaterItem
            Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)

            ' A DBNull TaxCode becomes an empty string, so the field is posted back empty rather
            ' than omitted.
            target.Value = System.Convert.ToString(Container.DataItem("TaxCode"), System.Globalization.CultureInfo.CurrentCulture)

        End Sub

        '''<summary>
        '''__BuildControlcontrol102 control.
        '''</summary>
        '''<remarks>
        '''Auto-generated method.
        '''</remarks>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControl__control102() As System.Web.UI.HtmlControls.HtmlInputHidden

            Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

            Dim __ctrl2 As New System.Web.UI.HtmlControls.HtmlInputHidden

            __ctrl2.TemplateControl = Me

            CType(__ctrl2, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")

            ' Holds the TaxSplit column. Like TaxCode, it is not written as visible text by any
            ' literal shown here.
            __ctrl2.ID = "hidTaxSplitPer"

            AddHandler __ctrl2.DataBinding, New System.EventHandler(AddressOf Me.__DataBinding__control102)

            __ctrl = __ctrl2

            Return __ctrl

        End Function

        '''<summary>
        '''__DataBinding__control102 method.
        '''</summary>
        '''<remarks>
        '''Auto-generated method.
        '''</remarks>
        Public Sub __DataBinding__control102(ByVal sender As Object, ByVal e As System.EventArgs)

            Dim target As System.Web.UI.HtmlControls.HtmlInputHidden
            target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)

            Dim Container As System.Web.UI.WebControls.RepeaterItem
            Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)

            ' Numeric TaxSplit values follow the current culture, so 0.5 is stored as "0,5" under
            ' a comma-decimal culture.
            target.Value = System.Convert.ToString(Container.DataItem("TaxSplit"), System.Globalization.CultureInfo.CurrentCulture)

        End Sub

        '''<summary>
        '''__BuildControlcontrol103 control.
        '''</summary>
        '''<remarks>
        '''Auto-generated method.
        '''</remarks>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControl__control103() As System.Web.UI.DataBoundLiteralControl

            Dim __ctrl As System.Web.UI.DataBoundLiteralControl

            Dim __tempControl As New System.Web.UI.DataBoundLiteralControl(2, 1)

            __tempControl.TemplateControl = Me

            ' The cell is right-aligned at 5% width and shows TaxPerValue. The next literal,
            ' control105, closes it.
            __tempControl.SetStaticString(0, vbCrLf + "                                    </td>" + vbCrLf + "                                    <td class='' s" +
                    "tyle=""text-align: right; width: 5%;"">" + vbCrLf + "                                        ")

            __tempControl.SetStaticString(1, vbCrLf + "                                        ")

            AddHandler __tempControl.DataBinding, New System.EventHandler(AddressOf Me.__DataBind__control103)

            __ctrl = __tempControl

            Return __ctrl

        End Function

        '''<summary>
        '''__DataBind__control103 method.
        '''</summary>
        '''<remarks>
        '''Auto-generated method.
        '''</remarks>
        Public Sub __DataBind__control103(ByVal sender As Object, ByVal e As System.EventArgs)

            Dim target As System.Web.UI.DataBoundLiteralControl
            target = CType(sender, System.Web.UI.DataBoundLiteralControl)

            Dim Container As System.Web.UI.WebControls.RepeaterItem
            Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)

            ' Shows TaxPerValue. The hidden field hidTaxPer is filled from the same column, so the
            ' displayed and hidden values match per row.
            target.SetDataBoundString(0, System.Convert.ToString(Container.DataItem("TaxPerValue"), System.Globalization.CultureInfo.CurrentCulture))

        End Sub


        '''<summary>
        '''__BuildControlcontrol104 control.
        '''</summary>
        '''<remarks>
        '''Auto-generated method.
        '''</remarks>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControl__control104() As System.Web.UI.HtmlControls.HtmlInputHidden

            Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

            Dim __ctrl2 As New System.Web.UI.HtmlControls.HtmlInputHidden

            __ctrl2.TemplateControl = Me

            CType(__ctrl2, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")

            ' Sits in the TaxPerValue cell and carries that column's text for the row.
            __ctrl2.ID = "hidTaxPer"

            AddHandler __ctrl2.DataBinding, New System.EventHandler(AddressOf Me.__DataBinding__control104)

            __ctrl = __ctrl2

            Return __ctrl

        End Function

        '''<summary>
        '''__DataBinding__control104 method.
        '''</summary>
        '''<remarks>
        '''Auto-generated method.
        '''</remarks>
        Public Sub __DataBinding__control104(ByVal sender As Object, ByVal e As System.EventArgs)

            Dim target As System.Web.UI.HtmlControls.HtmlInputHidden
            target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)

            Dim Container As System.Web.UI.WebControls.RepeaterItem
            Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)

            ' Same conversion as the visible cell: 18 gives "18", and DBNull gives an empty string
            ' in both places.
            target.Value = System.Convert.ToString(Container.DataItem("TaxPerValue"), System.Globalization.CultureInfo.CurrentCulture)

        End Sub

        '''<summary>
        '''__BuildControlcontrol105 control.
        '''</summary>
        '''<remarks>
        '''Auto-generated method.
        '''</remarks>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControl__control105() As System.Web.UI.DataBoundLiteralControl

            Dim __ctrl As System.Web.UI.DataBoundLiteralControl

            Dim __tempControl As New System.Web.UI.DataBoundLiteralControl(2, 1)

            __tempControl.TemplateControl = Me

            ' The markup matches the TaxPerValue cell (right-aligned, 5%), but this cell shows
            ' TaxPerAmount.
            __tempControl.SetStaticString(0, vbCrLf + "                                    </td>" + vbCrLf + "                                    <td class='' s" +
                    "tyle=""text-align: right; width: 5%;"">" + vbCrLf + "                                        ")

            __tempControl.SetStaticString(1, vbCrLf + "                                        ")

            AddHandler __tempControl.DataBinding, New System.EventHandler(AddressOf Me.__DataBind__control105)

            __ctrl = __tempControl

            Return __ctrl

        End Function

        '''<summary>
        '''__DataBind__control105 method.
        '''</summary>
        '''<remarks>
        '''Auto-generated method.
        '''</remarks>
        Public Sub __DataBind__control105(ByVal sender As Object, ByVal e As System.EventArgs)

            Dim target As System.Web.UI.DataBoundLiteralControl
            target = CType(sender, System.Web.UI.DataBoundLiteralControl)

            Dim Container As System.Web.UI.WebControls.RepeaterItem
            Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)

            ' Shows TaxPerAmount, formatted for the current culture. The hidden field with ID
            ' "taxPerAmount" holds the same text.
            target.SetDataBoundString(0, System.Convert.ToString(Container.DataItem("TaxPerAmount"), System.Globalization.CultureInfo.CurrentCulture))

        End Sub


        '''<summary>
        '''__BuildControlcontrol106 control.
        '''</summary>
        '''<remarks>
        '''Auto-generated method.
        '''</remarks>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControl__control106() As System.Web.UI.HtmlControls.HtmlInputHidden

            Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

            Dim __ctrl2 As New System.Web.UI.HtmlControls.HtmlInputHidden

            __ctrl2.TemplateControl = Me

            CType(__ctrl2, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")

            ' The ID is in lower camel case, unlike the other hidden fields here, and lookups by
            ' ID must match it exactly, e.g. FindControl("taxPerAmount").
            __ctrl2.ID = "taxPerAmount"

            AddHandler __ctrl2.DataBinding, New System.EventHandler(AddressOf Me.__DataBinding__control106)

            __ctrl = __ctrl2

            Return __ctrl

        End Function

        '''<summary>
        '''__DataBinding__control106 method.
        '''</summary>
        '''<remarks>
        '''Auto-generated method.
        '''</remarks>
        Public Sub __DataBinding__control106(ByVal sender As Object, ByVal e As System.EventArgs)

            Dim target As System.Web.UI.HtmlControls.HtmlInputHidden
            target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)

            Dim Container As System.Web.UI.WebControls.RepeaterItem
            Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)

            ' Mirrors the visible TaxPerAmount cell for this row.
            target.Value = System.Convert.ToString(Container.DataItem("TaxPerAmount"), System.Globalization.CultureInfo.CurrentCulture)

        End Sub

        '''<summary>
        '''__BuildControlcontrol107 control.
        '''</summary>
        '''<remarks>
        '''Auto-generated method.
        '''</remarks>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControl__control107() As System.Web.UI.HtmlControls.HtmlInputHidden

            Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

            Dim __ctrl2 As New System.Web.UI.HtmlControls.HtmlInputHidden

            __ctrl2.TemplateControl = Me

            CType(__ctrl2, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")

            ' Holds the PatPayTax column. Along with hidCusPayTax, it is one of two hidden fields
            ' in this cell bound to columns no literal here writes visibly.
            __ctrl2.ID = "hidPatPayTax"

            AddHandler __ctrl2.DataBinding, New System.EventHandler(AddressOf Me.__DataBinding__control107)

            __ctrl = __ctrl2

            Return __ctrl

        End Function

        '''<summary>
        '''__DataBinding__control107 method.
        '''</summary>
        '''<remarks>
        '''Auto-generated method.
        '''</remarks>
        Public Sub __DataBinding__control107(ByVal sender As Object, ByVal e As System.EventArgs)

            Dim target As System.Web.UI.HtmlControls.HtmlInputHidden
            target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)

            Dim Container As System.Web.UI.WebControls.RepeaterItem
            Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)

            ' A DBNull PatPayTax becomes an empty string.
            target.Value = System.Convert.ToString(Container.DataItem("PatPayTax"), System.Globalization.CultureInfo.CurrentCulture)

        End Sub


        '''<summary>
        '''__BuildControlcontrol108 control.
        '''</summary>
        '''<remarks>
        '''Auto-generated method.
        '''</remarks>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControl__control108() As System.Web.UI.HtmlControls.HtmlInputHidden

            Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

            Dim __ctrl2 As New System.Web.UI.HtmlControls.HtmlInputHidden

            __ctrl2.TemplateControl = Me

            CType(__ctrl2, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")

            ' Holds the CusPayTax column, alongside hidPatPayTax in the same cell.
            __ctrl2.ID = "hidCusPayTax"

            AddHandler __ctrl2.DataBinding, New System.EventHandler(AddressOf Me.__DataBinding__control108)

            __ctrl = __ctrl2

            Return __ctrl

        End Function

        '''<summary>
        '''__DataBinding__control108 method.
        '''</summary>
        '''<remarks>
        '''Auto-generated method.
        '''</remarks>
        Public Sub __DataBinding__control108(ByVal sender As Object, ByVal e As System.EventArgs)

            Dim target As System.Web.UI.HtmlControls.HtmlInputHidden
            target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)

            Dim Container As System.Web.UI.WebControls.RepeaterItem
            Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)

            ' A DBNull CusPayTax becomes an empty string, just as hidPatPayTax does.
            target.Value = System.Convert.ToString(Container.DataItem("CusPayTax"), System.Globalization.CultureInfo.CurrentCulture)

        End Sub


        '''<summary>
        '''__BuildControlcontrol109 control.
        '''</summary>
        '''<remarks>
        '''Auto-generated method.
        '''</remarks>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControl__control109() As System.Web.UI.DataBoundLiteralControl

            Dim __ctrl As System.Web.UI.DataBoundLiteralControl

            ' Five static strings and four bound strings render alternately: static 0, authority,
            ' static 1, category, static 2, insured icon, static 3, pk marker, static 4. The last
            ' static string opens one more centered cell and leaves it open for the buttons that
            ' follow.
            Dim __tempControl As New System.Web.UI.DataBoundLiteralControl(5, 4)

            __tempControl.TemplateControl = Me

            ' Static 0 closes the TaxPerAmount cell and opens a left-aligned, 6% wide cell. The
            ' cell wraps long words (word-break: break-word) and has 1% left padding. The
            ' authority value goes inside it.
            __tempControl.SetStaticString(0, vbCrLf + "                                    </td>" + vbCrLf + "                                    <td class='' s" +
                    "tyle=""text-align: left; width: 6%; white-space: normal; word-break: break-word;" + vbCrLf + "                                        padding-left: 1%;"">" + vbCrLf + "                         " +
                    "               ")

            ' Static 1 opens an identical wrapping cell for the category value.
            __tempControl.SetStaticString(1, vbCrLf + "                                    </td>" + vbCrLf + "                                    <td class='' s" +
                    "tyle=""text-align: left; width: 6%; white-space: normal; word-break: break-word;" + vbCrLf + "                                        padding-left: 1%;"">" + vbCrLf + "                         " +
                    "               ")

            ' Static 2 opens a narrow centered cell for the insured icon. Both align="left" and
            ' text-align: center are written on it.
            __tempControl.SetStaticString(2, vbCrLf + "                                    </td>" + vbCrLf + "                                    <td align=" +
                    """left"" class='' style=""text-align: center; width: 3%;"">" + vbCrLf + "                          " +
                    "              ")

            ' Static 3 opens a cell with the same markup for the "Pk." marker.
            __tempControl.SetStaticString(3, vbCrLf + "                                    </td>" + vbCrLf + "                                    <td align=" +
                    """left"" class='' style=""text-align: center; width: 3%;"">" + vbCrLf + "                          " +
                    "              ")

            ' Static 4 opens a centered 3% cell with no bound value after it. It stays open for
            ' the controls that follow.
            __tempControl.SetStaticString(4, vbCrLf + "                                    </td>" + vbCrLf + "                                    <td class='' s" +
                    "tyle=""text-align: center; width: 3%;"">" + vbCrLf + "                                        ")

            AddHandler __tempControl.DataBinding, New System.EventHandler(AddressOf Me.__DataBind__control109)

            __ctrl = __tempControl

            Return __ctrl

        End Function

        '''<summary>
        '''__DataBind__control109 method.
        '''</summary>
        '''<remarks>
        '''Auto-generated method.
        '''</remarks>
        Public Sub __DataBind__control109(ByVal sender As Object, ByVal e As System.EventArgs)

            Dim target As System.Web.UI.DataBoundLiteralControl
            target = CType(sender, System.Web.UI.DataBoundLiteralControl)

            Dim Container As System.Web.UI.WebControls.RepeaterItem
            Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)

            ' Writes the authority column. DBNull gives an empty string.
            target.SetDataBoundString(0, System.Convert.ToString(Container.DataItem("authority"), System.Globalization.CultureInfo.CurrentCulture))

            ' Writes the category column into the second wrapping cell.
            target.SetDataBoundString(1, System.Convert.ToString(Container.DataItem("category"), System.Globalization.CultureInfo.CurrentCulture))

            ' IIf evaluates both branches before it chooses. Only an Insured value equal to "N"
            ' gives an empty cell; any other value, such as "Y", writes the umbrella image tag.
            target.SetDataBoundString(2, System.Convert.ToString(IIf(Container.DataItem("Insured") = "N", "", "<img src='../Img/Umbrella.png' alt='' title='Insured' class='' style='padding: 0px;cursor: pointer;'>"), System.Globalization.CultureInfo.CurrentCulture))

            ' The inner IIf turns DBNull into "", and the outer IIf writes "Pk." only when the pk
            ' value is not "". So pk = "2" shows "Pk.", while DBNull or "" shows nothing. IIf
            ' evaluates every argument, so DataItem("pk") is read twice.
            target.SetDataBoundString(3, System.Convert.ToString(IIf(IIf(Not IsDBNull(Container.DataItem("pk")), Container.DataItem("pk"), "") = "", "", "Pk."), System.Globalization.CultureInfo.CurrentCulture))

        End Sub


        '''<summary>
        '''__BuildControlcontrol110 control.
        '''</summary>
        '''<remarks>
        '''Auto-generated method.
        '''</remarks>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControl__control110() As System.Web.UI.WebControls.ImageButton

            Dim __ctrl As System.Web.UI.WebControls.ImageButton

            ' An ImageButton raises a Command event when clicked. Because it sits inside a
            ' Repeater item, that event bubbles up to the Repeater's ItemCommand, where
            ' CommandName and CommandArgument tell which action and which row.
            Dim __ctrl2 As New System.Web.UI.WebControls.ImageButton

            __ctrl2.TemplateControl = Me

            ' Applies the theme's stylesheet skin first, so the properties set below take
            ' precedence over the skin's values.
            __ctrl2.ApplyStyleSheetSkin(Me)

            ' The relative URL is resolved against this page's location, which is why
            ' TemplateControl is set first.
            __ctrl2.ImageUrl = "../Img/Edit.png"

            CType(__ctrl2, System.Web.UI.IAttributeAccessor).SetAttribute("Style", "padding: 1px; margin-top: 1px;")

            ' "EditRow" is the key an ItemCommand handler compares against to choose the edit
            ' action.
            __ctrl2.CommandName = "EditRow"

            ' Adds the classes "NewButton" and "NonPreOutletEditable" to the rendered element, for
            ' any stylesheet or script that selects on them.
            __ctrl2.CssClass = "NewButton NonPreOutletEditable"

            __ctrl2.ID = "imgEdit"

            __ctrl2.ToolTip = "Edit Item"

            AddHandler __ctrl2.DataBinding, New System.EventHandler(AddressOf Me.__DataBinding__control110)

            __ctrl = __ctrl2

            Return __ctrl

        End Function

        '''<summary>
        '''__DataBinding__control110 method.
        '''</summary>
        '''<remarks>
        '''Auto-generated method.
        '''</remarks>
        Public Sub __DataBinding__control110(ByVal sender As Object, ByVal e As System.EventArgs)

            Dim target As System.Web.UI.WebControls.ImageButton
            target = CType(sender, System.Web.UI.WebControls.ImageButton)

            Dim Container As System.Web.UI.WebControls.RepeaterItem
            Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)

            ' ItemSlno becomes the CommandArgument, so a click reports which row to edit.
            ' CommandArgument is kept in view state, so the value is still there on postback even
            ' if the Repeater is not rebound. DBNull becomes an empty argument.
            target.CommandArgument = System.Convert.ToString(Container.DataItem("ItemSlno"), System.Globalization.CultureInfo.CurrentCulture)

        End Sub

        '''<summary>
        '''__BuildControlcontrol111 control.
        '''</summary>
        '''<remarks>
        '''Auto-generated method.
        '''</remarks>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControl__control111() As System.Web.UI.WebControls.ImageButton

            Dim __ctrl As System.Web.UI.WebControls.ImageButton

            Dim __ctrl2 As New System.Web.UI.WebControls.ImageButton

            __ctrl2.TemplateControl = Me

            __ctrl2.ApplyStyleSheetSkin(Me)

            ' The fixed ID is made unique per row by the RepeaterItem naming container.
            __ctrl2.ID = "ImageButton2"

            ' A raw title attribute of "Clear" is set here, and the ToolTip below is set to
            ' "Delete Row". Both are set on the same control.
            CType(__ctrl2, System.Web.UI.IAttributeAccessor).SetAttribute("title", "Clear")

            ' The style string contains a line break and indentation, which become part of the
            ' rendered attribute value.
            CType(__ctrl2, System.Web.UI.IAttributeAccessor).SetAttribute("Style", "padding: 3px;" + vbCrLf + "                                            margin-top: 1px; cursor: pointer;"
                    )

            __ctrl2.CssClass = "NewButton NonPreOutletEditable"

            __ctrl2.ImageUrl = "../Img/Clear.png"

            __ctrl2.ToolTip = "Delete Row"

            ' "DeleteRow" reaches ItemCommand the same way "EditRow" does. The two buttons differ
            ' only by this name and their appearance.
            __ctrl2.CommandName = "DeleteRow"

            AddHandler __ctrl2.DataBinding, New System.EventHandler(AddressOf Me.__DataBinding__control111)

            __ctrl = __ctrl2

            Return __ctrl

        End Function

        '''<summary>
        '''__DataBinding__control111 method.
        '''</summary>
        '''<remarks>
        '''Auto-generated method.
        '''</remarks>
        Public Sub __DataBinding__control111(ByVal sender As Object, ByVal e As System.EventArgs)

            Dim target As System.Web.UI.WebControls.ImageButton
            target = CType(sender, System.Web.UI.WebControls.ImageButton)

            Dim Container As System.Web.UI.WebControls.RepeaterItem
            Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)

            ' Uses the same ItemSlno key as the edit button, so both buttons in a row carry the
            ' same CommandArgument, for example "3" for the row whose ItemSlno is 3.
            target.CommandArgument = System.Convert.ToString(Container.DataItem("ItemSlno"), System.Globalization.CultureInfo.CurrentCulture)

        End Sub

    End Class
End Namespace
