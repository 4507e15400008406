''' <summary>
''' Calls the service entry page's web methods directly over HTTP, each as a JSON POST from a client
''' signed in as NURSE1, and checks the JSON text they answer against the seeded data. The Site
''' fixture is shared by every class in the "Site" collection, so these tests use the same server
''' and database as the page tests. A test that changes a row through site.Sql puts the seeded value
''' back in a Finally block, so later tests still find it when an assertion fails.
''' </summary>
<Collection("Site")>
Public Class PageMethodTests
    Private ReadOnly site As Site

    Public Sub New(site As Site)
        Me.site = site
    End Sub

    ''' <summary>Posts a page method's arguments as JSON and answers the JSON reply.</summary>
    Private Function CallMethod(name As String, json As String) As String
        ' The body is the method's arguments as one JSON object, and the application/json content
        ' type is what an ASP.NET page method needs to accept the call.
        Dim content As New StringContent(json, Text.Encoding.UTF8, "application/json")
        ' A new signed-in client is made for every call, so each call gets a fresh session, and
        ' the reply body is returned whatever the status code.
        Return site.SignedIn("NURSE1").PostAsync("NS/ServiceEntry.aspx/" & name, content).Result.Content.ReadAsStringAsync().Result
    End Function

    <Fact>
    Public Sub ServiceRateComesFromTheRoomCategorysRate()
        Dim answer As String = CallMethod("GetServiceRate", "{""proCode"":""P2"",""rcCode"":""RC1"",""mhCode"":""MH01""}")
        Assert.Contains("\u003cSerivceRate\u003e80\u003c/SerivceRate\u003e", answer)
        Assert.Contains("\u003cDiscount\u003e10\u003c/Discount\u003e", answer)
    End Sub

    <Fact>
    Public Sub SchemeRateComesFromTheScheme()
        Dim answer As String = CallMethod("GetSchemeRate", "{""scCode"":""SC1"",""billType"":""I"",""rcCode"":""RC1"",""procCode"":""P1""}")
        Assert.Contains("\u003cSchemeRate\u003e120\u003c/SchemeRate\u003e", answer)
        Assert.Contains("\u003cDiscount\u003e5\u003c/Discount\u003e", answer)
    End Sub

    <Fact>
    Public Sub CopayPercentComesFromThePatientsInsurance()
        Assert.Equal("{""d"":""10""}", CallMethod("GetCoPayPercent", "{""InPatNo"":""IP1001"",""ScCode"":""SC1"",""ProCode"":""P1"",""RCCode"":""RC1""}"))
        ' Without one of the patient's own, the scheme's copay of the service.
        site.Sql("UPDATE INPATIENT SET IP_COPAYPER = NULL WHERE IP_NO = 'IP1001'")
        Try
            Assert.Equal("{""d"":""20""}", CallMethod("GetCoPayPercent", "{""InPatNo"":""IP1001"",""ScCode"":""SC1"",""ProCode"":""P2"",""RCCode"":""RC1""}"))
        Finally
            ' Restores the 10 that the first assertion relied on, so a rerun or another test in
            ' the collection sees the seeded row.
            site.Sql("UPDATE INPATIENT SET IP_COPAYPER = 10 WHERE IP_NO = 'IP1001'")
        End Try
    End Sub

    <Fact>
    Public Sub PackageItemAnswersWhatIsLeftOfThePackage()
        Dim answer As String = CallMethod("GetItemPackage", "{""paramData"":{""pkCode"":""PK1"",""ipNo"":""IP1003"",""pdcode"":""P3"",""Qty"":""6"",""OldQty"":""0""}}")
        ' The whole JSON text is compared, so a reordered or extra member fails the test just as a
        ' changed value does.
        Assert.Equal("{""d"":{""pkapplicable"":""N"",""balanceQty"":""5"",""rate"":""100"",""pk"":""""}}", answer)
        answer = CallMethod("GetItemPackage", "{""paramData"":{""pkCode"":""PK1"",""ipNo"":""IP1003"",""pdcode"":""P1"",""Qty"":""1"",""OldQty"":""0""}}")
        Assert.Equal("{""d"":{""pkapplicable"":""N"",""balanceQty"":"""",""rate"":"""",""pk"":""""}}", answer)
    End Sub

    <Fact>
    Public Sub LookupListAnswersEachPickersEntriesWithWhatTheyFillIn()
        Assert.Equal("{""d"":[{""Code"":""P2"",""Name"":""Injection"",""RateEdit"":""Y"",""TaxCode"":""T5"",""TaxDesc"":""GST 5%"",""TaxPer"":""5"",""TaxSplit"":""50""}]}",
            CallMethod("GetLookupList", "{""listName"":""PROCEDURE"",""searchText"":""inj""}"))
        Assert.Equal("{""d"":[{""Code"":""D1"",""Name"":""Asha Rao""},{""Code"":""D2"",""Name"":""Vikram Menon""}]}",
            CallMethod("GetLookupList", "{""listName"":""DOCTOR"",""searchText"":""""}"))
        Assert.Equal("{""d"":[{""Code"":""E1"",""Name"":""Ventilator"",""Hourly"":""Y"",""MinHr"":""2"",""Rate"":""300""}]}",
            CallMethod("GetLookupList", "{""listName"":""EQUIPMENT"",""searchText"":""vent""}"))
        ' Only the code is checked for these two lists, so their other members and any further
        ' matches may change without failing the test.
        Assert.Contains("""Code"":""DA1""", CallMethod("GetLookupList", "{""listName"":""AUTHORITY"",""searchText"":""super""}"))
        Assert.Contains("""Code"":""DC1""", CallMethod("GetLookupList", "{""listName"":""CATEGORY"",""searchText"":""staff""}"))
        Assert.Equal("{""d"":[{""Code"":""T5"",""Name"":""GST 5%"",""TaxCode"":""T5"",""TaxDesc"":""GST 5%"",""TaxPer"":""5"",""TaxSplit"":""50""}]}",
            CallMethod("GetLookupList", "{""listName"":""TAX"",""searchText"":""gst""}"))
        ' A search that matches nothing must answer an empty array inside d, not null or an error.
        Assert.Equal("{""d"":[]}", CallMethod("GetLookupList", "{""listName"":""DOCTOR"",""searchText"":""nobody""}"))
    End Sub
End Class
