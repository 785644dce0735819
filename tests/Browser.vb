''' <summary>
''' Drives the running site (SITE_URL) as a browser does: signs in through the sign-in stand-in, then posts
''' the page's form back with its hidden fields and the values that its controls hold.
''' </summary>
Friend Class Browser
    Public Const List As String = "ctl00$CPH_HelpDesk$uxLCNumberType"
    Public Const DateBox As String = "ctl00$CPH_HelpDesk$uxAmendmentDate$uxDate"
    Public Const Remark As String = "ctl00$CPH_HelpDesk$uxremark"
    Public Const Save As String = "ctl00$CPH_HelpDesk$uxSave"
    Public Const Cancel As String = "ctl00$CPH_HelpDesk$uxCancel"

    Private ReadOnly Client As HttpClient
    Public Html As String

    Public Sub New(ByVal accountId As Integer, ByVal orgElementId As Integer)
        Client = New HttpClient(New HttpClientHandler With {.CookieContainer = New CookieContainer}) With {
            .BaseAddress = New Uri(Environment.GetEnvironmentVariable("SITE_URL"))}
        Html = Client.GetStringAsync($"SignIn.ashx?UserId=7&AccountId={accountId}&OrgElementId={orgElementId}").Result
    End Sub

    ''' <summary>Picks an LC number: the list's auto postback.</summary>
    Public Sub Pick(ByVal lcNumber As String)
        Post(List, lcNumber, "__EVENTTARGET", List)
    End Sub

    ''' <summary>Posts the form, with the fields named in pairs (name, value) changed from what the page shows.</summary>
    Public Sub Post(ByVal ParamArray changes() As String)
        Dim form As New Dictionary(Of String, String) From {{List, Selected}, {DateBox, DateText}, {Remark, RemarkText}}
        For Each hidden As Match In Regex.Matches(Html, "<input type=""hidden"" name=""([^""]+)"" id=""[^""]*"" value=""([^""]*)""")
            form(hidden.Groups(1).Value) = WebUtility.HtmlDecode(hidden.Groups(2).Value)
        Next
        For i As Integer = 0 To changes.Length - 1 Step 2
            form(changes(i)) = changes(i + 1)
        Next
        Dim response = Client.PostAsync("LCAmendmentRequest.aspx", New FormUrlEncodedContent(form)).Result
        Html = response.EnsureSuccessStatusCode().Content.ReadAsStringAsync().Result
    End Sub

    Public ReadOnly Property Options() As String()
        Get
            Return (From m As Match In Regex.Matches(Html, "<option[^>]* value=""([^""]*)""") Select m.Groups(1).Value).ToArray()
        End Get
    End Property

    Public ReadOnly Property Selected() As String
        Get
            Return Regex.Match(Html, "<option selected=""selected"" value=""([^""]*)""").Groups(1).Value
        End Get
    End Property

    Public ReadOnly Property DateText() As String
        Get
            Return WebUtility.HtmlDecode(Regex.Match(Html, "<input type=""text"" value=""([^""]*)"" name=""" & Regex.Escape(DateBox) & """").Groups(1).Value)
        End Get
    End Property

    Public ReadOnly Property RemarkText() As String
        Get
            Return WebUtility.HtmlDecode(Regex.Match(Html, "<textarea[^>]*>\r?\n?([^<]*)</textarea>").Groups(1).Value)
        End Get
    End Property

    ''' <summary>The message label's text, or Nothing while it is hidden.</summary>
    Public ReadOnly Property Message() As String
        Get
            Dim label = Regex.Match(Html, "id=""ctl00_CPH_HelpDesk_uxMessageInfo""[^>]*>([^<]*)<")
            Return If(label.Success, WebUtility.HtmlDecode(label.Groups(1).Value), Nothing)
        End Get
    End Property
End Class
