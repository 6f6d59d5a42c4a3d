' What the tests of the Visual Basic sites (001's, and 003's through a link) do as a browser would.
Public Module WebForms
    ' Loads the page, then posts it back with its hidden state fields and the given fields.
    Public Async Function PostBack(client As HttpClient, page As String, ParamArray fields() As String) As Task(Of HttpResponseMessage)
        Dim html = Await client.GetStringAsync(page)
        Dim form As New List(Of KeyValuePair(Of String, String))
        For Each m As Match In Regex.Matches(html, "name=""(__\w+)"" id=""\1"" value=""([^""]*)""")
            form.Add(New KeyValuePair(Of String, String)(m.Groups(1).Value, m.Groups(2).Value))
        Next
        For Each field In fields
            Dim parts = field.Split("="c)
            form.Add(New KeyValuePair(Of String, String)(parts(0), parts(1)))
        Next
        Return Await client.PostAsync(page, New FormUrlEncodedContent(form))
    End Function
End Module
