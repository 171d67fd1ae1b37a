''' <summary>
''' Talks HTTP to the site that run.sh test starts (SITE_URL) with a fresh database (THEATRE_DB),
''' signing in through the stand-in. The tests share one class, so they run one at a time.
''' </summary>
Public Class TheatreBlockTests
    ''' <summary>
    ''' Every client below uses this as its base address, so relative URLs resolve against SITE_URL,
    ''' or against the local default when the variable is unset.
    ''' </summary>
    Private Shared ReadOnly Site As New Uri(If(Environment.GetEnvironmentVariable("SITE_URL"), "http://127.0.0.1:8081/"))
    ''' <summary>
    ''' Block-mode URL for theatre TH01 and table T2. The time in the query string is what the page
    ''' shows in txtFromDt, and Block sets only a To time on that same day.
    ''' </summary>
    Private Const BlockUrl As String = "Theatre/TheatreBlock.aspx?Type=B&thtr=TH01&tbl=T2&time=15/12/2026%2009:00%20AM"

    <Fact>
    Public Sub BlockScreenShowsTheNamesLookedUpFromTheCodes()
        ' The regexes match inside the rendered input tags, so the shown names come from the
        ' theatre and table lookups for the codes in BlockUrl.
        Dim body As String = SignedInClient().GetStringAsync(BlockUrl).Result
        Assert.Matches("id=""txtTheatre""[^>]*value=""Main Theatre""", body)
        Assert.Matches("id=""txtTable""[^>]*value=""Table 2""", body)
        Assert.Matches("id=""txtFromDt""[^>]*value=""15/12/2026 09:00 AM""", body)
        ' In block mode the page emits a script that hides Release, while the unblock screen hides
        ' btSave instead.
        Assert.Contains("$('#btnRelease').hide();", body)
    End Sub

    <Fact>
    Public Sub BlockIsStoredAndItsUnblockScreenShowsIt()
        Dim client As HttpClient = SignedInClient()
        Assert.Contains("ShowError('Info','Table blocked successfully')", Block(client, "11:00 AM", "Cleaning"))
        ' The highest BLK_SLNO is taken as the row just inserted, which holds only because the
        ' tests run one at a time.
        Dim body As String = client.GetStringAsync(UnblockUrl(LastBlockSerialNo())).Result
        Assert.Matches("id=""txtTheatre""[^>]*value=""Main Theatre""", body)
        Assert.Matches("id=""txtTable""[^>]*value=""Table 2""", body)
        Assert.Matches("id=""txtToDt""[^>]*value=""15/12/2026 11:00 AM""", body)
        Assert.Matches("id=""txtBlkRemarks""[^>]*>Cleaning<", body)
        Assert.Contains("$('#btSave').hide();", body)
    End Sub

    <Fact>
    Public Sub UnblockReleasesTheBlockOnce()
        Dim client As HttpClient = SignedInClient()
        Block(client, "10:00 AM", "Repair")
        Dim url As String = UnblockUrl(LastBlockSerialNo())
        Dim remarks As New Dictionary(Of String, String) From {{"txtReleaseRemarks", "Repaired"}}
        ' The same postback is sent twice. The update only matches a row whose release date is
        ' still null, so the second call writes no row and the page reports the error.
        Assert.Contains("ShowError('Info','Table unblocked successfully')", PostBack(client, url, "btnadRelease", remarks))
        Assert.Contains("ShowError('Error','Unable to unblock table')", PostBack(client, url, "btnadRelease", remarks))
    End Sub

    ''' <summary>
    ''' Each row breaks one rule. 08:00 AM is earlier than the 09:00 AM From time in BlockUrl, and
    ''' 25:00 AM fails the exact date format.
    ''' </summary>
    <Theory>
    <InlineData("11:00 AM", "''", "Enter block remarks")>
    <InlineData("08:00 AM", "Cleaning", "To date cannot be less than from date")>
    <InlineData("25:00 AM", "Cleaning", "Not a valid to date")>
    Public Sub FormWarnsOfItsFirstFault(toTime As String, remarks As String, warning As String)
        Assert.Contains("ShowError('Warning','" & warning & "')", Block(SignedInClient(), toTime, remarks))
    End Sub

    <Fact>
    Public Sub DatabaseFailureIsLoggedAndShown()
        ' Renaming the table makes the lookup query raise a SQLite error. The Finally restores the
        ' name so later tests see the normal schema.
        Sqlite("ALTER TABLE THEATRE_TABLE RENAME TO THEATRE_TABLE_AWAY")
        Try
            Assert.Contains("ShowError('Error','Something went wrong')", SignedInClient().GetStringAsync(BlockUrl).Result)
        Finally
            Sqlite("ALTER TABLE THEATRE_TABLE_AWAY RENAME TO THEATRE_TABLE")
        End Try
        ' The log is read from the folder that holds THEATRE_DB, so this expects the database to
        ' sit in the App_Data folder that AddToLogFile writes to.
        Dim log As String = IO.File.ReadAllText(IO.Path.Combine(IO.Path.GetDirectoryName(Environment.GetEnvironmentVariable("THEATRE_DB")), "ErrorLog.txt"))
        Assert.Contains("no such table: THEATRE_TABLE", log)
    End Sub

    <Fact>
    Public Sub VisitorWithNoSessionIsSentToSignIn()
        ' Redirects are not followed, so the 302 from CheckSession can be checked. With no cookie
        ' container there is no session.
        Dim client As New HttpClient(New HttpClientHandler With {.AllowAutoRedirect = False}) With {.BaseAddress = Site}
        Dim response As HttpResponseMessage = client.GetAsync(BlockUrl).Result
        Assert.Equal(HttpStatusCode.Found, response.StatusCode)
        Assert.StartsWith("/Login.ashx?ReturnUrl=%2fTheatre%2fTheatreBlock.aspx", response.Headers.Location.OriginalString)
    End Sub

    Private Shared Function SignedInClient() As HttpClient
        Dim client As New HttpClient(New HttpClientHandler With {.CookieContainer = New CookieContainer()}) With {.BaseAddress = Site}
        ' The session cookie set by signing in stays in this client's container. The handler
        ' redirects to Login.ashx, which answers the form with a success status.
        client.GetAsync("Login.ashx?UserCode=U1&HoCode=H1&ReturnUrl=/Login.ashx").Result.EnsureSuccessStatusCode()
        Return client
    End Function

    ''' <summary>
    ''' Presses Block as a browser does: the btadSave postback with the page's hidden fields; the
    ''' disabled From field is left out.
    ''' </summary>
    Private Shared Function Block(client As HttpClient, toTime As String, remarks As String) As String
        Return PostBack(client, BlockUrl, "btadSave", New Dictionary(Of String, String) From {
            {"txtToDt", "15/12/2026 " & toTime}, {"txtBlkRemarks", remarks}})
    End Function

    Private Shared Function PostBack(client As HttpClient, url As String, target As String, fields As Dictionary(Of String, String)) As String
        Dim form As New Dictionary(Of String, String)
        ' Hidden inputs such as the view state are copied from a fresh GET so the POST passes as a
        ' postback of that page. Values are HTML-decoded because they are attribute text.
        For Each input As Match In Regex.Matches(client.GetStringAsync(url).Result, "<input[^>]*type=""hidden""[^>]*>")
            form(Regex.Match(input.Value, "name=""([^""]*)""").Groups(1).Value) = WebUtility.HtmlDecode(Regex.Match(input.Value, "value=""([^""]*)""").Groups(1).Value)
        Next
        form("__EVENTTARGET") = target
        ' Caller fields are written last, so they override any hidden field of the same name.
        For Each field In fields
            form(field.Key) = field.Value
        Next
        Return client.PostAsync(url, New FormUrlEncodedContent(form)).Result.Content.ReadAsStringAsync().Result
    End Function

    Private Shared Function UnblockUrl(serialNo As String) As String
        Return "Theatre/TheatreBlock.aspx?Type=U&Blkslno=" & serialNo
    End Function

    Private Shared Function LastBlockSerialNo() As String
        Return Sqlite("SELECT MAX(BLK_SLNO) FROM THEATRE_BLOCK")
    End Function

    Private Shared Function Sqlite(sql As String) As String
        ' Runs the sqlite3 command-line tool on THEATRE_DB and returns its trimmed output, such as
        ' the single value of a SELECT.
        Dim command As Process = Process.Start(New ProcessStartInfo("sqlite3", {Environment.GetEnvironmentVariable("THEATRE_DB"), sql}) With {.RedirectStandardOutput = True})
        Dim output As String = command.StandardOutput.ReadToEnd().Trim()
        command.WaitForExit()
        Return output
    End Function
End Class
