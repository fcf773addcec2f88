' The edit page as a browser sees it: a GET, then postbacks of its form with the fields that a
' browser would send, some of them changed.
Public Class Site
    Private Shared ReadOnly Client As New Http.HttpClient()
    ' What stands inside a tag: Mono leaves > unescaped in attribute values.
    Private Const Attributes As String = "(?:[^>""]|""[^""]*"")*"
    Public Shared ReadOnly Url As String = If(Environment.GetEnvironmentVariable("SITE_URL"), "http://127.0.0.1:8080/admin/passwordgenerator/edit.aspx")

    Shared Sub New()
        ' Mono renders client validation only for a browser that it knows.
        Client.DefaultRequestHeaders.Add("User-Agent", "Mozilla/5.0 (X11; Linux x86_64) AppleWebKit/537.36 (KHTML, like Gecko) Chrome/120.0 Safari/537.36")
    End Sub

    Public Shared Function Open(Optional generatorId As Integer = 1) As String
        Return Client.GetStringAsync(Url & "?GeneratorID=" & generatorId).Result
    End Function

    ' Posts the form back as a click on target would, with changes: a field named with Nothing is
    ' left out, as an unchecked check box is.
    Public Shared Function PostBack(html As String, target As String, changes As Dictionary(Of String, String), Optional argument As String = "") As String
        Dim fields = FormFields(html)
        fields("__EVENTTARGET") = target
        fields("__EVENTARGUMENT") = argument
        For Each change In changes
            If change.Value Is Nothing Then fields.Remove(change.Key) Else fields(change.Key) = change.Value
        Next
        Dim response = Client.PostAsync(Url & "?GeneratorID=1", New Http.FormUrlEncodedContent(fields)).Result
        Dim text = response.Content.ReadAsStringAsync().Result
        Assert.True(response.IsSuccessStatusCode, text)
        Return text
    End Function

    Public Shared Function PostBack(html As String, target As String, ParamArray changes As String()) As String
        Dim fields As New Dictionary(Of String, String)
        For index = 0 To changes.Length - 1 Step 2
            fields(changes(index)) = changes(index + 1)
        Next
        Return PostBack(html, target, fields)
    End Function

    ' What a browser posts: enabled text and hidden inputs, checked boxes and radio buttons, text areas;
    ' with disabledToo, what the page shows, disabled fields too.
    Public Shared Function FormFields(html As String, Optional disabledToo As Boolean = False) As Dictionary(Of String, String)
        Dim fields As New Dictionary(Of String, String)
        For Each input As Match In Regex.Matches(html, "<input" & Attributes & ">")
            Dim tag = input.Value
            If (tag.Contains("disabled=") AndAlso Not disabledToo) OrElse Not tag.Contains("name=") Then Continue For
            Dim type = Attribute(tag, "type")
            If (type = "checkbox" OrElse type = "radio") AndAlso Not tag.Contains("checked=") Then Continue For
            fields(Attribute(tag, "name")) = If(Attribute(tag, "value"), If(type = "checkbox", "on", ""))
        Next
        For Each area As Match In Regex.Matches(html, "<textarea[^>]*name=""([^""]+)""[^>]*>\r?\n?([^<]*)</textarea>")
            fields(area.Groups(1).Value) = WebUtility.HtmlDecode(area.Groups(2).Value)
        Next
        Return fields
    End Function

    Public Shared Function Attribute(tag As String, name As String) As String
        Dim found = Regex.Match(tag, "\s" & name & "=""([^""]*)""")
        Return If(found.Success, WebUtility.HtmlDecode(found.Groups(1).Value), Nothing)
    End Function

    ' The tag of the element with this id.
    Public Shared Function Element(html As String, id As String) As String
        Return Regex.Match(html, "<\w+" & Attributes & "\sid=""" & id & """" & Attributes & ">").Value
    End Function

    Public Shared Function Shown(html As String, id As String) As Boolean
        Return Not Element(html, id).Contains("display:none")
    End Function
End Class
