''' <summary>
''' The entry, edit and save jobs as a user runs them: the page's form posted back with its view
''' state, as the page's script leaves it. Tests that save do it on an admission of their own.
''' </summary>
<Collection("Site")>
Public Class EntryTests
    ''' <summary>
    ''' Names of the two footer repeaters. FieldName, Fill and Rows take one of these to find a
    ''' field inside that repeater, so the helpers and assertions below address the multi service
    ''' grid and the equipment grid through them.
    ''' </summary>
    Private Const Multi As String = "RptrMultiServiceTable", Equipment As String = "RptrEquiptmentTable"
    ''' <summary>
    ''' Given by the xUnit "Site" collection fixture, so every test in the collection shares one
    ''' site and its database. Changes made here outlive a test unless a Finally undoes them.
    ''' </summary>
    Private ReadOnly site As Site

    Public Sub New(site As Site)
        Me.site = site
    End Sub

    ''' <summary>
    ''' Signs in as userCode (NURSE1 unless given) and opens the service entry page for the
    ''' admission ipNo. Pt_No is PT5001 whatever ipNo is.
    ''' </summary>
    Private Function Entry(ipNo As String, Optional userCode As String = "NURSE1") As PageForm
        Return New PageForm(site.SignedIn(userCode), "NS/ServiceEntry.aspx?IpNo=" & ipNo & "&Pt_No=PT5001")
    End Function

    ''' <summary>A copy of a sample admission under another number, without its lines unless asked.</summary>
    Private Sub Admission(ipNo As String, sample As String, Optional changes As String = "", Optional withLines As Boolean = False)
        ' Copies the sample's INPATIENT row through temp table A and renumbers it. changes is
        ' appended to that UPDATE as more assignments, so it must begin with a comma, as in ",
        ' IPD_VERIFIEDUPTO = NULL". With withLines the sample's SERVICE_LINE rows are copied too,
        ' with SVC_SLNO cleared, OU_CODE set to NS1 and SVC_NO raised by 100, so the sample's
        ' entry 1 becomes entry 101.
        site.Sql("CREATE TEMP TABLE A AS SELECT * FROM INPATIENT WHERE IP_NO = '" & sample & "'; UPDATE A SET IP_NO = '" & ipNo & "'" & changes &
            "; INSERT INTO INPATIENT SELECT * FROM A;" & If(withLines, "CREATE TEMP TABLE L AS SELECT * FROM SERVICE_LINE WHERE IP_NO = '" & sample &
            "'; UPDATE L SET SVC_SLNO = NULL, IP_NO = '" & ipNo & "', SVC_NO = SVC_NO + 100, OU_CODE = 'NS1'; INSERT INTO SERVICE_LINE SELECT * FROM L;", ""))
    End Sub

    ''' <summary>
    ''' Lines are deleted before the admission they belong to. Tests call this from Finally so their
    ''' copies never reach the other tests sharing the site.
    ''' </summary>
    Private Sub Remove(ipNo As String)
        site.Sql("DELETE FROM SERVICE_LINE WHERE IP_NO = '" & ipNo & "'; DELETE FROM INPATIENT WHERE IP_NO = '" & ipNo & "'")
    End Sub

    ''' <summary>Fills the multi service footer as the pickers and pricing leave it (Dressing at the scheme's rate), changed by pairs, and adds it.</summary>
    Private Shared Function AddLine(form As PageForm, ParamArray changes As String()) As PageForm
        ' Defaults trace to a consistent line: 1 unit at 120.00 with no discount gives 120.00, and
        ' a 10% copay of that is 12.00, under the nil tax code. The second Fill comes after these,
        ' so each pair in changes overrides the default of the same name.
        form.Fill(Multi, "txtMultiprocedureList", "Dressing", "hdnFooterMultiProcCode", "P1", "txtDocName2", "Asha Rao", "hdnDocCodeOnMulti", "D1",
            "txtUnit", "1", "txtRate", "120.00", "txtDiscount", "0.00", "txtConcession", "0.00", "txtAmount", "120.00", "txtCoPerc", "10.00",
            "txtCoPay", "12.00", "hdnInsured", "Y", "hidTaxCode", "T0", "hdnTaxVal", "Nil", "hdnTaxAmntVal", "0", "hidTaxSplitPer", "0", "hdntaxAmount", "0.00")
        ' The form is changed in place as well as returned, so callers may ignore the result and
        ' keep using the form they passed.
        Return form.Fill(Multi, changes).ClickImage(form.FieldName(Multi, "btn_addMultiEntry"))
    End Function

    ''' <summary>Fills the equipment footer (the ventilator, hourly, 6 hours on the 14th), changed by pairs, and adds it.</summary>
    Private Shared Function AddEquipment(form As PageForm, ParamArray changes As String()) As PageForm
        ' Set to "0" before an equipment add, as the tests set it to "0" before editing an
        ' equipment listing entry and to "1" before a multi service one.
        form.SetField("HidServiceType", "0")
        ' The line is hourly, and 08:00 to 14:00 on the 14th is 6 hours, so the added row's
        ' quantity is 6.
        form.Fill(Equipment, "TxtProcedurelistEquip", "Ventilator use", "hdnFooterProcCode", "P9", "txtDocName1", "Vikram Menon", "hdnDocCodeOnEquip", "D2",
            "txtequipmentname", "Ventilator", "hdnselequipcode", "E1", "hidfootHrly", "Y", "hidfootMinHr", "2", "hidfootRate", "300",
            "TxtFromDate", "14/12/2026 08:00", "TxtToDate", "14/12/2026 14:00", "hidfootInsured", "Y", "hidfootPatInsured", "Y")
        Return form.Fill(Equipment, changes).ClickImage(form.FieldName(Equipment, "ImagebtnAdd1"))
    End Function

    ''' <summary>
    ''' Saves on its own copy IP2001. GST at 5% of 120.05 is 6.0025, and the saved SVN_TOTTAX keeps
    ''' all four decimals. After the save the multi service grid is empty and the saved line appears
    ''' in the listing.
    ''' </summary>
    <Fact>
    Public Sub MultiServiceLineIsAddedSavedAndListedWithItsAmount()
        Admission("IP2001", "IP1001")
        Try
            ' GST on 120.05, as a hospital that keeps four decimals prices it.
            Dim form As PageForm = AddLine(Entry("IP2001"), "txtRate", "120.05", "txtAmount", "120.05", "hidTaxCode", "T5", "hdnTaxVal", "GST 5%",
                "hdnTaxAmntVal", "5", "hidTaxSplitPer", "50", "hdntaxAmount", "6.0025")
            Assert.Empty(form.Messages())
            Assert.Equal({"Dressing"}, form.Rows(Multi, "hidItemProcedureName"))
            Assert.Equal("120.05", form.Value(form.FieldName(Multi, "txtTotalAmount")))
            form.PostBack("btSave")
            Assert.Equal({"Info: Data Saved"}, form.Messages())
            Assert.Equal({"120.05"}, form.Rows("RptrMultiServiceListing", "hdnServAmt"))
            Assert.Equal("6.0025", site.Sql("SELECT SVN_TOTTAX FROM SERVICE_LINE WHERE IP_NO = 'IP2001'"))
            Assert.Equal({"Dressing: clsbody odd clsInsured: "}, form.ListedLines())
            Assert.Empty(form.Rows(Multi, "hidItemProcedureName"))
        Finally
            Remove("IP2001")
        End Try
    End Sub

    ''' <summary>
    ''' Each refused case starts from a fresh Entry, so each message list holds only that check's
    ''' warning. Nothing is saved here, so the shared admission IP1001 is used.
    ''' </summary>
    <Fact>
    Public Sub FooterChecksRefuseAWrongLineWithTheirMessage()
        Assert.Equal({"Warning: Procedure Name cannot be blank"}, AddLine(Entry("IP1001"), "hdnFooterMultiProcCode", "").Messages())
        Assert.Equal({"Warning: Doctor Name cannot be blank"}, AddLine(Entry("IP1001"), "hdnDocCodeOnMulti", "").Messages())
        Assert.Equal({"Warning: Invalid Unit Entry"}, AddLine(Entry("IP1001"), "txtUnit", "0").Messages())
        Assert.Equal({"Warning: Rate must be greater than zero"}, AddLine(Entry("IP1001"), "txtRate", "0").Messages())
        Assert.Equal({"Warning: Discount % should not exceed 100"}, AddLine(Entry("IP1001"), "txtDiscount", "150").Messages())
        ' A discount left blank is none.
        Dim form As PageForm = AddLine(Entry("IP1001"), "txtDiscount", "")
        Assert.Empty(form.Messages())
        Assert.Equal({"0.00"}, form.Rows(Multi, "hidItemDiscount"))
        ' The same default line added twice is refused the second time, and only one row remains.
        form = AddLine(AddLine(Entry("IP1001")))
        Assert.Equal({"Warning: Procedure Already added"}, form.Messages())
        Assert.Equal({"Dressing"}, form.Rows(Multi, "hidItemProcedureName"))
        ' With authority mandatory, a 10% discount on 120.00 is a 12.00 concession and an amount
        ' of 108.00. That line is refused until an authority name and code come with it. The
        ' Finally puts the setting back for the other tests.
        site.Sql("UPDATE DISCOUNT_SETTINGS SET AUTHORITY_MAND = 'Y'")
        Try
            form = AddLine(Entry("IP1001"), "txtDiscount", "10.00", "txtConcession", "12.00", "txtAmount", "108.00")
            Assert.Equal({"Warning: Discount authority cannot be blank"}, form.Messages())
            AddLine(form, "txtDiscount", "10.00", "txtConcession", "12.00", "txtAmount", "108.00", "txtDiscountAuth", "Medical Superintendent", "hdnDiscAuthCode", "DA1")
            Assert.Equal({"DA1"}, form.Rows(Multi, "hidItemAuthorityCode"))
        Finally
            site.Sql("UPDATE DISCOUNT_SETTINGS SET AUTHORITY_MAND = 'N'")
        End Try
    End Sub

    ''' <summary>The multi service footer's totals: amount, copay and tax.</summary>
    Private Shared Function Totals(form As PageForm) As String()
        ' Returns the amount, copay and tax totals in that order, as the assertions compare them.
        Return {"txtTotalAmount", "txtCopayTotalAmt", "txtTaxTotalAmount"}.Select(Function(field) form.Value(form.FieldName(Multi, field))).ToArray()
    End Function

    <Fact>
    Public Sub LinesAreEditedAndDeletedBeforeTheSaveAndTheTotalsFollow()
        ' Starts with Dressing (120.00, copay 12.00, no tax) and Injection (70.00, copay 7.00, tax
        ' 3.50).
        Dim form As PageForm = AddLine(AddLine(Entry("IP1001")), "txtMultiprocedureList", "Injection", "hdnFooterMultiProcCode", "P2", "txtRate", "70.00", "txtAmount", "70.00",
            "txtCoPay", "7.00", "hidTaxCode", "T5", "hdnTaxVal", "GST 5%", "hdnTaxAmntVal", "5", "hidTaxSplitPer", "50", "hdntaxAmount", "3.50")
        Assert.Equal({"Dressing", "Injection"}, form.Rows(Multi, "hidItemProcedureName"))
        ' Editing row 0 loads Dressing into the footer. Re-adding with that row's hidFootItemSlno
        ' replaces the row instead of appending one, so there are still two rows.
        form.ClickImage(form.FieldName(Multi, "imgEdit", 0))
        Assert.Equal("Dressing", form.Value(form.FieldName(Multi, "txtMultiprocedureList")))
        ' 3 units × 120.00 − 0.50 concession = 359.50, and the total becomes 359.50 + 70.00 =
        ' 429.50. The copay is left at the default 12.00, so the copay total is 12.00 + 7.00 =
        ' 19.00.
        AddLine(form, "txtUnit", "3", "txtConcession", "0.50", "txtAmount", "359.50", "hidFootItemSlno", form.Value(form.FieldName(Multi, "hidFootItemSlno")))
        Assert.Equal({"3", "1"}, form.Rows(Multi, "hidItemUnit"))
        Assert.Equal({"429.50", "19.00", "3.50"}, Totals(form))
        ' IP1001's station blocks verified bills: the deleted line, not verified, is cancelled and leaves the totals.
        form.ClickImage(form.FieldName(Multi, "ImageButton2", 1))
        Assert.Equal({"Dressing"}, form.Rows(Multi, "hidItemProcedureName"))
        Assert.Equal({"359.50", "12.00", "0.00"}, Totals(form))
        ' Adding Nebulization at 200.00 with a 20.00 copay gives 359.50 + 200.00 = 559.50 and
        ' 12.00 + 20.00 = 32.00. The tax total stays 0.00.
        AddLine(form, "txtMultiprocedureList", "Nebulization", "hdnFooterMultiProcCode", "P3", "txtRate", "200.00", "txtAmount", "200.00", "txtCoPay", "20.00")
        Assert.Equal({"559.50", "32.00", "0.00"}, Totals(form))
    End Sub

    ''' <summary>
    ''' The hourly ventilator gives 6. A non-hourly line from midnight on the 13th to midnight on
    ''' the 14th is expected to count 2. Both lines are saved and listed.
    ''' </summary>
    <Fact>
    Public Sub EquipmentLineTakesItsQuantityFromItsDatesAndIsSaved()
        Admission("IP2002", "IP1001")
        Try
            Dim form As PageForm = AddEquipment(Entry("IP2002"))
            Assert.Empty(form.Messages())
            Assert.Equal({"6"}, form.Rows(Equipment, "hidItemQty"))
            AddEquipment(form, "TxtProcedurelistEquip", "Dressing", "hdnFooterProcCode", "P1", "txtequipmentname", "Infusion Pump", "hdnselequipcode", "E2",
                "hidfootHrly", "N", "TxtFromDate", "13/12/2026 00:00", "TxtToDate", "14/12/2026 00:00")
            Assert.Equal({"6", "2"}, form.Rows(Equipment, "hidItemQty"))
            form.PostBack("btSave")
            Assert.Equal({"Info: Data Saved"}, form.Messages())
            Assert.Equal(2, form.Rows("RptrEquipServiceListing", "hdnServcSlno").Count)
        Finally
            Remove("IP2002")
        End Try
    End Sub

    ''' <summary>
    ''' Both lines carry package PK1 at 100, so they are saved at 100 whatever the footer rate.
    ''' Site.Sql returns rows joined by line feeds and columns by "|". The multi line is 1 × 100 =
    ''' 100, and the six hour equipment line is 6 × 100 = 600.
    ''' </summary>
    <Fact>
    Public Sub PackageLinesAreSavedAtThePackageRate()
        Admission("IP2006", "IP1003")
        Try
            Dim form As PageForm = AddLine(Entry("IP2006"), "txtMultiprocedureList", "Nebulization", "hdnFooterMultiProcCode", "P3", "txtRate", "200.00",
                "txtAmount", "200.00", "hdnInsured", "N", "txtCoPerc", "0", "txtCoPay", "0", "hdnPK", "PK1", "hdnPKRate", "100")
            ' The first save stores the multi service line; the equipment line is then added and
            ' saved on the same form.
            form.PostBack("btSave")
            AddEquipment(form, "TxtProcedurelistEquip", "Nebulization", "hdnFooterProcCode", "P3", "hidfootInsured", "N", "hidfootPatInsured", "N",
                "hdnPK", "PK1", "hdnPKRate", "100")
            form.PostBack("btSave")
            Assert.Equal({"Info: Data Saved"}, form.Messages())
            Assert.Equal("N|1.0|100.0|100.0|PK1" & vbLf & "Y|6.0|100.0|600.0|PK1",
                site.Sql("SELECT SVC_EQUIP, SVC_QTY, SVC_RATE, SVC_AMOUNT, PK_CODE FROM SERVICE_LINE WHERE IP_NO = 'IP2006' ORDER BY SVC_SLNO"))
        Finally
            Remove("IP2006")
        End Try
    End Sub

    ''' <summary>
    ''' One check each: a From date too early for the stay, a To date two hours before From, and
    ''' equal dates.
    ''' </summary>
    <Fact>
    Public Sub EquipmentDatesOutsideTheStayOrOutOfOrderAreRefused()
        Assert.Equal({"Warning: From Date should not be less than Admission Date"}, AddEquipment(Entry("IP1001"), "TxtFromDate", "09/12/2026 08:00").Messages())
        Assert.Equal({"Warning: From Date should  be less than To Date"}, AddEquipment(Entry("IP1001"), "TxtToDate", "14/12/2026 06:00").Messages())
        Assert.Equal({"Warning: From Date & To Date cannot be Same"}, AddEquipment(Entry("IP1001"), "TxtToDate", "14/12/2026 08:00").Messages())
    End Sub

    <Fact>
    Public Sub SavedEntriesAreLoadedChangedAndSavedAgain()
        ' The copy brings IP1001's lines with it. Clearing IPD_VERIFIEDUPTO leaves them
        ' unverified, so they can be edited.
        Admission("IP2003", "IP1001", ", IPD_VERIFIEDUPTO = NULL", withLines:=True)
        Try
            Dim form As PageForm = AddEquipment(Entry("IP2003"))
            form.PostBack("btSave")
            ' The saved multi service entry 101 (2 x Dressing): 3 units.
            form.SetField("HidServiceType", "1").ClickImage(form.FieldName("RptrMultiServiceListing", "imgEdit", 0))
            Assert.Equal("101", form.Value("hdnSerialNo"))
            Assert.Equal({"Dressing"}, form.Rows(Multi, "hidItemProcedureName"))
            form.ClickImage(form.FieldName(Multi, "imgEdit", 0))
            ' 3 units × 120.00 = 360.00, replacing the row through its hidFootItemSlno.
            AddLine(form, "txtUnit", "3", "txtAmount", "360.00", "hidFootItemSlno", form.Value(form.FieldName(Multi, "hidFootItemSlno")))
            form.PostBack("btSave")
            Assert.Equal({"Info: Data Saved"}, form.Messages())
            Assert.Equal({"360", "70", "200", "150"}, form.Rows("RptrMultiServiceListing", "hdnServAmt"))
            ' The saved equipment entry: until 16:00, 8 hours.
            form.SetField("HidServiceType", "0").ClickImage(form.FieldName("RptrEquipServiceListing", "imgEdit", 0))
            ' The equipment entry saved above loads with its 6 hours.
            Assert.Equal({"6"}, form.Rows(Equipment, "hidItemQty"))
            ' Clear leaves the footer for a new line.
            form.ClickImage(form.FieldName(Equipment, "imgEdit", 0)).ClickImage(form.FieldName(Equipment, "ImageClrbtn"))
            Assert.Equal("I", form.Value(form.FieldName(Equipment, "hidfootCancel")))
            form.ClickImage(form.FieldName(Equipment, "imgEdit", 0))
            ' TxtQty is blank so the quantity follows the new dates: 08:00 to 16:00 is 8 hours.
            ' The reload after the save shows 8 was stored.
            AddEquipment(form, "TxtToDate", "14/12/2026 16:00", "TxtQty", "", "hidFootItemSlno", form.Value(form.FieldName(Equipment, "hidFootItemSlno")))
            Assert.Equal({"8"}, form.Rows(Equipment, "hidItemQty"))
            form.PostBack("btSave")
            Assert.Equal({"Info: Data Saved"}, form.Messages())
            form.SetField("HidServiceType", "0").ClickImage(form.FieldName("RptrEquipServiceListing", "imgEdit", 0))
            Assert.Equal({"8"}, form.Rows(Equipment, "hidItemQty"))
        Finally
            Remove("IP2003")
        End Try
    End Sub

    ''' <summary>
    ''' Runs on the shared IP1001 and changes nothing. The message shows the verification time
    ''' 23:59:59 in 12-hour form.
    ''' </summary>
    <Fact>
    Public Sub VerifiedLinesCannotBeEditedOrDeletedWhenTheStationBlocksThem()
        ' Entry 1 of the sample patient is dated before the bill was verified (12/12/2026 23:59:59), at NS1, which blocks.
        Dim form As PageForm = Entry("IP1001")
        form.ClickImage(form.FieldName("RptrMultiServiceListing", "imgEdit", 0))
        form.ClickImage(form.FieldName(Multi, "imgEdit", 0))
        Assert.Equal({"Cannot edit the entry. Bill verification done upto 12/12/2026 11:59:59 PM"}, form.Messages())
        ' Delete is refused like edit, and the row stays in the grid.
        form.ClickImage(form.FieldName(Multi, "ImageButton2", 0))
        Assert.Equal({"Cannot delete the entry. Bill verification done upto 12/12/2026 11:59:59 PM"}, form.Messages())
        Assert.Equal({"Dressing"}, form.Rows(Multi, "hidItemProcedureName"))
    End Sub

    ''' <summary>
    ''' NURSE1 gets the confirmation script and an empty grid. Only posting btnPermitEditable loads
    ''' the NS2 entry and sets hdnOuCode to NS2.
    ''' </summary>
    <Fact>
    Public Sub AnotherOutletsEntryNeedsTheRightAndAConfirmation()
        ' Entry 2 of the sample patient was made at NS2.
        Dim form As PageForm = Entry("IP1001")
        form.ClickImage(form.FieldName("RptrMultiServiceListing", "imgEdit", 1))
        Assert.Contains("ConfirmNonPresentOutletEditable()", form.Html)
        Assert.Empty(form.Rows(Multi, "hidItemProcedureName"))
        form.PostBack("btnPermitEditable")
        Assert.Equal({"Injection"}, form.Rows(Multi, "hidItemProcedureName"))
        Assert.Equal("NS2", form.Value("hdnOuCode"))
        ' INSERT OR IGNORE and NOT EXISTS let this run again on the shared site without duplicate
        ' rows.
        site.Sql("INSERT OR IGNORE INTO USERS VALUES ('NURSE2', 'Nurse Two', 'MH01', 'NS1'); " &
            "INSERT INTO USER_RIGHTS SELECT 'NURSE2', 'IP', 'SERVICEENTRY', 'MH01', 'Y', 'Y' WHERE NOT EXISTS (SELECT 1 FROM USER_RIGHTS WHERE US_CODE = 'NURSE2')")
        ' NURSE2, with the rights row just added, is refused the other outlet's entry with a
        ' message.
        form = Entry("IP1001", "NURSE2")
        form.ClickImage(form.FieldName("RptrMultiServiceListing", "imgEdit", 1))
        Assert.Equal({"Info: You do not have permission to edit this entry"}, form.Messages())
        Assert.Contains("EnableDisableNonPresentOutlet('Y')", form.Html)
    End Sub

    ''' <summary>
    ''' The copy of IP1002 gets a discharge date. The line is uninsured, with no copay, and the save
    ''' is refused.
    ''' </summary>
    <Fact>
    Public Sub DischargedPatientsSaveIsRefused()
        Admission("IP2004", "IP1002", ", DISCHARGE_DATE = '2026-12-14 10:00:00'")
        Try
            Dim form As PageForm = AddLine(Entry("IP2004"), "hdnInsured", "N", "txtCoPerc", "0", "txtCoPay", "0")
            form.PostBack("btSave")
            Assert.Equal({"Error: Patient Already Discharged"}, form.Messages())
        Finally
            Remove("IP2004")
        End Try
    End Sub

    ''' <summary>
    ''' The limit is 100.00 and the line is 120.00, so the save goes over by 20.00. With INS_CLBLOCK
    ''' 'Y' the save is refused; with 'N' the user is asked.
    ''' </summary>
    <Fact>
    Public Sub SavePastTheCreditLimitIsRefusedOrAskedAndThenSaved()
        Admission("IP2005", "IP1001")
        Try
            site.Sql("UPDATE INSURANCE SET INS_CREDITLIMIT = 100, INS_CLBLOCK = 'Y'")
            Dim form As PageForm = AddLine(Entry("IP2005"))
            form.PostBack("btSave")
            Assert.Equal({"Warning: Credit limit of 100.00 exceeded by 20.00"}, form.Messages())
            site.Sql("UPDATE INSURANCE SET INS_CLBLOCK = 'N'")
            form.PostBack("btSave")
            Assert.Equal({"Ask: Credit limit of 100.00 will be exceeded by 20.00. Save anyway?"}, form.Messages())
            ' Yes: the message button, whose answer clicks Save again.
            form.Submit("MsgButton")
            Assert.Contains("$('#btSave').trigger('click');", form.Html)
            form.PostBack("btSave")
            Assert.Equal({"Info: Data Saved"}, form.Messages())
            ' An equipment entry saved again counts what all its saved lines used, up to the limit.
            site.Sql("UPDATE INSURANCE SET INS_CREDITLIMIT = 10000")
            AddEquipment(AddEquipment(form), "TxtProcedurelistEquip", "Dressing", "hdnFooterProcCode", "P1", "hidfootHrly", "N",
                "TxtFromDate", "13/12/2026 00:00", "TxtToDate", "14/12/2026 00:00").PostBack("btSave")
            ' The limit now equals exactly what the admission has saved. Saving the equipment
            ' entry again must count its own saved lines only once, or the blocking limit would
            ' refuse it. The Finally resets both columns for the other tests.
            site.Sql("UPDATE INSURANCE SET INS_CREDITLIMIT = (SELECT SUM(SVC_AMOUNT) FROM SERVICE_LINE WHERE IP_NO = 'IP2005'), INS_CLBLOCK = 'Y'")
            form.SetField("HidServiceType", "0").ClickImage(form.FieldName("RptrEquipServiceListing", "imgEdit", 0))
            Assert.Equal({"6", "2"}, form.Rows(Equipment, "hidItemQty"))
            form.PostBack("btSave")
            Assert.Equal({"Info: Data Saved"}, form.Messages())
        Finally
            site.Sql("UPDATE INSURANCE SET INS_CREDITLIMIT = 10000, INS_CLBLOCK = 'N'")
            Remove("IP2005")
        End Try
    End Sub
End Class
