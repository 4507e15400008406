' Builds the server-side controls for a service entry page: hidden inputs, checkboxes and styled
' divs that belong to the page itself, plus hidden inputs that are repeated once per row of a
' Repeater. Each page-level builder creates one control, stores it in the matching page field so
' handler code can read or set it, makes the page its template owner, sets attributes and ID, and
' returns it to its caller. Row-level builders store nothing in page fields. Each one instead
' attaches a DataBinding handler that copies one named column of the row's data item into the
' input's Value. Those values therefore stay empty until DataBind runs on the enclosing
' RepeaterItem.
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP

    Partial Public Class ns_serviceentry_aspx
        Inherits Global.NS_ServiceEntry

#Region "Page Controls"

        ''' <summary>
        ''' Page-level builders publish the new control through its page field before returning it,
        ''' so handler code can use fields such as hidCoparPer once the control tree exists. A field
        ''' stays Nothing until its builder has run.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlhidCoparPer() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ' Assigning the field first means the page and the returned control are one and the
            ' same object, so a value the browser posts back for this input is visible through the
            ' field.
            Me.hidCoparPer = ctrl
            ' Making the page the template owner lets the control resolve relative paths and
            ' template-based lookups against this page.
            ctrl.TemplateControl = Me
            ' Writes the type into the attribute collection, so the rendered input tag carries
            ' type="hidden" explicitly.
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ' The ID is what the posted form value is matched against. Renaming it without
            ' updating any client script or markup that looks for it by this name would break that
            ' lookup.
            ctrl.ID = "hidCoparPer"
            Return ctrl
        End Function

        ''' <summary>
        ''' Same pattern as hidCoparPer: an empty hidden input that holds a value round-tripped
        ''' through the browser.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlhidITCODE() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            Me.hidITCODE = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidITCODE"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlhidins_slno() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            Me.hidins_slno = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidins_slno"
            Return ctrl
        End Function

        ''' <summary>
        ''' Unlike the other hidden inputs here, this one is given a starting value.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlhdnServEdit() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            Me.hdnServEdit = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnServEdit"
            ' The input starts as "0" on first render, so code reading it always gets a numeric
            ' string until something on the server or client changes it.
            ctrl.Value = "0"
            Return ctrl
        End Function

        ''' <summary>
        ''' A div shown as a "Scheme" label. It begins hidden and must be made visible explicitly by
        ''' other code, for example by changing its style.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlSchemeMsg() As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("div")
            Me.SchemeMsg = ctrl
            ctrl.TemplateControl = Me
            ' The class attribute is a single space, so the rendered div carries a class attribute
            ' but names no CSS class.
            CType(ctrl, IAttributeAccessor).SetAttribute("class", " ")
            ctrl.ID = "SchemeMsg"
            ' Inline display:none keeps the div out of the layout until its style is changed,
            ' either on the server before rendering or by client script.
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "display: none;")
            ' The IParserAccessor cast is how child content is added here, the same way the page
            ' parser adds it, instead of through Controls.Add directly.
            Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
            ' The static label text, including its surrounding line breaks and indentation,
            ' becomes a LiteralControl child. Setting InnerText or InnerHtml later would replace
            ' this literal.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        Scheme" & vbCrLf & "                    "))
            Return ctrl
        End Function

        ''' <summary>
        ''' A placeholder div whose only child is whitespace, so the displayed name has to be
        ''' written into it at run time.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControldivLbl_InsuranceName() As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("div")
            Me.divLbl_InsuranceName = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "divLbl_InsuranceName"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", " ")
            ' The style value contains a line break and indentation. Browsers treat these as
            ' ordinary whitespace between CSS declarations, so the floated, bold, auto-width
            ' layout still applies.
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "float: left; font-weight: bold;" & vbCrLf & "                        width: auto; margin-right: 10px;")
            Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
            ' The whitespace literal is the div's only content, so the div shows as empty until
            ' other code sets its contents.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            Return ctrl
        End Function

        ''' <summary>
        ''' Same empty-placeholder pattern as divLbl_InsuranceName, with a left margin given as a
        ''' percentage of the containing block's width.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControldivLbl_SchemeName() As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("div")
            Me.divLbl_SchemeName = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "divLbl_SchemeName"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", " ")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "float: left; width: auto;" & vbCrLf & "                        font-weight: bold; color: black; margin-left: 3%;")
            Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            Return ctrl
        End Function

        ''' <summary>
        ''' A right-floated red message area. Unlike its neighbours, it sets no class attribute at
        ''' all, only an inline style.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlCreditLimtMsg() As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("div")
            Me.CreditLimtMsg = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "CreditLimtMsg"
            ' The padding and red colour only become visible once text is written into the div,
            ' because its sole child at build time is whitespace.
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "font-weight: bold; float: right; width: auto;" & vbCrLf & "                        color: red; margin-right: 10px; margin-top: 5px; padding: 3px;")
            Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            Return ctrl
        End Function

        ''' <summary>
        ''' Unlike the other divs here, this one uses a named stylesheet class together with an
        ''' inline style. It shows a fixed "Package:" caption.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlPackageMsg() As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("div")
            Me.PackageMsg = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "bedshift_popup_txt6")
            ctrl.ID = "PackageMsg"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "float: left;" & vbCrLf & "                        width: auto; padding-left: 7px")
            Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
            ' The caption is static child content. Any package name is meant for the separate
            ' divLbl_PackageName div that follows it in this file.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        Package:" & vbCrLf & "                    "))
            Return ctrl
        End Function

        ''' <summary>
        ''' Empty placeholder floated beside PackageMsg. Its top margin lines its text up
        ''' differently from the caption.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControldivLbl_PackageName() As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("div")
            Me.divLbl_PackageName = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "divLbl_PackageName"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", " ")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "float: left; width: auto;" & vbCrLf & "                        padding-left: 3px; margin-top: 7px")
            Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            Return ctrl
        End Function

        ''' <summary>
        ''' These package-related hidden inputs set their ID before the type attribute. The order
        ''' has no effect on the result, because both are fixed before the control is returned.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlhdnPkCode() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            Me.hdnPkCode = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "hdnPkCode"
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlhdnItmPkCode() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            Me.hdnItmPkCode = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "hdnItmPkCode"
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlhdnpkApplicable() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            Me.hdnpkApplicable = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "hdnpkApplicable"
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            Return ctrl
        End Function

        ''' <summary>
        ''' Holds a quantity as a string. Any arithmetic on it must parse the posted text first, and
        ''' an empty value is possible because no initial value is set.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlhdnBalanceQty() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            Me.hdnBalanceQty = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "hdnBalanceQty"
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            Return ctrl
        End Function

        ''' <summary>
        ''' hdnPKRate and hdnRate below are two separate rate holders that carry independent values
        ''' through the postback.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlhdnPKRate() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            Me.hdnPKRate = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "hdnPKRate"
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlhdnRate() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            Me.hdnRate = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "hdnRate"
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            Return ctrl
        End Function

        ''' <summary>
        ''' Checkboxes are built unchecked. Their Checked state after postback comes from whether
        ''' the browser posted a value for the ID.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlchkDietOnly() As HtmlInputCheckBox
            Dim ctrl As New HtmlInputCheckBox()
            Me.chkDietOnly = ctrl
            ctrl.TemplateControl = Me
            ' Sets the type explicitly on the attribute collection, in the same way the hidden
            ' inputs do.
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "checkbox")
            ctrl.ID = "chkDietOnly"
            Return ctrl
        End Function

        ''' <summary>
        ''' chkInsured and chkNonInsured are two independent checkboxes, so nothing on the server
        ''' side stops both, or neither, from being checked.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlchkInsured() As HtmlInputCheckBox
            Dim ctrl As New HtmlInputCheckBox()
            Me.chkInsured = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "checkbox")
            ctrl.ID = "chkInsured"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlchkNonInsured() As HtmlInputCheckBox
            Dim ctrl As New HtmlInputCheckBox()
            Me.chkNonInsured = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "checkbox")
            ctrl.ID = "chkNonInsured"
            Return ctrl
        End Function

        ''' <summary>
        ''' Starts empty. Any date string it carries is written into it by other code before
        ''' rendering.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlhdnServerDate() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            Me.hdnServerDate = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnServerDate"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlHidDocCode() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            Me.HidDocCode = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "HidDocCode"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlHidProcCode() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            Me.HidProcCode = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "HidProcCode"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlHidCrLmtPntNo() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            Me.HidCrLmtPntNo = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "HidCrLmtPntNo"
            Return ctrl
        End Function

        ''' <summary>
        ''' Empty hidden input with no initial value, so code reading it on the first request gets
        ''' an empty string.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlhdnMode() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            Me.hdnMode = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnMode"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlhdnErx() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            Me.hdnErx = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnErx"
            Return ctrl
        End Function

#End Region

#Region "Service Item Controls"

        ''' <summary>
        ''' Fills a container passed in by the caller instead of creating a control of its own. Its
        ''' content is a single literal whose text is read from the page's embedded resource rather
        ''' than from a string in this file.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Sub __BuildControl__control3(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            ' The final argument declares the resource text to be ASCII-only for the literal's
            ' content, so non-ASCII characters cannot be placed in that block through this call.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(0, 2365, True))
        End Sub

        ''' <summary>
        ''' First of the per-row builders. It creates a new input on every call and stores nothing
        ''' in a page field, because each Repeater row needs its own instance.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControl__control5() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ' Every row reuses the same ID. This works because each RepeaterItem is a naming
            ' container, so rendered client IDs differ per row, and server code must call
            ' FindControl on the specific item.
            ctrl.ID = "hidItemSlno"
            ' The value is only filled in when data binding reaches this control. A row recreated
            ' from view state without rebinding keeps whatever value was posted or restored
            ' instead.
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control5
            Return ctrl
        End Function

        ''' <summary>
        ''' Public handler shared by reference. It works out its row from the sender, not from a
        ''' field, so one method serves the inputs of every row.
        ''' </summary>
        Public Sub __DataBinding__control5(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim Container As RepeaterItem
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            ' The cast assumes the input sits directly inside a RepeaterItem template. Placed
            ' anywhere else, CType throws InvalidCastException at bind time.
            Container = CType(target.BindingContainer, RepeaterItem)
            ' Container.DataItem("Slno") is a late-bound lookup, so a data source without that
            ' column fails at bind time. A DBNull or Nothing value converts to an empty string
            ' rather than throwing.
            target.Value = System.Convert.ToString(Container.DataItem("Slno"), System.Globalization.CultureInfo.CurrentCulture)
        End Sub

        ''' <summary>
        ''' Same per-row pattern. Its binding handler reads the ServiceId column.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControl__control6() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnServiceId"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control6
            Return ctrl
        End Function

        Public Sub __DataBinding__control6(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim Container As RepeaterItem
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Container = CType(target.BindingContainer, RepeaterItem)
            ' Conversion uses the server thread's current culture. That matters little for
            ' identifiers, but it does affect numeric and date columns in the handlers that
            ' follow.
            target.Value = System.Convert.ToString(Container.DataItem("ServiceId"), System.Globalization.CultureInfo.CurrentCulture)
        End Sub

        ''' <summary>
        ''' Holds the service serial number for the row. It is bound exactly like hdnServiceId, but
        ''' from the ServiceSlno column.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControl__control7() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnServiceSlno"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control7
            Return ctrl
        End Function

        Public Sub __DataBinding__control7(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim Container As RepeaterItem
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Container = CType(target.BindingContainer, RepeaterItem)
            target.Value = System.Convert.ToString(Container.DataItem("ServiceSlno"), System.Globalization.CultureInfo.CurrentCulture)
        End Sub

        ''' <summary>
        ''' Carries the row's procedure display name. Its handler reads the column named Procedure,
        ''' not a column matching the control ID.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControl__control8() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidItemProcedureName"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control8
            Return ctrl
        End Function

        Public Sub __DataBinding__control8(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim Container As RepeaterItem
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Container = CType(target.BindingContainer, RepeaterItem)
            target.Value = System.Convert.ToString(Container.DataItem("Procedure"), System.Globalization.CultureInfo.CurrentCulture)
        End Sub

        ''' <summary>
        ''' Carries the procedure code next to its name, so both travel in the same row of hidden
        ''' inputs.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControl__control9() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidItemProcedureCode"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control9
            Return ctrl
        End Function

        Public Sub __DataBinding__control9(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim Container As RepeaterItem
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Container = CType(target.BindingContainer, RepeaterItem)
            target.Value = System.Convert.ToString(Container.DataItem("ProcedureCode"), System.Globalization.CultureInfo.CurrentCulture)
        End Sub

        ''' <summary>
        ''' Date columns become strings in the current culture's format, so any client script or
        ''' server code parsing this value must expect that same culture's pattern.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControl__control10() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidItemFromDate"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control10
            Return ctrl
        End Function

        Public Sub __DataBinding__control10(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim Container As RepeaterItem
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Container = CType(target.BindingContainer, RepeaterItem)
            ' If the column holds a DateTime, the string follows the current culture's short date
            ' and long time patterns. It is not in a fixed, culture-independent format.
            target.Value = System.Convert.ToString(Container.DataItem("FromDate"), System.Globalization.CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControl__control11() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidItemToDate"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control11
            Return ctrl
        End Function

        Public Sub __DataBinding__control11(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim Container As RepeaterItem
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Container = CType(target.BindingContainer, RepeaterItem)
            target.Value = System.Convert.ToString(Container.DataItem("ToDate"), System.Globalization.CultureInfo.CurrentCulture)
        End Sub

        ''' <summary>
        ''' Quantity for the row, read from the Qty column.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControl__control12() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidItemQty"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control12
            Return ctrl
        End Function

        Public Sub __DataBinding__control12(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim Container As RepeaterItem
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Container = CType(target.BindingContainer, RepeaterItem)
            ' Decimal quantities depend on culture. For example, a value of 1.5 becomes "1.5"
            ' under a culture that uses a period as the decimal separator and "1,5" under one that
            ' uses a comma, so parsing with a different culture yields a different number or
            ' fails.
            target.Value = System.Convert.ToString(Container.DataItem("Qty"), System.Globalization.CultureInfo.CurrentCulture)
        End Sub

        ''' <summary>
        ''' Doctor display name for the row. Its handler reads the Doctor column.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControl__control13() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidItemDoctorName"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control13
            Return ctrl
        End Function

        Public Sub __DataBinding__control13(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim Container As RepeaterItem
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Container = CType(target.BindingContainer, RepeaterItem)
            target.Value = System.Convert.ToString(Container.DataItem("Doctor"), System.Globalization.CultureInfo.CurrentCulture)
        End Sub

        ''' <summary>
        ''' Last per-row builder here. It follows the same shape as the others, pairing with
        ''' hidItemDoctorName to carry a code next to the name.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControl__control14() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidItemDoctorCode"
            ' This handler is attached by name, so __DataBinding__control14 must exist with the
            ' standard EventHandler signature, or the class will not compile.
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control14
            Return ctrl
        End Function

#End Region

    End Class

End Namespace
