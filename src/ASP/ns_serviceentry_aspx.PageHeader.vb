Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP

    Partial Public Class ns_serviceentry_aspx
        Inherits Global.NS_ServiceEntry

        ''' <summary>
        ''' Shared across all instances of the page in the app domain. It is set only after the
        ''' string resource and file dependencies have been read, so later constructors skip both
        ''' reads.
        ''' </summary>
        Private Shared __initialized As Boolean

        ''' <summary>
        ''' Reads the page's string resource and its file dependencies once for all instances;
        ''' FrameworkInitialize hands both to every page it builds.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Public Sub New()
            MyBase.New()
            ' Sets the app-relative path first, so server controls resolve relative URLs against
            ' the ~/NS/ folder. The dependency list below names the same file.
            Me.AppRelativeVirtualPath = "~/NS/ServiceEntry.aspx"
            ' The two fields are shared, so only the first instance reads them. Without this
            ' check, every request would read the resource again.
            If Not __initialized Then
                __stringResource = Me.ReadStringResource()
                ' Wraps the single .aspx path in the form the page uses for its file dependencies,
                ' so each instance can register that file.
                __fileDependencies = Me.GetWrappedFileDependencies(New String() {"~/NS/ServiceEntry.aspx"})
                ' Set last, after both shared fields have been assigned.
                __initialized = True
            End If
        End Sub

#Region "Page Controls"

        ''' <summary>
        ''' The page's ScriptManager, stored in ScriptManager1. ASP.NET AJAX controls locate it on
        ''' the page and need it to come earlier in the control tree than themselves.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlScriptManager1() As ScriptManager
            Dim ctrl As New ScriptManager()
            Me.ScriptManager1 = ctrl
            ctrl.ID = "ScriptManager1"
            Return ctrl
        End Function

        ''' <summary>
        ''' First of the page-level hidden inputs. Each builder stores its control in a page field,
        ''' so server code can read the posted value through that field once post data has been
        ''' loaded. TemplateControl ties the input to this page.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlhidIpcTaxReq() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            Me.hidIpcTaxReq = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidIpcTaxReq"
            Return ctrl
        End Function

        ''' <summary>
        ''' Built the same way as hidIpcTaxReq. Its value starts empty and is set by whatever server
        ''' or client code writes to it.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlhidMhcGst() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            Me.hidMhcGst = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidMhcGst"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlhidTaxOnNet() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            Me.hidTaxOnNet = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidTaxOnNet"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlhidGstIn() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            Me.hidGstIn = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidGstIn"
            Return ctrl
        End Function

        ''' <summary>
        ''' hidTaxReq and hidIpcTaxReq are separate inputs with different IDs, so setting one does
        ''' not change the other.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlhidTaxReq() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            Me.hidTaxReq = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidTaxReq"
            Return ctrl
        End Function

        ''' <summary>
        ''' Like the other hidden fields it renders with no value until code sets one. Anything
        ''' reading it on the first request gets an empty string.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlhdndecimalcount() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            Me.hdndecimalcount = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdndecimalcount"
            Return ctrl
        End Function

        ''' <summary>
        ''' This and the following builders assign the ID before the type attribute, the reverse of
        ''' the ones above. The rendered input is the same either way.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlhdnActionState() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            Me.hdnActionState = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "hdnActionState"
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlhdnOuCode() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            Me.hdnOuCode = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "hdnOuCode"
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlhdnEntryEditType() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            Me.hdnEntryEditType = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "hdnEntryEditType"
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlhdnSetEditable() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            Me.hdnSetEditable = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "hdnSetEditable"
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            Return ctrl
        End Function

        ''' <summary>
        ''' A hidden server-side button. Type button means the browser does not submit the form from
        ''' it on its own, and display:none keeps it off screen, so it only acts when script
        ''' triggers it. As a server control it has a page field and a server ID.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlbtnPermitEditable() As HtmlInputButton
            Dim ctrl As New HtmlInputButton()
            Me.btnPermitEditable = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "btnPermitEditable"
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "button")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "display: none")
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlhdnAuthorMand() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            Me.hdnAuthorMand = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "hdnAuthorMand"
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlhdnCategMand() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            Me.hdnCategMand = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "hdnCategMand"
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlhdnChangedval() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            Me.hdnChangedval = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "hdnChangedval"
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlhdnChangedate() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            Me.hdnChangedate = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "hdnChangedate"
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlhdnEditRights() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            Me.hdnEditRights = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "hdnEditRights"
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            Return ctrl
        End Function

        ''' <summary>
        ''' Close box positioned absolutely in the top-right corner. Its image is plain literal HTML
        ''' with the fixed id btnDialogClose, not a server control. The server therefore cannot
        ''' reach the image, while client script finds it by that literal id, which no naming
        ''' container changes.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlDivNewRightCloseButton() As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("div")
            Me.DivNewRightCloseButton = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "DivNewRightCloseButton"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "position: absolute; padding: 5px;" & vbCrLf & "                        top: 0px; right: 22px; cursor: pointer; width: 15px; height: 20px; border-bottom-color: white;" & vbCrLf & "                        border-bottom-width: 1px; background-color: rgb(211, 71, 27);")
            Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        <img src=""../Img/whiteclose.png"" id=""btnDialogClose"" style=""margin-left: -3px;"" title=""Close"">" & vbCrLf & "                    "))
            Return ctrl
        End Function

        ''' <summary>
        ''' The header label divs start with only a whitespace literal and render empty. Setting
        ''' InnerText or InnerHtml on the div replaces that literal with the shown value.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControldivLbl_pId() As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("div")
            Me.divLbl_pId = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "divLbl_pId"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "font-weight: bold;")
            Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            Return ctrl
        End Function

        ''' <summary>
        ''' The patient name and doctor name divs add the tdlength class on top of bold text. The
        ''' other header divs are bold only.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControldivLbl_PatientName() As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("div")
            Me.divLbl_PatientName = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "divLbl_PatientName"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "tdlength")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "font-weight: bold;")
            Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControldiv_DoctorName() As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("div")
            Me.div_DoctorName = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "div_DoctorName"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "tdlength")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "font-weight: bold;")
            Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControldivLbl_IpNo() As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("div")
            Me.divLbl_IpNo = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "divLbl_IpNo"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "font-weight: bold;")
            Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            Return ctrl
        End Function

        ''' <summary>
        ''' Unlike the header label divs, this is a form input. Its value is posted back, whereas a
        ''' div's content is not.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlhdnInpatNo() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            Me.hdnInpatNo = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnInpatNo"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControldivLbl_AdmitDate() As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("div")
            Me.divLbl_AdmitDate = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "divLbl_AdmitDate"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "font-weight: bold;")
            Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControldivLbl_NursingStation() As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("div")
            Me.divLbl_NursingStation = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "divLbl_NursingStation"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "font-weight: bold;")
            Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControldivLbl_RoomType() As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("div")
            Me.divLbl_RoomType = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "divLbl_RoomType"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "font-weight: bold;")
            Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlDiv_Room() As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("div")
            Me.Div_Room = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "Div_Room"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "font-weight: bold;")
            Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControldivLbl_BedNo() As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("div")
            Me.divLbl_BedNo = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "divLbl_BedNo"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "font-weight: bold;")
            Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControldiv_ServiceId() As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("div")
            Me.div_ServiceId = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "div_ServiceId"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "font-weight: bold;")
            Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlhdn_inscode() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            Me.hdn_inscode = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdn_inscode"
            Return ctrl
        End Function

        ''' <summary>
        ''' The only header div that contains a server control. It calls __BuildControltxtEntDate
        ''' itself, so the txtEntDate field is set only once this div is built. Calling that builder
        ''' anywhere else would create a second control with the same ID.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControldiv_serverDate() As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("div")
            Me.div_serverDate = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "div_serverDate"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "font-weight: bold;")
            Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
            parser.AddParsedSubObject(__BuildControltxtEntDate())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            Return ctrl
        End Function

        ''' <summary>
        ''' Readonly, so the user cannot edit it, but the browser still submits its value. Without a
        ''' border it looks like the neighbouring bold label divs.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControltxtEntDate() As HtmlInputText
            Dim ctrl As New HtmlInputText()
            Me.txtEntDate = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "txtEntDate"
            CType(ctrl, IAttributeAccessor).SetAttribute("readonly", "readonly")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 98%;" & vbCrLf & "                                        border: none; font-weight: bold;")
            Return ctrl
        End Function

        ''' <summary>
        ''' The default "N" is rendered on the first request. On postback the posted value replaces
        ''' it, so the default holds only until the form is first submitted.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlhdnIsInsured() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            Me.hdnIsInsured = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnIsInsured"
            ctrl.Value = "N"
            Return ctrl
        End Function

        ''' <summary>
        ''' Starts at "1" in the same way. A posted value replaces it on postback.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlHidServiceType() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            Me.HidServiceType = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "HidServiceType"
            ctrl.Value = "1"
            Return ctrl
        End Function

        ''' <summary>
        ''' hdnScCode and hidScCode further down are two separate inputs with different IDs. Each
        ''' posts its own value, and changing one does not change the other.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlhdnScCode() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            Me.hdnScCode = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnScCode"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlhdnRcCode() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            Me.hdnRcCode = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnRcCode"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlhdnBedCode() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            Me.hdnBedCode = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnBedCode"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlhdnSerialNo() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            Me.hdnSerialNo = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnSerialNo"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlhdnMH_Code() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            Me.hdnMH_Code = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnMH_Code"
            Return ctrl
        End Function

        ''' <summary>
        ''' This and the next two hidden fields start empty. Like every hidden field here, they are
        ''' posted with the form, so their values can be changed in the browser before postback.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlhdnRate_SpecRits() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            Me.hdnRate_SpecRits = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnRate_SpecRits"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlhdnCopaySpecRight() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            Me.hdnCopaySpecRight = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnCopaySpecRight"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlhdnDiscSpecRight() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            Me.hdnDiscSpecRight = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnDiscSpecRight"
            Return ctrl
        End Function

        ''' <summary>
        ''' hidCuCode uses the hid prefix like hidScCode, but it is independent of the hdn-prefixed
        ''' fields above.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlhidCuCode() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            Me.hidCuCode = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "hidCuCode"
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlhidScCode() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            Me.hidScCode = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidScCode"
            Return ctrl
        End Function

        ''' <summary>
        ''' Shares its base name with the lblcopaybasedon label in the copay div. The label's text
        ''' is display-only and is not posted, whereas this hidden field's value is posted.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlhidcopaybasedon() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            Me.hidcopaybasedon = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidcopaybasedon"
            Return ctrl
        End Function
#End Region

    End Class

End Namespace
