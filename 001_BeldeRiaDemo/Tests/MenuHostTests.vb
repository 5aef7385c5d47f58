''' <summary>The Menu host page, Menu/Default.aspx, and its check / uncheck sample.</summary>
Public Class MenuHostTests
    Private ReadOnly m_site As New Site()

    <Fact>
    Public Sub NoDemoShowsHeaderAndNavigationOnly()
        Dim html As String = m_site.Open("/Menu/Default.aspx")
        Assert.Contains("SlideMenu.aspx", html)
        Assert.Equal(36, Regex.Matches(html, "href=""/Menu/Default\.aspx\?demo=[a-z0-9]+""").Count)
        Assert.DoesNotContain("brSelected", html)
        Assert.Matches("<div id=""panContent"">\s*</div>", html)
    End Sub

    <Theory>
    <InlineData("checkuncheck")>
    <InlineData("CheckUncheck")>
    Public Sub CheckUncheckKeyShowsSampleAndSelectsItsItemAlone(ByVal key As String)
        Dim html As String = m_site.Open("/Menu/Default.aspx?demo=" & key)
        Assert.Contains(">Check / Uncheck menu items by using server side API<", html)
        Assert.Contains("CheckUncheckMenu", html)
        Assert.Single(Regex.Matches(html, "brSelected"))
        Assert.Contains("brSelected", m_site.ItemClass("checkuncheck"))
    End Sub

    <Fact>
    Public Sub UnknownKeyShowsNoSampleAndSelectsNothing()
        Dim html As String = m_site.Open("/Menu/Default.aspx?demo=nosuch")
        Assert.Matches("<div id=""panContent"">\s*</div>", html)
        Assert.DoesNotContain("brSelected", html)
    End Sub

    <Fact>
    Public Sub ClickChecksThenUnchecksItemAndLeavesOthers()
        m_site.Open("/Menu/Default.aspx?demo=checkuncheck")
        m_site.Click("View/StatusBar")
        Assert.Contains("brChecked", m_site.ItemClass("View/StatusBar"))
        Assert.Contains("brChecked", m_site.ItemClass("View/Toolbar"))
        Assert.DoesNotContain("brChecked", m_site.ItemClass("View/WordWrap"))
        m_site.Click("View/StatusBar")
        Assert.DoesNotContain("brChecked", m_site.ItemClass("View/StatusBar"))
        Assert.Contains("brChecked", m_site.ItemClass("View/Toolbar"))
    End Sub
End Class
