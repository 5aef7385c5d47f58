''' <summary>The SlideMenu samples that differ from the Menu ones.</summary>
Public Class SlideMenuSampleTests
    Private ReadOnly m_site As New Site()

    Private Function OpenSample(ByVal key As String) As String
        Return m_site.Open("/SlideMenu/SlideMenu.aspx?demo=" & key)
    End Function

    Private Function Grid() As String
        ' Whitespace is removed from the grid markup, so "New York" is compared as "NewYork".
        Return Regex.Replace(m_site.Element("DataGrid1", "table"), "\s+", "")
    End Function

    ''' <summary>The items under Data, each "path=text" with its link, if any.</summary>
    Private Function Tree() As String
        Dim found As String = ""
        ' An item renders either a span or a link, and group 2 succeeds only for a link.
        For Each m As Match In Regex.Matches(m_site.Html, "data-path=""Data/([^""]+)""><(?:span|a href=""([^""]+)"")>([^<]+)<")
            ' A span item adds, for example, "#0=U.S.A;", and a link item adds its href after a
            ' space.
            found &= m.Groups(1).Value & "=" & m.Groups(3).Value & If(m.Groups(2).Success, " " & m.Groups(2).Value, "") & ";"
        Next
        Return found
    End Function

    <Fact>
    Public Sub BuildMenuShowsSavedOrBuiltSlideMenu()
        OpenSample("buildmenu")
        m_site.Press("BtnWelcomeMenu")
        Assert.Equal({"GettingStarted", "WhatsNew"}, m_site.Children("Welcome"))
        m_site.Press("BtnBuildContent")
        Assert.Contains("The following slide menu is built dynamically.", m_site.Text("LabelDescription"))
        ' Home is the first item of the built slide menu, and its submenu is 120px high.
        Assert.Matches("class=""brMenu brSlideMenu"" data-skin=""Phthalo_Green"" style=""[^""]+"">\s*<ul[^>]*>\s*<li class=""brItem"" data-path=""#0""><span>Home</span><ul [^>]*style=""height:120px", m_site.Html)
        Assert.Matches("(?s)#0/#0""><span>Accounts.*#0/#1""><span>Payments.*#0/#2""><span>Investment.*#0/#3""><span>Service.*#0/#4""><span>Help<", m_site.Html)
        Assert.DoesNotContain("data-path=""Welcome""", m_site.Html)
    End Sub

    <Fact>
    Public Sub BindingArrayFillsFirstSubmenuAndGrid()
        OpenSample("bindingarray")
        Assert.Matches("(?s)Data/#0""><span>New York<.*Data/#1""><span>L\.A\.<.*Data/#2""><span>Chicago<.*Data/#3""><span>San Francisco<", m_site.Html)
        ' The grid lists the same four cities in the same order as the first submenu.
        Assert.Contains("<td>Item</td></tr><tr><td>NewYork</td></tr><tr><td>L.A.</td></tr><tr><td>Chicago</td></tr><tr><td>SanFrancisco</td>", Grid())
    End Sub

    <Fact>
    Public Sub BindingTableNestsByFieldsAndLinksCities()
        OpenSample("bindingtable")
        ' Rows nest by country, then state, then city, and only the cities carry links.
        Assert.Equal("#0=U.S.A;#0/#0=GA;#0/#0/#0=Atlanta http://www.atlantaga.gov;#0/#0/#1=Savannah http://www.ci.savannah.ga.us;" &
                     "#0/#1=FL;#0/#1/#0=Miami http://www.ci.miami.fl.us;#0/#1/#1=Orlando http://www.cityoforlando.net;" &
                     "#1=Canada;#1/#0=ON;#1/#0/#0=Toronto http://www.city.toronto.on.ca;", Tree())
        Assert.Contains("<td>Toronto</td><td>http://www.city.toronto.on.ca</td><td>50000</td>", Grid())
    End Sub

    <Fact>
    Public Sub BindingParentChildNestsByRelation()
        OpenSample("bindingparentchild")
        ' Rows nest through the parent relation, so System32 and Temp come under Windows.
        Assert.Equal("#0=Root;#0/#0=My Documents;#0/#1=Windows;#0/#1/#0=System32;#0/#1/#1=Temp;", Tree())
        Assert.Contains("<td>FolderID</td><td>ParentFolderID</td><td>FolderName</td>", Grid())
        ' In the Temp row, ParentFolderID is 3.
        Assert.Contains("<td>5</td><td>3</td><td>Temp</td>", Grid())
    End Sub
End Class
