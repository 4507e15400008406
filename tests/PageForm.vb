Imports System.Net
Imports System.Text.RegularExpressions

''' <summary>
''' The page's form as a browser holds it: its fields (with view state), filled in and posted back
''' as a click of one of its buttons, answering the next page.
''' </summary>
Public Class PageForm
    Private ReadOnly client As HttpClient
    Private ReadOnly url As String
    Private ReadOnly fields As New Dictionary(Of String, String)
    Public Html As String

    Public Sub New(client As HttpClient, url As String)
        Me.client = client
        Me.url = url
        Read(client.GetStringAsync(url).Result)
    End Sub

    ''' <summary>Keeps the posted fields of the page: text and hidden inputs, checked boxes.</summary>
    Private Sub Read(page As String)
        Html = page
        fields.Clear()
        For Each input As Match In Regex.Matches(page, "<input\b[^>]*>")
            Dim name As String = Attribute(input.Value, "name"), type As String = Attribute(input.Value, "type")
            If name = "" OrElse type = "image" OrElse type = "submit" OrElse type = "button" Then Continue For
            If type = "checkbox" AndAlso Not Regex.IsMatch(input.Value, "\schecked\b") Then Continue For
            fields(name) = If(type = "checkbox", "on", WebUtility.HtmlDecode(Attribute(input.Value, "value")))
        Next
        ' What the page's SetServiceNo script does in the browser.
        For Each serviceNo As Match In Regex.Matches(page, "SetServiceNo\('(\w*)'\)")
            fields("hdnSerialNo") = serviceNo.Groups(1).Value
        Next
    End Sub

    Private Shared Function Attribute(tag As String, name As String) As String
        Return Regex.Match(tag, "\s" & name & "=""([^""]*)""").Groups(1).Value
    End Function

    ''' <summary>The name of the one field of the repeater (or the page, for "") whose name ends with the field's id.</summary>
    Public Function FieldName(repeater As String, field As String, Optional row As Integer = -1) As String
        Dim names As IEnumerable(Of String) = Regex.Matches(Html, "name=""(" & repeater & "[^""]*\$" & field & ")""").
            Select(Function(m) m.Groups(1).Value).Distinct()
        Return If(row < 0, names.Last(), names(row))
    End Function

    ''' <summary>What the server's scripts tell the user: "kind: text" of ShowError, "Ask: question" of UserMsgBox, the message box's text.</summary>
    Public Function Messages() As List(Of String)
        Return Regex.Matches(Html, "ShowError\('(\w+)','([^']*)'\)|UserMsgBox\('([^']*)'|\$\('#divMessage'\)\.html\('([^']+)'\)").
            Select(Function(m) If(m.Groups(1).Success, m.Groups(1).Value & ": " & m.Groups(2).Value,
                If(m.Groups(3).Success, "Ask: " & m.Groups(3).Value, m.Groups(4).Value))).ToList()
    End Function

    ''' <summary>The values of a field in each shown row of a repeater.</summary>
    Public Function Rows(repeater As String, field As String) As List(Of String)
        Return Regex.Matches(Html, "name=""" & repeater & "\$ctl\d+\$" & field & """[^>]*value=""([^""]*)""").
            Select(Function(m) WebUtility.HtmlDecode(m.Groups(1).Value)).ToList()
    End Function

    ''' <summary>Each line of the saved multi service entries as "procedure: the row's classes: its note".</summary>
    Public Function ListedLines() As List(Of String)
        Return Regex.Matches(Html, "<tr class='(clsbody[^']*)'>.*?<td class='' style=""white-space: normal;"">\s*([^<]*?)\s*</td>.*?<td class='' title='([^']*)'>",
            RegexOptions.Singleline).Select(Function(m) m.Groups(2).Value & ": " & m.Groups(1).Value & ": " & m.Groups(3).Value).ToList()
    End Function

    Public Function Value(name As String) As String
        Return If(fields.ContainsKey(name), fields(name), Nothing)
    End Function

    ''' <summary>Sets footer fields of a repeater: pairs of field id and value (Nothing unchecks a box).</summary>
    Public Function Fill(repeater As String, ParamArray pairs As String()) As PageForm
        For i As Integer = 0 To pairs.Length - 1 Step 2
            Dim name As String = FieldName(repeater, pairs(i))
            If pairs(i + 1) Is Nothing Then fields.Remove(name) Else fields(name) = pairs(i + 1)
        Next
        Return Me
    End Function

    Public Function SetField(name As String, newValue As String) As PageForm
        fields(name) = newValue
        Return Me
    End Function

    ''' <summary>Clicks an image button (its name), as the browser posts it.</summary>
    Public Function ClickImage(name As String) As PageForm
        Return Post(New Dictionary(Of String, String) From {{name & ".x", "5"}, {name & ".y", "5"}})
    End Function

    ''' <summary>Clicks a button that posts back through __doPostBack (HtmlInputButton with a ServerClick).</summary>
    Public Function PostBack(target As String) As PageForm
        Return Post(New Dictionary(Of String, String) From {{"__EVENTTARGET", target}, {"__EVENTARGUMENT", ""}})
    End Function

    ''' <summary>Clicks a submit button.</summary>
    Public Function Submit(name As String) As PageForm
        Return Post(New Dictionary(Of String, String) From {{name, ""}})
    End Function

    Private Function Post(clicked As Dictionary(Of String, String)) As PageForm
        Dim body As New Dictionary(Of String, String)(fields)
        For Each pair As KeyValuePair(Of String, String) In clicked
            body(pair.Key) = pair.Value
        Next
        Dim answer As HttpResponseMessage = client.PostAsync(url, New FormUrlEncodedContent(body)).Result
        Read(answer.Content.ReadAsStringAsync().Result)
        Return Me
    End Function
End Class
