' Uses the CRM Issue page that the test command serves (CRM_URL) as a browser does: it opens the page,
' then posts back as the ScriptManager does, a partial postback of UpdatePanel2, with the page's hidden fields.
Public Class Browser
    Public Shared ReadOnly SiteUrl As String = Environment.GetEnvironmentVariable("CRM_URL")
    Public Shared ReadOnly PageUrl As String = SiteUrl & "/CRM/CRMIssue.aspx"
    Private Const Prefix As String = "ctl00$ContentPlaceHolder1$"
    Private ReadOnly client As New HttpClient(New HttpClientHandler With {.AllowAutoRedirect = False})
    Private ReadOnly hiddenFields As New Dictionary(Of String, String)

    Public Function Open(Optional ByVal referrer As String = Nothing) As String
        Dim request As New HttpRequestMessage(HttpMethod.Get, PageUrl)
        If referrer IsNot Nothing Then request.Headers.Referrer = New Uri(referrer)
        Dim response As HttpResponseMessage = client.SendAsync(request).Result
        Assert.Equal(200, CInt(response.StatusCode))
        Return Read(response, "name=""(__\w+)"" id=""__\w+"" value=""([^""]*)""")
    End Function

    ' A click on the control (its ID), with the page's fields as ID, value pairs.
    Public Function Click(ByVal control As String, ByVal ParamArray fields() As String) As String
        Dim form As New Dictionary(Of String, String)(hiddenFields)
        form("ctl00$ScriptManager1") = Prefix & "UpdatePanel2|" & Prefix & control
        form("__ASYNCPOST") = "true"
        form("__EVENTTARGET") = Prefix & control
        For i As Integer = 0 To fields.Length - 1 Step 2
            form(Prefix & fields(i)) = fields(i + 1)
        Next
        Dim request As New HttpRequestMessage(HttpMethod.Post, PageUrl) With {.Content = New FormUrlEncodedContent(form)}
        request.Headers.Add("X-MicrosoftAjax", "Delta=true")
        Return Read(client.SendAsync(request).Result, "\|hiddenField\|(\w+)\|([^|]*)\|")
    End Function

    Private Function Read(ByVal response As HttpResponseMessage, ByVal hiddenField As String) As String
        Dim html As String = response.Content.ReadAsStringAsync().Result
        For Each field As Match In Regex.Matches(html, hiddenField)
            hiddenFields(field.Groups(1).Value) = field.Groups(2).Value
        Next
        Return html
    End Function
End Class
