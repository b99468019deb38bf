''' <summary>
''' The settings page's jobs, driven over HTTP as a browser drives them: each test signs in through
''' the sign-in stand-in and starts from an empty settings table.
''' </summary>
Public Class MobileSettingsTests
    Implements IClassFixture(Of SiteFixture)

    Private ReadOnly site As SiteFixture
    Private ReadOnly client As HttpClient

    Public Sub New(ByVal site As SiteFixture)
        Me.site = site
        ' xUnit builds a new instance of this class for each test, so this delete gives every test
        ' an empty table, while the site itself keeps running through the shared fixture.
        site.Sql("DELETE FROM MOBILE_SETTINGS")
        client = New HttpClient(New HttpClientHandler With {.CookieContainer = New CookieContainer}) With {.BaseAddress = New Uri(site.BaseUrl)}
    End Sub

    Private Function Open() As String
        Return client.GetStringAsync("mobilesettings.aspx").Result
    End Function

    ''' <summary>Posts the form of page back through btnUpdate, with the given fields changed.</summary>
    Private Function Save(ByVal page As String, ByVal changes As Dictionary(Of String, String)) As String
        Dim form As New Dictionary(Of String, String)
        ' Copies the hidden fields whose names begin with two underscores, such as the view state.
        ' The pattern depends on the exact attribute order the site renders: type, name, id,
        ' value.
        For Each hidden As Match In Regex.Matches(page, "<input type=""hidden"" name=""(__\w+)"" id=""\w+"" value=""([^""]*)""")
            form(hidden.Groups(1).Value) = hidden.Groups(2).Value
        Next
        ' Every input and select starts out with its current value, so changes needs to hold only
        ' the fields a test alters. The pattern expects name to be the first attribute.
        For Each control As Match In Regex.Matches(page, "<(?:input|select) name=""(\w+)""")
            form(control.Groups(1).Value) = Field(page, control.Groups(1).Value)
        Next
        For Each change In changes
            form(change.Key) = change.Value
        Next
        ' __EVENTTARGET names btnUpdate as the control whose postback event the page should raise.
        form("__EVENTTARGET") = "btnUpdate"
        Return client.PostAsync("mobilesettings.aspx", New FormUrlEncodedContent(form)).Result.Content.ReadAsStringAsync().Result
    End Function

    ''' <summary>
    ''' The value that a text or hidden input shows, or the value that a list posts as a browser posts
    ''' it: its selected item's, else its first item's.
    ''' </summary>
    Private Shared Function Field(ByVal page As String, ByVal id As String) As String
        ' Singleline lets .*? cross the line breaks inside the list, and the lazy match stops at
        ' that list's own closing tag.
        Dim list As String = Regex.Match(page, "<select name=""" & id & """.*?</select>", RegexOptions.Singleline).Value
        If list <> "" Then
            Dim selected As Match = Regex.Match(list, "<option selected=""selected"" value=""([^""]*)""")
            Return If(selected.Success, selected, Regex.Match(list, "<option value=""([^""]*)""")).Groups(1).Value
        End If
        ' HtmlDecode turns the attribute's encoding back into the typed text, for example &amp;
        ' into &, so that values compare as they were posted.
        Return WebUtility.HtmlDecode(Regex.Match(Regex.Match(page, "<input name=""" & id & """[^>]*>").Value, "value=""([^""]*)""").Groups(1).Value)
    End Function

    Private Shared Function Text(ByVal page As String, ByVal id As String) As String
        ' Matches only a div that holds plain text. A div that is absent or empty yields an empty
        ' string, which the tests use to check that no message was shown.
        Return WebUtility.HtmlDecode(Regex.Match(page, "<div id=""" & id & """[^>]*>([^<]*)</div>").Groups(1).Value)
    End Function

    ''' <summary>A value for every field: flags and lists set to the given items, texts marked with tag.</summary>
    Private Shared Function AllFields(ByVal page As String, ByVal flag As String, ByVal listItem As String, ByVal appId As String, ByVal tag As String) As Dictionary(Of String, String)
        Dim fields As New Dictionary(Of String, String)
        For Each list As Match In Regex.Matches(page, "<select name=""(\w+)""")
            fields(list.Groups(1).Value) = flag
        Next
        For Each input As Match In Regex.Matches(page, "<input name=""(txt\w+)""")
            fields(input.Groups(1).Value) = tag & "-" & input.Groups(1).Value
        Next
        ' These two lists hold other items than the Y/N flag given to every list (OTP and
        ' PASSWORD, 1 and 2), so they are overwritten with items they actually contain.
        fields("cmbAppLoginType") = listItem
        fields("cmdAppId") = appId
        ' Both numeric fields get digits, because the tagged text given to the other inputs would
        ' not convert.
        fields("txtDateLimit") = "30"
        fields("txtFBSLNO") = "7"
        Return fields
    End Function

    <Fact>
    Public Sub SignInGateSendsToTheSignInAndBack()
        Dim handler As New HttpClientHandler With {.AllowAutoRedirect = False, .CookieContainer = New CookieContainer}
        Using visitor As New HttpClient(handler) With {.BaseAddress = New Uri(site.BaseUrl)}
            ' With redirects turned off, the gate's 302 is visible. Response.Redirect with True
            ' ends the response, so no form markup follows it.
            Dim answer As HttpResponseMessage = visitor.GetAsync("mobilesettings.aspx").Result
            Assert.Equal(HttpStatusCode.Found, answer.StatusCode)
            Assert.Equal("/stubs/login.aspx", answer.Headers.Location.OriginalString)
            Assert.DoesNotContain("txtHosturl", answer.Content.ReadAsStringAsync().Result)

            answer = visitor.GetAsync("stubs/login.aspx").Result
            Assert.Equal("/mobilesettings.aspx", answer.Headers.Location.OriginalString)
            Assert.Contains("id=""txtHosturl""", visitor.GetStringAsync("mobilesettings.aspx").Result)
        End Using
    End Sub

    <Fact>
    Public Sub LoadWithAnEmptyTableKeepsTheMarkupDefaults()
        Dim page As String = Open()
        ' hidMode reads S while no row is stored and U once a row exists, as the save test checks
        ' after each round.
        Assert.Equal("S", Field(page, "hidMode"))
        Assert.Equal("PASSWORD", Field(page, "cmbAppLoginType"))
        Assert.Equal("Y", Field(page, "cmdAppoinmentEnabled"))
        Assert.Equal("", Field(page, "txtHosturl"))
    End Sub

    <Fact>
    Public Sub SaveStoresEveryFieldInOneRowAndReloadsIt()
        Dim page As String = Open()
        ' Two rounds with opposite values show that the second save changes the existing row,
        ' which the final COUNT(*) of 1 confirms.
        For Each values In {AllFields(page, "N", "OTP", "2", "first"), AllFields(page, "Y", "PASSWORD", "1", "second")}
            Dim answer As String = Save(page, values)
            Assert.Equal("Data Updated Successfully", Text(answer, "divMessage"))
            ' The exact script text checks that the line break RunScript adds after each script
            ' separates the scripts in the full-postback block.
            Assert.Contains("$('#DivMain').show();" & vbLf & "$('#divMessage').hide()" & vbLf & " ShowMessage();$('#DivMain').show();", answer)
            page = Open()
            Assert.Equal("U", Field(page, "hidMode"))
            For Each value In values
                Assert.Equal(value.Value, Field(page, value.Key))
            Next
        Next
        Assert.Equal("1", site.Sql("SELECT COUNT(*) FROM MOBILE_SETTINGS"))
    End Sub

    <Fact>
    Public Sub DateLimitEmptyIsSavedAsZeroAndTextIsReported()
        Dim answer As String = Save(Open(), New Dictionary(Of String, String) From {{"txtDateLimit", ""}, {"txtHosturl", "host"}})
        Assert.Equal("Data Updated Successfully", Text(answer, "divMessage"))
        Assert.Equal("0", Field(answer, "txtDateLimit"))
        ' sqlite3 separates the printed columns with |, so 0|host means MSN_DATELIMIT is 0 and
        ' MSC_HOSTURL is host.
        Assert.Equal("0|host", site.Sql("SELECT MSN_DATELIMIT, MSC_HOSTURL FROM MOBILE_SETTINGS"))

        Dim logLines As Integer = site.ErrorLogLines
        answer = Save(Open(), New Dictionary(Of String, String) From {{"txtDateLimit", "abc"}, {"txtHosturl", "changed"}})
        ' The message shown is the text of the failed conversion itself. One new log line and the
        ' unchanged row (still 0|host) show that the save stopped before writing.
        Assert.Equal("Conversion from string ""abc"" to type 'Integer' is not valid.", Text(answer, "divMessage"))
        Assert.Equal(logLines + 1, site.ErrorLogLines)
        Assert.Equal("0|host", site.Sql("SELECT MSN_DATELIMIT, MSC_HOSTURL FROM MOBILE_SETTINGS"))
    End Sub

    <Fact>
    Public Sub LoadSelectsTheSecondItemForANullListAndReportsAnUnknownValue()
        ' Columns left out of this insert are NULL. A list whose column is NULL selects its second
        ' item (OTP, N) and reports nothing.
        site.Sql("INSERT INTO MOBILE_SETTINGS (MSC_APPFORCEUPDATEREQ, MSC_HOSTURL, MSC_WEBSITE) VALUES ('Y', 'host', 'site')")
        Dim page As String = Open()
        Assert.Equal("OTP", Field(page, "cmbAppLoginType"))
        Assert.Equal("N", Field(page, "cmdAppoinmentEnabled"))
        Assert.Equal("", Text(page, "DivMainMsg"))

        Dim logLines As Integer = site.ErrorLogLines
        ' X is not an item of its list, so setting the list throws. The test expects one message,
        ' one log line, the fields loaded before the failure to keep their values, and txtWebsite
        ' to stay empty.
        site.Sql("UPDATE MOBILE_SETTINGS SET MSC_MARKARRIVAL = 'X'")
        page = Open()
        Assert.Equal("Failed To Load Mobile Settings !", Text(page, "DivMainMsg"))
        Assert.Equal(logLines + 1, site.ErrorLogLines)
        Assert.Equal("host", Field(page, "txtHosturl"))
        Assert.Equal("Y", Field(page, "cmbAppForceUpdateReq"))
        Assert.Equal("", Field(page, "txtWebsite"))
    End Sub

End Class
