''' <summary>A browser's session with the running site (LP_URL, else http://127.0.0.1:8090): it signs in, opens the
''' page and posts back through the UpdatePanel as the page's own script does, keeping the form's fields.</summary>
Public Class LPSite
    Public Const Page As String = "/LP/LPAdmin.aspx"
    Public Const Prefix As String = "ctl00$ContentPlaceHolder1$"
    Public Shared ReadOnly BaseUrl As String = If(Environment.GetEnvironmentVariable("LP_URL"), "http://127.0.0.1:8090")
    Private ReadOnly _client As New HttpClient(New HttpClientHandler With {.CookieContainer = New CookieContainer})
    Public Property Url As String
    ''' <summary>The last page, or after a postback the UpdatePanel's new content.</summary>
    Public Property Html As String
    ''' <summary>The scripts that the last answer hands the browser to run.</summary>
    Public Property Scripts As New List(Of String)
    Public Property Fields As New Dictionary(Of String, String)

    Public Sub New()
        _client.BaseAddress = New Uri(BaseUrl)
    End Sub

    Public Shared Function SignedIn(name As String, Optional password As String = "pw") As LPSite
        Dim site As New LPSite
        site.SignIn(name, password)
        Return site
    End Function

    Public Sub SignIn(name As String, password As String)
        Answer(_client.PostAsync("/Login.aspx", New FormUrlEncodedContent(New Dictionary(Of String, String) From {{"name", name}, {"password", password}})).Result)
    End Sub

    Public Sub Open(path As String)
        Answer(_client.GetAsync(path).Result)
    End Sub

    Private Sub Answer(response As HttpResponseMessage)
        Assert.True(response.IsSuccessStatusCode, response.StatusCode.ToString())
        Url = response.RequestMessage.RequestUri.AbsolutePath
        Html = response.Content.ReadAsStringAsync().Result
        Fields = FormFields(Html)
        Scripts = Regex.Matches(Html, "<script type=""text/javascript"">//<!\[CDATA\[\s*(.*?)//\]\]>", RegexOptions.Singleline).Select(Function(m) m.Groups(1).Value).ToList()
    End Sub

    ''' <summary>What the browser posts of a form: named inputs but buttons and unchecked boxes, and enabled selects.</summary>
    Private Shared Function FormFields(html As String) As Dictionary(Of String, String)
        Dim fields As New Dictionary(Of String, String)
        For Each input As Match In Regex.Matches(html, "<input ([^>]*)>")
            Dim attributes = Regex.Matches(input.Groups(1).Value, "(\w+)=""([^""]*)""").ToDictionary(Function(m) m.Groups(1).Value, Function(m) WebUtility.HtmlDecode(m.Groups(2).Value))
            Dim type = If(attributes.GetValueOrDefault("type"), "text")
            If Not attributes.ContainsKey("name") OrElse type = "submit" OrElse type = "image" Then Continue For
            If type = "checkbox" AndAlso Not attributes.ContainsKey("checked") Then Continue For
            fields(attributes("name")) = If(attributes.GetValueOrDefault("value"), "on")
        Next
        For Each list As Match In Regex.Matches(html, "<select name=""([^""]*)""([^>]*)>(.*?)</select>", RegexOptions.Singleline)
            Dim selected = Regex.Match(list.Groups(3).Value, "<option selected=""selected"" value=""([^""]*)""")
            If Not selected.Success Then selected = Regex.Match(list.Groups(3).Value, "<option value=""([^""]*)""")
            If Not list.Groups(2).Value.Contains("disabled") AndAlso selected.Success Then fields(list.Groups(1).Value) = WebUtility.HtmlDecode(selected.Groups(1).Value)
        Next
        Return fields
    End Function

    Public Function Field(id As String) As String
        Return Fields.GetValueOrDefault(Prefix & id)
    End Function

    Public Sub SetField(id As String, value As String)
        Fields(Prefix & id) = value
    End Sub

    ''' <summary>The unique name of a control in the list's row that shows the user name.</summary>
    Public Function RowControl(name As String, id As String) As String
        For Each row As Match In Regex.Matches(Html, "<tr id=""lstrow"">(.*?)</tr>", RegexOptions.Singleline)
            If Regex.IsMatch(row.Value, ">\s*" & Regex.Escape(name) & "\s*<") Then Return Regex.Match(row.Value, "name=""([^""]*\$" & id & ")""").Groups(1).Value
        Next
        Return Nothing
    End Function

    ''' <summary>Clicks a button (or, with image, an image button) through the UpdatePanel; id is relative to the content.</summary>
    Public Sub Click(id As String, Optional image As Boolean = False)
        Dim name = If(id.StartsWith("ctl00$"), id, Prefix & id)
        Dim post As New Dictionary(Of String, String)(Fields)
        post("ctl00$ScriptManager1") = Prefix & "UpdatePanel1|" & name
        post("__ASYNCPOST") = "true"
        If image Then post(name & ".x") = "5" : post(name & ".y") = "5" Else post(name) = "x"
        Dim request As New HttpRequestMessage(HttpMethod.Post, Page) With {.Content = New FormUrlEncodedContent(post)}
        request.Headers.Add("X-MicrosoftAjax", "Delta=true")
        Dim response = _client.SendAsync(request).Result
        Assert.True(response.IsSuccessStatusCode, response.StatusCode.ToString())
        ' The answer is a list of length|type|id|content| pieces.
        Dim delta = response.Content.ReadAsStringAsync().Result, hidden As New Dictionary(Of String, String)
        Scripts.Clear()
        Dim at = 0
        While at < delta.Length
            Dim parts = delta.Substring(at).Split("|"c, 4)
            Dim content = parts(3).Substring(0, CInt(parts(0)))
            Select Case parts(1)
                Case "updatePanel" : Html = content
                Case "hiddenField" : hidden(parts(2)) = content
                Case "scriptStartupBlock" : Scripts.Add(content)
                Case "error" : Assert.Fail(content)
            End Select
            at += parts(0).Length + parts(1).Length + parts(2).Length + 3 + content.Length + 1
        End While
        Fields = FormFields(Html)
        For Each pair In hidden : Fields(pair.Key) = pair.Value : Next
    End Sub

    Public Function Ran(script As String) As Boolean
        Return Scripts.Any(Function(s) s.Contains(script))
    End Function
End Class

''' <summary>The site's database (src/web.config's), where each test makes rows of its own.</summary>
Public Module Db
    Private ReadOnly Connection As String = "Host=127.0.0.1;Port=55432;Database=labportal;Username=labportal"

    Public Function Scalar(sql As String, ParamArray values() As Object) As Object
        Using con As New NpgsqlConnection(Connection), cmd As New NpgsqlCommand(sql, con)
            con.Open()
            For Each value In values : cmd.Parameters.Add(New NpgsqlParameter With {.Value = value}) : Next
            Return cmd.ExecuteScalar()
        End Using
    End Function

    Public Function Text(sql As String, ParamArray values() As Object) As String
        Return CStr(Scalar(sql, values))
    End Function

    ''' <summary>A new reference hospital with a customer of its own; returns its code, which names the customer too.</summary>
    Public Function NewReferenceHospital() As String
        Dim code = "R" & Guid.NewGuid().ToString("N").Substring(0, 8)
        Scalar("INSERT INTO REFHOSPITAL VALUES ($1, $2)", code, "Lab " & code)
        Scalar("INSERT INTO CUSTOMER VALUES ($1, $2, $3)", "Customer " & code, code, code)
        Return code
    End Function

    ''' <summary>A new user, password 'pw', of hospital H02; returns its name.</summary>
    Public Function NewUser(type As String, rhCode As String, Optional active As Integer = 1, Optional dashboard As String = "N") As String
        Dim name = type.ToLower() & Guid.NewGuid().ToString("N").Substring(0, 8)
        Scalar("INSERT INTO LABPORTALUSER (LPC_NAME, LPC_PASSWORD, LPC_USERTYPE, LPN_ACTIVE, RH_CODE, MH_CODE, LPC_DASHBOARD) VALUES ($1, 'pw', $2, $3, $4, 'H02', $5)",
               name, type, active, rhCode, dashboard)
        Return name
    End Function
End Module
