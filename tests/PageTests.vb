<Collection("Site")>
Public Class PageTests
    Private ReadOnly site As Site

    Public Sub New(site As Site)
        Me.site = site
    End Sub

    <Fact>
    Public Sub PageOpensWithItsFormHeaderAndMarkup()
        Dim answer As HttpResponseMessage = site.NewClient().GetAsync("NS/ServiceEntry.aspx").Result
        Dim html As String = answer.Content.ReadAsStringAsync().Result
        Assert.Equal(200, CInt(answer.StatusCode))
        Assert.Contains("<form method=""post""", html)
        Assert.Contains("id=""ServiceEntry""", html)
        Assert.Contains("id=""hdnMH_Code""", html)
        Assert.Contains("id=""txtEntDate""", html)
        ' Markup slices of the string resource: the service type selector and the entry frames.
        Assert.Contains("<select id=""OptServiceType""", html)
        Assert.Contains("<div id=""DivEquipEntry""", html)
        Assert.Contains("<title>Service Entry</title>", html)
    End Sub
End Class
