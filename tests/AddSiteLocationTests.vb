' Drives the running site (SITE_URL) over HTTP as a browser does, and reads what Save stored.
Public Class AddSiteLocationTests
    Implements IDisposable

    Private Const Database As String = "Host=127.0.0.1;Database=sitelocations;Username=sitelocations;Password=sitelocations"
    ''' <summary>
    ''' xUnit builds a new instance for each test, so every test gets its own user and site name,
    ''' and the cleanup can delete by that name without touching other tests' rows.
    ''' </summary>
    Private ReadOnly userName As String = "test-" & Guid.NewGuid().ToString("N")
    ''' <summary>
    ''' Redirects are not followed so each test can assert on the Location header, while the
    ''' handler's default cookie container keeps the forms cookie for later requests.
    ''' </summary>
    Private ReadOnly client As New HttpClient(New HttpClientHandler With {.AllowAutoRedirect = False}) With {
        .BaseAddress = New Uri(Environment.GetEnvironmentVariable("SITE_URL"))}

    Public Sub New()
        client.DefaultRequestHeaders.UserAgent.ParseAdd("Mozilla/5.0 (X11; Linux x86_64) AppleWebKit/537.36 (KHTML, like Gecko) Chrome/120.0 Safari/537.36")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Execute("DELETE FROM securityadminroles WHERE username = $1", userName)
        ' The prefix match also covers the longer name that the refusal test posts.
        Execute("DELETE FROM sitelocations WHERE sitelocation LIKE $1", userName & "%")
    End Sub

    ''' <summary>
    ''' Npgsql binds the unnamed parameters to $1, $2 and so on in order; the result is the first
    ''' column of the first row, or Nothing for statements such as DELETE.
    ''' </summary>
    Private Shared Function Execute(sql As String, ParamArray values As Object()) As Object
        Using connection As New NpgsqlConnection(Database), command As New NpgsqlCommand(sql, connection)
            For Each value As Object In values
                command.Parameters.Add(New NpgsqlParameter With {.Value = value})
            Next
            connection.Open()
            Return command.ExecuteScalar()
        End Using
    End Function

    ' Signs in through the sign-in stand-in, granting the role first or not, and opens add.aspx.
    Private Async Function Open(grant As Boolean) As Task(Of HttpResponseMessage)
        ' The insert has no column list, so the table's first two columns must be the user name
        ' and the role, which the page checks before it renders the form.
        If grant Then Execute("INSERT INTO securityadminroles VALUES ($1, 'RS Site Locations')", userName)
        Dim request As New HttpRequestMessage(HttpMethod.Get, "/signin?ReturnUrl=%2fadd.aspx")
        request.Headers.Authorization = New AuthenticationHeaderValue("Basic", Convert.ToBase64String(Encoding.UTF8.GetBytes(userName & ":x")))
        Assert.Equal("/add.aspx", (Await client.SendAsync(request)).Headers.Location.OriginalString)
        Return Await client.GetAsync("/add.aspx")
    End Function

    ''' <summary>
    ''' With grant False this call inserts no role row, but a role granted earlier in the same test
    ''' still holds; a redirect to the error page fails EnsureSuccessStatusCode.
    ''' </summary>
    Private Async Function OpenGranted(Optional grant As Boolean = True) As Task(Of String)
        Return Await (Await Open(grant)).EnsureSuccessStatusCode().Content.ReadAsStringAsync()
    End Function

    Private Shared Function KeyOf(page As String) As String
        ' Relies on ASP.NET rendering the text box's value attribute before its name.
        Return Regex.Match(page, "value=""(\w*)"" name=""InTransitKey""").Groups(1).Value
    End Function

    Private Shared Function Selected(page As String, combo As String) As String
        ' Finds the select by name, lazily skips options until the first one marked selected, and
        ' returns that option's value, which must be word characters: for PollFrequency with
        ' option 5 selected it gives 5.
        Return Regex.Match(page, "name=""" & combo & """[^>]*>\s*(<option[^>]*>[^<]*</option>)*?<option value=""(\w+)"" selected").Groups(2).Value
    End Function

    ' What a browser posts from the page when the given link button is clicked.
    Private Function Post(page As String, target As String, siteName As String) As Task(Of HttpResponseMessage)
        Dim form As New Dictionary(Of String, String) From {
            {"__EVENTTARGET", target}, {"__EVENTARGUMENT", ""}, {"SiteLocation", siteName}, {"InTransitKey", KeyOf(page)},
            {"PollFrequency", "30"}, {"MaintenanceStart", "03"}, {"MaintenanceFinish", "05"},
            {"GatewayURL", "https://gateway.test:7273"}, {"PurgeSessionRecordings", "14"}, {"AllowedIPRanges", "10.1.1.*"}}
        ' View state and event validation are copied from the page so ASP.NET accepts the
        ' postback; the pattern needs name, id and value in that order.
        For Each field As Match In Regex.Matches(page, "name=""(__VIEWSTATE\w*|__EVENTVALIDATION)"" id=""\w+"" value=""([^""]*)""")
            form(field.Groups(1).Value) = field.Groups(2).Value
        Next
        Return client.PostAsync("/add.aspx", New FormUrlEncodedContent(form))
    End Function

    <Fact>
    Public Async Function OpenShowsTheFormWithAFreshKeyToARoleHolder() As Task
        Dim page As String = Await OpenGranted()
        ' 62 uppercase hex digits is what Crypto.ToHexString gives for 31 bytes.
        Assert.Matches("^[0-9A-F]{62}$", KeyOf(page))
        ' False only skips a second insert: the same user reloads the page and must get a
        ' different key.
        Assert.NotEqual(KeyOf(page), KeyOf(Await OpenGranted(False)))
        Assert.Equal({"5", "21", "22"}, {Selected(page, "PollFrequency"), Selected(page, "MaintenanceStart"), Selected(page, "MaintenanceFinish")})
        Assert.Matches("<style type=""text/css"">body {[^<]+}</style></head>", page)
        Assert.Contains("WebForm_AutoFocus('SiteLocation')", page)
    End Function

    <Fact>
    Public Async Function AnUnsignedRequestIsSentToSignInAndBack() As Task
        Dim response As HttpResponseMessage = Await client.GetAsync("/add.aspx")
        ' HttpUtility.UrlEncode writes escapes in lower case, so the slash appears as %2f.
        Assert.Equal("/signin?ReturnUrl=%2fadd.aspx", response.Headers.Location.OriginalString)
    End Function

    <Fact>
    Public Async Function AUserWithoutTheRoleIsRefusedAndGetsNoKey() As Task
        Dim response As HttpResponseMessage = Await Open(False)
        Assert.Equal("/error/nonsecurityadmin.aspx", response.Headers.Location.OriginalString)
        Assert.DoesNotMatch("[0-9A-F]{62}", Await response.Content.ReadAsStringAsync())
    End Function

    <Fact>
    Public Async Function GenerateNewKeyReplacesTheKeyAndKeepsTheOtherFields() As Task
        Dim page As String = Await OpenGranted()
        Dim response As HttpResponseMessage = Await Post(page, "GenerateNewKeyButton", userName)
        Dim newPage As String = Await response.EnsureSuccessStatusCode().Content.ReadAsStringAsync()
        Assert.Matches("^[0-9A-F]{62}$", KeyOf(newPage))
        Assert.NotEqual(KeyOf(page), KeyOf(newPage))
        ' The posted site name comes back in the form, showing the postback keeps the other fields
        ' and only replaces the key.
        Assert.Contains("value=""" & userName & """ maxlength=""100"" name=""SiteLocation""", newPage)
        Assert.Equal("30", Selected(newPage, "PollFrequency"))
    End Function

    <Fact>
    Public Async Function SaveStoresTheValuesAndListsTheSiteLocation() As Task
        Dim page As String = Await OpenGranted()
        Dim response As HttpResponseMessage = Await Post(page, "SaveButton", userName)
        Assert.Equal("/default.aspx", response.Headers.Location.OriginalString)
        Dim stored As String = CStr(Execute("SELECT concat_ws('|', intransitkey, allowedipranges, maintenancestart, maintenancefinish, " &
                                       "pollfrequency, gatewayurl, purgesessionrecordings) FROM sitelocations WHERE sitelocation = $1", userName))
        ' Traced: the posted 03 and 05 are stored as 3 and 5, and the key is the one first
        ' rendered, not a new one.
        Assert.Equal(KeyOf(page) & "|10.1.1.*|3|5|30|https://gateway.test:7273|14", stored)
        Assert.Contains("<td>" & userName & "</td>", Await client.GetStringAsync("/default.aspx"))
    End Function

    <Fact>
    Public Async Function ASaveThatTheDatabaseRefusesDoesNotLeaveThePage() As Task
        ' The name is 100 characters longer than userName, past the page's maxlength of 100;
        ' posting it directly skips the browser limit, and the test expects the database to refuse
        ' it.
        Dim response As HttpResponseMessage = Await Post(Await OpenGranted(), "SaveButton", userName & New String("x"c, 100))
        ' No Location header means the page handled the failure and rendered again instead of
        ' redirecting to default.aspx.
        Assert.Null(response.Headers.Location)
        Assert.Equal(0L, Execute("SELECT COUNT(*) FROM sitelocations WHERE sitelocation LIKE $1", userName & "%"))
    End Function

    <Fact>
    Public Async Function CancelGoesBackAndStoresNothing() As Task
        Dim response As HttpResponseMessage = Await Post(Await OpenGranted(), "CancelButton", userName)
        Assert.Equal("/default.aspx", response.Headers.Location.OriginalString)
        Assert.Equal(0L, Execute("SELECT COUNT(*) FROM sitelocations WHERE sitelocation = $1", userName))
    End Function

End Class
