Option Explicit On

Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP
Partial Public Class ns_serviceentry_aspx
    Inherits Global.NS_ServiceEntry

    ''' <summary>
    ''' Builds the footer's tax amount box. Because it is readonly and not disabled, the user cannot
    ''' type in it, yet it can still take focus and the browser submits its value on postback. The
    ''' onfocus handler selects the whole text when the box is entered. The class list is written
    ''' out exactly as given, including its leading space.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control140() As HtmlInputText
        Dim ctrl As New HtmlInputText()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "taxAmount"
        CType(ctrl, IAttributeAccessor).SetAttribute("readonly", "readonly")
        CType(ctrl, IAttributeAccessor).SetAttribute("class", " clsDictList ClstxtDocName jumpFocusToNext lblDecimal")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 80%; text-align: right")
        CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
        CType(ctrl, IAttributeAccessor).SetAttribute("onfocus", "this.select()")
        Return ctrl
    End Function

    ''' <summary>
    ''' This hidden companion sits in the same cell, right after taxAmount. No page field holds it
    ''' or any other footer control, so server code finds it by this ID inside the footer item.
    ''' Because that item is a naming container, its ID is also added as a prefix to the rendered
    ''' client id.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control141() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdntaxAmount"
        Return ctrl
    End Function

    ''' <summary>
    ''' Discount authorisation box, rendered disabled. Browsers do not submit disabled fields, so
    ''' any text shown here does not come back on postback. The two enabled hidden fields built next
    ''' share its cell and are submitted.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control142() As HtmlInputText
        Dim ctrl As New HtmlInputText()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtDiscountAuth"
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "clsDictList jumpFocusToNext")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 86%;")
        ctrl.Disabled = True
        Return ctrl
    End Function

    ''' <summary>
    ''' First of the two hidden fields that follow txtDiscountAuth in its cell. It is an enabled
    ''' input, so its value is posted even while the visible box is disabled.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control143() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdnDiscAuthCode"
        Return ctrl
    End Function

    ''' <summary>
    ''' Second hidden field in the discount authorisation cell, placed after hdnDiscAuthCode. The
    ''' footer keeps the controls in the order control112 adds them.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control144() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdnDiscountAuth"
        Return ctrl
    End Function

    ''' <summary>
    ''' Discount category box, built the same way as txtDiscountAuth: disabled, with the same
    ''' classes and width. Its displayed text is therefore not posted, while hdnDisCategCode and
    ''' hdnDisCategory, which sit in the same cell, are posted.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control145() As HtmlInputText
        Dim ctrl As New HtmlInputText()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtDisCategory"
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "clsDictList jumpFocusToNext")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 86%;")
        ctrl.Disabled = True
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control146() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdnDisCategCode"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control147() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdnDisCategory"
        Return ctrl
    End Function

    ''' <summary>
    ''' hdnInsured shares the centred 3% cell with chkbox_optscheme and is added before it.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control148() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdnInsured"
        Return ctrl
    End Function

    ''' <summary>
    ''' Scheme checkbox, disabled when it is built, so the user cannot toggle it and the browser
    ''' does not post it until something enables it. Even when enabled, a checkbox's value attribute
    ''' is submitted only while the box is checked. Its onchange calls the client function
    ''' ChkInsured, which the rendered page must define.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control149() As HtmlInputCheckBox
        Dim ctrl As New HtmlInputCheckBox()
        ctrl.TemplateControl = Me
        ctrl.ID = "chkbox_optscheme"
        ctrl.Disabled = True
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "checkbox")
        ctrl.Value = "30"
        CType(ctrl, IAttributeAccessor).SetAttribute("onchange", "ChkInsured()")
        Return ctrl
    End Function

    ''' <summary>
    ''' hdnPK and hdnPKRate come before chkbox_optpk in its cell.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control150() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdnPK"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control151() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdnPKRate"
        Return ctrl
    End Function

    ''' <summary>
    ''' Built like chkbox_optscheme, except that it calls Chkpk on change. Here Disabled is set
    ''' after the attributes, which does not change the rendered markup.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control152() As HtmlInputCheckBox
        Dim ctrl As New HtmlInputCheckBox()
        ctrl.TemplateControl = Me
        ctrl.ID = "chkbox_optpk"
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "checkbox")
        ctrl.Value = "30"
        CType(ctrl, IAttributeAccessor).SetAttribute("onchange", "Chkpk()")
        ctrl.Disabled = True
        Return ctrl
    End Function

    ''' <summary>
    ''' Add button. ApplyStyleSheetSkin runs before the explicit properties, so the values set below
    ''' override any theme skin. The relative ImageUrl resolves against the page folder ~/NS/, which
    ''' gives ~/Img/OK.png. Because the button sits in a Repeater template, its Command event
    ''' bubbles to the Repeater's ItemCommand carrying CommandName "AddRow". Any handler that tests
    ''' that string must change together with it.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control153() As ImageButton
        Dim ctrl As New ImageButton()
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ImageUrl = "../Img/OK.png"
        CType(ctrl, IAttributeAccessor).SetAttribute("Style", "padding: 2px; margin-top: 1px;")
        ctrl.CommandName = "AddRow"
        ctrl.CssClass = "NewButton NonPreOutletEditable"
        ctrl.ID = "btn_addMultiEntry"
        ctrl.ToolTip = "Add Item"
        Return ctrl
    End Function

    ''' <summary>
    ''' Clear button and counterpart of btn_addMultiEntry, with the same skin order, style and
    ''' classes, raising ItemCommand with "ClearTxt". Its ID ImageButton4 only has to be unique
    ''' inside the footer item, since the item is a naming container.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control154() As ImageButton
        Dim ctrl As New ImageButton()
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ImageUrl = "../Img/Clear.png"
        CType(ctrl, IAttributeAccessor).SetAttribute("Style", "padding: 2px; margin-top: 1px;")
        ctrl.CommandName = "ClearTxt"
        ctrl.CssClass = "NewButton NonPreOutletEditable"
        ctrl.ID = "ImageButton4"
        ctrl.ToolTip = "Clear"
        Return ctrl
    End Function

    ''' <summary>
    ''' Footer grand total. It starts at "0", so the browser shows 0 until script writes to it.
    ''' Because it is disabled, it is not posted, so the server does not see client changes to it.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control155() As HtmlInputText
        Dim ctrl As New HtmlInputText()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtTotalAmount"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 87%; text-align: right;")
        ctrl.Value = "0"
        ctrl.Disabled = True
        Return ctrl
    End Function

    ''' <summary>
    ''' Copay total, built on the same pattern as txtTotalAmount: it starts at "0", is disabled, and
    ''' is not posted back.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control156() As HtmlInputText
        Dim ctrl As New HtmlInputText()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtCopayTotalAmt"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 87%; text-align: right;")
        ctrl.Value = "0"
        ctrl.Disabled = True
        Return ctrl
    End Function

    ''' <summary>
    ''' Tax total, the third of the footer totals. It is built like the other two, and its value is
    ''' also not posted.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control157() As HtmlInputText
        Dim ctrl As New HtmlInputText()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtTaxTotalAmount"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 87%; text-align: right;")
        ctrl.Value = "0"
        ctrl.Disabled = True
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds the Repeater's footer: one table row of cells. Literal HTML strings open and close
    ''' each cell between the controls, and each cell holds a visible input followed by its hidden
    ''' companions. Parts are added strictly in sequence, so the rendered markup is these calls
    ''' concatenated. Swapping two calls moves controls between cells or breaks the cell markup. A
    ''' new set of controls is built each time the footer template is instantiated.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control112(ByVal __ctrl As Control)
        ' These locals only hold each control between building it and adding it. None survives the
        ' method, which is why footer controls have no page fields.
        Dim control113 As HtmlInputHidden
        Dim control122 As HtmlInputText
        Dim control123 As HtmlInputHidden
        Dim control124 As HtmlInputText
        Dim control125 As HtmlInputHidden
        Dim control126 As HtmlInputText
        Dim control127 As HtmlInputHidden
        Dim control128, control129, control130 As HtmlInputText
        Dim control131, control114, control132 As HtmlInputHidden
        Dim control133, control134 As HtmlInputText
        Dim control135, control136, control137 As HtmlInputHidden
        Dim control138 As HtmlInputText
        Dim control139 As HtmlInputHidden
        Dim control140 As HtmlInputText
        Dim control141, control115 As HtmlInputHidden
        Dim control142 As HtmlInputText
        Dim control143, control144 As HtmlInputHidden
        Dim control145 As HtmlInputText
        Dim control146, control147, control148 As HtmlInputHidden
        Dim control149 As HtmlInputCheckBox
        Dim control150, control151, control116 As HtmlInputHidden
        Dim control152 As HtmlInputCheckBox
        Dim control153, control154 As ImageButton
        Dim control155, control156, control157, control117 As HtmlInputText
        Dim control118, control119 As HtmlInputHidden
        Dim control120 As HtmlInputText
        Dim control121 As HtmlInputHidden
        ' The container passed in is the footer item. Each AddParsedSubObject call appends to its
        ' Controls in call order.
        Dim parser As IParserAccessor = __ctrl
        ' Opens the row and its 2% first cell. The explicit cell widths add up to 94%: 2+8+8+4,
        ' six cells of 5, then 8+5+5+6+6, then four cells of 3. The browser distributes the rest.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                <tr>" & vbCrLf & "                                    <td style=""text-align: left; width: 2%;"">" & vbCrLf & "                                        "))
        control113 = __BuildControl__control113()
        parser.AddParsedSubObject(control113)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        control114 = __BuildControl__control114()
        parser.AddParsedSubObject(control114)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        control115 = __BuildControl__control115()
        parser.AddParsedSubObject(control115)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        control116 = __BuildControl__control116()
        parser.AddParsedSubObject(control116)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style=""text-align: left; white-space: initial; width: 8%;"">" & vbCrLf & "                                        "))
        control117 = __BuildControl__control117()
        parser.AddParsedSubObject(control117)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        control118 = __BuildControl__control118()
        parser.AddParsedSubObject(control118)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        control119 = __BuildControl__control119()
        parser.AddParsedSubObject(control119)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style=""text-align: left; white-space: initial; width: 8%;"">" & vbCrLf & "                                        "))
        control120 = __BuildControl__control120()
        parser.AddParsedSubObject(control120)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        control121 = __BuildControl__control121()
        parser.AddParsedSubObject(control121)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style=""text-align: right; width: 4%;"">" & vbCrLf & "                                        "))
        control122 = __BuildControl__control122()
        parser.AddParsedSubObject(control122)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        control123 = __BuildControl__control123()
        parser.AddParsedSubObject(control123)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style=""text-align: right; width: 5%;"">" & vbCrLf & "                                        "))
        control124 = __BuildControl__control124()
        parser.AddParsedSubObject(control124)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        control125 = __BuildControl__control125()
        parser.AddParsedSubObject(control125)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        " & vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style=""text-align: right; width: 5%;"">" & vbCrLf & "                                        "))
        control126 = __BuildControl__control126()
        parser.AddParsedSubObject(control126)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        control127 = __BuildControl__control127()
        parser.AddParsedSubObject(control127)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style=""text-align: right; width: 5%;"">" & vbCrLf & "                                        "))
        control128 = __BuildControl__control128()
        parser.AddParsedSubObject(control128)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        " & vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style=""text-align: right; width: 5%;"">" & vbCrLf & "                                        "))
        control129 = __BuildControl__control129()
        parser.AddParsedSubObject(control129)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style=""text-align: right; width: 5%;"">" & vbCrLf & "                                        "))
        control130 = __BuildControl__control130()
        parser.AddParsedSubObject(control130)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        control131 = __BuildControl__control131()
        parser.AddParsedSubObject(control131)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        control132 = __BuildControl__control132()
        parser.AddParsedSubObject(control132)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style=""text-align: right; width: 5%;"">" & vbCrLf & "                                        "))
        control133 = __BuildControl__control133()
        parser.AddParsedSubObject(control133)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style=""text-align: left; width: 8%;"">" & vbCrLf & "                                        "))
        control134 = __BuildControl__control134()
        parser.AddParsedSubObject(control134)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        control135 = __BuildControl__control135()
        parser.AddParsedSubObject(control135)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        control136 = __BuildControl__control136()
        parser.AddParsedSubObject(control136)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        control137 = __BuildControl__control137()
        parser.AddParsedSubObject(control137)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style=""text-align: right; width: 5%;"">" & vbCrLf & "                                        "))
        control138 = __BuildControl__control138()
        parser.AddParsedSubObject(control138)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        control139 = __BuildControl__control139()
        parser.AddParsedSubObject(control139)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style=""text-align: right; width: 5%;"">" & vbCrLf & "                                        "))
        ' taxAmount and its hidden companion share a right-aligned 5% cell.
        control140 = __BuildControl__control140()
        parser.AddParsedSubObject(control140)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        control141 = __BuildControl__control141()
        parser.AddParsedSubObject(control141)
        ' This cell and the next add padding-left 1% on top of their 6% width.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style=""text-align: right; width: 6%; padding-left: 1%;"">" & vbCrLf & "                                        "))
        control142 = __BuildControl__control142()
        parser.AddParsedSubObject(control142)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        control143 = __BuildControl__control143()
        parser.AddParsedSubObject(control143)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        control144 = __BuildControl__control144()
        parser.AddParsedSubObject(control144)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style=""text-align: right; width: 6%; padding-left: 1%;"">" & vbCrLf & "                                        "))
        control145 = __BuildControl__control145()
        parser.AddParsedSubObject(control145)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        control146 = __BuildControl__control146()
        parser.AddParsedSubObject(control146)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        control147 = __BuildControl__control147()
        parser.AddParsedSubObject(control147)
        ' The insured flag and the scheme checkbox share a centred 3% cell.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style=""text-align: center; width: 3%;"">" & vbCrLf & "                                        "))
        control148 = __BuildControl__control148()
        parser.AddParsedSubObject(control148)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        control149 = __BuildControl__control149()
        parser.AddParsedSubObject(control149)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style=""text-align: center; width: 3%;"">" & vbCrLf & "                                        "))
        control150 = __BuildControl__control150()
        parser.AddParsedSubObject(control150)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        control151 = __BuildControl__control151()
        parser.AddParsedSubObject(control151)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        control152 = __BuildControl__control152()
        parser.AddParsedSubObject(control152)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style=""text-align: center; width: 3%;"">" & vbCrLf & "                                        "))
        ' The add and clear buttons each get their own centred 3% cell.
        control153 = __BuildControl__control153()
        parser.AddParsedSubObject(control153)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style=""text-align: center; width: 3%;"">" & vbCrLf & "                                        "))
        control154 = __BuildControl__control154()
        parser.AddParsedSubObject(control154)
        ' From here on, the static markup comes from the page's string resource. Each
        ' CreateResourceBasedLiteralControl call takes the slice at the given offset and length,
        ' and the final True marks the slice as ASCII-only. The slices run back to back, for
        ' example 6736 + 1205 = 7941, the next offset. The text around the three total boxes is
        ' therefore one continuous stretch of the resource, split where each box is inserted.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(6736, 1205, True))
        control155 = __BuildControl__control155()
        parser.AddParsedSubObject(control155)
        ' 7941 + 396 = 8337, which is where the slice after txtCopayTotalAmt starts.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(7941, 396, True))
        control156 = __BuildControl__control156()
        parser.AddParsedSubObject(control156)
        ' 8337 + 406 = 8743, which is the offset of the closing slice.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(8337, 406, True))
        control157 = __BuildControl__control157()
        parser.AddParsedSubObject(control157)
        ' The closing slice ends at 8743 + 898 = 9641, exactly where control158's single slice
        ' begins. Changing any offset or length shifts every slice after it.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(8743, 898, True))
    End Sub

    ''' <summary>
    ''' Builds the multi-service table repeater. It stores the repeater in RptrMultiServiceTable
    ''' first, so the field is set before the templates are attached. Each template wraps a build
    ''' method in a CompiledTemplateBuilder. The Repeater calls control60 for the header, control61
    ''' for every data item and control112 for the footer whenever it creates its items, either on
    ''' data binding or when rebuilding from view state. The header and footer are created even when
    ''' the data source is empty.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlRptrMultiServiceTable() As Repeater
        Dim ctrl As New Repeater()
        RptrMultiServiceTable = ctrl
        ctrl.TemplateControl = Me
        ctrl.HeaderTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control60))
        ctrl.ItemTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control61))
        ctrl.FooterTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control112))
        ctrl.ID = "RptrMultiServiceTable"
        Return ctrl
    End Function

    ''' <summary>
    ''' Label in the copay div. It holds only whitespace until content is set, and setting InnerText
    ''' or InnerHtml replaces that literal.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControllblcopaybasedon() As HtmlGenericControl
        Dim ctrl As New HtmlGenericControl("label")
        lblcopaybasedon = ctrl
        ctrl.ID = "lblcopaybasedon"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "color: Blue; padding-left: 15px;")
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControllblCreditLimt() As HtmlGenericControl
        Dim ctrl As New HtmlGenericControl("label")
        lblCreditLimt = ctrl
        ctrl.ID = "lblCreditLimt"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "color: Blue; padding-left: 15px;")
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
        Return ctrl
    End Function

    ''' <summary>
    ''' Starts hidden because its inline style ends with display: none, so showing it needs that
    ''' rule changed. The line break and indentation inside the style value are just whitespace to
    ''' CSS.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControllblCreditLimtBal() As HtmlGenericControl
        Dim ctrl As New HtmlGenericControl("label")
        lblCreditLimtBal = ctrl
        ctrl.ID = "lblCreditLimtBal"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "color: Blue; padding-left: 15px;" & vbCrLf & "                                display: none")
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds the copay div and stores it in copay. Each label is made by its own builder, which
    ''' also fills the label's page field. The markup puts the credit limit and credit balance
    ''' labels inside separate bold tags, while the based-on label stays outside them.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlcopay() As HtmlGenericControl
        Dim ctrl As New HtmlGenericControl("div")
        copay = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "copay"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "padding-top: 15px; float: left;")
        Dim basedOnLabel, creditLimitLabel, creditBalanceLabel As HtmlGenericControl
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
        basedOnLabel = __BuildControllblcopaybasedon()
        parser.AddParsedSubObject(basedOnLabel)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        <b>" & vbCrLf & "                            "))
        creditLimitLabel = __BuildControllblCreditLimt()
        parser.AddParsedSubObject(creditLimitLabel)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        </b><b>" & vbCrLf & "                            "))
        creditBalanceLabel = __BuildControllblCreditLimtBal()
        parser.AddParsedSubObject(creditBalanceLabel)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        </b>" & vbCrLf & "                    "))
        Return ctrl
    End Function

    ''' <summary>
    ''' Template build method whose whole content is a single resource slice starting at 9641. It
    ''' adds no server controls, so nothing inside it can be reached from server code.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control158(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(9641, 2466, True))
    End Sub

    ''' <summary>
    ''' Hidden FinYear field with no fixed value. Its value is filled by __DataBinding__control160
    ''' on data binding, so it stays empty unless its container is data-bound.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control160() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdnFinYear"
        AddHandler ctrl.DataBinding, AddressOf __DataBinding__control160
        Return ctrl
    End Function

    ''' <summary>
    ''' Runs when the field is data-bound. The BindingContainer cast requires the field to sit in a
    ''' Repeater item, and in any other container CType throws InvalidCastException. DataItem is
    ''' indexed late-bound by the name FinYear, so the data source must expose a column with that
    ''' name. Where DataItem is Nothing, the lookup fails. Convert.ToString turns Nothing or DBNull
    ''' into an empty string and formats other values with the current culture.
    ''' </summary>
    Public Sub __DataBinding__control160(ByVal sender As Object, ByVal e As EventArgs)
        Dim container As RepeaterItem
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        container = CType(target.BindingContainer, RepeaterItem)
        target.Value = Convert.ToString(container.DataItem("FinYear"), Globalization.CultureInfo.CurrentCulture)
    End Sub
End Class
End Namespace
