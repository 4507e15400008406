Imports System.Text.RegularExpressions

<Collection("Site")>
Public Class PageTests
    ''' <summary>
    ''' The entry page for inpatient IP1001 and patient PT5001, reused by the tests that need the
    ''' insured patient with saved entries.
    ''' </summary>
    Private Const Insured As String = "NS/ServiceEntry.aspx?IpNo=IP1001&Pt_No=PT5001"
    Private ReadOnly site As Site

    Public Sub New(site As Site)
        Me.site = site
    End Sub

    Private Shared Function Html(client As HttpClient, url As String) As String
        Return client.GetStringAsync(url).Result
    End Function

    ''' <summary>The text of the element with the id, tags and runs of white space dropped.</summary>
    Private Shared Function Text(page As String, id As String) As String
        ' The id is spliced into the pattern unescaped, so callers can pass a pattern such as
        ' "\w+" for a repeater row part. The lazy match stops at the first closing div, label or
        ' span, so a nested element of those kinds would cut the text short.
        Dim found As Match = Regex.Match(page, "id=""" & id & """[^>]*>(.*?)</(div|label|span)>", RegexOptions.Singleline)
        ' Tags are removed before white space is collapsed, so text split across lines and inner
        ' elements comes out as single-spaced words. For example, a label holding "<b>660.00</b>"
        ' between line breaks yields "660.00".
        Return Regex.Replace(Regex.Replace(found.Groups(1).Value, "<[^>]*>", ""), "\s+", " ").Trim()
    End Function

    <Fact>
    Public Sub PageOpensWithItsFormHeaderAndMarkup()
        Dim answer As HttpResponseMessage = site.SignedIn("NURSE1").GetAsync(Insured).Result
        Dim page As String = answer.Content.ReadAsStringAsync().Result
        Assert.Equal(200, CInt(answer.StatusCode))
        Assert.Contains("<form method=""post""", page)
        Assert.Contains("id=""ServiceEntry""", page)
        Assert.Contains("id=""hdnMH_Code""", page)
        Assert.Contains("id=""hdnInpatNo""", page)
        ' The footers of both entry repeaters, and markup slices of the string resource.
        Assert.Matches("id=""RptrMultiServiceTable_\w*txtMultiprocedureList""", page)
        ' The \w* covers the naming-container part that ASP.NET puts between the repeater's id and
        ' the footer control's id.
        Assert.Matches("id=""RptrEquiptmentTable_\w*TxtProcedurelistEquip""", page)
        Assert.Contains("<select id=""OptServiceType""", page)
        Assert.Contains("<div id=""DivEquipEntry""", page)
        Assert.Contains("<title>Service Entry</title>", page)
    End Sub

    <Fact>
    Public Sub PageDefinesTheScriptsTheServerAndMarkupCallAndLoadsItsLibrariesFromTheSite()
        Dim client As HttpClient = site.SignedIn("NURSE1")
        Dim page As String = Html(client, Insured)
        For Each name As String In {"ShowError", "UserMsgBox", "SetServiceNo", "DisplayTableByPageState", "optionServiceDdListEvent",
                "DisplayNewEntryView", "SetDatePicker", "setEquipProDateTimePicker", "DateInitialize", "keyCodeEnterFocusNext",
                "CoPayDisable", "ConfirmNonPresentOutletEditable", "EnableDisableNonPresentOutlet", "SetTotalAmtFrmServer",
                "SetTotalCopayAmtFrmServer", "SetTotalTaxAmtFrmServer", "numDotOnly", "MultiServiceAutoAmtCalc", "CalculateDiscount",
                "CalculateCopayDiscount", "Chkpk", "ChkInsured", "ChkPatInsured", "DisplayPreviousEntryView"}
            Assert.Contains("function " & name & "(", page)
        Next
        ' Only scripts whose src starts with "../node_modules/" are captured. The group leaves out
        ' "../", so each path resolves from the site root just as the browser would resolve it
        ' from the NS folder.
        Dim libraries As MatchCollection = Regex.Matches(page, "<script type=""text/javascript"" src=""\.\./(node_modules/[^""]+)""")
        ' Indexing the first match throws when no library tag is found, so an empty page fails
        ' here too.
        Assert.Equal("node_modules/jquery/dist/jquery.min.js", libraries(0).Groups(1).Value)
        For Each library As Match In libraries
            Assert.Equal(200, CInt(client.GetAsync(library.Groups(1).Value).Result.StatusCode))
        Next
    End Sub

    <Fact>
    Public Sub PageShowsTheInsuredPatientWithSavedEntries()
        Dim page As String = Html(site.SignedIn("NURSE1"), Insured)
        Assert.Equal("Ravi Kumar, Male/45Y", Text(page, "divLbl_PatientName"))
        Assert.Equal("Dr. Asha Rao", Text(page, "div_DoctorName"))
        Assert.Equal("B-12", Text(page, "divLbl_BedNo"))
        Assert.Equal("Scheme : Corporate Scheme", Text(page, "divLbl_SchemeName"))
        Assert.Equal("Insurance : Star Health", Text(page, "divLbl_InsuranceName"))
        Assert.Equal("4", Text(page, "div_ServiceId"))
        ' "\w+" stands for the listing repeater's row part of the generated id.
        Assert.Equal("660.00", Text(page, "RptrMultiServiceListing_\w+_lblTotalAmt"))
        ' This is matched against the raw page, so the two spaces before "Balance" must be there
        ' exactly.
        Assert.Contains("Credit Limit: 10000.00  Balance: 9540.00", page)
        Assert.Contains("id=""btSave""", page)
    End Sub

    <Fact>
    Public Sub SavedLinesCarryTheClassesOfTheirKindAndTheRestaurantsNote()
        ' Lines are compared in page order, and a line whose title attribute is empty ends with ":
        ' " and nothing after it.
        Assert.Equal({"Dressing: clsbody odd clsInsured: ", "Injection: clsbody odd clsInsured: ", "Nebulization: clsbody odd clsNonInsured: ",
            "Diet: clsbody odd clsInsured clsDiet: Service from restaurant"}, New PageForm(site.SignedIn("NURSE1"), Insured).ListedLines())
    End Sub

    <Fact>
    Public Sub UninsuredPatientShowsTheCreditLimitPatientsDiscountBalance()
        Dim page As String = Html(site.SignedIn("NURSE1"), "NS/ServiceEntry.aspx?IpNo=IP1002&Pt_No=PT5002")
        Assert.Equal("Available Discount Balance: 500.00", Text(page, "CreditLimtMsg"))
    End Sub

    <Fact>
    Public Sub RequestWithoutSignInGoesToTheSignIn()
        ' The client has no sign-in cookie and does not follow redirects, so the 302 itself and
        ' its Location header can be checked.
        Dim client As New HttpClient(New HttpClientHandler() With {.AllowAutoRedirect = False}) With {.BaseAddress = New Uri(site.BaseUrl)}
        Dim answer As HttpResponseMessage = client.GetAsync(Insured).Result
        Assert.Equal(302, CInt(answer.StatusCode))
        Assert.Contains("/SignIn.aspx?ReturnUrl=", answer.Headers.Location.ToString())
    End Sub

    <Fact>
    Public Sub UserWithoutAddRightSeesNoSaveButton()
        Assert.DoesNotContain("id=""btSave""", Html(site.SignedIn("VIEWER"), Insured))
    End Sub

    <Fact>
    Public Sub ServiceNumbersAdvanceWithinTheirFinancialYearOnly()
        ' A number of 40 in a financial year other than the one in use must not raise the next
        ' number, which stays at 4.
        site.Sql("INSERT INTO SERVICE_LINE (SVC_NO, SVC_FINYEAR, IP_NO, SVC_EQUIP, SVC_STATUS) VALUES ('40', '2025-26', 'IP9999', 'N', 'A')")
        Dim client As HttpClient = site.SignedIn("NURSE1")
        Assert.Equal("4", Text(Html(client, "NS/ServiceEntry.aspx?IpNo=IP1003&Pt_No=PT5003"), "div_ServiceId"))
        site.Sql("INSERT INTO SERVICE_LINE (SVC_NO, SVC_FINYEAR, IP_NO, SVC_EQUIP, SVC_STATUS) VALUES ('7', '2026-27', 'IP9999', 'N', 'A')")
        ' Once the year in use holds number 7, the next number shown is 7 + 1 = 8.
        Assert.Equal("8", Text(Html(client, "NS/ServiceEntry.aspx?IpNo=IP1003&Pt_No=PT5003"), "div_ServiceId"))
        site.Sql("DELETE FROM SERVICE_LINE WHERE IP_NO = 'IP9999'")
    End Sub

    <Fact>
    Public Sub CreditLimitPastTheLimitBlocksOrAsks()
        Dim client As HttpClient = site.SignedIn("NURSE1")
        Try
            ' There is no WHERE clause, so every insurance row gets the limit of 100 with blocking
            ' on.
            site.Sql("UPDATE INSURANCE SET INS_CREDITLIMIT = 100, INS_CLBLOCK = 'Y'")
            Dim page As String = Html(client, Insured)
            ' The 360 fits the other page test: a balance of 9540 against 10000 means 460 is used,
            ' and 460 - 100 = 360.
            Assert.Contains("Credit limit of 100.00 exceeded by 360.00", page)
            site.Sql("UPDATE INSURANCE SET INS_CLBLOCK = 'N'")
            page = Html(client, Insured)
            ' With blocking off, the same overrun is asked about instead of refused, and the save
            ' button stays on the page.
            Assert.Contains("Credit limit of 100.00 will be exceeded by 360.00. Save anyway?", page)
            Assert.Contains("id=""btSave""", page)
        Finally
            ' Restores the limit and flag that the other insured-patient tests expect, for all
            ' insurance rows.
            site.Sql("UPDATE INSURANCE SET INS_CREDITLIMIT = 10000, INS_CLBLOCK = 'N'")
        End Try
    End Sub
End Class
