' Talks HTTP to the site that ./serve.sh serves on port 8081.
Public Class WebFormDemoTests
    ''' <summary>
    ''' xUnit builds a new instance of the class for each test, so each test gets its own client,
    ''' and so its own cookies. Relative page names such as "default.aspx" resolve against this base
    ''' address.
    ''' </summary>
    Private ReadOnly Client As New HttpClient With {.BaseAddress = New Uri("http://127.0.0.1:8081/")}

    Private Async Function PostBack(page As String, ParamArray fields() As String) As Task(Of String)
        ' The inner Await gets the response to the POST that WebForms.PostBack sends after first
        ' loading the page. The outer Await reads that response's body as text.
        Return Await (Await WebForms.PostBack(Client, page, fields)).Content.ReadAsStringAsync()
    End Function

    Private Shared Function Tag(html As String, id As String) As String
        ' The id goes into the pattern unescaped, so ids must not hold regex metacharacters. When
        ' no input tag matches, this returns an empty string, which makes the Contains checks fail
        ' rather than throw.
        Return Regex.Match(html, "<input[^>]* id=""" & id & """[^>]*>").Value
    End Function

    Private Shared Function IsChecked(html As String, id As String) As Boolean
        ' Returns False when the tag is absent as well as when it is unchecked.
        Return Tag(html, id).Contains("checked=""checked""")
    End Function

    <Fact>
    Public Async Function FirstVisitShowsTheDefaults() As Task
        ' A plain GET is not a postback, so the page shows its initial values.
        Dim html = Await Client.GetStringAsync("default.aspx")
        Assert.Contains("value=""Bill""", Tag(html, "firstname"))
        Assert.Contains("value=""Gates""", Tag(html, "lastname"))
        Assert.True(IsChecked(html, "male"))
        Assert.False(IsChecked(html, "female"))
        Assert.True(IsChecked(html, "Construction") AndAlso IsChecked(html, "Bowling"))
        Assert.False(IsChecked(html, "Quilting") OrElse IsChecked(html, "Reading"))
    End Function

    <Fact>
    Public Async Function SubmitKeepsTheUsersEntries() As Task
        ' Unchecked boxes are simply not posted. So Construction and Bowling, which are checked by
        ' default, must come back unchecked, as the last assertion expects.
        Dim html = Await PostBack("default.aspx", "firstname=Ada", "lastname=Lovelace", "gender=female", "Reading=on")
        Assert.Contains("value=""Ada""", Tag(html, "firstname"))
        Assert.Contains("value=""Lovelace""", Tag(html, "lastname"))
        Assert.True(IsChecked(html, "female"))
        Assert.False(IsChecked(html, "male"))
        Assert.True(IsChecked(html, "Reading"))
        Assert.False(IsChecked(html, "Construction") OrElse IsChecked(html, "Bowling"))
    End Function

    <Theory>
    <InlineData("button1=Bouton1", "le Bouton1")>
    <InlineData("button2=Bouton2", "le Bouton2")>
    <InlineData("__EVENTTARGET=checkbox1|checkbox1=on", "la case à cocher")>
    <InlineData("__EVENTTARGET=radio1|radio1=radio1", "le radio bouton")>
    Public Async Function EachControlReportsItself(fields As String, message As String) As Task
        ' Splitting on "|" lets one InlineData row carry several name=value pairs. __EVENTTARGET
        ' names the control that raised the postback, the way ASP.NET's autopostback script does.
        Dim html = Await PostBack("events.aspx", fields.Split("|"c))
        Assert.Contains("<span id=""label1"">Vous avez appuyé sur " & message & "</span>", html)
    End Function

    <Fact>
    Public Async Function ClickWithACheckboxChangeReportsTheButton() As Task
        ' A checkbox change and a button click are posted together, and the label is expected to
        ' name the button.
        Dim html = Await PostBack("events.aspx", "checkbox1=on", "button1=Bouton1")
        Assert.Contains("Vous avez appuyé sur le Bouton1", html)
    End Function

    <Fact>
    Public Async Function LifecycleLinesComeInOrderInUtf8() As Task
        Dim response = Await Client.GetAsync("events_I.aspx")
        Assert.Equal("utf-8", response.Content.Headers.ContentType.CharSet)
        Dim html = Await response.Content.ReadAsStringAsync()
        ' StartsWith requires these lines to open the body, in the order Init, Load, DataBinding,
        ' PreRender.
        Assert.StartsWith("<BR>Page_Init a été appelé<BR>Page_Load a été appelé" &
                          "<BR>Page_DataBinding a été exécuté<BR>Page_PreRender a été appelé", html)
    End Function
End Class
