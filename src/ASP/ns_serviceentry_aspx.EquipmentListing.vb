Option Explicit On

Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP
Partial Public Class ns_serviceentry_aspx
    Inherits Global.NS_ServiceEntry

    ''' <summary>
    ''' Builds the hidden input that carries each row's ServiceNo value to the client. The builder
    ''' only creates and configures the control. Its value is filled in later, when the repeater
    ''' item is data-bound and the DataBinding handler attached below runs.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control161() As HtmlInputHidden
        Dim hidden As HtmlInputHidden = New HtmlInputHidden()
        ' Tying the control to this page as its template control lets it resolve paths and names
        ' against the page, not against the repeater item it is placed in.
        hidden.TemplateControl = Me
        ' Writes type="hidden" into the tag's attribute collection, so it renders exactly as the
        ' markup declared it.
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hdnSerialNo"
        ' The handler runs once per repeater item, when that item is data-bound. The value
        ' therefore reflects the current row and not the page as a whole.
        AddHandler hidden.DataBinding, AddressOf Me.__DataBinding__control161
        Return hidden
    End Function

    ''' <summary>
    ''' Called through DataBinding for each item, so sender is the hidden input built for that item
    ''' alone.
    ''' </summary>
    Public Sub __DataBinding__control161(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        ' BindingContainer is the RepeaterItem holding this control, and its DataItem is the row
        ' being bound. The cast assumes the control only ever sits inside a repeater item
        ' template.
        Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        ' The hidden field is named hdnSerialNo but receives the ServiceNo column.
        ' Convert.ToString turns a DBNull column into an empty string, so a null value gives an
        ' empty hidden value rather than an error.
        target.Value = System.Convert.ToString(Container.DataItem("ServiceNo"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Same pattern as the ServiceNo field. This one carries the PtPresentOutlet column for the
    ''' row.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control162() As HtmlInputHidden
        Dim hidden As HtmlInputHidden = New HtmlInputHidden()
        hidden.TemplateControl = Me
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hdnPtPresentOutlet"
        AddHandler hidden.DataBinding, AddressOf Me.__DataBinding__control162
        Return hidden
    End Function

    Public Sub __DataBinding__control162(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        target.Value = System.Convert.ToString(Container.DataItem("PtPresentOutlet"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Hidden field for the row's OuCode column, filled per item at data-binding time.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control163() As HtmlInputHidden
        Dim hidden As HtmlInputHidden = New HtmlInputHidden()
        hidden.TemplateControl = Me
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hdnOuCode"
        AddHandler hidden.DataBinding, AddressOf Me.__DataBinding__control163
        Return hidden
    End Function

    Public Sub __DataBinding__control163(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        target.Value = System.Convert.ToString(Container.DataItem("OuCode"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Hidden field for the row's OutletName column, filled per item at data-binding time.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control164() As HtmlInputHidden
        Dim hidden As HtmlInputHidden = New HtmlInputHidden()
        hidden.TemplateControl = Me
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hdnOutletName"
        AddHandler hidden.DataBinding, AddressOf Me.__DataBinding__control164
        Return hidden
    End Function

    Public Sub __DataBinding__control164(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        target.Value = System.Convert.ToString(Container.DataItem("OutletName"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Hidden field for ServcSlno, the same value the edit button later receives as its
    ''' CommandArgument.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control165() As HtmlInputHidden
        Dim hidden As HtmlInputHidden = New HtmlInputHidden()
        hidden.TemplateControl = Me
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hdnServcSlno"
        AddHandler hidden.DataBinding, AddressOf Me.__DataBinding__control165
        Return hidden
    End Function

    Public Sub __DataBinding__control165(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        target.Value = System.Convert.ToString(Container.DataItem("ServcSlno"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Builds the visible body of one row: every cell from the first value through to the opening
    ''' of the last cell. The edit button is added right after this literal, so it lands inside that
    ''' last cell.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control166() As DataBoundLiteralControl
        ' The control holds 13 static strings and 12 data-bound strings. It renders them
        ' interleaved: static 0, bound 0, static 1, bound 1, and so on, ending with static 12.
        ' Adding or removing a column means changing both counts and shifting every index below
        ' together.
        Dim literal As DataBoundLiteralControl = New DataBoundLiteralControl(13, 12)
        literal.TemplateControl = Me
        ' Static 0 only indents. Bound 0, RowSlno, follows it inside the first cell, which the
        ' item template has already opened.
        literal.SetStaticString(0, vbCrLf & "                                        ")
        literal.SetStaticString(1, vbCrLf & "                                    </td>" & vbCrLf & "                                    <td class=''>" & vbCrLf & "                                        ")
        literal.SetStaticString(2, vbCrLf & "                                    </td>" & vbCrLf & "                                    <td class=''>" & vbCrLf & "                                        ")
        literal.SetStaticString(3, vbCrLf & "                                    </td>" & vbCrLf & "                                    <td class=''>" & vbCrLf & "                                        ")
        literal.SetStaticString(4, vbCrLf & "                                    </td>" & vbCrLf & "                                    <td class=''>" & vbCrLf & "                                        ")
        ' Right-aligns the quantity cell that receives bound 5.
        literal.SetStaticString(5, vbCrLf & "                                    </td>" & vbCrLf & "                                    <td class=' ' style=""text-align: right;"">" & vbCrLf & "                                        ")
        ' The rate cell, which receives bound 6, is always rendered with display: none. The value
        ' is therefore present in the page but not shown.
        literal.SetStaticString(6, vbCrLf & "                                    </td>" & vbCrLf & "                                    <td class='' style=""text-align: right; display: none;"">" & vbCrLf & "                                        ")
        literal.SetStaticString(7, vbCrLf & "                                    </td>" & vbCrLf & "                                    <td class='' style=""text-align: right;"">" & vbCrLf & "                                        ")
        ' This string ends inside the insurance image's style attribute. Bound 8 is written
        ' straight into that attribute, and static 9 then closes it.
        literal.SetStaticString(8, vbCrLf & "                                    </td>" & vbCrLf & "                                    <td class=''>" & vbCrLf & "                                        <img src=""../img/Insurance.png"" alt="""" id=""img1"" title=""Insured"" style='")
        literal.SetStaticString(9, "' />" & vbCrLf & "                                    </td>" & vbCrLf & "                                    <td class=''>" & vbCrLf & "                                        ")
        literal.SetStaticString(10, vbCrLf & "                                    </td>" & vbCrLf & "                                    <td class=''>" & vbCrLf & "                                        ")
        ' Ends inside an open title attribute on the last cell. Bound 11 becomes the tooltip, and
        ' static 12 closes the attribute and the tag.
        literal.SetStaticString(11, vbCrLf & "                                    </td>" & vbCrLf & "                                    <td class='' title='")
        literal.SetStaticString(12, "'>" & vbCrLf & "                                        ")
        AddHandler literal.DataBinding, AddressOf Me.__DataBind__control166
        Return literal
    End Function

    ''' <summary>
    ''' Fills the 12 data-bound slots from the current row. Each index must match the static string
    ''' that precedes it in the builder above.
    ''' </summary>
    Public Sub __DataBind__control166(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        target.SetDataBoundString(0, System.Convert.ToString(Container.DataItem("RowSlno"), System.Globalization.CultureInfo.CurrentCulture))
        target.SetDataBoundString(1, System.Convert.ToString(Container.DataItem("ServiceDate"), System.Globalization.CultureInfo.CurrentCulture))
        target.SetDataBoundString(2, System.Convert.ToString(Container.DataItem("ServiceNo"), System.Globalization.CultureInfo.CurrentCulture))
        target.SetDataBoundString(3, System.Convert.ToString(Container.DataItem("ProDesc"), System.Globalization.CultureInfo.CurrentCulture))
        target.SetDataBoundString(4, System.Convert.ToString(Container.DataItem("DocName"), System.Globalization.CultureInfo.CurrentCulture))
        target.SetDataBoundString(5, System.Convert.ToString(Container.DataItem("ServQty"), System.Globalization.CultureInfo.CurrentCulture))
        target.SetDataBoundString(6, System.Convert.ToString(Container.DataItem("ServRate"), System.Globalization.CultureInfo.CurrentCulture))
        target.SetDataBoundString(7, System.Convert.ToString(Container.DataItem("ServAmt"), System.Globalization.CultureInfo.CurrentCulture))
        ' The comparison is against "N". For a row where scheme is "N", the img gets
        ' style='display:none;' and the insurance icon is hidden. Any other value leaves the style
        ' empty, so the icon shows.
        target.SetDataBoundString(8, System.Convert.ToString(IIf(Container.DataItem("scheme") = "N", "display:none;", ""), System.Globalization.CultureInfo.CurrentCulture))
        ' A ServcStatus of "C" renders a cancel image titled Cancel. Every other status renders
        ' the green Active image. The whole img tag is the bound value.
        target.SetDataBoundString(9, System.Convert.ToString(IIf(Container.DataItem("ServcStatus") = "C", "<img src='../Img/Clear.png' title='Cancel' />", "<img src='../img/ConfirmGreen.png' title='Active'  />"), System.Globalization.CultureInfo.CurrentCulture))
        ' ToString is called on the column before conversion, so the cell shows the user name as
        ' text.
        target.SetDataBoundString(10, System.Convert.ToString(Container.DataItem("UserName").ToString(), System.Globalization.CultureInfo.CurrentCulture))
        ' When SVC_RESTAURANTSERIALNO holds any non-null value, the last cell's tooltip reads
        ' "Service from restaurant". A DBNull gives an empty title.
        target.SetDataBoundString(11, System.Convert.ToString(IIf(Not IsDBNull(Container.DataItem("SVC_RESTAURANTSERIALNO")), "Service from restaurant", ""), System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    ''' <summary>
    ''' Builds the per-row edit button. Clicking it raises a repeater command named EditVisit,
    ''' carrying the row's service serial.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control167() As ImageButton
        Dim button As ImageButton = New ImageButton()
        button.TemplateControl = Me
        ' The stylesheet skin is applied before the explicit settings below, so ImageUrl, CssClass
        ' and ToolTip set here take precedence over the skin.
        button.ApplyStyleSheetSkin(Me)
        button.ImageUrl = "../Img/Edit.png"
        CType(button, IAttributeAccessor).SetAttribute("Style", "padding: 1px")
        ' The repeater's item-command handling has to match this exact CommandName to recognise an
        ' edit request.
        button.CommandName = "EditVisit"
        button.CssClass = "NewButton"
        button.ID = "imgEdit"
        button.ToolTip = "Edit Item"
        AddHandler button.DataBinding, AddressOf Me.__DataBinding__control167
        Return button
    End Function

    ''' <summary>
    ''' Runs per item, so each button carries its own row's ServcSlno and visibility.
    ''' </summary>
    Public Sub __DataBinding__control167(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As ImageButton = CType(sender, ImageButton)
        Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        target.CommandArgument = System.Convert.ToString(Container.DataItem("ServcSlno"), System.Globalization.CultureInfo.CurrentCulture)
        ' CBool parses the strings "false" and "true". A row with ServcStatus "C" therefore gets
        ' Visible = False, and no edit button is rendered for a cancelled service. Every other
        ' status shows the button.
        target.Visible = CBool(IIf(Container.DataItem("ServcStatus") = "C", "false", "true"))
    End Sub

    ''' <summary>
    ''' Item template builder, called once for each data row the repeater creates, with __ctrl being
    ''' that row's RepeaterItem. The order of AddParsedSubObject calls is the order in which the
    ''' row's HTML is written.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControl__control159(ByVal __ctrl As Control)
        Dim leadHidden, serialNoHidden, ptPresentOutletHidden, ouCodeHidden, outletNameHidden, servcSlnoHidden As HtmlInputHidden
        Dim rowLiteral As DataBoundLiteralControl
        Dim editButton As ImageButton
        ' AddParsedSubObject adds each piece to the item's children as if it had been parsed from
        ' markup. Literals and controls are simply appended in sequence.
        Dim parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        ' Opens the table row and its first cell. The hidden fields below all render inside this
        ' first cell, ahead of the visible row number.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                <tr class=""odd"">" & vbCrLf & "                                    <td class=''>" & vbCrLf & "                                        "))
        leadHidden = Me.__BuildControl__control160()
        parser.AddParsedSubObject(leadHidden)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        serialNoHidden = Me.__BuildControl__control161()
        parser.AddParsedSubObject(serialNoHidden)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        ptPresentOutletHidden = Me.__BuildControl__control162()
        parser.AddParsedSubObject(ptPresentOutletHidden)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        ouCodeHidden = Me.__BuildControl__control163()
        parser.AddParsedSubObject(ouCodeHidden)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        outletNameHidden = Me.__BuildControl__control164()
        parser.AddParsedSubObject(outletNameHidden)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        servcSlnoHidden = Me.__BuildControl__control165()
        parser.AddParsedSubObject(servcSlnoHidden)
        ' The row literal has to come after the hidden fields, since its first string continues
        ' the still-open first cell.
        rowLiteral = Me.__BuildControl__control166()
        parser.AddParsedSubObject(rowLiteral)
        ' The edit button goes after the literal, whose last static string leaves the final cell
        ' open, so the button renders inside that cell.
        editButton = Me.__BuildControl__control167()
        parser.AddParsedSubObject(editButton)
        ' Closes the last cell and the row that the opening literal and the row literal started.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                </tr>" & vbCrLf & "                            "))
    End Sub

    ''' <summary>
    ''' Builds the footer label that shows the total amount. It has no data-binding handler, so its
    ''' text has to be assigned from elsewhere on the page.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control169() As Label
        Dim totalLabel As Label = New Label()
        totalLabel.TemplateControl = Me
        ' The skin is applied first, so the ID and style set next are kept as written.
        totalLabel.ApplyStyleSheetSkin(Me)
        totalLabel.ID = "lblTotalAmt"
        CType(totalLabel, IAttributeAccessor).SetAttribute("Style", "width: 93%; font-size: 12px; font-weight: bold;" & vbCrLf & "                                            text-align: right;")
        Return totalLabel
    End Function

    ''' <summary>
    ''' Footer template builder. The total label sits between two blocks of static markup that are
    ''' read from the page's string resource by offset and length.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControl__control168(ByVal __ctrl As Control)
        Dim totalLabel As Label
        Dim parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        ' The offset and length select a slice of the page's embedded string resource. They must
        ' keep matching that resource's content for the footer markup to stay well formed.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(12107, 858, True))
        totalLabel = Me.__BuildControl__control169()
        parser.AddParsedSubObject(totalLabel)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(12965, 494, True))
    End Sub

    ''' <summary>
    ''' Creates the repeater and stores it in the page's RptrEquipServiceListing field before
    ''' returning, so page code can bind it and read its items.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlRptrEquipServiceListing() As Repeater
        Dim listing As Repeater = New Repeater()
        Me.RptrEquipServiceListing = listing
        ' Each CompiledTemplateBuilder calls its build method into every new container the
        ' repeater instantiates. Header, item and footer each get fresh controls per instance.
        listing.HeaderTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control158))
        listing.ItemTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control159))
        ' The footer template holds the total-amount label built above.
        listing.FooterTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control168))
        listing.ID = "RptrEquipServiceListing"
        Return listing
    End Function

    ''' <summary>
    ''' Wraps the repeater in a server-side div. The div is also stored in the page's
    ''' DivEquipServiceListing field, so page code can reach the container.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlDivEquipServiceListing() As HtmlGenericControl
        Dim div As HtmlGenericControl = New HtmlGenericControl("div")
        Me.DivEquipServiceListing = div
        div.TemplateControl = Me
        div.ID = "DivEquipServiceListing"
        ' The div is written with an inline display: none style. Nothing in this part changes that
        ' style, so the listing starts out hidden.
        CType(div, IAttributeAccessor).SetAttribute("style", "display: none;")
        Dim listing As Repeater
        Dim parser As IParserAccessor = CType(div, IParserAccessor)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
        ' The repeater is built and then added as the div's child, between two whitespace
        ' literals, so it renders inside the div.
        listing = Me.__BuildControlRptrEquipServiceListing()
        parser.AddParsedSubObject(listing)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
        Return div
    End Function

    ''' <summary>
    ''' Builds the header row of the service table. Only the Tax column header's style is decided at
    ''' data-binding time.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control171() As DataBoundLiteralControl
        ' There are two static strings around a single bound string. The first ends inside the Tax
        ' header's style attribute, and the second closes that attribute.
        Dim literal As DataBoundLiteralControl = New DataBoundLiteralControl(2, 1)
        literal.TemplateControl = Me
        literal.SetStaticString(0, vbCrLf &
            "                                <table id=""tabMultiServiceListing"" border='0' cellspacing='0' cellpadding='0' class='CommonTable '" & vbCrLf &
            "                                    style='padding: 0px; margin-top: 0px; width: 100%;'>" & vbCrLf &
            "                                    <thead>" & vbCrLf &
            "                                        <tr role='row'>" & vbCrLf &
            "                                            <th>" & vbCrLf &
            "                                                Sl#" & vbCrLf &
            "                                            </th>" & vbCrLf &
            "                                            <th>" & vbCrLf &
            "                                                Date" & vbCrLf &
            "                                            </th>" & vbCrLf &
            "                                            <th>" & vbCrLf &
            "                                                Service#" & vbCrLf &
            "                                            </th>" & vbCrLf &
            "                                            <th>" & vbCrLf &
            "                                                Procedure" & vbCrLf &
            "                                            </th>" & vbCrLf &
            "                                            <th>" & vbCrLf &
            "                                                Doctor" & vbCrLf &
            "                                            </th>" & vbCrLf &
            "                                            <th style=""text-align: right;"">" & vbCrLf &
            "                                                Unit" & vbCrLf &
            "                                            </th>" & vbCrLf &
            "                                            <th style=""text-align: right;"">" & vbCrLf &
            "                                                Rate" & vbCrLf &
            "                                            </th>" & vbCrLf &
            "                                            <th style=""text-align: right;"">" & vbCrLf &
            "                                                Discount" & vbCrLf &
            "                                            </th>" & vbCrLf &
            "                                            <th style=""text-align: right; padding-right: 5px;"">" & vbCrLf &
            "                                                Amount" & vbCrLf &
            "                                            </th>" & vbCrLf &
            "                                            <th style='")
        literal.SetStaticString(1, "'>" & vbCrLf &
            "                                                Tax" & vbCrLf &
            "                                            </th>" & vbCrLf &
            "                                            <th>" & vbCrLf &
            "                                                Info" & vbCrLf &
            "                                            </th>" & vbCrLf &
            "                                            <th>" & vbCrLf &
            "                                                Status" & vbCrLf &
            "                                            </th>" & vbCrLf &
            "                                            <th>" & vbCrLf &
            "                                                Entered User" & vbCrLf &
            "                                            </th>" & vbCrLf &
            "                                            <th>" & vbCrLf &
            "                                            </th>" & vbCrLf &
            "                                        </tr>" & vbCrLf &
            "                                    </thead>" & vbCrLf &
            "                            ")
        ' Because the style is set during data binding, hidMhcGst must already hold its value when
        ' the repeater is bound.
        AddHandler literal.DataBinding, AddressOf Me.__DataBind__control171
        Return literal
    End Function

    ''' <summary>
    ''' Runs when the header item binds. It reads the page's hidMhcGst field rather than any row
    ''' data.
    ''' </summary>
    Public Sub __DataBind__control171(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        ' A hidMhcGst value of "N" renders the Tax header with "Display:none". Any other value
        ' right-aligns it.
        target.SetDataBoundString(0, System.Convert.ToString(IIf(hidMhcGst.Value = "N", "Display:none", "text-align: right;"), System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    ''' <summary>
    ''' Header template builder. The whole header, from the table's opening tag through thead, is
    ''' the single literal built above.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControl__control170(ByVal __ctrl As Control)
        Dim headerLiteral As DataBoundLiteralControl = Me.__BuildControl__control171()
        Dim parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        parser.AddParsedSubObject(headerLiteral)
    End Sub

    ''' <summary>
    ''' Builds the opening of a row whose CSS classes depend on the row's data.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control173() As DataBoundLiteralControl
        ' Two static strings wrap one bound string, so the bound value ends up as the tr element's
        ' class attribute.
        Dim literal As DataBoundLiteralControl = New DataBoundLiteralControl(2, 1)
        literal.TemplateControl = Me
        literal.SetStaticString(0, vbCrLf & "                                <tr class='")
        literal.SetStaticString(1, "'>" & vbCrLf & "                                    <td class=''>" & vbCrLf & "                                                                                " & vbCrLf & "                                        ")
        AddHandler literal.DataBinding, AddressOf Me.__DataBind__control173
        Return literal
    End Function

    ''' <summary>
    ''' Runs per item when the repeater item binds, and picks that row's class list.
    ''' </summary>
    Public Sub __DataBind__control173(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        ' For example, scheme "Y" with SVC_RESTAURANTSERIALNO "17" gives "clsbody odd clsInsured
        ' clsDiet", while scheme "N" with a null serial gives "clsbody odd clsNonInsured".
        ' DBNull.ToString returns an empty string, so a null serial adds no clsDiet.
        target.SetDataBoundString(0, System.Convert.ToString(IIf(Container.DataItem("scheme") = "N", "clsbody odd clsNonInsured", "clsbody odd clsInsured") + IIf(Container.DataItem("SVC_RESTAURANTSERIALNO").ToString() <> "", " clsDiet", ""), System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    ''' <summary>
    ''' Builds a label with class ServiceOnly that shows the row's stored Rowslno value.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control174() As Label
        Dim rowLabel As Label = New Label()
        rowLabel.TemplateControl = Me
        rowLabel.ApplyStyleSheetSkin(Me)
        rowLabel.ID = "lblRowslno"
        ' The class is written as a plain attribute, not through CssClass, so it appears on the
        ' rendered span exactly as given.
        CType(rowLabel, IAttributeAccessor).SetAttribute("class", "ServiceOnly")
        AddHandler rowLabel.DataBinding, AddressOf Me.__DataBinding__control174
        Return rowLabel
    End Function

    ''' <summary>
    ''' The column name here is spelled "Rowslno", while the row literal earlier reads "RowSlno".
    ''' Both are looked up by name in the bound row.
    ''' </summary>
    Public Sub __DataBinding__control174(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As Label = CType(sender, Label)
        Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        target.Text = System.Convert.ToString(Container.DataItem("Rowslno"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Builds a label with class FullService that shows a position counter instead of a stored
    ''' value.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control175() As Label
        Dim indexLabel As Label = New Label()
        indexLabel.TemplateControl = Me
        indexLabel.ApplyStyleSheetSkin(Me)
        indexLabel.ID = "lblItemindex"
        CType(indexLabel, IAttributeAccessor).SetAttribute("class", "FullService")
        AddHandler indexLabel.DataBinding, AddressOf Me.__DataBinding__control175
        Return indexLabel
    End Function

    ''' <summary>
    ''' Runs per item. The number depends only on the item's position, not on its data.
    ''' </summary>
    Public Sub __DataBinding__control175(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As Label = CType(sender, Label)
        Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        ' ItemIndex starts at zero, so the first row shows 1, the second shows 2, and so on. The
        ' numbering follows the order of the bound data.
        target.Text = System.Convert.ToString(Container.ItemIndex + 1, System.Globalization.CultureInfo.CurrentCulture)
    End Sub
End Class
End Namespace
