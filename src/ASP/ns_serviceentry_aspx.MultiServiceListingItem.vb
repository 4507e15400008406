' Builds the controls for one item row of a Repeater listing service entries, plus two bold total
' labels. Each __BuildControl__ function creates a control, sets its ID and fixed attributes, and
' attaches a DataBinding handler. That handler casts the sender, takes its RepeaterItem from
' BindingContainer and copies a named column of the row's DataItem into the control.
' __BuildControl__control172 then adds the pieces to the template container in markup order, with
' literal HTML between them. The row's values end up in three places: hidden inputs that go back
' with a postback, the cells of one long literal, and the edit button's CommandArgument.
Imports System.Globalization
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP
Partial Public Class ns_serviceentry_aspx
    Inherits Global.NS_ServiceEntry

    ''' <summary>
    ''' Builds the hdnFinYear hidden input; the FinYear value is filled in later, when the row is
    ''' data bound.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control176() As HtmlInputHidden
        Dim result As HtmlInputHidden
        Dim hiddenField As HtmlInputHidden = New HtmlInputHidden()
        hiddenField.TemplateControl = Me
        ' The type attribute is written directly into the attribute bag, so it is rendered as
        ' given.
        CType(hiddenField, IAttributeAccessor).SetAttribute("type", "hidden")
        hiddenField.ID = "hdnFinYear"
        AddHandler hiddenField.DataBinding, AddressOf Me.__DataBinding__control176
        result = hiddenField
        Return result
    End Function

    ''' <summary>
    ''' Runs once per RepeaterItem during DataBind. BindingContainer is the RepeaterItem the
    ''' template was instantiated into, so the cast fails if this control is hosted anywhere else.
    ''' Convert.ToString turns DBNull or Nothing into an empty string, so a missing FinYear posts
    ''' back as an empty value rather than raising an error.
    ''' </summary>
    Public Sub __DataBinding__control176(ByVal sender As Object, ByVal e As EventArgs)
        Dim Container As RepeaterItem
        Dim hiddenField As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Container = CType(hiddenField.BindingContainer, RepeaterItem)
        hiddenField.Value = Convert.ToString(Container.DataItem("FinYear"), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control177() As HtmlInputHidden
        Dim result As HtmlInputHidden
        Dim hiddenField As HtmlInputHidden = New HtmlInputHidden()
        hiddenField.TemplateControl = Me
        CType(hiddenField, IAttributeAccessor).SetAttribute("type", "hidden")
        hiddenField.ID = "hdnSerialNo"
        AddHandler hiddenField.DataBinding, AddressOf Me.__DataBinding__control177
        result = hiddenField
        Return result
    End Function

    ''' <summary>
    ''' hdnSerialNo is filled from the ServiceNo column; the row's own serial number, ServcSlno,
    ''' goes into hdnServcSlno further down.
    ''' </summary>
    Public Sub __DataBinding__control177(ByVal sender As Object, ByVal e As EventArgs)
        Dim Container As RepeaterItem
        Dim hiddenField As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Container = CType(hiddenField.BindingContainer, RepeaterItem)
        hiddenField.Value = Convert.ToString(Container.DataItem("ServiceNo"), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control178() As HtmlInputHidden
        Dim result As HtmlInputHidden
        Dim hiddenField As HtmlInputHidden = New HtmlInputHidden()
        hiddenField.TemplateControl = Me
        CType(hiddenField, IAttributeAccessor).SetAttribute("type", "hidden")
        hiddenField.ID = "hdnPtPresentOutlet"
        AddHandler hiddenField.DataBinding, AddressOf Me.__DataBinding__control178
        result = hiddenField
        Return result
    End Function

    Public Sub __DataBinding__control178(ByVal sender As Object, ByVal e As EventArgs)
        Dim Container As RepeaterItem
        Dim hiddenField As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Container = CType(hiddenField.BindingContainer, RepeaterItem)
        ' The PtPresentOutlet column goes in as its current-culture string form, with no
        ' formatting.
        hiddenField.Value = Convert.ToString(Container.DataItem("PtPresentOutlet"), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control179() As HtmlInputHidden
        Dim result As HtmlInputHidden
        Dim hiddenField As HtmlInputHidden = New HtmlInputHidden()
        hiddenField.TemplateControl = Me
        CType(hiddenField, IAttributeAccessor).SetAttribute("type", "hidden")
        hiddenField.ID = "hdnOuCode"
        AddHandler hiddenField.DataBinding, AddressOf Me.__DataBinding__control179
        result = hiddenField
        Return result
    End Function

    Public Sub __DataBinding__control179(ByVal sender As Object, ByVal e As EventArgs)
        Dim Container As RepeaterItem
        Dim hiddenField As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Container = CType(hiddenField.BindingContainer, RepeaterItem)
        hiddenField.Value = Convert.ToString(Container.DataItem("OuCode"), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control180() As HtmlInputHidden
        Dim result As HtmlInputHidden
        Dim hiddenField As HtmlInputHidden = New HtmlInputHidden()
        hiddenField.TemplateControl = Me
        CType(hiddenField, IAttributeAccessor).SetAttribute("type", "hidden")
        hiddenField.ID = "hdnOutletName"
        AddHandler hiddenField.DataBinding, AddressOf Me.__DataBinding__control180
        result = hiddenField
        Return result
    End Function

    Public Sub __DataBinding__control180(ByVal sender As Object, ByVal e As EventArgs)
        Dim Container As RepeaterItem
        Dim hiddenField As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Container = CType(hiddenField.BindingContainer, RepeaterItem)
        hiddenField.Value = Convert.ToString(Container.DataItem("OutletName"), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control181() As HtmlInputHidden
        Dim result As HtmlInputHidden
        Dim hiddenField As HtmlInputHidden = New HtmlInputHidden()
        hiddenField.TemplateControl = Me
        CType(hiddenField, IAttributeAccessor).SetAttribute("type", "hidden")
        hiddenField.ID = "hdnServcSlno"
        AddHandler hiddenField.DataBinding, AddressOf Me.__DataBinding__control181
        result = hiddenField
        Return result
    End Function

    ''' <summary>
    ''' ServcSlno is the same value the edit button sends as its CommandArgument, so the hidden
    ''' field and the command both identify the row.
    ''' </summary>
    Public Sub __DataBinding__control181(ByVal sender As Object, ByVal e As EventArgs)
        Dim Container As RepeaterItem
        Dim hiddenField As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Container = CType(hiddenField.BindingContainer, RepeaterItem)
        hiddenField.Value = Convert.ToString(Container.DataItem("ServcSlno"), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control182() As HtmlInputHidden
        Dim result As HtmlInputHidden
        Dim hiddenField As HtmlInputHidden = New HtmlInputHidden()
        hiddenField.TemplateControl = Me
        CType(hiddenField, IAttributeAccessor).SetAttribute("type", "hidden")
        hiddenField.ID = "hdnServAmt"
        AddHandler hiddenField.DataBinding, AddressOf Me.__DataBinding__control182
        result = hiddenField
        Return result
    End Function

    Public Sub __DataBinding__control182(ByVal sender As Object, ByVal e As EventArgs)
        Dim Container As RepeaterItem
        Dim hiddenField As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Container = CType(hiddenField.BindingContainer, RepeaterItem)
        ' The hidden ServAmt keeps the raw column text, unlike the visible amount cell, which is
        ' formatted to decimalCount places.
        hiddenField.Value = Convert.ToString(Container.DataItem("ServAmt"), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control183() As HtmlInputHidden
        Dim result As HtmlInputHidden
        Dim hiddenField As HtmlInputHidden = New HtmlInputHidden()
        hiddenField.TemplateControl = Me
        CType(hiddenField, IAttributeAccessor).SetAttribute("type", "hidden")
        hiddenField.ID = "hdnServtax"
        AddHandler hiddenField.DataBinding, AddressOf Me.__DataBinding__control183
        result = hiddenField
        Return result
    End Function

    ''' <summary>
    ''' hdnServtax is filled from the Tottax column, the same value shown, formatted, in the tax
    ''' cell.
    ''' </summary>
    Public Sub __DataBinding__control183(ByVal sender As Object, ByVal e As EventArgs)
        Dim Container As RepeaterItem
        Dim hiddenField As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Container = CType(hiddenField.BindingContainer, RepeaterItem)
        hiddenField.Value = Convert.ToString(Container.DataItem("Tottax"), CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Builds the literal that renders most of the row's table cells, from the service date through
    ''' to the opening of the last cell.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control184() As DataBoundLiteralControl
        Dim result As DataBoundLiteralControl
        ' Holds 15 static fragments and 14 bound slots, rendered alternately: static 0, bound 0,
        ' static 1, … bound 13, static 14. Each bound index therefore falls between static
        ' fragment n and n+1, so adding a cell means shifting both sets of indexes.
        Dim rowLiteral As DataBoundLiteralControl = New DataBoundLiteralControl(15, 14)
        rowLiteral.TemplateControl = Me
        rowLiteral.SetStaticString(0, vbCrLf & "                                        ")
        rowLiteral.SetStaticString(1, vbCrLf & "                                    </td>" & vbCrLf & "                                    <td class=''>" & vbCrLf & "                                        ")
        rowLiteral.SetStaticString(2, vbCrLf & "                                    </td>" & vbCrLf & "                                    <td class='' style=""white-space: normal;"">" & vbCrLf & "                                        ")
        rowLiteral.SetStaticString(3, vbCrLf & "                                    </td>" & vbCrLf & "                                    <td class=''>" & vbCrLf & "                                        ")
        rowLiteral.SetStaticString(4, vbCrLf & "                                    </td>" & vbCrLf & "                                    <td class='' style=""text-align: right;"">" & vbCrLf & "                                        ")
        rowLiteral.SetStaticString(5, vbCrLf & "                                    </td>" & vbCrLf & "                                    <td class='' style=""text-align: right;"">" & vbCrLf & "                                        ")
        rowLiteral.SetStaticString(6, vbCrLf & "                                    </td>" & vbCrLf & "                                    <td class='' style=""text-align: right;"">" & vbCrLf & "                                        ")
        rowLiteral.SetStaticString(7, vbCrLf & "                                    </td>" & vbCrLf & "                                    <td class='' style=""text-align: right; padding-right: 5px;"">" & vbCrLf & "                                        ")
        ' This fragment ends inside an open style attribute; bound slot 8 supplies the style of
        ' the tax cell, and fragment 9 closes the quote.
        rowLiteral.SetStaticString(8, vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style='")
        rowLiteral.SetStaticString(9, "'>" & vbCrLf & "                                        ")
        ' Ends inside the insurance icon's style attribute; bound slot 10 either hides the icon or
        ' leaves the style empty.
        rowLiteral.SetStaticString(10, vbCrLf & "                                    </td>" & vbCrLf & "                                    <td class='' style=""white-space: normal;"">" & vbCrLf & "                                        <img src=""../img/Insurance.png"" alt="""" id=""imgins"" title=""Insured"" style='")
        rowLiteral.SetStaticString(11, "' />" & vbCrLf & "                                    </td>" & vbCrLf & "                                    <td class='' style=""padding-left: 10px"">" & vbCrLf & "                                        ")
        rowLiteral.SetStaticString(12, vbCrLf & "                                    </td>" & vbCrLf & "                                    <td class=''>" & vbCrLf & "                                        ")
        ' Ends inside the last cell's title attribute, which bound slot 13 fills; fragment 14 then
        ' leaves that cell open so the edit button is placed inside it.
        rowLiteral.SetStaticString(13, vbCrLf & "                                    </td>" & vbCrLf & "                                    <td class='' title='")
        rowLiteral.SetStaticString(14, "'>" & vbCrLf & "                                        ")
        AddHandler rowLiteral.DataBinding, AddressOf Me.__DataBind__control184
        result = rowLiteral
        Return result
    End Function

    ''' <summary>
    ''' Fills the 14 bound slots from the current row. Text columns are HTML-encoded. Numeric
    ''' columns are not: DBNull becomes 0, then the value goes through CDbl and FormatNumber with
    ''' decimalCount places. For example, ServRate 1234.5 with decimalCount 2 gives "1234.50", and
    ''' DBNull gives "0.00".
    ''' </summary>
    Public Sub __DataBind__control184(ByVal sender As Object, ByVal e As EventArgs)
        Dim Container As RepeaterItem
        Dim rowLiteral As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        Container = CType(rowLiteral.BindingContainer, RepeaterItem)
        ' Slot 0 has no cell tag of its own; it continues the left-aligned cell that already holds
        ' the hidden inputs.
        rowLiteral.SetDataBoundString(0, HttpUtility.HtmlEncode(Convert.ToString(Container.DataItem("ServiceDate"), CultureInfo.CurrentCulture)))
        rowLiteral.SetDataBoundString(1, HttpUtility.HtmlEncode(Convert.ToString(Container.DataItem("ServiceNo"), CultureInfo.CurrentCulture)))
        rowLiteral.SetDataBoundString(2, HttpUtility.HtmlEncode(Convert.ToString(Container.DataItem("ProDesc"), CultureInfo.CurrentCulture)))
        rowLiteral.SetDataBoundString(3, HttpUtility.HtmlEncode(Convert.ToString(Container.DataItem("DocName"), CultureInfo.CurrentCulture)))
        rowLiteral.SetDataBoundString(4, HttpUtility.HtmlEncode(Convert.ToString(Container.DataItem("ServQty"), CultureInfo.CurrentCulture)))
        ' TriState.False turns off digit grouping, so 1234.5 renders as "1234.50" rather than with
        ' a thousands separator; the other two options use the regional defaults.
        rowLiteral.SetDataBoundString(5, Convert.ToString(FormatNumber(CDbl(If(IsDBNull(Container.DataItem("ServRate")), 0, Container.DataItem("ServRate"))), Convert.ToInt32(decimalCount), TriState.UseDefault, TriState.UseDefault, TriState.False), CultureInfo.CurrentCulture))
        rowLiteral.SetDataBoundString(6, Convert.ToString(FormatNumber(CDbl(If(IsDBNull(Container.DataItem("SVN_DISAMT")), 0, Container.DataItem("SVN_DISAMT"))), Convert.ToInt32(decimalCount), TriState.UseDefault, TriState.UseDefault, TriState.False), CultureInfo.CurrentCulture))
        rowLiteral.SetDataBoundString(7, Convert.ToString(FormatNumber(CDbl(If(IsDBNull(Container.DataItem("ServAmt")), 0, Container.DataItem("ServAmt"))), Convert.ToInt32(decimalCount), TriState.UseDefault, TriState.UseDefault, TriState.False), CultureInfo.CurrentCulture))
        ' hidMhcGst is a page-level value, so "N" hides the tax cell in every row. Any other value
        ' right-aligns it.
        rowLiteral.SetDataBoundString(8, Convert.ToString(IIf(hidMhcGst.Value = "N", "Display:none", "text-align: right;"), CultureInfo.CurrentCulture))
        rowLiteral.SetDataBoundString(9, Convert.ToString(FormatNumber(CDbl(If(IsDBNull(Container.DataItem("Tottax")), 0, Container.DataItem("Tottax"))), Convert.ToInt32(decimalCount), TriState.UseDefault, TriState.UseDefault, TriState.False), CultureInfo.CurrentCulture))
        ' A scheme value of "N" hides the insurance icon; any other value leaves the style empty,
        ' so the icon shows.
        rowLiteral.SetDataBoundString(10, Convert.ToString(IIf(Container.DataItem("scheme") = "N", "display:none;", ""), CultureInfo.CurrentCulture))
        ' Emits raw image markup without encoding. A status of "C" shows the cancelled icon, and
        ' every other status shows the active icon.
        rowLiteral.SetDataBoundString(11, Convert.ToString(IIf(Container.DataItem("ServcStatus") = "C", "<img src='../Img/delete.png' title='Cancelled' />", "<img src='../img/ConfirmGreen.png' title='Active' />"), CultureInfo.CurrentCulture))
        ' UserName is converted with ToString() before encoding, so a DBNull user name renders as
        ' an empty cell.
        rowLiteral.SetDataBoundString(12, HttpUtility.HtmlEncode(Convert.ToString(Container.DataItem("UserName").ToString(), CultureInfo.CurrentCulture)))
        ' Any non-null restaurant serial puts a tooltip on the last cell. A null serial leaves the
        ' title empty.
        rowLiteral.SetDataBoundString(13, Convert.ToString(IIf(Not IsDBNull(Container.DataItem("SVC_RESTAURANTSERIALNO")), "Service from restaurant", ""), CultureInfo.CurrentCulture))
    End Sub

    ''' <summary>
    ''' Builds the edit ImageButton for the row. Clicking it bubbles a command named EditVisit up to
    ''' the Repeater's ItemCommand event.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control185() As ImageButton
        Dim result As ImageButton
        Dim editButton As ImageButton = New ImageButton()
        editButton.TemplateControl = Me
        editButton.ApplyStyleSheetSkin(Me)
        editButton.ImageUrl = "../Img/Edit.png"
        CType(editButton, IAttributeAccessor).SetAttribute("Style", "padding: 1px")
        ' ItemCommand handlers tell this button apart from other commands in the row by the name
        ' EditVisit.
        editButton.CommandName = "EditVisit"
        editButton.CssClass = "NewButton"
        editButton.ID = "imgEdit"
        editButton.ToolTip = "Edit Item"
        AddHandler editButton.DataBinding, AddressOf Me.__DataBinding__control185
        result = editButton
        Return result
    End Function

    ''' <summary>
    ''' Binds the edit button to its row: sets the argument the command carries and decides whether
    ''' the button shows at all.
    ''' </summary>
    Public Sub __DataBinding__control185(ByVal sender As Object, ByVal e As EventArgs)
        Dim Container As RepeaterItem
        Dim editButton As ImageButton = CType(sender, ImageButton)
        Container = CType(editButton.BindingContainer, RepeaterItem)
        ' The row's ServcSlno travels as the command argument, so the ItemCommand handler can tell
        ' which service entry was clicked.
        editButton.CommandArgument = Convert.ToString(Container.DataItem("ServcSlno"), CultureInfo.CurrentCulture)
        ' Hides the button when the status is "C" or the restaurant serial has any text. CBool
        ' then turns the chosen "false" or "true" string into a Boolean. For example, status "A"
        ' with a DBNull serial gives "" from ToString(), so the button stays visible; status "C"
        ' hides it whatever the serial holds.
        editButton.Visible = CBool(IIf(Container.DataItem("ServcStatus") = "C" Or Not Container.DataItem("SVC_RESTAURANTSERIALNO").ToString() = "", "false", "true"))
    End Sub

    ''' <summary>
    ''' Fills the Repeater item container __ctrl with one row's controls. The order of the
    ''' AddParsedSubObject calls is the order of the rendered HTML. Moving a call breaks the cell
    ''' structure, because the literal fragments open and close td tags around the controls.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Sub __BuildControl__control172(ByVal __ctrl As Control)
        Dim rowStart As DataBoundLiteralControl = Me.__BuildControl__control173()
        Dim servAmtField, servTaxField As HtmlInputHidden
        Dim rowLiteral As DataBoundLiteralControl
        Dim editButton As ImageButton
        Dim firstLabel, secondLabel As Label
        Dim finYearField, serialNoField, presentOutletField, ouCodeField, outletNameField, servcSlnoField As HtmlInputHidden
        ' Children are added through IParserAccessor, the same route the page parser uses, rather
        ' than through Controls.Add.
        Dim parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        parser.AddParsedSubObject(rowStart)
        firstLabel = Me.__BuildControl__control174()
        parser.AddParsedSubObject(firstLabel)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        secondLabel = Me.__BuildControl__control175()
        parser.AddParsedSubObject(secondLabel)
        ' Closes the cell holding the two labels and opens the left-aligned cell, which receives
        ' every hidden input and then the service date from bound slot 0.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                    <td class='' style=""text-align: left;"">" & vbCrLf & "                                        "))
        finYearField = Me.__BuildControl__control176()
        parser.AddParsedSubObject(finYearField)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        serialNoField = Me.__BuildControl__control177()
        parser.AddParsedSubObject(serialNoField)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        presentOutletField = Me.__BuildControl__control178()
        parser.AddParsedSubObject(presentOutletField)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        ouCodeField = Me.__BuildControl__control179()
        parser.AddParsedSubObject(ouCodeField)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        outletNameField = Me.__BuildControl__control180()
        parser.AddParsedSubObject(outletNameField)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        servcSlnoField = Me.__BuildControl__control181()
        parser.AddParsedSubObject(servcSlnoField)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        servAmtField = Me.__BuildControl__control182()
        parser.AddParsedSubObject(servAmtField)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        servTaxField = Me.__BuildControl__control183()
        parser.AddParsedSubObject(servTaxField)
        ' No separator is added after the last hidden input, because the row literal's first
        ' static fragment supplies that whitespace itself.
        rowLiteral = Me.__BuildControl__control184()
        parser.AddParsedSubObject(rowLiteral)
        editButton = Me.__BuildControl__control185()
        parser.AddParsedSubObject(editButton)
        ' Closes the final cell, which holds the edit button, and ends the table row.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                </tr>" & vbCrLf & "                            "))
    End Sub

    ''' <summary>
    ''' Builds lblTotalAmt, the right-aligned bold label for the amount total. It has no DataBinding
    ''' handler, so its Text is not set in this code.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control187() As Label
        Dim result As Label
        Dim totalLabel As Label = New Label()
        totalLabel.TemplateControl = Me
        totalLabel.ApplyStyleSheetSkin(Me)
        totalLabel.ID = "lblTotalAmt"
        CType(totalLabel, IAttributeAccessor).SetAttribute("Style", "width: 93%; font-size: 12px; font-weight: bold;" & vbCrLf & "                                            text-align: right;")
        result = totalLabel
        Return result
    End Function

    ''' <summary>
    ''' Builds lblTotalTaxAmt with the same style as the amount total. It also has no binding
    ''' handler, so its Text is not set in this code.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control188() As Label
        Dim result As Label
        Dim totalLabel As Label = New Label()
        totalLabel.TemplateControl = Me
        totalLabel.ApplyStyleSheetSkin(Me)
        totalLabel.ID = "lblTotalTaxAmt"
        CType(totalLabel, IAttributeAccessor).SetAttribute("Style", "width: 93%; font-size: 12px; font-weight: bold;" & vbCrLf & "                                            text-align: right;")
        result = totalLabel
        Return result
    End Function

End Class
End Namespace
