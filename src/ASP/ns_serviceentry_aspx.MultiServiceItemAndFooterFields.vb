Option Strict On
Option Explicit On

Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP
Partial Public Class ns_serviceentry_aspx
    Inherits Global.NS_ServiceEntry

    ''' <summary>
    ''' Fills one repeater row's template container with the row markup and its child controls, in
    ''' the exact order they should render. Each AddParsedSubObject call appends the object to the
    ''' container's Controls collection. Render order therefore follows call order, not declaration
    ''' order. Moving a call shifts where that input appears in the HTML, and can shift the sequence
    ''' that Tab or the jumpFocusToNext class walks through.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control61(ByVal __ctrl As Control)
        ' Declaration order differs from insertion order. For example, hidden63 is declared after
        ' hidden80 but is added second, right after hidden62. When changing the row, go by the
        ' AddParsedSubObject sequence below.
        Dim hidden62, hidden71, hidden72, hidden73, hidden74, hidden75, hidden76, hidden77, hidden78, hidden79, hidden80, hidden63, hidden81, hidden82, hidden83, hidden84, hidden85, hidden86, hidden87, hidden88, hidden89, hidden90, hidden64 As HtmlInputHidden
        Dim literal91 As DataBoundLiteralControl
        Dim hidden92 As HtmlInputHidden
        Dim literal93 As DataBoundLiteralControl
        Dim hidden94 As HtmlInputHidden
        Dim literal95 As DataBoundLiteralControl
        Dim hidden96, hidden97 As HtmlInputHidden
        Dim literal98 As DataBoundLiteralControl
        Dim hidden99 As HtmlInputHidden
        Dim literal100 As DataBoundLiteralControl
        Dim hidden65, hidden101, hidden102 As HtmlInputHidden
        Dim literal103 As DataBoundLiteralControl
        Dim hidden104 As HtmlInputHidden
        Dim literal105 As DataBoundLiteralControl
        Dim hidden106, hidden107, hidden108 As HtmlInputHidden
        Dim literal109 As DataBoundLiteralControl
        Dim imageButton110 As ImageButton
        Dim hidden66 As HtmlInputHidden
        Dim imageButton111 As ImageButton
        Dim hidden67, hidden68, hidden69, hidden70 As HtmlInputHidden
        ' IParserAccessor is the interface the page parser uses to add children, so casting the
        ' container to it lets this method add literals and controls the same way parsed markup
        ' would.
        Dim parser As IParserAccessor = __ctrl
        ' This literal opens the table row and its first, left-aligned 1%-wide cell. All hidden
        ' fields, the data-bound literals and the first image button go inside this one cell.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                <tr>" & vbCrLf & "                                    <td class='' style=""text-align: left; width: 1%;"">" & vbCrLf & "                                        "))
        ' Each __BuildControl__controlNN call returns a freshly built control. Calling this method
        ' once per repeater item gives every row its own separate set of inputs.
        hidden62 = __BuildControl__control62()
        parser.AddParsedSubObject(hidden62)
        ' Whitespace-only literals between the inputs only keep the rendered HTML readable and
        ' have no effect on behaviour.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        hidden63 = __BuildControl__control63()
        parser.AddParsedSubObject(hidden63)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        hidden64 = __BuildControl__control64()
        parser.AddParsedSubObject(hidden64)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        hidden65 = __BuildControl__control65()
        parser.AddParsedSubObject(hidden65)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        hidden66 = __BuildControl__control66()
        parser.AddParsedSubObject(hidden66)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        hidden67 = __BuildControl__control67()
        parser.AddParsedSubObject(hidden67)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        hidden68 = __BuildControl__control68()
        parser.AddParsedSubObject(hidden68)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        hidden69 = __BuildControl__control69()
        parser.AddParsedSubObject(hidden69)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        hidden70 = __BuildControl__control70()
        parser.AddParsedSubObject(hidden70)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        ' After hidden62 through hidden70, numbering continues from hidden71. The earlier block is
        ' inserted first, so a row's inputs render as 62, 63, 64, 65, 66, 67, 68, 69, 70, 71, 72
        ' and so on.
        hidden71 = __BuildControl__control71()
        parser.AddParsedSubObject(hidden71)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        hidden72 = __BuildControl__control72()
        parser.AddParsedSubObject(hidden72)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        hidden73 = __BuildControl__control73()
        parser.AddParsedSubObject(hidden73)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        hidden74 = __BuildControl__control74()
        parser.AddParsedSubObject(hidden74)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        hidden75 = __BuildControl__control75()
        parser.AddParsedSubObject(hidden75)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        hidden76 = __BuildControl__control76()
        parser.AddParsedSubObject(hidden76)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        hidden77 = __BuildControl__control77()
        parser.AddParsedSubObject(hidden77)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        hidden78 = __BuildControl__control78()
        parser.AddParsedSubObject(hidden78)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        hidden79 = __BuildControl__control79()
        parser.AddParsedSubObject(hidden79)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        hidden80 = __BuildControl__control80()
        parser.AddParsedSubObject(hidden80)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        hidden81 = __BuildControl__control81()
        parser.AddParsedSubObject(hidden81)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        hidden82 = __BuildControl__control82()
        parser.AddParsedSubObject(hidden82)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        hidden83 = __BuildControl__control83()
        parser.AddParsedSubObject(hidden83)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        hidden84 = __BuildControl__control84()
        parser.AddParsedSubObject(hidden84)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        hidden85 = __BuildControl__control85()
        parser.AddParsedSubObject(hidden85)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        hidden86 = __BuildControl__control86()
        parser.AddParsedSubObject(hidden86)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        hidden87 = __BuildControl__control87()
        parser.AddParsedSubObject(hidden87)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        hidden88 = __BuildControl__control88()
        parser.AddParsedSubObject(hidden88)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        hidden89 = __BuildControl__control89()
        parser.AddParsedSubObject(hidden89)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        hidden90 = __BuildControl__control90()
        parser.AddParsedSubObject(hidden90)
        ' From here on, several controls are added with no whitespace literal between them. A
        ' DataBoundLiteralControl's text is filled in when the row is data-bound, so its output
        ' lands directly against the neighbouring hidden inputs.
        literal91 = __BuildControl__control91()
        parser.AddParsedSubObject(literal91)
        hidden92 = __BuildControl__control92()
        parser.AddParsedSubObject(hidden92)
        literal93 = __BuildControl__control93()
        parser.AddParsedSubObject(literal93)
        hidden94 = __BuildControl__control94()
        parser.AddParsedSubObject(hidden94)
        literal95 = __BuildControl__control95()
        parser.AddParsedSubObject(literal95)
        hidden96 = __BuildControl__control96()
        parser.AddParsedSubObject(hidden96)
        ' A whitespace literal returns here between hidden96 and hidden97, and again before
        ' hidden102, hidden107 and hidden108. Elsewhere in this run, literals and hidden fields
        ' alternate back-to-back.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        hidden97 = __BuildControl__control97()
        parser.AddParsedSubObject(hidden97)
        literal98 = __BuildControl__control98()
        parser.AddParsedSubObject(literal98)
        hidden99 = __BuildControl__control99()
        parser.AddParsedSubObject(hidden99)
        literal100 = __BuildControl__control100()
        parser.AddParsedSubObject(literal100)
        hidden101 = __BuildControl__control101()
        parser.AddParsedSubObject(hidden101)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        hidden102 = __BuildControl__control102()
        parser.AddParsedSubObject(hidden102)
        literal103 = __BuildControl__control103()
        parser.AddParsedSubObject(literal103)
        hidden104 = __BuildControl__control104()
        parser.AddParsedSubObject(hidden104)
        literal105 = __BuildControl__control105()
        parser.AddParsedSubObject(literal105)
        hidden106 = __BuildControl__control106()
        parser.AddParsedSubObject(hidden106)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        hidden107 = __BuildControl__control107()
        parser.AddParsedSubObject(hidden107)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        hidden108 = __BuildControl__control108()
        parser.AddParsedSubObject(hidden108)
        literal109 = __BuildControl__control109()
        parser.AddParsedSubObject(literal109)
        ' imageButton110 is the last control in the first cell. It renders after every hidden
        ' field and data-bound literal of the row.
        imageButton110 = __BuildControl__control110()
        parser.AddParsedSubObject(imageButton110)
        ' Closes the first cell and opens a second, centred 3%-wide cell that holds only
        ' imageButton111.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                    <td class='' style=""text-align: center; width: 3%;"">" & vbCrLf & "                                        "))
        imageButton111 = __BuildControl__control111()
        parser.AddParsedSubObject(imageButton111)
        ' Closes the second cell and the row. The trailing whitespace is the indentation that
        ' precedes whatever follows this template's output.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                </tr>" & vbCrLf & "                            "))
    End Sub

    ''' <summary>
    ''' Builds a hidden input with ID hdnFooterCancel. Setting TemplateControl to this page ties the
    ''' control to the page as its template owner, which is the same setup every builder below
    ''' repeats.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control113() As HtmlInputHidden
        Dim result As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        ctrl.TemplateControl = Me
        ' Writes the type attribute explicitly through IAttributeAccessor, so the rendered tag
        ' carries type="hidden" as a raw attribute.
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdnFooterCancel"
        ' Starts with the value "I". Whatever changes it on the client is posted back under the
        ' control's UniqueID.
        ctrl.Value = "I"
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Builds the empty hidden input hidFooterServiceNo. With no Value assigned, it posts back
    ''' whatever client code has put in it.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control114() As HtmlInputHidden
        Dim result As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidFooterServiceNo"
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Builds the empty hidden input hidFootItemSlno, set up exactly like the other hidden fields
    ''' except for its ID.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control115() As HtmlInputHidden
        Dim result As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidFootItemSlno"
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Builds hidden input hdnFooterServiceSlno. Unlike most hidden fields here, it starts with a
    ''' non-empty default value.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control116() As HtmlInputHidden
        Dim result As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdnFooterServiceSlno"
        ' A postback that leaves this field untouched sends "NIL" rather than an empty string, so
        ' server code comparing against "" will not see it as empty.
        ctrl.Value = "NIL"
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Builds the free-text input txtMultiprocedureList. It has no default value and no inline
    ''' event handlers, so its behaviour comes entirely from the CSS classes and any script that
    ''' targets them.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control117() As HtmlInputText
        Dim result As HtmlInputText
        Dim ctrl As HtmlInputText = New HtmlInputText()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtMultiprocedureList"
        ' The class list is the only hook that script or styles have on this input, so renaming a
        ' class here breaks anything that selects on it.
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "Mandatory clsDictList jumpFocusToNext")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 86%;")
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Builds the empty hidden input hdnFooterMultiProcCode, which renders in the same group as the
    ''' other footer hidden fields.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control118() As HtmlInputHidden
        Dim result As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdnFooterMultiProcCode"
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Builds the empty hidden input hdnRateEdit.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control119() As HtmlInputHidden
        Dim result As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdnRateEdit"
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Builds text input txtDocName2, which shares the ClstxtDocName class with txtTaxVal and
    ''' taxAmountVal. Any class-based selector therefore matches all three inputs.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control120() As HtmlInputText
        Dim result As HtmlInputText
        Dim ctrl As HtmlInputText = New HtmlInputText()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtDocName2"
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "Mandatory clsDictList ClstxtDocName jumpFocusToNext")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 86%;")
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Builds hidden input hdnDocCodeOnMulti. It carries a CSS class as well as an ID.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control121() As HtmlInputHidden
        Dim result As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdnDocCodeOnMulti"
        ' Inside a naming container, the rendered id and name are prefixed per row, but a class
        ' attribute renders verbatim. The class gives client code a stable way to find this field
        ' in any row.
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "hdnDocCodeClass")
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Builds the txtUnit input. It gets a DataBinding handler, so its value is set only when the
    ''' enclosing row is data-bound, not when the control is created.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control122() As HtmlInputText
        Dim result As HtmlInputText
        Dim ctrl As HtmlInputText = New HtmlInputText()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtUnit"
        ' MaxLength renders as the maxlength attribute, so the browser stops typing after 6
        ' characters. For example, "1234.5" fits but "12345.6" does not.
        ctrl.MaxLength = 6
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "Mandatory txtCalcField jumpFocusToNext")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 70%; text-align: right;")
        ' HtmlInputControl renders name as the control's UniqueID, which includes the repeater
        ' prefix. The script function called here therefore gets a row-specific name, such as the
        ' container's prefix followed by txtUnit, rather than the bare ID.
        CType(ctrl, IAttributeAccessor).SetAttribute("onchange", "MultiServiceAutoAmtCalc(this.name)")
        ' Returning the function's result from an inline keypress handler means a false return
        ' cancels that keystroke before it reaches the input.
        CType(ctrl, IAttributeAccessor).SetAttribute("onkeypress", "return numDotOnly(event)")
        ' Wires the handler below to this control's DataBinding event. The handler therefore runs
        ' each time DataBind reaches this row, overwriting any value set before then.
        AddHandler ctrl.DataBinding, AddressOf __DataBinding__control122
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Sets the unit field's starting value during data binding from the request's SetDefaultUnits
    ''' value. For example, a request with SetDefaultUnits=N yields an empty field, while a missing
    ''' parameter or any other value yields "1".
    ''' </summary>
    Public Sub __DataBinding__control122(ByVal sender As Object, ByVal e As EventArgs)
        Dim container As RepeaterItem
        Dim target As HtmlInputText = CType(sender, HtmlInputText)
        ' CType throws InvalidCastException if the binding container is some other control type,
        ' so this template must be used inside a Repeater.
        container = CType(target.BindingContainer, RepeaterItem)
        ' IIf evaluates both branches and returns Object, which is why the result passes through
        ' Convert.ToString. Request(...) searches query string, form, cookies and server variables
        ' in turn. If the key is absent, the result is Nothing, which VB's string "=" treats as
        ' "", so the comparison is false and "1" is chosen.
        target.Value = Convert.ToString(IIf(Request("SetDefaultUnits") = "N", "", "1"), Global.System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Builds the empty hidden input hdnFooterPrevQty.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control123() As HtmlInputHidden
        Dim result As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdnFooterPrevQty"
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Builds the txtRate input. It starts at "0.00", is disabled, and calls the same row-aware
    ''' script as txtUnit when changed.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control124() As HtmlInputText
        Dim result As HtmlInputText
        Dim ctrl As HtmlInputText = New HtmlInputText()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtRate"
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "Mandatory txtCalcField jumpFocusToNext lblDecimal")
        ' The field shows "0.00" until something replaces it. A rate that is never set therefore
        ' reads as zero rather than blank.
        ctrl.Value = "0.00"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 80%; background-color: white; text-align: right;")
        CType(ctrl, IAttributeAccessor).SetAttribute("onkeypress", "return numDotOnly(event)")
        CType(ctrl, IAttributeAccessor).SetAttribute("onchange", "MultiServiceAutoAmtCalc(this.name)")
        ' Disabled renders the disabled attribute, so the user cannot focus or edit the field.
        ' Browsers also leave disabled inputs out of the submitted form, so a postback does not
        ' carry what this box displays.
        ctrl.Disabled = True
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Builds the empty hidden input hdnFooterMultiRate. As a hidden input it is not disabled, so
    ''' its value is included when the form is posted.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control125() As HtmlInputHidden
        Dim result As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdnFooterMultiRate"
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Builds the txtDiscount input. Unlike txtRate, it is left enabled, so the user can type a
    ''' discount that starts at "0.00".
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control126() As HtmlInputText
        Dim result As HtmlInputText
        Dim ctrl As HtmlInputText = New HtmlInputText()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtDiscount"
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "txtCalcField jumpFocusToNext NumTxt txtDecimalPer")
        CType(ctrl, IAttributeAccessor).SetAttribute("onkeypress", "return numDotOnly(event)")
        ctrl.Value = "0.00"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 70%; text-align: right;")
        ' Passes this.name, the row-prefixed UniqueID, so the shared calculation function can tell
        ' which row's discount changed.
        CType(ctrl, IAttributeAccessor).SetAttribute("onchange", "MultiServiceAutoAmtCalc(this.name)")
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Builds the empty hidden input hdnFooterMultiDiscount.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control127() As HtmlInputHidden
        Dim result As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdnFooterMultiDiscount"
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Builds the txtConcession input, which starts at "0.00" and is rendered disabled.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control128() As HtmlInputText
        Dim result As HtmlInputText
        Dim ctrl As HtmlInputText = New HtmlInputText()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtConcession"
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "txtCalcField jumpFocusToNext lblDecimal")
        ctrl.Value = "0.00"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 70%; text-align: right;")
        ' Unlike the other calculation fields, this handler is called with no argument, so it gets
        ' no row name from the input that fired it.
        CType(ctrl, IAttributeAccessor).SetAttribute("onchange", "CalculateDiscount()")
        CType(ctrl, IAttributeAccessor).SetAttribute("onkeypress", "return numDotOnly(event)")
        ' Rendered disabled, so the field cannot be edited in the browser and is left out of the
        ' form data the browser submits.
        ctrl.Disabled = True
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Builds the txtAmount input. It has an onkeypress filter but no onchange handler, so editing
    ''' it does not trigger a recalculation call.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control129() As HtmlInputText
        Dim result As HtmlInputText
        Dim ctrl As HtmlInputText = New HtmlInputText()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtAmount"
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "txtCalcField jumpFocusToNext lblDecimal")
        ctrl.Value = "0.00"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 89%; background-color: white; text-align: right;")
        ' Disabled like txtRate. The amount shown is not part of the browser's form submission.
        ctrl.Disabled = True
        CType(ctrl, IAttributeAccessor).SetAttribute("onkeypress", "return numDotOnly(event)")
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Builds the txtCoPerc input. It is enabled, starts at "0.00", and calls the row-aware
    ''' calculation function on change.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control130() As HtmlInputText
        Dim result As HtmlInputText
        Dim ctrl As HtmlInputText = New HtmlInputText()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtCoPerc"
        ctrl.Value = "0.00"
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "txtCalcField jumpFocusToNext ")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 75%; text-align: right;")
        ' The autofill attribute is emitted verbatim through IAttributeAccessor, and the server
        ' code does nothing else with it.
        CType(ctrl, IAttributeAccessor).SetAttribute("autofill", "off")
        ' The surrounding spaces in this handler string are rendered as-is.
        CType(ctrl, IAttributeAccessor).SetAttribute("onchange", " MultiServiceAutoAmtCalc(this.name) ")
        CType(ctrl, IAttributeAccessor).SetAttribute("onkeypress", "return numDotOnly(event)")
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Builds the empty hidden input hidCoPerc.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control131() As HtmlInputHidden
        Dim result As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidCoPerc"
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Builds the empty hidden input hidFootCoPerc.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control132() As HtmlInputHidden
        Dim result As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidFootCoPerc"
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Builds the txtCoPay input, which starts at "0.00" and is disabled. Like txtConcession, it
    ''' calls a no-argument handler on change.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control133() As HtmlInputText
        Dim result As HtmlInputText
        Dim ctrl As HtmlInputText = New HtmlInputText()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtCoPay"
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "jumpFocusToNext txtCalcField lblDecimal")
        ctrl.Value = "0.00"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 75%; background-color: white; text-align: right;")
        ' The handler receives no row name, in contrast to the MultiServiceAutoAmtCalc(this.name)
        ' calls on the other calculation fields.
        CType(ctrl, IAttributeAccessor).SetAttribute("onchange", "CalculateCopayDiscount()")
        CType(ctrl, IAttributeAccessor).SetAttribute("onkeypress", "return numDotOnly(event)")
        ' Disabled, so neither typing nor the onkeypress filter applies unless client code enables
        ' the field.
        ctrl.Disabled = True
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Builds the txtTaxVal input. It is left-aligned, unlike the right-aligned numeric fields, and
    ''' has no onchange or onkeypress handler.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control134() As HtmlInputText
        Dim result As HtmlInputText
        Dim ctrl As HtmlInputText = New HtmlInputText()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtTaxVal"
        CType(ctrl, IAttributeAccessor).SetAttribute("class", " clsDictList ClstxtDocName jumpFocusToNext")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 80%; text-align: left;")
        ' autocomplete="off" stops the browser from offering remembered entries in this box.
        CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
        ' Selecting the whole content on focus means typing replaces the old value instead of
        ' appending to it.
        CType(ctrl, IAttributeAccessor).SetAttribute("onfocus", "this.select()")
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Builds the empty hidden input hdnTaxVal.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control135() As HtmlInputHidden
        Dim result As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdnTaxVal"
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Builds the empty hidden input hidTaxCode.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control136() As HtmlInputHidden
        Dim result As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidTaxCode"
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Builds the empty hidden input hidTaxSplitPer.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control137() As HtmlInputHidden
        Dim result As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidTaxSplitPer"
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Builds the taxAmountVal input. Its ID breaks the txt/hdn prefix pattern, so any script or
    ''' server lookup must use this exact ID.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control138() As HtmlInputText
        Dim result As HtmlInputText
        Dim ctrl As HtmlInputText = New HtmlInputText()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "taxAmountVal"
        ' readonly blocks typing but, unlike the disabled fields above, keeps the input focusable
        ' and includes its value in the posted form.
        CType(ctrl, IAttributeAccessor).SetAttribute("readonly", "readonly")
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "clsDictList ClstxtDocName jumpFocusToNext")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 80%; text-align: right;")
        CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
        ' On focus, the whole read-only value is selected, which makes it easy to copy.
        CType(ctrl, IAttributeAccessor).SetAttribute("onfocus", "this.select()")
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Builds the empty hidden input hdnTaxAmntVal, the last field built in this set.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control139() As HtmlInputHidden
        Dim result As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdnTaxAmntVal"
        result = ctrl
        Return result
    End Function
End Class
End Namespace
