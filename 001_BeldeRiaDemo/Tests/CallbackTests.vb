''' <summary>
''' Callback/CallbackDemo.aspx and its samples, each answering a client callback sent as the
''' page's script sends it. The answer is the event validation's length, "|" and the content;
''' an error answers "e" and its message.
''' </summary>
Public Class CallbackTests
    ''' <summary>
    ''' xUnit builds a new instance of the class for each test, so every test starts with its own
    ''' Site and its own cookie container.
    ''' </summary>
    Private ReadOnly m_site As New Site()

    Private Sub OpenSample(ByVal name As String)
        m_site.Open("/Callback/CallbackDemo.aspx?demo=" & name)
    End Sub

    <Fact>
    Public Sub HostSelectsTheSampleItAndRefusesOtherFolders()
        m_site.Open("/Callback/CallbackDemo.aspx")
        Assert.Contains("brSelected", m_site.ItemClass("Car"))
        Assert.Contains("RadioButtonList1", m_site.Html)
        OpenSample("Currency")
        Assert.Contains("brSelected", m_site.ItemClass("Currency"))
        Assert.DoesNotContain("brSelected", m_site.ItemClass("Car"))
        Assert.Contains("_lResult", m_site.Html)
        ' The encoded backslash makes the demo key step out of the Callback folder. StatusOf
        ' asserts nothing, so a 404 can be read here where Open would fail its success assert.
        Assert.Equal(404, m_site.StatusOf("/Callback/CallbackDemo.aspx?demo=..%5CMenu"))
    End Sub

    <Fact>
    Public Sub CarAnswersTheMakesRow()
        OpenSample("Car")
        Dim answer As String = m_site.Callback("Toyota")
        ' Each expected text is wrapped in ">" and "<", so it must be the whole text of an element
        ' in the answer, not part of a longer string.
        For Each shown As String In {">Toyota<", ">Camry<", ">Sedan<", ">A four-door family sedan.<", "src=""images/toyota.svg"""}
            Assert.Contains(shown, answer)
        Next
    End Sub

    <Theory>
    <InlineData("100;USD;EUR", "100 USD = 90.00 EUR")>
    <InlineData("100;GBP;JPY", "100 GBP = 18750.00 JPY")>
    <InlineData("abc;USD;EUR", "Input string was not in a correct format.")>
    <InlineData("100;USD", "Cannot parse the input parameter.")>
    <InlineData("100;USD;XYZ", "Cannot get the rate from database. ")>
    Public Sub CurrencyConvertsOrShowsTheError(ByVal parameter As String, ByVal result As String)
        OpenSample("Currency")
        ' Matching only the end of the answer skips the length prefix and any markup rendered
        ' before the result label.
        Assert.EndsWith("_lResult"">" & result & "</span>", m_site.Callback(parameter))
    End Sub

    ''' <summary>The counts of the voting table, as "viewresult" shows them in a new page.</summary>
    Private Shared Function Votes(ByVal site As Site) As Integer()
        site.Open("/Callback/CallbackDemo.aspx?demo=QuickVote")
        Dim grid As String = site.Callback("viewresult")
        Assert.Contains("<td>ProductName</td><td>Positive</td><td>Negative</td><td>Neutral</td><td>Total</td>", grid)
        ' Every number in a cell is taken in document order. The header row holds no digits, so
        ' only the counts are read.
        Return Regex.Matches(grid, "<td>(\d+)</td>").Select(Function(m) Integer.Parse(m.Groups(1).Value)).ToArray()
    End Function

    <Fact>
    Public Sub QuickVoteCountsVotesThatLast()
        Dim before As Integer() = Votes(m_site)
        m_site.Callback("vote;positive,negative,neutral")
        ' A new Site has no cookies from this one, so the vote shows up only if it is stored on
        ' the server. Zip subtracts the earlier counts cell by cell.
        Dim added As Integer() = Votes(New Site()).Zip(before, Function(a, b) a - b).ToArray()
        ' Each product row has four counts: Positive, Negative, Neutral and Total. The vote gives
        ' the first product positive, the second negative and the third neutral, so the rows gain
        ' {1,0,0,1}, {0,1,0,1} and {0,0,1,1}.
        Assert.Equal({1, 0, 0, 1, 0, 1, 0, 1, 0, 0, 1, 1}, added)
        ' A vote naming fewer choices than there are products is refused with an "e" answer.
        Assert.Matches("^e.*Cannot parse the vote result\.", m_site.Callback("vote;positive"))
    End Sub

    <Theory>
    <InlineData("ServerTime", "date", "_lServer"">Today is: ")>
    <InlineData("ServerTime", "TIME", "_lServer"">Current time is: ")>
    <InlineData("ServerTime", "timzone", "_lServer"">Server time zone is: ")>
    <InlineData("ServerTime", "zone", "_lServer"">Server time is: ")>
    <InlineData("Output", "date", "|Today is: ")>
    <InlineData("Output", "time", "|Current time is: ")>
    <InlineData("Output", "timzone", "|Server's time zone is: ")>
    Public Sub TimeSamplesAnswerTheirSentence(ByVal sample As String, ByVal parameter As String, ByVal sentence As String)
        OpenSample(sample)
        Dim answer As String = m_site.Callback(parameter)
        Assert.Contains(sentence, answer)
        ' The prompt must not appear, which shows that each parameter was recognised. ServerTime
        ' takes "TIME" in upper case, and "zone" and "timzone" give different sentences.
        Assert.DoesNotContain("Pick what the server should tell.", answer)
    End Sub
End Class
