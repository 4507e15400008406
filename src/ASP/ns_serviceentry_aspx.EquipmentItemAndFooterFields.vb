' Assembles ASP.NET controls for a repeater-row template and for a separate group of entry inputs
' and buttons on this page. The row builder appends literal table markup and child controls to a
' container in a fixed order, producing one <tr> with two cells. Each other builder creates and
' configures a single control and returns it, leaving its placement to the caller. During data
' binding, the two per-row handlers read the row's ItemSlno field and copy it into an
' ImageButton's CommandArgument, so a command raised from a row carries that row's key. The entry
' builders set IDs, CSS classes, initial values and client-side handlers but attach no data
' binding.
Imports System.Globalization
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP
    Partial Public Class ns_serviceentry_aspx
        Inherits Global.NS_ServiceEntry

        ''' <summary>
        ''' Runs while the row is data-bound. DataItem is set only during binding, which is why the
        ''' key is copied into CommandArgument here; the argument then survives postbacks without
        ''' the data source.
        ''' </summary>
        Public Sub __DataBinding__control30(sender As Object, e As EventArgs)
            Dim container As RepeaterItem
            ' The sender must be an ImageButton whose BindingContainer is the RepeaterItem it sits
            ' in; otherwise one of the CType conversions throws InvalidCastException.
            Dim button As ImageButton = CType(sender, ImageButton)
            container = CType(button.BindingContainer, RepeaterItem)
            Dim target As ImageButton = button
            ' DataItem is typed Object, so the field lookup below is late-bound by name: the row
            ' source must expose an ItemSlno field or the lookup fails at run time.
            Dim dataItem As Object = container.DataItem
            ' Convert.ToString turns Nothing or DBNull into an empty string, so a row without a
            ' key gets an empty argument. Example: a row whose ItemSlno is 7 renders a button with
            ' CommandArgument "7"; an integer has no group separators, so the current culture does
            ' not change it.
            target.CommandArgument = Convert.ToString(dataItem("ItemSlno"), CultureInfo.CurrentCulture)
        End Sub

        ''' <summary>
        ''' Creates the per-row delete button. DebuggerNonUserCode makes the debugger step over this
        ''' builder.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control31() As ImageButton
            Dim result As ImageButton
            Dim button As New ImageButton()
            ' TemplateControl is set to this page so the relative ImageUrl "../Img/Clear.png"
            ' resolves against the page's own folder, not against wherever the button ends up
            ' nested.
            button.TemplateControl = Me
            ' The skin is applied before any property is set, so the explicit values below
            ' override what the page's style-sheet theme supplies for ImageButton.
            button.ApplyStyleSheetSkin(Me)
            ' The same ID repeats in every row. Each RepeaterItem is a naming container, so client
            ' IDs stay unique and FindControl("imgDelete") on an item returns that row's button.
            button.ID = "imgDelete"
            CType(button, IAttributeAccessor).SetAttribute("title", "Clear")
            ' The style value keeps its embedded line break and indentation verbatim; browsers
            ' ignore that whitespace between CSS declarations.
            CType(button, IAttributeAccessor).SetAttribute("Style", "padding: 3px;" & vbCrLf & "                                            cursor: pointer;")
            ' Any stylesheet rule or script selector keyed on NewButton or NonPreOutletEditable
            ' matches this button.
            button.CssClass = "NewButton NonPreOutletEditable"
            button.ImageUrl = "../Img/Clear.png"
            button.ToolTip = "Delete Row"
            ' A click raises a Command event named DeleteRow. Inside a repeater it bubbles up to
            ' the repeater's ItemCommand, where rows can be told apart only by the CommandArgument
            ' set during binding.
            button.CommandName = "DeleteRow"
            ' Without this handler CommandArgument stays empty, and every row's delete command
            ' would look the same.
            AddHandler button.DataBinding, AddressOf __DataBinding__control31
            result = button
            Return result
        End Function

        ''' <summary>
        ''' Same binding step as the handler above, applied to the delete button, so both buttons of
        ''' a row carry the same ItemSlno. If the repeater is bound again after its data changes,
        ''' the arguments are recomputed from the new data items.
        ''' </summary>
        Public Sub __DataBinding__control31(sender As Object, e As EventArgs)
            Dim container As RepeaterItem
            Dim button As ImageButton = CType(sender, ImageButton)
            container = CType(button.BindingContainer, RepeaterItem)
            Dim target As ImageButton = button
            Dim dataItem As Object = container.DataItem
            target.CommandArgument = Convert.ToString(dataItem("ItemSlno"), CultureInfo.CurrentCulture)
        End Sub

        ''' <summary>
        ''' Instantiates one repeater-row template into the supplied container. The order of the
        ''' AddParsedSubObject calls fixes both the rendered HTML order and the child-control
        ''' indexes. Child view state is restored by index, so the tree must be rebuilt in exactly
        ''' this sequence on every request for posted state to reach the right control.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control4(__ctrl As Control)
            ' Twenty-four hidden inputs are declared across this line and the one after the button
            ' line; together with the literal control and two buttons they make up the row's
            ' children.
            Dim ctl5, ctl14, ctl15, ctl16, ctl17, ctl18, ctl19, ctl20, ctl21, ctl22, ctl23, ctl6, ctl24, ctl25, ctl26, ctl27, ctl28 As HtmlInputHidden
            Dim ctl29 As DataBoundLiteralControl
            Dim ctl30, ctl31 As ImageButton
            Dim ctl7, ctl8, ctl9, ctl10, ctl11, ctl12, ctl13 As HtmlInputHidden
            ' The assignment works because Control implements IParserAccessor; on a Control,
            ' AddParsedSubObject appends the object to its Controls collection.
            Dim parser As IParserAccessor = __ctrl
            ' The <tr> and first <td> are opened here and closed only near the end, so every
            ' control added in between renders inside the first cell. The empty class attribute
            ' and the whitespace are emitted unchanged.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                <tr>" & vbCrLf & "                                    <td class=''>" & vbCrLf & "                                        "))
            ' Build order runs ctl5, ctl6, ctl7 and then up to ctl28, which differs from the
            ' declaration order above; only the call order shapes the tree.
            ctl5 = __BuildControl__control5()
            parser.AddParsedSubObject(ctl5)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
            ctl6 = __BuildControl__control6()
            parser.AddParsedSubObject(ctl6)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
            ctl7 = __BuildControl__control7()
            parser.AddParsedSubObject(ctl7)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
            ctl8 = __BuildControl__control8()
            parser.AddParsedSubObject(ctl8)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
            ctl9 = __BuildControl__control9()
            parser.AddParsedSubObject(ctl9)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
            ctl10 = __BuildControl__control10()
            parser.AddParsedSubObject(ctl10)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
            ctl11 = __BuildControl__control11()
            parser.AddParsedSubObject(ctl11)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
            ctl12 = __BuildControl__control12()
            parser.AddParsedSubObject(ctl12)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
            ctl13 = __BuildControl__control13()
            parser.AddParsedSubObject(ctl13)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
            ctl14 = __BuildControl__control14()
            parser.AddParsedSubObject(ctl14)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
            ctl15 = __BuildControl__control15()
            parser.AddParsedSubObject(ctl15)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
            ctl16 = __BuildControl__control16()
            parser.AddParsedSubObject(ctl16)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
            ctl17 = __BuildControl__control17()
            parser.AddParsedSubObject(ctl17)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
            ctl18 = __BuildControl__control18()
            parser.AddParsedSubObject(ctl18)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
            ctl19 = __BuildControl__control19()
            parser.AddParsedSubObject(ctl19)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
            ctl20 = __BuildControl__control20()
            parser.AddParsedSubObject(ctl20)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
            ctl21 = __BuildControl__control21()
            parser.AddParsedSubObject(ctl21)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
            ctl22 = __BuildControl__control22()
            parser.AddParsedSubObject(ctl22)
            ' This separator carries an extra blank line; it changes only the rendered whitespace,
            ' not the control structure.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        " & vbCrLf & "                                        "))
            ctl23 = __BuildControl__control23()
            parser.AddParsedSubObject(ctl23)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
            ctl24 = __BuildControl__control24()
            parser.AddParsedSubObject(ctl24)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
            ctl25 = __BuildControl__control25()
            parser.AddParsedSubObject(ctl25)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
            ctl26 = __BuildControl__control26()
            parser.AddParsedSubObject(ctl26)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
            ctl27 = __BuildControl__control27()
            parser.AddParsedSubObject(ctl27)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
            ctl28 = __BuildControl__control28()
            parser.AddParsedSubObject(ctl28)
            ' No literal separates the last hidden input, the data-bound literal and the first
            ' button, so they render side by side with no whitespace between them.
            ctl29 = __BuildControl__control29()
            parser.AddParsedSubObject(ctl29)
            ctl30 = __BuildControl__control30()
            parser.AddParsedSubObject(ctl30)
            ' Closes the first cell and opens the second, which holds only the delete button.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                    <td class=''>" & vbCrLf & "                                        "))
            ctl31 = __BuildControl__control31()
            parser.AddParsedSubObject(ctl31)
            ' Closes the row. The trailing whitespace belongs to this item's literal and renders
            ' before the next item's markup.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                </tr>" & vbCrLf & "                            "))
        End Sub

        ''' <summary>
        ''' Creates a hidden field with no initial value. After a postback it holds whatever the
        ''' browser posted under this ID.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control33() As HtmlInputHidden
            Dim result As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hidden.TemplateControl = Me
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            hidden.ID = "hidFootItemSlno"
            result = hidden
            Return result
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control34() As HtmlInputText
            Dim result As HtmlInputText
            Dim input As New HtmlInputText()
            input.TemplateControl = Me
            CType(input, IAttributeAccessor).SetAttribute("type", "text")
            input.ID = "TxtProcedurelistEquip"
            ' The class list is emitted as a single attribute; any stylesheet rule or script
            ' selector keyed on Mandatory, clsDictList, DataEntryBox or jumpFocusToNext matches
            ' this box.
            CType(input, IAttributeAccessor).SetAttribute("class", "Mandatory clsDictList DataEntryBox jumpFocusToNext")
            CType(input, IAttributeAccessor).SetAttribute("style", "width: 90%;")
            result = input
            Return result
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control35() As HtmlInputHidden
            Dim result As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hidden.TemplateControl = Me
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            hidden.ID = "hdnFooterProcCode"
            result = hidden
            Return result
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control36() As HtmlInputText
            Dim result As HtmlInputText
            Dim input As New HtmlInputText()
            input.TemplateControl = Me
            CType(input, IAttributeAccessor).SetAttribute("type", "text")
            input.ID = "TxtFromDate"
            CType(input, IAttributeAccessor).SetAttribute("class", "Mandatory DataEntryBox jumpFocusToNext")
            CType(input, IAttributeAccessor).SetAttribute("style", "width: 82%;")
            ' readonly stops typing in the browser, but unlike disabled the field is still
            ' submitted with the form, so the server reads whatever value client script placed in
            ' it.
            CType(input, IAttributeAccessor).SetAttribute("readonly", "readonly")
            result = input
            Return result
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control37() As HtmlInputText
            Dim result As HtmlInputText
            Dim input As New HtmlInputText()
            input.TemplateControl = Me
            CType(input, IAttributeAccessor).SetAttribute("type", "text")
            input.ID = "TxtToDate"
            CType(input, IAttributeAccessor).SetAttribute("class", "Mandatory DataEntryBox jumpFocusToNext")
            CType(input, IAttributeAccessor).SetAttribute("style", "width: 82%;")
            ' Same read-only rule as the previous date box: the value can come only from script or
            ' the server, yet it is still posted back.
            CType(input, IAttributeAccessor).SetAttribute("readonly", "readonly")
            result = input
            Return result
        End Function

        ''' <summary>
        ''' Creates a quantity entry box. It carries only the DataEntryBox class, so selectors on
        ''' Mandatory or jumpFocusToNext do not match it.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control38() As HtmlInputText
            Dim result As HtmlInputText
            Dim input As New HtmlInputText()
            input.TemplateControl = Me
            CType(input, IAttributeAccessor).SetAttribute("type", "text")
            input.ID = "TxtQty"
            CType(input, IAttributeAccessor).SetAttribute("class", "DataEntryBox")
            CType(input, IAttributeAccessor).SetAttribute("style", "width: 85%;" & vbCrLf & "                                            text-align: right; margin-right: 5px;")
            CType(input, IAttributeAccessor).SetAttribute("readonly", "")
            result = input
            Return result
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control39() As HtmlInputHidden
            Dim result As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hidden.TemplateControl = Me
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            hidden.ID = "hdnFooterPrevQty"
            result = hidden
            Return result
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control40() As HtmlInputHidden
            Dim result As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hidden.TemplateControl = Me
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            hidden.ID = "hdnDateDif"
            result = hidden
            Return result
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control41() As HtmlInputText
            Dim result As HtmlInputText
            Dim input As New HtmlInputText()
            input.TemplateControl = Me
            CType(input, IAttributeAccessor).SetAttribute("type", "text")
            input.ID = "txtDocName1"
            CType(input, IAttributeAccessor).SetAttribute("class", "Mandatory clsDictList ClstxtDocName DataEntryBox")
            CType(input, IAttributeAccessor).SetAttribute("style", "width: 90%;")
            result = input
            Return result
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control42() As HtmlInputHidden
            Dim result As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hidden.TemplateControl = Me
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            hidden.ID = "hdnDocCodeOnEquip"
            ' This field shares the class hdnDocCodeClass with hdnselequipcode further down, so a
            ' selector on that class matches both hidden fields at once.
            CType(hidden, IAttributeAccessor).SetAttribute("class", "hdnDocCodeClass")
            result = hidden
            Return result
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control43() As HtmlInputText
            Dim result As HtmlInputText
            Dim input As New HtmlInputText()
            input.TemplateControl = Me
            CType(input, IAttributeAccessor).SetAttribute("type", "text")
            input.ID = "txtequipmentname"
            CType(input, IAttributeAccessor).SetAttribute("class", "Mandatory clsDictList ClstxtEquipmentName DataEntryBox")
            CType(input, IAttributeAccessor).SetAttribute("style", "width: 90%;")
            result = input
            Return result
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control44() As HtmlInputHidden
            Dim result As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hidden.TemplateControl = Me
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            hidden.ID = "hdnselequipcode"
            CType(hidden, IAttributeAccessor).SetAttribute("class", "hdnDocCodeClass")
            result = hidden
            Return result
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control45() As HtmlInputHidden
            Dim result As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hidden.TemplateControl = Me
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            hidden.ID = "hidfootSericeId"
            result = hidden
            Return result
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control46() As HtmlInputHidden
            Dim result As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hidden.TemplateControl = Me
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            hidden.ID = "hidfootSericeSlno"
            ' NIL is only the value rendered on the first request. On a postback the field takes
            ' whatever the browser posts, so code comparing against NIL sees it only while nothing
            ' has changed the field.
            hidden.Value = "NIL"
            result = hidden
            Return result
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control47() As HtmlInputHidden
            Dim result As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hidden.TemplateControl = Me
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            hidden.ID = "hidfootHrly"
            result = hidden
            Return result
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control48() As HtmlInputHidden
            Dim result As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hidden.TemplateControl = Me
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            hidden.ID = "hidfootMinHr"
            result = hidden
            Return result
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control49() As HtmlInputHidden
            Dim result As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hidden.TemplateControl = Me
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            hidden.ID = "hidfootRate"
            result = hidden
            Return result
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control50() As HtmlInputHidden
            Dim result As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hidden.TemplateControl = Me
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            hidden.ID = "hidfootDiscount"
            result = hidden
            Return result
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control51() As HtmlInputHidden
            Dim result As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hidden.TemplateControl = Me
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            hidden.ID = "hidfootInsured"
            result = hidden
            Return result
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control52() As HtmlInputHidden
            Dim result As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hidden.TemplateControl = Me
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            hidden.ID = "hidfootCancel"
            hidden.Value = "I"
            result = hidden
            Return result
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control53() As HtmlInputHidden
            Dim result As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hidden.TemplateControl = Me
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            hidden.ID = "hidfootPatInsured"
            ' Same rule as above: N is only the value before any postback.
            hidden.Value = "N"
            result = hidden
            Return result
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control54() As HtmlInputCheckBox
            Dim result As HtmlInputCheckBox
            Dim checkBox As New HtmlInputCheckBox()
            checkBox.TemplateControl = Me
            ' For an HtmlInputCheckBox, the server derives Checked from whether the field is
            ' posted at all. Value is just the text the browser sends when the box is ticked.
            checkBox.ID = "chkbox_InPatInsured"
            CType(checkBox, IAttributeAccessor).SetAttribute("type", "checkbox")
            checkBox.Value = "30"
            ' The onchange attribute calls the client function ChkPatInsured by name, so that
            ' function has to be defined in the page's script for the change to have any effect.
            CType(checkBox, IAttributeAccessor).SetAttribute("onchange", "ChkPatInsured()")
            result = checkBox
            Return result
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control55() As HtmlInputHidden
            Dim result As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hidden.TemplateControl = Me
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            hidden.ID = "hdnPK"
            result = hidden
            Return result
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control56() As HtmlInputHidden
            Dim result As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hidden.TemplateControl = Me
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            hidden.ID = "hdnPKRate"
            result = hidden
            Return result
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control57() As HtmlInputCheckBox
            Dim result As HtmlInputCheckBox
            Dim checkBox As New HtmlInputCheckBox()
            checkBox.TemplateControl = Me
            checkBox.ID = "chkbox_optpk"
            CType(checkBox, IAttributeAccessor).SetAttribute("type", "checkbox")
            checkBox.Value = "30"
            CType(checkBox, IAttributeAccessor).SetAttribute("onchange", "Chkpk()")
            ' A disabled input is never submitted by the browser, so on postback this box reads as
            ' unchecked unless client script enables it first. Its Chkpk handler cannot fire while
            ' it stays disabled.
            checkBox.Disabled = True
            result = checkBox
            Return result
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control58() As ImageButton
            Dim result As ImageButton
            Dim button As New ImageButton()
            button.TemplateControl = Me
            ' As with the delete button, the skin is applied first so the property values below
            ' win over the theme.
            button.ApplyStyleSheetSkin(Me)
            button.ImageUrl = "../Img/OK.png"
            CType(button, IAttributeAccessor).SetAttribute("Style", "padding: 2px")
            ' No DataBinding handler is attached, so CommandArgument stays empty and a command
            ' handler can recognise this button only by the name AddRow.
            button.CommandName = "AddRow"
            button.CssClass = "NewButton NonPreOutletEditable"
            button.ID = "ImagebtnAdd1"
            button.ToolTip = "Add Item"
            result = button
            Return result
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control59() As ImageButton
            Dim result As ImageButton
            Dim button As New ImageButton()
            button.TemplateControl = Me
            button.ApplyStyleSheetSkin(Me)
            button.ImageUrl = "../Img/Clear.png"
            CType(button, IAttributeAccessor).SetAttribute("Style", "padding: 3px")
            ' A click raises a command named ClearTxt with an empty CommandArgument; which inputs
            ' it resets is decided by the handler that reads this name.
            button.CommandName = "ClearTxt"
            ' Unlike the delete and add buttons, this one lacks the NonPreOutletEditable class, so
            ' any selector on that class skips it.
            button.CssClass = "NewButton"
            button.ID = "ImageClrbtn"
            button.ToolTip = "Clear"
            result = button
            Return result
        End Function
    End Class
End Namespace
