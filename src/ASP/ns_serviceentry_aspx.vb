Option Strict On
Option Explicit On

Imports System.Web
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP
Partial Public Class ns_serviceentry_aspx
    Inherits Global.NS_ServiceEntry

    ''' <summary>
    ''' Held once for every instance of the page. FrameworkInitialize hands it to
    ''' SetStringResourcePointer at offset 0. Every CreateResourceBasedLiteralControl and
    ''' WriteUTF8ResourceString call in this class then cuts its markup or script text out of it by
    ''' offset and length.
    ''' </summary>
    Private Shared __stringResource As Object
    ''' <summary>
    ''' Shared across all instances and passed unchanged to AddWrappedFileDependencies on each
    ''' request in FrameworkInitialize.
    ''' </summary>
    Private Shared __fileDependencies As Object

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control186(ByVal __ctrl As Control)
        Dim leftCellLabel As Label
        Dim rightCellLabel As Label
        Dim parser As IParserAccessor = __ctrl
        ' The resource slices are contiguous. This one covers 939 characters from offset 13459 and
        ' so ends at 14398, which is exactly where the slice at the end of this method begins.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(13459, 939, True))
        leftCellLabel = __BuildControl__control187()
        parser.AddParsedSubObject(leftCellLabel)
        ' The literal closes the left table cell and opens the right-aligned one, so the second
        ' label renders flush right in the footer row.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style=""text-align: right;"">" & vbCrLf & "                                        "))
        rightCellLabel = __BuildControl__control188()
        parser.AddParsedSubObject(rightCellLabel)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(14398, 494, True))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlRptrMultiServiceListing() As Repeater
        Dim listingRepeater As New Repeater()
        ' The page field is set before anything else. Page code then refers to this same instance
        ' even while the rest of its setup runs.
        RptrMultiServiceListing = listingRepeater
        listingRepeater.HeaderTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control170))
        listingRepeater.ItemTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control172))
        ' The footer builder is __BuildControl__control186, whose labels sit in a left cell and a
        ' right-aligned cell.
        listingRepeater.FooterTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control186))
        listingRepeater.ID = "RptrMultiServiceListing"
        Return listingRepeater
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlDivMultiServiceListing() As HtmlGenericControl
        ' The div is a plain server-side element. Its inline display: none means the listing stays
        ' invisible until something changes that style.
        Dim listingDiv As New HtmlGenericControl("div")
        DivMultiServiceListing = listingDiv
        ' TemplateControl ties the control to this page, so anything the control resolves through
        ' its template control uses this page.
        listingDiv.TemplateControl = Me
        listingDiv.ID = "DivMultiServiceListing"
        DirectCast(listingDiv, IAttributeAccessor).SetAttribute("style", "display: none")
        Dim listingRepeater As Repeater
        Dim parser As IParserAccessor = listingDiv
        ' The whitespace literals on both sides of the Repeater keep the rendered markup's
        ' indentation and change nothing else.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
        listingRepeater = __BuildControlRptrMultiServiceListing()
        parser.AddParsedSubObject(listingRepeater)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
        Return listingDiv
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlGoBack() As HtmlInputButton
        ' GoBack is a client-only button. It posts nothing itself; a click runs the page script
        ' function DisplayNewEntryView, which must exist when the page is clicked.
        Dim backButton As New HtmlInputButton()
        GoBack = backButton
        backButton.TemplateControl = Me
        ' The type attribute is set explicitly so the element renders as a plain button rather
        ' than a submit button.
        DirectCast(backButton, IAttributeAccessor).SetAttribute("type", "button")
        backButton.ID = "GoBack"
        backButton.Value = "Back"
        DirectCast(backButton, IAttributeAccessor).SetAttribute("class", "NewButton")
        DirectCast(backButton, IAttributeAccessor).SetAttribute("onclick", "DisplayNewEntryView()")
        ' The button starts hidden and sits at tab position 26. Client script has to clear
        ' display: none before it can be reached or clicked.
        DirectCast(backButton, IAttributeAccessor).SetAttribute("style", "height: 30px; width: 100px; display: none;")
        DirectCast(backButton, IAttributeAccessor).SetAttribute("tabindex", "26")
        Return backButton
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlviewList() As HtmlInputButton
        ' The View Previous button calls the client function DisplayPreviousEntryView on click.
        ' Unlike GoBack it is visible from the start and has no tabindex.
        Dim viewListButton As New HtmlInputButton()
        viewList = viewListButton
        viewListButton.TemplateControl = Me
        DirectCast(viewListButton, IAttributeAccessor).SetAttribute("type", "button")
        DirectCast(viewListButton, IAttributeAccessor).SetAttribute("class", "NewButton")
        viewListButton.ID = "viewList"
        viewListButton.Value = "View Previous"
        DirectCast(viewListButton, IAttributeAccessor).SetAttribute("onclick", "DisplayPreviousEntryView()")
        DirectCast(viewListButton, IAttributeAccessor).SetAttribute("style", "height: 30px; width: 100px;")
        Return viewListButton
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlbtSave() As HtmlInputButton
        ' The save button is client-side only. This method sets no onclick, and the Alt+S in its
        ' caption is display text only, since no access key attribute is set here.
        Dim saveButton As New HtmlInputButton()
        btSave = saveButton
        saveButton.TemplateControl = Me
        DirectCast(saveButton, IAttributeAccessor).SetAttribute("type", "button")
        saveButton.ID = "btSave"
        saveButton.Value = "Save[Alt+S]"
        DirectCast(saveButton, IAttributeAccessor).SetAttribute("class", "NewButton")
        DirectCast(saveButton, IAttributeAccessor).SetAttribute("style", "height: 30px; width: 100px;")
        Return saveButton
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlMsgButton() As Button
        ' MsgButton is the only server-side Button built in this class. Its ClientID is written
        ' into the page script during rendering, so that script can locate the hidden button by
        ' its rendered id.
        Dim messageButton As New Button()
        MsgButton = messageButton
        messageButton.TemplateControl = Me
        ' The stylesheet skin is applied before ID, Text and attributes are set. Values set
        ' afterwards therefore override whatever the theme skin supplies.
        messageButton.ApplyStyleSheetSkin(Me)
        messageButton.ID = "MsgButton"
        messageButton.Text = ""
        DirectCast(messageButton, IAttributeAccessor).SetAttribute("class", "NewButton")
        ' The style value contains a line break and indentation between the two declarations. The
        ' browser treats these as whitespace, so the button is 30 by 100 pixels and hidden.
        DirectCast(messageButton, IAttributeAccessor).SetAttribute("Style", "height: 30px;" & vbCrLf & "                                    width: 100px; display: none")
        Return messageButton
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control2(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        ' The literal opens SummaryDiv. The hidden inputs that follow sit inside it, before the
        ' title bar.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            <div id=""SummaryDiv"" style=""width: 100%; box-sizing: border-box; padding: 2px; width: 100%;"">" & vbCrLf & "                "))
        Dim hidIpcTaxReqControl As HtmlInputHidden = __BuildControlhidIpcTaxReq()
        parser.AddParsedSubObject(hidIpcTaxReqControl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        Dim hidMhcGstControl As HtmlInputHidden = __BuildControlhidMhcGst()
        parser.AddParsedSubObject(hidMhcGstControl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        Dim hidTaxOnNetControl As HtmlInputHidden = __BuildControlhidTaxOnNet()
        parser.AddParsedSubObject(hidTaxOnNetControl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        Dim hidGstInControl As HtmlInputHidden = __BuildControlhidGstIn()
        parser.AddParsedSubObject(hidGstInControl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        Dim hidTaxReqControl As HtmlInputHidden = __BuildControlhidTaxReq()
        parser.AddParsedSubObject(hidTaxReqControl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        Dim hdndecimalcountControl As HtmlInputHidden = __BuildControlhdndecimalcount()
        parser.AddParsedSubObject(hdndecimalcountControl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        Dim hdnActionStateControl As HtmlInputHidden = __BuildControlhdnActionState()
        parser.AddParsedSubObject(hdnActionStateControl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        Dim hdnOuCodeControl As HtmlInputHidden = __BuildControlhdnOuCode()
        parser.AddParsedSubObject(hdnOuCodeControl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        Dim hdnEntryEditTypeControl As HtmlInputHidden = __BuildControlhdnEntryEditType()
        parser.AddParsedSubObject(hdnEntryEditTypeControl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        Dim hdnSetEditableControl As HtmlInputHidden = __BuildControlhdnSetEditable()
        parser.AddParsedSubObject(hdnSetEditableControl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        Dim btnPermitEditableControl As HtmlInputButton = __BuildControlbtnPermitEditable()
        parser.AddParsedSubObject(btnPermitEditableControl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        Dim hdnAuthorMandControl As HtmlInputHidden = __BuildControlhdnAuthorMand()
        parser.AddParsedSubObject(hdnAuthorMandControl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        Dim hdnCategMandControl As HtmlInputHidden = __BuildControlhdnCategMand()
        parser.AddParsedSubObject(hdnCategMandControl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        Dim hdnChangedvalControl As HtmlInputHidden = __BuildControlhdnChangedval()
        parser.AddParsedSubObject(hdnChangedvalControl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        Dim hdnChangedateControl As HtmlInputHidden = __BuildControlhdnChangedate()
        parser.AddParsedSubObject(hdnChangedateControl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        Dim hdnEditRightsControl As HtmlInputHidden = __BuildControlhdnEditRights()
        parser.AddParsedSubObject(hdnEditRightsControl)
        ' The literal opens the TitleDisplay bar with the text Service Entry. The close-button div
        ' built next is placed inside that bar.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                <div class=""TitleDisplay"">" & vbCrLf & "                    Service Entry" & vbCrLf & "                    " & vbCrLf & "                    "))
        Dim divNewRightCloseButtonControl As HtmlGenericControl = __BuildControlDivNewRightCloseButton()
        parser.AddParsedSubObject(divNewRightCloseButtonControl)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(14892, 608, True))
        Dim divLblPIdControl As HtmlGenericControl = __BuildControldivLbl_pId()
        parser.AddParsedSubObject(divLblPIdControl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </td>" & vbCrLf & "                            <td>" & vbCrLf & "                                Patient Name" & vbCrLf & "                            </td>" & vbCrLf & "                            <td>" & vbCrLf & "                                "))
        Dim divLblPatientNameControl As HtmlGenericControl = __BuildControldivLbl_PatientName()
        parser.AddParsedSubObject(divLblPatientNameControl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </td>" & vbCrLf & "                            <td>" & vbCrLf & "                                Doctor" & vbCrLf & "                            </td>" & vbCrLf & "                            <td>" & vbCrLf & "                                "))
        Dim divDoctorNameControl As HtmlGenericControl = __BuildControldiv_DoctorName()
        parser.AddParsedSubObject(divDoctorNameControl)
        ' This slice covers 271 characters from 15500, ending at 15771, where the next resource
        ' slice starts.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(15500, 271, True))
        Dim divLblIpNoControl As HtmlGenericControl = __BuildControldivLbl_IpNo()
        parser.AddParsedSubObject(divLblIpNoControl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
        Dim hdnInpatNoControl As HtmlInputHidden = __BuildControlhdnInpatNo()
        parser.AddParsedSubObject(hdnInpatNoControl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </td>" & vbCrLf & "                            <td>" & vbCrLf & "                                Admission Date" & vbCrLf & "                            </td>" & vbCrLf & "                            <td>" & vbCrLf & "                                "))
        Dim divLblAdmitDateControl As HtmlGenericControl = __BuildControldivLbl_AdmitDate()
        parser.AddParsedSubObject(divLblAdmitDateControl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </td>" & vbCrLf & "                            <td>" & vbCrLf & "                                Nursing Station" & vbCrLf & "                            </td>" & vbCrLf & "                            <td>" & vbCrLf & "                                "))
        Dim divLblNursingStationControl As HtmlGenericControl = __BuildControldivLbl_NursingStation()
        parser.AddParsedSubObject(divLblNursingStationControl)
        ' This slice covers 276 characters from 15771, ending at 16047, which is the offset used
        ' for the following slice.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(15771, 276, True))
        Dim divLblRoomTypeControl As HtmlGenericControl = __BuildControldivLbl_RoomType()
        parser.AddParsedSubObject(divLblRoomTypeControl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </td>" & vbCrLf & "                            <td>" & vbCrLf & "                                Room" & vbCrLf & "                            </td>" & vbCrLf & "                            <td>" & vbCrLf & "                                "))
        Dim divRoomControl As HtmlGenericControl = __BuildControlDiv_Room()
        parser.AddParsedSubObject(divRoomControl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </td>" & vbCrLf & "                            <td>" & vbCrLf & "                                Bed" & vbCrLf & "                            </td>" & vbCrLf & "                            <td>" & vbCrLf & "                                "))
        Dim divLblBedNoControl As HtmlGenericControl = __BuildControldivLbl_BedNo()
        parser.AddParsedSubObject(divLblBedNoControl)
        ' This slice covers 276 characters from 16047, ending at 16323, the start of the slice
        ' after the entry date.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(16047, 276, True))
        Dim divServiceIdControl As HtmlGenericControl = __BuildControldiv_ServiceId()
        parser.AddParsedSubObject(divServiceIdControl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
        Dim hdnInscodeControl As HtmlInputHidden = __BuildControlhdn_inscode()
        parser.AddParsedSubObject(hdnInscodeControl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </td>" & vbCrLf & "                            <td>" & vbCrLf & "                                Entry Date" & vbCrLf & "                            </td>" & vbCrLf & "                            <td>" & vbCrLf & "                                "))
        Dim divServerDateControl As HtmlGenericControl = __BuildControldiv_serverDate()
        parser.AddParsedSubObject(divServerDateControl)
        ' This slice covers 761 characters from 16323. It closes the header rows and leaves the
        ' hidden inputs that follow outside that table markup.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(16323, 761, True))
        Dim hdnIsInsuredControl As HtmlInputHidden = __BuildControlhdnIsInsured()
        parser.AddParsedSubObject(hdnIsInsuredControl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
        Dim hidServiceTypeControl As HtmlInputHidden = __BuildControlHidServiceType()
        parser.AddParsedSubObject(hidServiceTypeControl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
        Dim hdnScCodeControl As HtmlInputHidden = __BuildControlhdnScCode()
        parser.AddParsedSubObject(hdnScCodeControl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
        Dim hdnRcCodeControl As HtmlInputHidden = __BuildControlhdnRcCode()
        parser.AddParsedSubObject(hdnRcCodeControl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
        Dim hdnBedCodeControl As HtmlInputHidden = __BuildControlhdnBedCode()
        parser.AddParsedSubObject(hdnBedCodeControl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
        Dim hdnSerialNoControl As HtmlInputHidden = __BuildControlhdnSerialNo()
        parser.AddParsedSubObject(hdnSerialNoControl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
        Dim hdnMHCodeControl As HtmlInputHidden = __BuildControlhdnMH_Code()
        parser.AddParsedSubObject(hdnMHCodeControl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
        Dim hdnRateSpecRitsControl As HtmlInputHidden = __BuildControlhdnRate_SpecRits()
        parser.AddParsedSubObject(hdnRateSpecRitsControl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
        Dim hdnCopaySpecRightControl As HtmlInputHidden = __BuildControlhdnCopaySpecRight()
        parser.AddParsedSubObject(hdnCopaySpecRightControl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
        Dim hdnDiscSpecRightControl As HtmlInputHidden = __BuildControlhdnDiscSpecRight()
        parser.AddParsedSubObject(hdnDiscSpecRightControl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
        Dim hidCuCodeControl As HtmlInputHidden = __BuildControlhidCuCode()
        parser.AddParsedSubObject(hidCuCodeControl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
        Dim hidScCodeControl As HtmlInputHidden = __BuildControlhidScCode()
        parser.AddParsedSubObject(hidScCodeControl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
        Dim hidCopayBasedOnControl As HtmlInputHidden = __BuildControlhidcopaybasedon()
        parser.AddParsedSubObject(hidCopayBasedOnControl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
        Dim hidCoparPerControl As HtmlInputHidden = __BuildControlhidCoparPer()
        parser.AddParsedSubObject(hidCoparPerControl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
        Dim hidItCodeControl As HtmlInputHidden = __BuildControlhidITCODE()
        parser.AddParsedSubObject(hidItCodeControl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
        Dim hidInsSlnoControl As HtmlInputHidden = __BuildControlhidins_slno()
        parser.AddParsedSubObject(hidInsSlnoControl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
        Dim hdnServEditControl As HtmlInputHidden = __BuildControlhdnServEdit()
        parser.AddParsedSubObject(hdnServEditControl)
        ' The literal closes SummaryDiv and opens divScheme. The scheme, insurance, credit limit
        ' and package controls render in that block, in this order.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                </div>" & vbCrLf & "                <div id=""divScheme"" style=""padding: 2px; width: 100%; box-sizing: border-box; color: black;" & vbCrLf & "                    margin-top: 5px;"">" & vbCrLf & "                    "))
        Dim schemeMsgControl As HtmlGenericControl = __BuildControlSchemeMsg()
        parser.AddParsedSubObject(schemeMsgControl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
        Dim divLblInsuranceNameControl As HtmlGenericControl = __BuildControldivLbl_InsuranceName()
        parser.AddParsedSubObject(divLblInsuranceNameControl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
        Dim divLblSchemeNameControl As HtmlGenericControl = __BuildControldivLbl_SchemeName()
        parser.AddParsedSubObject(divLblSchemeNameControl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
        Dim creditLimtMsgControl As HtmlGenericControl = __BuildControlCreditLimtMsg()
        parser.AddParsedSubObject(creditLimtMsgControl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
        Dim packageMsgControl As HtmlGenericControl = __BuildControlPackageMsg()
        parser.AddParsedSubObject(packageMsgControl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
        Dim divLblPackageNameControl As HtmlGenericControl = __BuildControldivLbl_PackageName()
        parser.AddParsedSubObject(divLblPackageNameControl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    " & vbCrLf & "                    "))
        Dim hdnPkCodeControl As HtmlInputHidden = __BuildControlhdnPkCode()
        parser.AddParsedSubObject(hdnPkCodeControl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
        Dim hdnItmPkCodeControl As HtmlInputHidden = __BuildControlhdnItmPkCode()
        parser.AddParsedSubObject(hdnItmPkCodeControl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
        Dim hdnPkApplicableControl As HtmlInputHidden = __BuildControlhdnpkApplicable()
        parser.AddParsedSubObject(hdnPkApplicableControl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
        Dim hdnBalanceQtyControl As HtmlInputHidden = __BuildControlhdnBalanceQty()
        parser.AddParsedSubObject(hdnBalanceQtyControl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
        Dim hdnPKRateControl As HtmlInputHidden = __BuildControlhdnPKRate()
        parser.AddParsedSubObject(hdnPKRateControl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
        Dim hdnRateControl As HtmlInputHidden = __BuildControlhdnRate()
        parser.AddParsedSubObject(hdnRateControl)
        ' This slice covers 842 characters from 17084 and ends at 17926, where the slice after the
        ' checkboxes begins.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(17084, 842, True))
        ' Each label's for attribute names the checkbox id as plain text. Clicking the label text
        ' toggles the box only while the checkbox renders with exactly that client id.
        Dim chkDietOnlyControl As HtmlInputCheckBox = __BuildControlchkDietOnly()
        parser.AddParsedSubObject(chkDietOnlyControl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        <label for=""chkDietOnly"" style=""cursor: pointer; margin-right: 3px; color: Black;"">" & vbCrLf & "                            Diet Only</label>" & vbCrLf & "                        "))
        Dim chkInsuredControl As HtmlInputCheckBox = __BuildControlchkInsured()
        parser.AddParsedSubObject(chkInsuredControl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        <label for=""chkInsured"" style=""cursor: pointer; margin-right: 3px; color: Black;"">" & vbCrLf & "                            Insured</label>" & vbCrLf & "                        "))
        Dim chkNonInsuredControl As HtmlInputCheckBox = __BuildControlchkNonInsured()
        parser.AddParsedSubObject(chkNonInsuredControl)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(17926, 291, True))
        Dim hdnServerDateControl As HtmlInputHidden = __BuildControlhdnServerDate()
        parser.AddParsedSubObject(hdnServerDateControl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        Dim hidDocCodeControl As HtmlInputHidden = __BuildControlHidDocCode()
        parser.AddParsedSubObject(hidDocCodeControl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        Dim hidProcCodeControl As HtmlInputHidden = __BuildControlHidProcCode()
        parser.AddParsedSubObject(hidProcCodeControl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        Dim hidCrLmtPntNoControl As HtmlInputHidden = __BuildControlHidCrLmtPntNo()
        parser.AddParsedSubObject(hidCrLmtPntNoControl)
        ' The longest slice in the tree covers 3119 characters from 18217. It ends at 21336, where
        ' the slice before the button row starts.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(18217, 3119, True))
        Dim hdnModeControl As HtmlInputHidden = __BuildControlhdnMode()
        parser.AddParsedSubObject(hdnModeControl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
        Dim hdnErxControl As HtmlInputHidden = __BuildControlhdnErx()
        parser.AddParsedSubObject(hdnErxControl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
        Dim rptrEquiptmentTableControl As Repeater = __BuildControlRptrEquiptmentTable()
        parser.AddParsedSubObject(rptrEquiptmentTableControl)
        ' The literal closes the equipment area and opens DivMultiEntry. That div starts hidden
        ' with display: none and scrolls its Repeater when it overflows.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    </div>" & vbCrLf & "                    <div id=""DivMultiEntry"" class=""MultipleServiceDiv"" style=""display: none; border: 1px solid #dddddd;" & vbCrLf & "                        overflow: auto; width: 100%; box-sizing: border-box;"">" & vbCrLf & "                        "))
        Dim rptrMultiServiceTableControl As Repeater = __BuildControlRptrMultiServiceTable()
        parser.AddParsedSubObject(rptrMultiServiceTableControl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    </div>" & vbCrLf & "                    "))
        Dim copayControl As HtmlGenericControl = __BuildControlcopay()
        parser.AddParsedSubObject(copayControl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                </div>" & vbCrLf & "                <div id=""div_ViewDiv"" style=""width: 100%; box-sizing: border-box;"">" & vbCrLf & "                    "))
        Dim divEquipServiceListingControl As HtmlGenericControl = __BuildControlDivEquipServiceListing()
        parser.AddParsedSubObject(divEquipServiceListingControl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
        Dim divMultiServiceListingControl As HtmlGenericControl = __BuildControlDivMultiServiceListing()
        parser.AddParsedSubObject(divMultiServiceListingControl)
        ' This slice covers 380 characters from 21336 and ends at 21716. It opens the button table
        ' that GoBack, viewList and btSave sit in.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(21336, 380, True))
        Dim goBackControl As HtmlInputButton = __BuildControlGoBack()
        parser.AddParsedSubObject(goBackControl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </td>" & vbCrLf & "                            <td>" & vbCrLf & "                                "))
        Dim viewListControl As HtmlInputButton = __BuildControlviewList()
        parser.AddParsedSubObject(viewListControl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </td>" & vbCrLf & "                            <td>" & vbCrLf & "                                "))
        Dim btSaveControl As HtmlInputButton = __BuildControlbtSave()
        parser.AddParsedSubObject(btSaveControl)
        ' This slice covers 393 characters from 21716 and ends at 22109. The render method's first
        ' slice starts at that same offset.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(21716, 393, True))
        Dim msgButtonControl As Button = __BuildControlMsgButton()
        parser.AddParsedSubObject(msgButtonControl)
        ' btnCancel is raw markup, not a server control. Server code cannot reach it, and it
        ' renders hidden.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                <input type=""button"" id=""btnCancel"" style=""display: none;"" />" & vbCrLf & "                            </td>" & vbCrLf & "                        </tr>" & vbCrLf & "                    </table>" & vbCrLf & "                </div>" & vbCrLf & "        "))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlUpdatePanel1() As UpdatePanel
        Dim panel As New UpdatePanel()
        UpdatePanel1 = panel
        panel.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control2))
        panel.ID = "UpdatePanel1"
        Return panel
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlServiceEntry() As HtmlForm
        Dim form As New HtmlForm()
        ServiceEntry = form
        form.ID = "ServiceEntry"
        Dim scriptManagerControl As ScriptManager
        Dim updatePanelControl As UpdatePanel
        Dim parser As IParserAccessor = form
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
        scriptManagerControl = __BuildControlScriptManager1()
        parser.AddParsedSubObject(scriptManagerControl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
        updatePanelControl = __BuildControlUpdatePanel1()
        parser.AddParsedSubObject(updatePanelControl)
        ' The trailing literal only writes whitespace and an HTML comment after the panel.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    <!--SummaryDiv""-->" & vbCrLf & "    "))
        Return form
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControlTree(ByVal __ctrl As ns_serviceentry_aspx)
        __ctrl.EnableEventValidation = False
        ' InitializeCulture runs before the form and its controls are created, so
        ' culture-dependent setup inside them sees the page's culture.
        InitializeCulture()
        Dim serviceEntryForm As HtmlForm = __BuildControlServiceEntry()
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(serviceEntryForm)
        ' With this delegate the page's children render through __Render__control1 instead of the
        ' default loop. That method renders only Controls(0), so any other child added to the page
        ' directly would not appear.
        __ctrl.SetRenderMethodDelegate(New RenderMethod(AddressOf __Render__control1))
    End Sub

    ''' <summary>
    ''' Writes the whole page around the form. Resource slices continue the contiguous offsets:
    ''' 22109+2019=24128, 24128+6395=30523, and so on up to 126064+14677. Request values are spliced
    ''' between slices into the page script. The form is rendered last, followed by the closing body
    ''' and html tags.
    ''' </summary>
    Private Sub __Render__control1(ByVal __w As HtmlTextWriter, ByVal parameterContainer As Control)
        Me.WriteUTF8ResourceString(__w, 22109, 2019, True)
        ' Request checks QueryString, Form, Cookies and then ServerVariables.
        ' JavaScriptStringEncode escapes quotes and control characters so the value stays inside
        ' its script string. A missing key gives Nothing, which encodes to an empty string.
        __w.Write(HttpUtility.JavaScriptStringEncode(Request("ServiceOnly")))
        Me.WriteUTF8ResourceString(__w, 24128, 6395, True)
        __w.Write(HttpUtility.JavaScriptStringEncode(Request("ServiceOnly")))
        Me.WriteUTF8ResourceString(__w, 30523, 10862, True)
        ' HideCategory is written twice: here and again after the next slice, just before the
        ' SchemeNameDisplay splice.
        __w.Write(HttpUtility.JavaScriptStringEncode(Request("HideCategory")))
        Me.WriteUTF8ResourceString(__w, 41385, 905, True)
        __w.Write(HttpUtility.JavaScriptStringEncode(Request("HideCategory")))
        ' Written as script, this closes a single-quoted string, concatenates the literal
        ' "&SchemeNameDisplay=", and reopens the quote. The next value therefore continues the
        ' same concatenated string.
        __w.Write("' + ""&SchemeNameDisplay="" + '")
        __w.Write(HttpUtility.JavaScriptStringEncode(Request("SchemeNameDisplay")))
        Me.WriteUTF8ResourceString(__w, 42290, 3427, True)
        ' Mod is encoded the same way as the other query values, so an absent Mod writes nothing
        ' between the two slices.
        __w.Write(HttpUtility.JavaScriptStringEncode(Request("Mod")))
        Me.WriteUTF8ResourceString(__w, 45717, 3554, True)
        ' The session value is written in its string form. When HoCode is not in the session,
        ' Nothing is returned and nothing is written.
        __w.Write(Session("HoCode"))
        Me.WriteUTF8ResourceString(__w, 49271, 3072, True)
        ' The format uses a 12-hour clock with an AM/PM marker under the invariant culture. A
        ' server time of 14:05:09 comes out as 02:05:09 PM, whatever culture the request runs
        ' under.
        __w.Write(DateTime.Now.ToString("dd/MM/yyyy hh:mm:ss tt", System.Globalization.CultureInfo.InvariantCulture))
        Me.WriteUTF8ResourceString(__w, 52343, 1739, True)
        __w.Write(Session("HoCode"))
        Me.WriteUTF8ResourceString(__w, 54082, 25090, True)
        ' DoCode is spliced in twice, here and after the following 16213-character slice, both
        ' times JavaScript-string encoded.
        __w.Write(HttpUtility.JavaScriptStringEncode(Request("DoCode")))
        Me.WriteUTF8ResourceString(__w, 79172, 16213, True)
        __w.Write(HttpUtility.JavaScriptStringEncode(Request("DoCode")))
        Me.WriteUTF8ResourceString(__w, 95385, 30679, True)
        ' The ClientID is the id the browser actually receives for the hidden MsgButton, so the
        ' script can reference it even if the id differs from MsgButton.
        __w.Write(MsgButton.ClientID)
        Me.WriteUTF8ResourceString(__w, 126064, 14677, True)
        ' parameterContainer is the page, and its first child is the form added in
        ' __BuildControlTree. All server controls therefore render here, after every script slice.
        parameterContainer.Controls(0).RenderControl(__w)
        __w.Write(vbCrLf & "</body>" & vbCrLf & "</html>" & vbCrLf)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub FrameworkInitialize()
        MyBase.FrameworkInitialize()
        Me.SetStringResourcePointer(__stringResource, 0)
        __BuildControlTree(Me)
        ' Wraps the shared dependency list and registers it for the page on each request.
        AddWrappedFileDependencies(__fileDependencies)
        ' ValidateInput turns on validation for the request collections when they are next read.
        ' The Request lookups in __Render__control1 therefore fail with a validation exception if
        ' a value holds markup-like input.
        Request.ValidateInput()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Overrides Function GetTypeHashCode() As Integer
        Return 544401845
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
        MyBase.ProcessRequest(context)
    End Sub
End Class
End Namespace
