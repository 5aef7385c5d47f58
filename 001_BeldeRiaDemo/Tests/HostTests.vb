''' <summary>The host pages that load a sample by key: Menu/Default.aspx and SlideMenu/SlideMenu.aspx.</summary>
Public Class HostTests
    Private ReadOnly m_site As New Site()

    <Theory>
    <InlineData("/Menu/Default.aspx", 36)>
    <InlineData("/SlideMenu/SlideMenu.aspx", 20)>
    Public Sub NoDemoShowsHeaderAndNavigationOnly(ByVal host As String, ByVal keys As Integer)
        Dim html As String = m_site.Open(host)
        Assert.Contains("TabStrip/Default.aspx", html)
        ' The pattern counts the links that load a sample by key in this same host. Keys are made
        ' of lower-case letters and digits only.
        Assert.Equal(keys, Regex.Matches(html, "href=""" & host & "\?demo=[a-z0-9]+""").Count)
        Assert.DoesNotContain("brSelected", html)
        ' With no key, only whitespace lies between the content panel's tags.
        Assert.Matches("<div id=""panContent"">\s*</div>", html)
    End Sub

    <Theory>
    <InlineData("/Menu/Default.aspx")>
    <InlineData("/SlideMenu/SlideMenu.aspx")>
    Public Sub EveryKeyShowsItsSampleAndTitleAndSelectsItsItemAlone(ByVal host As String)
        Dim nav As String = m_site.Open(host)
        Dim keys As MatchCollection = Regex.Matches(nav, "\?demo=([a-z0-9]+)""")
        ' This is the label's text on the bare host page, and every sample must change it.
        Dim untitled As String = m_site.Text("FeatureLabel")
        For Each key As Match In keys
            ' Each key read from the navigation links is opened in turn, and Open asserts a
            ' success status for each.
            Dim html As String = m_site.Open(host & "?demo=" & key.Groups(1).Value)
            Assert.NotEqual(untitled, m_site.Text("FeatureLabel"))
            Assert.Matches("<div id=""panContent"">\s*<", html)
            ' Assert.Single fails unless exactly one "brSelected" occurs in the whole page.
            Assert.Single(Regex.Matches(html, "brSelected"))
            Assert.Contains("brSelected", m_site.ItemClass(key.Groups(1).Value))
        Next
    End Sub

    <Theory>
    <InlineData("/Menu/Default.aspx", "checkuncheck")>
    <InlineData("/Menu/Default.aspx", "CheckUncheck")>
    <InlineData("/SlideMenu/SlideMenu.aspx", "CheckUncheck")>
    Public Sub CheckUncheckKeyShowsSampleAndTitle(ByVal host As String, ByVal key As String)
        Dim html As String = m_site.Open(host & "?demo=" & key)
        Assert.Equal("Check / Uncheck menu items by using server side API", m_site.Text("FeatureLabel"))
        Assert.Contains("CheckUncheckMenu", html)
        Assert.Single(Regex.Matches(html, "brSelected"))
        Assert.Contains("brSelected", m_site.ItemClass("checkuncheck"))
    End Sub

    <Theory>
    <InlineData("/Menu/Default.aspx")>
    <InlineData("/SlideMenu/SlideMenu.aspx")>
    Public Sub UnknownKeyShowsNoSampleAndSelectsNothing(ByVal host As String)
        ' An unknown key still answers with a success status, since Open asserts it, and behaves
        ' like no key.
        Dim html As String = m_site.Open(host & "?demo=nosuch")
        Assert.Matches("<div id=""panContent"">\s*</div>", html)
        Assert.DoesNotContain("brSelected", html)
    End Sub

    <Theory>
    <InlineData("/Menu/Default.aspx")>
    <InlineData("/SlideMenu/SlideMenu.aspx")>
    Public Sub ClickChecksThenUnchecksItemAndLeavesOthers(ByVal host As String)
        m_site.Open(host & "?demo=checkuncheck")
        ' Click finds the __doPostBack link whose argument is this item's path and posts it back.
        m_site.Click("View/StatusBar")
        Assert.Contains("brChecked", m_site.ItemClass("View/StatusBar"))
        ' Toolbar starts checked and stays checked, so each click toggles only its own item.
        Assert.Contains("brChecked", m_site.ItemClass("View/Toolbar"))
        Assert.DoesNotContain("brChecked", m_site.ItemClass("View/WordWrap"))
        m_site.Click("View/StatusBar")
        Assert.DoesNotContain("brChecked", m_site.ItemClass("View/StatusBar"))
        Assert.Contains("brChecked", m_site.ItemClass("View/Toolbar"))
    End Sub
End Class
