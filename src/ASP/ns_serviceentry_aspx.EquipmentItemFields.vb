' Builds the per-row controls of a repeater on the service entry page: a set of hidden inputs, a
' literal that emits table-cell markup with row values, and an edit image button. Each builder
' function creates one control, gives it a fixed ID and attaches a DataBinding handler, so the
' control stays empty until the owning RepeaterItem is data-bound. Each handler casts its sender
' back to the control type, takes the RepeaterItem from BindingContainer and copies one or more
' columns of that item's DataItem into the control as strings formatted with the current culture.
' Because RepeaterItem is a naming container, the same IDs repeat safely on every row, and server
' code can locate a row's value with FindControl on that item.
Imports System.Globalization
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP
Partial Public Class ns_serviceentry_aspx
    Inherits Global.NS_ServiceEntry

    ''' <summary>
    ''' Fills the hidden field holding the row's DoctorCode column. The sender cast and the
    ''' BindingContainer cast both throw InvalidCastException if the handler is attached to another
    ''' control type or the control is not placed directly inside a RepeaterItem.
    ''' </summary>
    Public Sub __DataBinding__control14(ByVal sender As Object, ByVal e As EventArgs)
        Dim container As RepeaterItem
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        container = CType(target.BindingContainer, RepeaterItem)
        ' DataItem is read late-bound by column name. Convert.ToString returns an empty string for
        ' DBNull or Nothing, so a missing value renders as an empty hidden field rather than
        ' failing.
        target.Value = Convert.ToString(container.DataItem("DoctorCode"), CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Builds the hidden field that carries the Hrly column. Its value is read again by the
    ''' literal's binding handler, where "N" suppresses the hourly icon.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control15() As HtmlInputHidden
        Dim hidden As HtmlInputHidden = New HtmlInputHidden()
        ' TemplateControl links the control to this page so template-relative resolution works the
        ' same way it does for controls declared in markup.
        hidden.TemplateControl = Me
        ' Writes the type attribute straight into the control's attribute collection so the
        ' rendered input is explicitly hidden.
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hidItemHrly"
        ' Without this handler the field would render with no value, because nothing else assigns
        ' Value.
        AddHandler hidden.DataBinding, AddressOf __DataBinding__control15
        Return hidden
    End Function

    Public Sub __DataBinding__control15(ByVal sender As Object, ByVal e As EventArgs)
        Dim container As RepeaterItem
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        container = CType(target.BindingContainer, RepeaterItem)
        ' The raw Hrly text is kept here unchanged, even though the visible cell only shows an
        ' icon or nothing.
        target.Value = Convert.ToString(container.DataItem("Hrly"), CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Builds the hidden field for the MinHr column of the row.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control16() As HtmlInputHidden
        Dim hidden As HtmlInputHidden = New HtmlInputHidden()
        hidden.TemplateControl = Me
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hidItemMinHr"
        AddHandler hidden.DataBinding, AddressOf __DataBinding__control16
        Return hidden
    End Function

    Public Sub __DataBinding__control16(ByVal sender As Object, ByVal e As EventArgs)
        Dim container As RepeaterItem
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        container = CType(target.BindingContainer, RepeaterItem)
        target.Value = Convert.ToString(container.DataItem("MinHr"), CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Builds the hidden field for ItemSlno. Its ID, hidItemSlID, does not match the column name,
    ''' so a search for one will not find the other.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control17() As HtmlInputHidden
        Dim hidden As HtmlInputHidden = New HtmlInputHidden()
        hidden.TemplateControl = Me
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hidItemSlID"
        AddHandler hidden.DataBinding, AddressOf __DataBinding__control17
        Return hidden
    End Function

    Public Sub __DataBinding__control17(ByVal sender As Object, ByVal e As EventArgs)
        Dim container As RepeaterItem
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        container = CType(target.BindingContainer, RepeaterItem)
        ' ItemSlno is a separate column from Slno, which the literal shows as the visible serial
        ' number.
        target.Value = Convert.ToString(container.DataItem("ItemSlno"), CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Builds the hidden field for the HrlyRate column. Its ID is hidItemRate, not a name based on
    ''' HrlyRate.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control18() As HtmlInputHidden
        Dim hidden As HtmlInputHidden = New HtmlInputHidden()
        hidden.TemplateControl = Me
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hidItemRate"
        AddHandler hidden.DataBinding, AddressOf __DataBinding__control18
        Return hidden
    End Function

    Public Sub __DataBinding__control18(ByVal sender As Object, ByVal e As EventArgs)
        Dim container As RepeaterItem
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        container = CType(target.BindingContainer, RepeaterItem)
        target.Value = Convert.ToString(container.DataItem("HrlyRate"), CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Builds the hidden field for the HrlyRateDisc column under the ID hidDiscount.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control19() As HtmlInputHidden
        Dim hidden As HtmlInputHidden = New HtmlInputHidden()
        hidden.TemplateControl = Me
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hidDiscount"
        AddHandler hidden.DataBinding, AddressOf __DataBinding__control19
        Return hidden
    End Function

    Public Sub __DataBinding__control19(ByVal sender As Object, ByVal e As EventArgs)
        Dim container As RepeaterItem
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        container = CType(target.BindingContainer, RepeaterItem)
        target.Value = Convert.ToString(container.DataItem("HrlyRateDisc"), CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Builds the hidden field for the Insured column. PatInsured is a separate column with its own
    ''' field, and only PatInsured drives the umbrella icon.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control20() As HtmlInputHidden
        Dim hidden As HtmlInputHidden = New HtmlInputHidden()
        hidden.TemplateControl = Me
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hidInsured"
        AddHandler hidden.DataBinding, AddressOf __DataBinding__control20
        Return hidden
    End Function

    Public Sub __DataBinding__control20(ByVal sender As Object, ByVal e As EventArgs)
        Dim container As RepeaterItem
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        container = CType(target.BindingContainer, RepeaterItem)
        target.Value = Convert.ToString(container.DataItem("Insured"), CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Builds the hidden field for PatInsured, the same column that decides whether the literal
    ''' renders the insured icon.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control21() As HtmlInputHidden
        Dim hidden As HtmlInputHidden = New HtmlInputHidden()
        hidden.TemplateControl = Me
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hidPatInsured"
        AddHandler hidden.DataBinding, AddressOf __DataBinding__control21
        Return hidden
    End Function

    Public Sub __DataBinding__control21(ByVal sender As Object, ByVal e As EventArgs)
        Dim container As RepeaterItem
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        container = CType(target.BindingContainer, RepeaterItem)
        target.Value = Convert.ToString(container.DataItem("PatInsured"), CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Builds the hidden field for the pk column. The literal's binding tests the same column to
    ''' decide whether to show the "Pk." label.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control22() As HtmlInputHidden
        Dim hidden As HtmlInputHidden = New HtmlInputHidden()
        hidden.TemplateControl = Me
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hidProPk"
        AddHandler hidden.DataBinding, AddressOf __DataBinding__control22
        Return hidden
    End Function

    Public Sub __DataBinding__control22(ByVal sender As Object, ByVal e As EventArgs)
        Dim container As RepeaterItem
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        container = CType(target.BindingContainer, RepeaterItem)
        target.Value = Convert.ToString(container.DataItem("pk"), CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Builds the hidden field for the pkRate column.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control23() As HtmlInputHidden
        Dim hidden As HtmlInputHidden = New HtmlInputHidden()
        hidden.TemplateControl = Me
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hidProPkRate"
        AddHandler hidden.DataBinding, AddressOf __DataBinding__control23
        Return hidden
    End Function

    Public Sub __DataBinding__control23(ByVal sender As Object, ByVal e As EventArgs)
        Dim container As RepeaterItem
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        container = CType(target.BindingContainer, RepeaterItem)
        target.Value = Convert.ToString(container.DataItem("pkRate"), CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Builds the hidden field for the preQty column. The literal only displays the separate Qty
    ''' column.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control24() As HtmlInputHidden
        Dim hidden As HtmlInputHidden = New HtmlInputHidden()
        hidden.TemplateControl = Me
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hdnPrevQty"
        AddHandler hidden.DataBinding, AddressOf __DataBinding__control24
        Return hidden
    End Function

    Public Sub __DataBinding__control24(ByVal sender As Object, ByVal e As EventArgs)
        Dim container As RepeaterItem
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        container = CType(target.BindingContainer, RepeaterItem)
        target.Value = Convert.ToString(container.DataItem("preQty"), CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Builds the hidden field for the Cancel column under the ID hdnServCancel.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control25() As HtmlInputHidden
        Dim hidden As HtmlInputHidden = New HtmlInputHidden()
        hidden.TemplateControl = Me
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hdnServCancel"
        AddHandler hidden.DataBinding, AddressOf __DataBinding__control25
        Return hidden
    End Function

    Public Sub __DataBinding__control25(ByVal sender As Object, ByVal e As EventArgs)
        Dim container As RepeaterItem
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        container = CType(target.BindingContainer, RepeaterItem)
        target.Value = Convert.ToString(container.DataItem("Cancel"), CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Builds the hidden field for the Equipcode column. Its ID is hdnequipslno, so the ID and the
    ''' column name differ.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control26() As HtmlInputHidden
        Dim hidden As HtmlInputHidden = New HtmlInputHidden()
        hidden.TemplateControl = Me
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hdnequipslno"
        AddHandler hidden.DataBinding, AddressOf __DataBinding__control26
        Return hidden
    End Function

    Public Sub __DataBinding__control26(ByVal sender As Object, ByVal e As EventArgs)
        Dim container As RepeaterItem
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        container = CType(target.BindingContainer, RepeaterItem)
        target.Value = Convert.ToString(container.DataItem("Equipcode"), CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Builds the hidden field for the Equipment column. The literal also prints this column as
    ''' visible text in bound slot 6.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control27() As HtmlInputHidden
        Dim hidden As HtmlInputHidden = New HtmlInputHidden()
        hidden.TemplateControl = Me
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hdnequipment"
        AddHandler hidden.DataBinding, AddressOf __DataBinding__control27
        Return hidden
    End Function

    Public Sub __DataBinding__control27(ByVal sender As Object, ByVal e As EventArgs)
        Dim container As RepeaterItem
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        container = CType(target.BindingContainer, RepeaterItem)
        target.Value = Convert.ToString(container.DataItem("Equipment"), CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Builds the hidden field for the ItemVerified column.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control28() As HtmlInputHidden
        Dim hidden As HtmlInputHidden = New HtmlInputHidden()
        hidden.TemplateControl = Me
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hdnItemVerified"
        AddHandler hidden.DataBinding, AddressOf __DataBinding__control28
        Return hidden
    End Function

    Public Sub __DataBinding__control28(ByVal sender As Object, ByVal e As EventArgs)
        Dim container As RepeaterItem
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        container = CType(target.BindingContainer, RepeaterItem)
        target.Value = Convert.ToString(container.DataItem("ItemVerified"), CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control29() As DataBoundLiteralControl
        ' The constructor arguments give 11 static strings and 10 bound slots. At render they
        ' interleave as static 0, bound 0, static 1, bound 1, and so on up to static 9, bound 9,
        ' then static 10. So each bound value lands inside the cell opened by the static string
        ' just before it.
        Dim literal As DataBoundLiteralControl = New DataBoundLiteralControl(11, 10)
        literal.TemplateControl = Me
        ' Static 0 is only whitespace, so bound 0 (Slno) ends up inside whatever cell is already
        ' open when this literal starts.
        literal.SetStaticString(0, vbCrLf & "                                        ")
        literal.SetStaticString(1, vbCrLf & "                                    </td>" & vbCrLf & "                                    <td class=''>" & vbCrLf & "                                        ")
        literal.SetStaticString(2, vbCrLf & "                                    </td>" & vbCrLf & "                                    <td class=''>" & vbCrLf & "                                        ")
        literal.SetStaticString(3, vbCrLf & "                                    </td>" & vbCrLf & "                                    <td class=''>" & vbCrLf & "                                        ")
        ' This cell is right-aligned and receives bound 4, Qty. The next static string begins with
        ' two non-breaking spaces, so the quantity is padded on its right.
        literal.SetStaticString(4, vbCrLf & "                                    </td>" & vbCrLf & "                                    <td class='' style=""text-align: right;"">" & vbCrLf & "                                        ")
        ' Bound 5 (Doctor) follows this string directly. A doctor value "Smith" therefore renders
        ' as "Dr." on one line followed by "Smith", and an empty Doctor still leaves the "Dr."
        ' prefix visible.
        literal.SetStaticString(5, "&nbsp;&nbsp;" & vbCrLf & "                                    </td>" & vbCrLf & "                                    <td class=''>" & vbCrLf & "                                        Dr." & vbCrLf & "                                        ")
        literal.SetStaticString(6, vbCrLf & "                                    </td>" & vbCrLf & "                                    <td class=''>" & vbCrLf & "                                        ")
        literal.SetStaticString(7, vbCrLf & "                                    </td>" & vbCrLf & "                                    <td align=""center"" class=''>" & vbCrLf & "                                        ")
        literal.SetStaticString(8, vbCrLf & "                                    </td>" & vbCrLf & "                                    <td align=""center"" class=''>" & vbCrLf & "                                        ")
        literal.SetStaticString(9, vbCrLf & "                                    </td>" & vbCrLf & "                                    <td align=""left"" class='' style=""text-align: center;"">" & vbCrLf & "                                        ")
        ' Static 10 closes the tenth value cell and opens one more cell, which is left open for
        ' whatever markup follows this literal.
        literal.SetStaticString(10, vbCrLf & "                                    </td>" & vbCrLf & "                                    <td class=''>" & vbCrLf & "                                        ")
        AddHandler literal.DataBinding, AddressOf __DataBind__control29
        Return literal
    End Function

    ''' <summary>
    ''' Fills all ten bound slots, indices 0 to 9, from the row's DataItem. Slots that are left
    ''' unset render as nothing.
    ''' </summary>
    Public Sub __DataBind__control29(ByVal sender As Object, ByVal e As EventArgs)
        Dim container As RepeaterItem
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        container = CType(target.BindingContainer, RepeaterItem)
        target.SetDataBoundString(0, Convert.ToString(container.DataItem("Slno"), CultureInfo.CurrentCulture))
        ' Shortens long Procedure text: if it has more than 32 characters, the first 32 are kept
        ' and "...." is appended, so a 40-character name becomes 36 characters, while one of
        ' exactly 32 stays as is. IIf evaluates both branches, so Left runs on every row even when
        ' the text is short.
        target.SetDataBoundString(1, Convert.ToString(IIf(container.DataItem("Procedure").ToString().Length > 32, Left(container.DataItem("Procedure"), 32) & "....", container.DataItem("Procedure")), CultureInfo.CurrentCulture))
        ' FromDate and ToDate are formatted with the current culture, so the displayed date
        ' pattern follows the server's culture settings.
        target.SetDataBoundString(2, Convert.ToString(container.DataItem("FromDate"), CultureInfo.CurrentCulture))
        target.SetDataBoundString(3, Convert.ToString(container.DataItem("ToDate"), CultureInfo.CurrentCulture))
        target.SetDataBoundString(4, Convert.ToString(container.DataItem("Qty"), CultureInfo.CurrentCulture))
        target.SetDataBoundString(5, Convert.ToString(container.DataItem("Doctor"), CultureInfo.CurrentCulture))
        target.SetDataBoundString(6, Convert.ToString(container.DataItem("Equipment"), CultureInfo.CurrentCulture))
        ' When Hrly equals "N" the cell stays empty. Any other value, including "Y" or an empty
        ' string, shows the green check image titled Hourly. The comparison is late-bound, because
        ' DataItem returns Object.
        target.SetDataBoundString(7, Convert.ToString(IIf(container.DataItem("Hrly") = "N", "", "<img src='../Img/ConfirmGreen.png' alt='' title='Hourly' class='' style='padding: 0px;cursor: pointer;'>"), CultureInfo.CurrentCulture))
        ' Uses the same pattern as the hourly icon: PatInsured "N" gives an empty cell, and any
        ' other value shows the umbrella image titled Insured.
        target.SetDataBoundString(8, Convert.ToString(IIf(container.DataItem("PatInsured") = "N", "", "<img src='../Img/Umbrella.png' alt='' title='Insured' class='' style='padding: 0px;cursor: pointer;'>"), CultureInfo.CurrentCulture))
        ' The inner IIf turns a DBNull pk into an empty string before the comparison, so a null or
        ' empty pk leaves the cell blank. A pk such as "12" renders the label "Pk.", not the key
        ' itself.
        target.SetDataBoundString(9, Convert.ToString(IIf(IIf(Not IsDBNull(container.DataItem("pk")), container.DataItem("pk"), "") = "", "", "Pk."), CultureInfo.CurrentCulture))
    End Sub

    ''' <summary>
    ''' Builds the edit button for the row. Clicking it posts back, and because it sits inside a
    ''' RepeaterItem its command bubbles up to the Repeater's ItemCommand event with CommandName
    ''' "EditRow".
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control30() As ImageButton
        Dim button As ImageButton = New ImageButton()
        button.TemplateControl = Me
        ' Applies the page theme's stylesheet skin for ImageButton before the explicit properties
        ' below, so the values set here override the skin.
        button.ApplyStyleSheetSkin(Me)
        button.ImageUrl = "../Img/Edit.png"
        CType(button, IAttributeAccessor).SetAttribute("Style", "padding: 1px")
        ' ItemCommand handlers have to match this exact string to tell an edit click apart from
        ' other commands on the same row.
        button.CommandName = "EditRow"
        ' Two CSS classes are assigned, NewButton and NonPreOutletEditable, and page styles or
        ' scripts can select the button by either one.
        button.CssClass = "NewButton NonPreOutletEditable"
        ' Within each row the button has the fixed ID imgEdit, and the naming container makes its
        ' rendered client ID unique per row.
        button.ID = "imgEdit"
        button.ToolTip = "Edit Item"
        AddHandler button.DataBinding, AddressOf __DataBinding__control30
        Return button
    End Function
End Class
End Namespace
