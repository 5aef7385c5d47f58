''' <summary>
''' The samples that Menu/Default.aspx loads by key, and the pages beside them; where a
''' SlideMenu or TabStrip sample does the same, with the same items, it is tested here too.
''' </summary>
Public Class MenuSampleTests
    Private ReadOnly m_site As New Site()

    Private Function OpenSample(ByVal key As String) As String
        Return m_site.Open("/Menu/Default.aspx?demo=" & key)
    End Function

    <Fact>
    Public Sub ExpandDirectionPickSetsCaptionAndDirection()
        OpenSample("expanddirection")
        ' Pick posts the list's field name both as the chosen value's key and as __EVENTTARGET, as
        ' an auto-posting list does.
        m_site.Pick("cbDir", "Left")
        ' Picking Left changes both the group's caption and its data-expand value.
        Assert.Matches("data-path=""Direction""><span>To the left</span><ul class=""brGroup"" data-expand=""Left""", m_site.Html)
    End Sub

    <Theory>
    <InlineData("/Menu/Default.aspx?demo=pagetheme", "_BaseMenu1", "_BaseMenu2")>
    <InlineData("/SlideMenu/SlideMenu.aspx?demo=pagetheme", "_SlideMenu1", "_SlideMenu2")>
    <InlineData("/TabStrip/Default.aspx", "PageThemeSample_TabStrip1", "PageThemeSample_Tabstrip2")>
    Public Sub PageThemeLoadsCustomSkinsAndListSkins(ByVal url As String, ByVal first As String, ByVal second As String)
        m_site.Open(url)
        ' The second control starts with one skin colour. The button swaps it to the red skin, and
        ' then the list sets the first control's skin.
        Assert.Contains("background-color:#1F4E9C", m_site.Tag(second))
        m_site.Press("btnLoadRedSkin")
        Assert.Contains("background-color:#CC0000", m_site.Tag(second))
        m_site.Pick("listSkin", "Phthalo_Green")
        Assert.Contains("data-skin=""Phthalo_Green"" style=""background-color:#123524", m_site.Tag(first))
    End Sub

    <Theory>
    <InlineData("/Menu/Default.aspx")>
    <InlineData("/SlideMenu/SlideMenu.aspx")>
    Public Sub DisabledItemStopsPostingUntilEnableAll(ByVal host As String)
        m_site.Open(host & "?demo=disabledstyle")
        m_site.Click("Edit/Cut")
        m_site.Click("Edit/Paste/PasteText")
        Assert.Contains("brDisabled", m_site.ItemClass("Edit/Cut"))
        Assert.Contains("brDisabled", m_site.ItemClass("Edit/Paste/PasteText"))
        ' A disabled item renders no postback link, so its path no longer appears in any
        ' __doPostBack call, and a Click on it would fail its assert.
        Assert.DoesNotContain("&#39;Edit/Cut&#39;", m_site.Html)
        m_site.Click("enableAll")
        Assert.DoesNotContain("brDisabled", m_site.Html)
        ' After enableAll, the disabled items post back again.
        Assert.Contains("&#39;Edit/Paste/PasteText&#39;", m_site.Html)
    End Sub

    Private Function SelectedItems() As String
        Dim found As New List(Of String)
        ' Only paths containing a slash, or group paths, are collected, so other top-level items
        ' never appear in the list.
        For Each m As Match In Regex.Matches(m_site.Html, "class=""brItem brSelected"" data-path=""([^""]+/[^""]+|group\w+)""")
            found.Add(m.Groups(1).Value)
        Next
        Return String.Join(" ", found)
    End Function

    <Theory>
    <InlineData("/Menu/Default.aspx")>
    <InlineData("/SlideMenu/SlideMenu.aspx")>
    Public Sub SelectedStyleSingleMultiAndPath(ByVal host As String)
        m_site.Open(host & "?demo=selectedstyle")
        m_site.Click("groupSingle/selectSingle1")
        m_site.Click("groupSingle/selectSingle2")
        ' In the single group, the second click deselects the first item.
        Assert.Equal("groupSingle/selectSingle2", SelectedItems())
        m_site.Click("groupMulti/selectMulti1")
        m_site.Click("groupMulti/selectMulti2")
        m_site.Click("groupMulti/selectMulti1")
        ' In the multi group, a click toggles: selectMulti1 clicked twice ends unselected, leaving
        ' selectMulti2.
        Assert.Equal("groupSingle/selectSingle2 groupMulti/selectMulti2", SelectedItems())
        m_site.Click("groupPath/selectPath1/selectPath11")
        ' In the path group, the clicked item and each of its ancestors are selected, listed in
        ' document order.
        Assert.EndsWith("groupPath groupPath/selectPath1 groupPath/selectPath1/selectPath11", SelectedItems())
        m_site.Click("groupPath/selectPath2")
        ' Clicking selectPath2 clears the old path, while the multi group's selection stays.
        Assert.EndsWith("selectMulti2 groupPath groupPath/selectPath2", SelectedItems())
    End Sub

    <Theory>
    <InlineData("/Menu/Default.aspx", "File/Open/Recent", "Recent", "File->Open->Recent")>
    <InlineData("/SlideMenu/SlideMenu.aspx", "File/Save", "Save", "File->Save")>
    Public Sub ServerSideEventShowsNestedItemAndItsPath(ByVal host As String, ByVal path As String, ByVal item As String, ByVal itemPath As String)
        m_site.Open(host & "?demo=serversideevent")
        m_site.Click(path)
        ' ItemID and text are both the item's name, and the path joins the ancestors' texts with
        ' "->".
        Assert.Equal(item, m_site.Text("LabelItemID"))
        Assert.Equal(item, m_site.Text("LabelItemText"))
        Assert.Equal(itemPath, m_site.Text("LabelItemPath"))
    End Sub

    <Fact>
    Public Sub BuildMenuShowsSavedOrBuiltMenuForOneRequest()
        OpenSample("buildmenu")
        m_site.Press("BtnWelcomeMenu")
        Assert.Contains("Welcome menu is saved into an ascx file", m_site.Text("LabelDescription"))
        Assert.Equal({"GettingStarted", "WhatsNew"}, m_site.Children("Welcome"))
        m_site.Press("BtnBuildContent")
        ' The lazy match takes the MSDN-skinned menu only up to its first closing div.
        Dim menu As String = Regex.Match(m_site.Html, "data-skin=""MSDN"".*?</div>", RegexOptions.Singleline).Value
        Dim top As New List(Of String)
        ' Top-level items have paths "#n", and each separator is recorded as "|".
        For Each m As Match In Regex.Matches(menu, "data-path=""#\d+""><(?:span|a)[^>]*>([^<]*)<|brSeparator")
            top.Add(If(m.Groups(1).Success, m.Groups(1).Value, "|"))
        Next
        Assert.Equal("Home | Accounts | Payments | Investment | Service | Help", String.Join(" ", top))
        Assert.Equal({"#0", "#1"}, m_site.Children("#2"))
        ' The built menu replaces the saved Welcome menu rather than adding to it.
        Assert.DoesNotContain("data-path=""Welcome""", m_site.Html)
        ' A plain postback with no inputs shows neither menu, so each one lasts for a single
        ' request.
        m_site.Post(New Dictionary(Of String, String))
        Assert.DoesNotContain("data-skin=""MSDN""", m_site.Html)
        Assert.DoesNotContain("data-path=""Welcome""", m_site.Html)
    End Sub

    <Theory>
    <InlineData("/Menu/Default.aspx")>
    <InlineData("/SlideMenu/SlideMenu.aspx")>
    Public Sub ModifyMenuAddsRemovesAndMovesItems(ByVal host As String)
        m_site.Open(host & "?demo=modifymenu")
        m_site.Click("Items/AddItem")
        ' An unnamed item's path is its position among its siblings. With seven items, the added
        ' one is "#6", and after RemoveMe goes it becomes "#5".
        Assert.Contains("data-path=""Items/#6""><span>Added item<", m_site.Html)
        m_site.Click("Items/RemoveMe")
        Assert.Equal({"AddItem", "moveup", "movedown", "tofirst", "tolast", "#5"}, m_site.Children("Items"))
        m_site.Click("Items/moveup")
        ' The first moveup takes index 1 to 0. The second finds index 0, which stays put, so the
        ' order is unchanged.
        m_site.Click("Items/moveup")
        Assert.Equal({"moveup", "AddItem", "movedown", "tofirst", "tolast", "#5"}, m_site.Children("Items"))
        For i As Integer = 1 To 4
            ' movedown goes from index 2 to 3, 4 and 5. On the fourth click it is already last, so
            ' it is removed and re-added and stays last, and the unnamed item shifts to "#4".
            m_site.Click("Items/movedown")
        Next
        Assert.Equal({"moveup", "AddItem", "tofirst", "tolast", "#4", "movedown"}, m_site.Children("Items"))
        m_site.Click("Items/tolast")
        m_site.Click("Items/tofirst")
        ' tolast moves tolast to the end, then tofirst moves tofirst to the front, and the unnamed
        ' item becomes "#3".
        Assert.Equal({"tofirst", "moveup", "AddItem", "#3", "movedown", "tolast"}, m_site.Children("Items"))
    End Sub

    <Fact>
    Public Sub BindingArrayFillsSubmenuMenuAndGrid()
        OpenSample("bindingarray")
        Dim cities As String = "(?s)New York.*L\.A\..*Chicago.*San Francisco"
        ' The Cities submenu gets one child for each array entry.
        Assert.Equal(4, m_site.Children("Cities").Count)
        ' The same array feeds the second menu and the grid, in the same order.
        Assert.Matches(cities, m_site.Element("BaseMenu2", "div"))
        Assert.Matches(cities, m_site.Element("DataGrid1", "table"))
    End Sub

    <Theory>
    <InlineData("/Menu/Default.aspx", "BaseMenu1")>
    <InlineData("/SlideMenu/SlideMenu.aspx", "SlideMenu1")>
    Public Sub NestingTemplateItemShowsTheRowsInMenuAndGrid(ByVal host As String, ByVal menu As String)
        m_site.Open(host & "?demo=usenestingtemplateitem")
        Dim rows As String = "(?s)Atlanta.*Savannah.*Miami.*Orlando.*Toronto"
        Assert.Matches(rows, m_site.Element(menu, "div"))
        Assert.Matches(rows, m_site.Element("DataGrid1", "table"))
    End Sub

    <Fact>
    Public Sub WindowsXPAndContextMenusRender()
        OpenSample("windowsxp")
        ' Whitespace is stripped so the pattern can run across lines. Both start submenus must
        ' come under "start/#0", before "start/#1" with LogoffMenu.
        Assert.Matches("data-path=""start/#0"">.*StartSubMenu1.*StartSubMenu2.*data-path=""start/#1"">.*LogoffMenu", Regex.Replace(m_site.Html, "\s", ""))
        OpenSample("elementcontext")
        ' The page renders six context menus.
        Assert.Equal(6, Regex.Matches(m_site.Html, "class=""brMenu brContextMenu""").Count)
    End Sub

    <Fact>
    Public Sub BannerFormShowsClickedItemText()
        m_site.Open("/Menu/Features/CrossFrame/BannerForm.aspx")
        m_site.Click("Products/Menu")
        ' The label shows the clicked item's text inside the sentence.
        Assert.Equal("Menu Item 'Menu' clicked.", m_site.Text("Label1"))
    End Sub

    <Fact>
    Public Sub IndexedPropertyPageShowsItsSlideMenu()
        m_site.Open("/Menu/ClientSideProgramming/DynamicData/IndexedProperty.aspx")
        ' The page renders SlideMenu1 with the slide-menu classes.
        Assert.Contains("class=""brMenu brSlideMenu""", m_site.Tag("SlideMenu1"))
    End Sub
End Class
