#Region "Imports"
Imports System.Web
Imports System.Web.UI
Imports Cylaza.Sysatro.CAS.Core
Imports Cylaza.Sysatro.CAS.Domain
Imports System.Web.UI.WebControls
#End Region

Partial Class NS_ServiceEntry : Inherits System.Web.UI.Page : Implements System.Web.SessionState.IRequiresSessionState

#Region "Repeater Events"

    ''' <summary>
    ''' Loads a saved multi-service entry from the listing repeater into the editable service table,
    ''' and saves the page's entries after a credit-limit pre-check. The edit path puts entries from
    ''' another outlet behind a permission test and a client confirmation round trip. It then
    ''' queries the entry twice, first for its header and then for its lines, rebuilds a
    ''' string-column DataTable matching the one the table-command handler builds, binds it and
    ''' pushes totals to client script. The save path checks discharge, validates, totals insured
    ''' lines, lets CreditLimit block, confirm or continue, then calls SaveEntry and refreshes.
    ''' </summary>
    Protected Sub RptrMultiServiceListing_ItemCommand(ByVal source As Object, ByVal e As RepeaterCommandEventArgs) Handles RptrMultiServiceListing.ItemCommand
        ' Any exception in the edit path is written to the log file by the Catch below. The user
        ' gets no message from this handler, and the closing scripts after the Select are skipped
        ' too.
        Try
            Dim gFun As New GenFunction()
            Dim ipd As New IPConsultBLL
            Dim VerifiedDate As Date
            Dim ServDate As Date
            Dim AdmissionDetails As New DataTable
            ' IP mode hides the close button here and again after the command. The branch that
            ' leaves through Exit Try never reaches the trailing copy, so only this one covers it.
            If Request("Mod") = "IP" Then
                gFun.RunScript(Me, "$('#CloseButton').hide(); ", False)
            End If
            ' Called once before the command and again at the end, after the table has been
            ' rebound. The Exit Try path only gets this first call.
            EditDelRights("E")
            Select Case e.CommandName
                Case "EditVisit"
                    ' The credit-limit check for the edit case runs before any listing row is
                    ' examined or any entry is loaded.
                    CheckIPCreditLimit("E")
                    Dim serv As ServiceEntryDto
                    serv = New ServiceEntryDto
                    ' The listing button's CommandArgument is the service serial number. It keys
                    ' the first lookup below and also identifies the clicked row among the listing
                    ' items.
                    serv.ServiceSlno = e.CommandArgument
                    For i As Integer = 0 To RptrMultiServiceListing.Items.Count - 1
                        ' In IP mode each listing row's present-outlet flag is overwritten with
                        ' 'Y' before it is tested. The 'N' test below then never matches, so IP
                        ' edits skip the outlet permission and confirmation steps entirely.
                        If Request("Mod") = "IP" Then
                            CType(RptrMultiServiceListing.Items(i).FindControl("hdnPtPresentOutlet"), HtmlControls.HtmlInputHidden).Value = "Y"
                        End If

                        ' Only rows flagged 'N' whose hidden serial equals the clicked serial
                        ' enter the gate. Rows from the present outlet, and all other rows, leave
                        ' serv untouched and the loop moves on.
                        If CType(RptrMultiServiceListing.Items(i).FindControl("hdnPtPresentOutlet"), HtmlControls.HtmlInputHidden).Value.Trim = "N" Then
                            If e.CommandArgument = CType(RptrMultiServiceListing.Items(i).FindControl("hdnServcSlno"), HtmlControls.HtmlInputHidden).Value Then

                                If NonPresentOutletEntryEditable() = True Then
                                    gFun.RunScript(Me, "EnableDisableNonPresentOutlet('N')", False)

                                    ' hdnSetEditable works as a one-shot flag. When it is True it
                                    ' is reset to False, the row's outlet code is copied to
                                    ' hdnOuCode and loading continues. When it is False, the
                                    ' source and event args are parked in Session, the edit type
                                    ' becomes 'M', a confirmation script is registered outside IP
                                    ' mode and Exit Try leaves without loading. A blank value
                                    ' fails the Boolean conversion and lands in the Catch.
                                    If CType(hdnSetEditable.Value, Boolean) Then
                                        hdnSetEditable.Value = False
                                        hdnOuCode.Value = CType(RptrMultiServiceListing.Items(i).FindControl("hdnOuCode"), HtmlControls.HtmlInputHidden).Value
                                        Exit For
                                    Else
                                        Session("EveSource") = source
                                        Session("EveArg") = e
                                        hdnEntryEditType.Value = "M"
                                        If Request("Mod") = "IP" Then
                                        Else
                                            gFun.RunScript(Me, "ConfirmNonPresentOutletEditable()", False)
                                        End If
                                        setServiceTableHistory()
                                        ' Exit Try skips both the entry load and the
                                        ' DisplayTableByPageState and EditDelRights calls after
                                        ' the Select.
                                        Exit Try
                                    End If
                                Else
                                    ' Without permission the message is shown and Exit For only
                                    ' leaves the loop, so execution still reaches the entry load
                                    ' below.
                                    gFun.RunScript(Me, "ShowError('Info','You do not have permission to edit this entry')", False)
                                    gFun.RunScript(Me, "EnableDisableNonPresentOutlet('Y')", False)
                                    Exit For
                                End If
                            End If
                        End If
                    Next

                    Dim BLL As New ServiceEntryBLL()
                    Dim Tbl As DataTable
                    ' The first lookup runs with 'N' and an empty scheme code, on a dto carrying
                    ' only the serial. Only its first row is read, and DBNull header fields become
                    ' empty strings. If it returns no rows, ServiceNo, IP_No and Service_FinYear
                    ' stay unset for the second lookup.
                    Tbl = BLL.GetInfoOnMultiServiceEntry(serv, "N", "")
                    If Tbl.Rows.Count > 0 Then
                        serv.ServiceNo = IIf(Not IsDBNull(Tbl.Rows(0)("ServiceNo")), Tbl.Rows(0)("ServiceNo"), "")
                        ' The client receives the service number through SetServiceNo before any
                        ' line is bound.
                        gFun.RunScript(Me, "SetServiceNo('" & serv.ServiceNo & "');", False)
                        serv.IP_No = If(Not IsDBNull(Tbl.Rows(0)("IpNo")), Tbl.Rows(0)("IpNo"), "")
                        serv.Service_FinYear = If(Not IsDBNull(Tbl.Rows(0)("FinYear")), Tbl.Rows(0)("FinYear"), "")
                    End If
                    ' The serial is blanked, so the second lookup runs with the header values just
                    ' read, plus the scheme display flag from the request and the scheme code from
                    ' the hidden field.
                    serv.ServiceSlno = ""
                    Tbl.Dispose()
                    Tbl = BLL.GetInfoOnMultiServiceEntry(serv, Request("SchemeNameDisplay"), hdnScCode.Value)
                    ' Admission details are read once for all lines. This needs an IPNo value in
                    ' the request, because ToString on a missing value raises and the Catch takes
                    ' over.
                    AdmissionDetails = ipd.Get_IPAdmissDetails(Request("IPNo").ToString)

                    If Tbl.Rows.Count > 0 Then
                        ' Each column is added by name only, so it is a String column and every
                        ' assigned value is stored as text. The names must match the set
                        ' RptrMultiServiceTable_ItemCommand rebuilds from the bound items, because
                        ' both tables are bound to the same repeater.
                        Dim tb As New DataTable
                        tb.Columns.Add("Slno")
                        tb.Columns.Add("ItemSlno")
                        tb.Columns.Add("ServiceNo")
                        tb.Columns.Add("ServiceSlno")
                        tb.Columns.Add("Procedure")
                        tb.Columns.Add("ProcedureCode")
                        tb.Columns.Add("Doctor")
                        tb.Columns.Add("DoctorCode")
                        tb.Columns.Add("Unit")
                        tb.Columns.Add("preQty")
                        tb.Columns.Add("Rate")
                        tb.Columns.Add("Discount")
                        tb.Columns.Add("Concession")
                        tb.Columns.Add("Amount")
                        tb.Columns.Add("Insured")
                        tb.Columns.Add("pk")
                        tb.Columns.Add("pkRate")
                        tb.Columns.Add("Copay")
                        tb.Columns.Add("Co%")
                        tb.Columns.Add("authority")
                        tb.Columns.Add("authorityCode")
                        tb.Columns.Add("category")
                        tb.Columns.Add("categCode")
                        tb.Columns.Add("ServiceCancel")
                        tb.Columns.Add("PrevDiscAmount")
                        tb.Columns.Add("ItemValidated")
                        tb.Columns.Add("ProcRateEdit")

                        tb.Columns.Add("TaxDesc")
                        tb.Columns.Add("TaxPerValue")
                        tb.Columns.Add("TaxPerAmount")
                        tb.Columns.Add("PatPayTax")
                        tb.Columns.Add("CusPayTax")
                        tb.Columns.Add("TaxCode")
                        tb.Columns.Add("TaxSplit")
                        tb.Columns.Add("Svc_Restaurantserialno")

                        ' slno restarts at 1 and rises by one per line, so Slno and ItemSlno run
                        ' 1..n in query order. DeleteRow later finds a row's item as
                        ' Items(ItemSlno - 1), which depends on this numbering. AddRow gives a new
                        ' row the last ItemSlno plus one.
                        Dim gridRead As DataTableReader = Tbl.CreateDataReader
                        Dim slno As Integer = 1
                        Dim lineGross As Double = 0
                        Dim totalAmount As Double = 0
                        Dim TotCopayAmount As Double = 0
                        Dim tot_tax As Double = 0
                        Dim calcTaxsplit As Double = 0
                        Dim splitPer As Double = 0
                        Dim overalTaxPer As Double = 0
                        Dim newrow As DataRow
                        While gridRead.Read
                            newrow = tb.NewRow
                            newrow("Slno") = slno
                            newrow("ItemSlno") = slno
                            newrow("ServiceNo") = gridRead.Item("ServiceNo")
                            newrow("ServiceSlno") = gridRead.Item("ServSlno")
                            newrow("Procedure") = gridRead.Item("ProDesc")
                            newrow("ProcedureCode") = gridRead.Item("ProCode")
                            newrow("Doctor") = gridRead.Item("DoctorName")
                            newrow("DoctorCode") = gridRead.Item("DocCode")
                            newrow("Unit") = gridRead.Item("Unit")
                            newrow("Rate") = FormatNumber(gridRead.Item("Rate"), CType(decimalCount, Integer), TriState.UseDefault, TriState.UseDefault, TriState.False)
                            newrow("Discount") = gridRead.Item("DisPer")
                            ' Line gross is units times rate before discount. For example, 2 units
                            ' at 150.00 give 300.00, and a DisAmt of 30.00 leaves an Amount of
                            ' 270.00. That 270.00 is also what this line adds to totalAmount.
                            lineGross = Convert.ToDouble(gridRead.Item("Unit")) * Convert.ToDouble(gridRead.Item("Rate"))
                            newrow("Concession") = FormatNumber(gridRead.Item("DisAmt"), CType(decimalCount, Integer), TriState.UseDefault, TriState.UseDefault, TriState.False)
                            newrow("PrevDiscAmount") = FormatNumber(gridRead.Item("DisAmt"), CType(decimalCount, Integer), TriState.UseDefault, TriState.UseDefault, TriState.False)
                            newrow("Amount") = FormatNumber(lineGross - Val(gridRead.Item("DisAmt")), CType(decimalCount, Integer), TriState.UseDefault, TriState.UseDefault, TriState.False)
                            ' totalAmount adds the net of every line the query returns, with no
                            ' filter on ServiceCancel or on the insured flag.
                            totalAmount = totalAmount + lineGross - Convert.ToDouble(gridRead.Item("DisAmt"))
                            splitPer = Convert.ToDouble(gridRead.Item("TAXSPLITPER"))
                            overalTaxPer = Convert.ToDouble(gridRead.Item("SVN_TAXPER"))
                            If splitPer <> 0 AndAlso splitPer > 0 Then
                                ' TaxSplit is the split percentage expressed as a share of the
                                ' overall tax percentage. A split of 9 against an overall rate of
                                ' 18 stores 50, and a split of zero or below stores 0.
                                calcTaxsplit = splitPer * 100 / overalTaxPer
                            Else
                                calcTaxsplit = 0
                            End If

                            newrow("TaxSplit") = calcTaxsplit
                            ' Copay and tax totals are summed straight from the raw columns of
                            ' each line, whatever its insured flag.
                            TotCopayAmount = TotCopayAmount + Convert.ToDouble(gridRead.Item("CoPayAmt"))
                            tot_tax = tot_tax + Convert.ToDouble(gridRead.Item("SVN_TOTTAX"))
                            newrow("Insured") = gridRead.Item("RPCInsur")
                            newrow("pk") = gridRead.Item("PKCODE")

                            ' A non-empty package code copies the line's raw, unformatted Rate and
                            ' Unit into pkRate and preQty. A null or empty code blanks both.
                            ' EditRow later shows pkRate instead of the rate whenever pk is
                            ' non-empty.
                            If Not IsDBNull(gridRead.Item("PKCODE")) Then
                                If gridRead.Item("PKCODE") <> "" Then
                                    newrow("pkRate") = gridRead.Item("Rate")
                                    newrow("preQty") = gridRead.Item("Unit")
                                Else
                                    newrow("pkRate") = ""
                                    newrow("preQty") = ""
                                End If
                            Else
                                newrow("pkRate") = ""
                                newrow("preQty") = ""
                            End If

                            ' Insured 'Y' shows the stored copay percent and amount, and any other
                            ' non-null flag shows formatted zeros. A DBNull flag leaves Co% and
                            ' Copay unset on the row.
                            If Not IsDBNull(gridRead.Item("RPCInsur")) Then
                                If gridRead.Item("RPCInsur") = "Y" Then
                                    newrow("Co%") = FormatNumber(gridRead.Item("COPAYPER"), _
                                            CType(decimalCount, Integer), _
                                            TriState.UseDefault, _
                                            TriState.UseDefault, _
                                            TriState.False)

                                    newrow("Copay") = FormatNumber(gridRead.Item("CoPayAmt"), _
                                           CType(decimalCount, Integer), _
                                           TriState.UseDefault, _
                                           TriState.UseDefault, _
                                           TriState.False)
                                Else
                                    newrow("Co%") = FormatNumber(0, _
                                           CType(decimalCount, Integer), _
                                           TriState.UseDefault, _
                                           TriState.UseDefault, _
                                           TriState.False)

                                    newrow("Copay") = FormatNumber(0, _
                                           CType(decimalCount, Integer), _
                                           TriState.UseDefault, _
                                           TriState.UseDefault, _
                                           TriState.False)
                                End If
                            End If
                            newrow("authority") = gridRead.Item("authority")
                            newrow("authorityCode") = gridRead.Item("DaCode")
                            newrow("category") = gridRead.Item("DisCategory")
                            newrow("categCode") = gridRead.Item("DcCode")
                            newrow("ServiceCancel") = gridRead.Item("ServiceCancel")

                            newrow("ProcRateEdit") = gridRead.Item("PDC_RATEDIT")
                            newrow("TaxDesc") = gridRead.Item("TXC_DESC")
                            newrow("TaxPerValue") = gridRead.Item("SVN_TAXPER")
                            newrow("TaxPerAmount") = FormatNumber(gridRead.Item("SVN_TOTTAX"), CType(decimalCount, Integer), TriState.UseDefault, TriState.UseDefault, TriState.False)
                            newrow("PatPayTax") = gridRead.Item("SVN_TOTTAXCH")
                            newrow("CusPayTax") = gridRead.Item("SVN_TOTTAXCR")
                            newrow("TaxCode") = gridRead.Item("SVC_TAXCODE")

                            newrow("Svc_Restaurantserialno") = gridRead.Item("Svc_Restaurantserialno")
                            ' hidTaxOnNet is overwritten for each line, so after the loop it holds
                            ' the value from the last line read.
                            hidTaxOnNet.Value = gridRead.Item("SVC_TAXONNET")

                            Dim nsBE As New NurseStationDto
                            Dim nsBll As New NurseStationBLL
                            ' Nurse-station parameters for the session's outlet are fetched inside
                            ' the loop, once per line, with the same outlet code each time.
                            nsBE = nsBll.GetNurseParam(Session("OutletCode"))

                            ' ItemValidated is 'Y' only when all of these hold: blocking after
                            ' verification is on, the admission details have a row, the line has a
                            ' service date, the admission has a verified-upto value, and the
                            ' service date is not later than it. A service one hour before that
                            ' value is 'Y'; one an hour after is 'N'. EditRow and DeleteRow refuse
                            ' rows marked 'Y'.
                            If nsBE.BlockBillAfterverify = True Then

                                If Not AdmissionDetails Is Nothing AndAlso AdmissionDetails.Rows.Count > 0 And IsDBNull(gridRead.Item("ServDate")) = False Then
                                    If Not IsDBNull(AdmissionDetails.Rows(0)("IPD_VERIFIEDUPTO")) Then
                                        ServDate = gridRead.Item("ServDate")
                                        VerifiedDate = CType(AdmissionDetails.Rows(0)("IPD_VERIFIEDUPTO"), Date)

                                        If ServDate <= VerifiedDate Then
                                            newrow("ItemValidated") = "Y"
                                        Else
                                            newrow("ItemValidated") = "N"
                                        End If
                                    Else
                                        newrow("ItemValidated") = "N"
                                    End If
                                Else
                                    newrow("ItemValidated") = "N"
                                End If
                            Else
                                newrow("ItemValidated") = "N"
                            End If
                            tb.Rows.Add(newrow)
                            slno = slno + 1
                        End While
                        ' Binding replaces whatever the table repeater held with exactly the lines
                        ' just read.
                        Me.RptrMultiServiceTable.DataSource = tb
                        Me.RptrMultiServiceTable.DataBind()

                        ' Totals are sent as unrounded Double text in the server culture, unlike
                        ' the formatted per-line values.
                        gFun.RunScript(Me, "SetTotalAmtFrmServer('" & totalAmount & "');", False)
                        gFun.RunScript(Me, "SetTotalCopayAmtFrmServer('" & TotCopayAmount & "');", False)
                        gFun.RunScript(Me, "SetTotalTaxAmtFrmServer('" & tot_tax & "');", False)
                    End If

            End Select

            ' This runs after any command name, including names the Select does not handle.
            gFun.RunScript(Me, "DisplayTableByPageState();", False)
            If Request("Mod") = "IP" Then
                gFun.RunScript(Me, "$('#CloseButton').hide(); ", False)
            End If
            EditDelRights("E")

        Catch ex As Exception
            Dim gFun As New GenFunction()
            ' Only the log entry records the failure; the page shows no error for this handler.
            gFun.AddToLogFile("Method : " + System.Reflection.MethodBase.GetCurrentMethod().Name + " , Exception: " + ex.Message + " Exception Path : " + HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub

#End Region

#Region "Save Click"
    ''' <summary>
    ''' Saves the page's service lines. Outside IP mode, a discharged patient blocks the save, and
    ''' validatePage must then pass. Unless the user is answering an earlier confirmation, insured
    ''' non-cancelled lines are totalled and sent to CreditLimit with the prior saved amount. Its
    ''' reply can block, ask for confirmation or let the save go on. A successful SaveEntry reloads
    ''' the listing, resets the table and refreshes the credit-limit note.
    ''' </summary>
    Protected Sub SaveButton_ServerClick(ByVal sender As Object, ByVal e As EventArgs) Handles btSave.ServerClick
        Dim gFun As New GenFunction
        Try
            ' IP mode skips the discharge check. Otherwise any non-empty status from
            ' CheckDischarge stops the save, shows an error and re-initializes the table while
            ' keeping it visible.
            If Request("Mod") = "IP" Then
            Else
                Dim ipdischarge As New IPDischargeBLL
                Dim preDischargestaus As String
                preDischargestaus = ipdischarge.CheckDischarge(Request("IpNo"))
                If preDischargestaus <> "" Then
                    'Show Patient status
                    gFun.RunScript(Me, "ShowError('Error','Patient Already Discharged');", True)
                    initializeRepeaterTable()
                    RptrMultiServiceTable.Visible = True
                    Exit Sub
                End If
            End If
            Dim msg As String = ""
            ' A failed validatePage exits with no message from this method and without clearing
            ' hdnActionState.
            If validatePage() = True Then
                ' 'ContinueSave' is set below when CreditLimit asks for confirmation. On the next
                ' save click the credit check is skipped and the code goes straight to SaveEntry.
                ' Both outcomes of the save clear it again, so one confirmation covers one
                ' attempt.
                If hdnActionState.Value <> "ContinueSave" Then
                    Dim serviceBLL As New ServiceEntryBLL
                    Dim Tbl As New DataTable
                    Dim Mssg As String = ""
                    Dim Qty As Double = Nothing
                    Dim UnitPrice As Double = Nothing
                    Dim Disc As Double = Nothing
                    Dim TotalAmt As Double = 0
                    Dim SlNo As String = ""
                    Dim PriorAmount As Double = 0
                    Dim cancel_status As String = ""
                    Dim insured_status As String
                    ' HidServiceType picks which table is totalled: 0 reads the equipment table
                    ' and 1 the multi-service table. Any other value totals nothing and sends a
                    ' TotalAmt of 0 to the credit check.
                    If HidServiceType.Value = 0 Then
                        Dim gridTable As RepeaterItemCollection = RptrEquiptmentTable.Items
                        For i As Integer = 0 To RptrEquiptmentTable.Items.Count - 1
                            ' Rows with a non-blank serial have their previous value from
                            ' GetPreviousValue summed into PriorAmount. Rows with a blank serial
                            ' add nothing. The sum includes cancelled and uninsured rows.
                            If Not IsNothing(CType(gridTable(i).FindControl("hdnServiceSlno"), System.Web.UI.HtmlControls.HtmlInputHidden).Value) Then
                                If CType(gridTable(i).FindControl("hdnServiceSlno"), System.Web.UI.HtmlControls.HtmlInputHidden).Value.Trim().Length > 0 Then
                                    SlNo = CType(gridTable(i).FindControl("hdnServiceSlno"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                                    PriorAmount = PriorAmount + serviceBLL.GetPreviousValue("PATSER", SlNo)
                                End If
                            End If
                            cancel_status = CType(gridTable(i).FindControl("hdnServCancel"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            insured_status = CType(gridTable(i).FindControl("hidPatInsured"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            ' Val turns a blank or non-numeric quantity into 0, and the IIf turns
                            ' a blank rate or discount into 0.0.
                            Qty = CType(Val(CType(gridTable(i).FindControl("hidItemQty"), System.Web.UI.HtmlControls.HtmlInputHidden).Value), Double)
                            UnitPrice = Convert.ToDouble(IIf(CType(gridTable(i).FindControl("hidItemRate"), System.Web.UI.HtmlControls.HtmlInputHidden).Value = "", 0.0, CType(gridTable(i).FindControl("hidItemRate"), System.Web.UI.HtmlControls.HtmlInputHidden).Value))
                            Disc = Convert.ToDouble(IIf(CType(gridTable(i).FindControl("hidDiscount"), System.Web.UI.HtmlControls.HtmlInputHidden).Value = "", 0.0, CType(gridTable(i).FindControl("hidDiscount"), System.Web.UI.HtmlControls.HtmlInputHidden).Value))
                            ' Only rows not marked 'C' and flagged insured add to TotalAmt. Here
                            ' the discount field is a percentage turned into an amount: 2 units at
                            ' 100.00 with a 10 percent discount give a discount of 20.00 and add
                            ' 180.00.
                            If cancel_status <> "C" Then
                                If insured_status = "Y" Then
                                    If Disc <> 0 Then
                                        Disc = (Qty * UnitPrice * Disc / 100)
                                    End If
                                    TotalAmt += (Qty * UnitPrice) - Disc
                                End If
                            End If
                        Next
                    ElseIf HidServiceType.Value = 1 Then
                        Dim multigridTable As RepeaterItemCollection = RptrMultiServiceTable.Items
                        For i As Integer = 0 To RptrMultiServiceTable.Items.Count - 1
                            If Not IsNothing(CType(multigridTable(i).FindControl("HidServiceSlno"), System.Web.UI.HtmlControls.HtmlInputHidden).Value) Then
                                If CType(multigridTable(i).FindControl("HidServiceSlno"), System.Web.UI.HtmlControls.HtmlInputHidden).Value.Trim().Length > 0 Then
                                    SlNo = CType(multigridTable(i).FindControl("HidServiceSlno"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                                    PriorAmount = PriorAmount + serviceBLL.GetPreviousValue("PATSER", SlNo)
                                End If
                            End If
                            cancel_status = CType(multigridTable(i).FindControl("hidServiceCancel"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            insured_status = CType(multigridTable(i).FindControl("hidProInsured"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            ' The multi table converts quantity and rate with no blank fallback,
                            ' so an empty hidden value raises and the Catch shows 'Error While
                            ' Save'. Its concession field is already an amount and is subtracted
                            ' as it is.
                            Qty = CType(CType(multigridTable(i).FindControl("hidItemUnit"), System.Web.UI.HtmlControls.HtmlInputHidden).Value, Double)
                            UnitPrice = Convert.ToDouble(CType(multigridTable(i).FindControl("hidItemRate"), System.Web.UI.HtmlControls.HtmlInputHidden).Value)
                            If cancel_status <> "C" Then
                                If insured_status = "Y" Then
                                    Disc = Convert.ToDouble(IIf(CType(multigridTable(i).FindControl("hidItemConcession"), System.Web.UI.HtmlControls.HtmlInputHidden).Value = "", "0", CType(multigridTable(i).FindControl("hidItemConcession"), System.Web.UI.HtmlControls.HtmlInputHidden).Value))
                                    TotalAmt += (Qty * UnitPrice) - Disc
                                End If
                            End If
                        Next
                    End If
                    ' CreditLimit replies with a comma-separated string read by position: field 0
                    ' is the decision and field 3 the message. 'Y' warns, restores the entry panel
                    ' and stops. 'Q' sets ContinueSave and opens a confirmation box. Any other
                    ' decision, or an empty reply, falls through to the save. A 'Y' or 'Q' reply
                    ' with fewer than four fields raises on splitval(3) and ends in the Catch.
                    Mssg = serviceBLL.CreditLimit("I", Request.QueryString("IpNo"), hdn_inscode.Value, Session("HoCode").ToString().Trim(), TotalAmt, PriorAmount)
                    If Not IsNothing(Mssg) AndAlso Mssg.Length > 0 Then
                        Dim splitval() As String
                        splitval = Mssg.Split(",")
                        If splitval.Length > 0 Then
                            If splitval(0) = "Y" Then
                                gFun.RunScript(Me, "ShowError('Warning','" & splitval(3) & "');", True)
                                ' The warning round trip re-shows the entry panel that matches
                                ' HidServiceType, so the user lands back on the table being saved.
                                If HidServiceType.Value = 0 Then
                                    gFun.RunScript(Me, "$('#DivMultiEntry').hide();$('#DivEquipEntry').show();", True)
                                Else
                                    gFun.RunScript(Me, "$('#DivMultiEntry').show();$('#DivEquipEntry').hide();", True)
                                End If

                                Exit Sub
                            ElseIf splitval(0) = "Q" Then

                                hdnActionState.Value = "ContinueSave"
                                gFun.RunScript(Me, "UserMsgBox('" & splitval(3) & "','Save Confirmation')", False)
                                Exit Sub
                            End If
                        End If
                    End If
                End If
            Else
                Exit Sub
            End If
            ' SaveEntry returns a user message. Only the exact text 'Data Saved' counts as
            ' success, and the message is shown at the end in both outcomes.
            msg = SaveEntry()
            gFun.RunScript(Me, "$('#OptServiceType').trigger('change');", True)
            If msg = "Data Saved" Then
                LoadServiceInfo()
                ' Session("val") holds the amounts of rows deleted in the table since the last
                ' save: DeleteRow adds to it and subtracts it from the footer total. It is cleared
                ' once a save has gone through.
                Session("val") = 0
                initializeRepeaterTable()
                setServiceTableHistory()
                ' The credit-limit note is refreshed only when no insurance code is set and
                ' HidCrLmtPntNo holds a patient number.
                If hdn_inscode.Value = "" Then
                    If HidCrLmtPntNo.Value = "" Then
                    Else
                        Dim patientSearchBLL As New NSPatientSearchBLL
                        Dim CrLmtInfo As String = ""
                        CreditLimtMsg.InnerHtml = ""
                        CreditLimtMsg.Visible = False
                        gFun.RunScript(Me, "$('#CreditLimtMsg').html('');", False)
                        CrLmtInfo = patientSearchBLL.GetAvailableDIscountBalance(HidCrLmtPntNo.Value)
                        ' In VB string comparison Nothing equals the empty string, so an empty or
                        ' Nothing balance text hides the note, just as '0' does.
                        If CrLmtInfo <> Nothing AndAlso CrLmtInfo <> "0" Then
                            CreditLimtMsg.Visible = True
                            CreditLimtMsg.InnerHtml = ""
                            CreditLimtMsg.InnerHtml = CrLmtInfo
                            gFun.RunScript(Me, "$('#CreditLimtMsg').html('" & CrLmtInfo & "');", False)
                        Else
                            CreditLimtMsg.InnerHtml = ""
                            gFun.RunScript(Me, "$('#CreditLimtMsg').html('');", False)
                            CreditLimtMsg.Visible = False
                        End If
                    End If
                End If
                gFun.RunScript(Me, "optionServiceDdListEvent();", False)
                gFun.RunScript(Me, "DisplayTableByPageState();", False)
                If Request("Mod") = "IP" Then
                    gFun.RunScript(Me, "$('#CloseButton').hide(); ", False)
                End If
                ' hdnActionState is cleared on both success and failure, so a later click runs the
                ' credit check again.
                hdnActionState.Value = ""
            Else
                hdnActionState.Value = ""
            End If
            gFun.RunScript(Me, "ShowError('Info','" & msg & "');", False)
        Catch ex As Exception
            ' The Catch also clears the pending confirmation state before it reports and logs the
            ' error.
            hdnActionState.Value = ""
            gFun.RunScript(Me, "ShowError('Error','Error While Save');", False)
            gFun.AddToLogFile("Method : " + System.Reflection.MethodBase.GetCurrentMethod().Name + " , Exception: " + ex.Message + " Exception Path : " + HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub

#End Region

End Class
