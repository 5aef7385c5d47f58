' Stand-in for the BeldeRia.WebControls control library (see README): the menus.
Imports System.Web
Imports System.Web.UI.WebControls

Public Class MenuItemClickEventArgs
    Inherits EventArgs

    Private ReadOnly m_item As MenuItem

    Public Sub New(ByVal item As MenuItem)
        m_item = item
    End Sub

    Public ReadOnly Property MenuItem As MenuItem
        Get
            Return m_item
        End Get
    End Property
End Class

''' <summary>
''' The common base: a tree of items rendered as nested lists. The whole tree is kept in view
''' state, so what handlers change lasts across postbacks; a click on an item that raises server
''' events posts back and raises ItemClick.
''' </summary>
<ParseChildren(False), ControlBuilder(GetType(MenuItemBuilder))>
Public Class Menu
    Inherits WebControl
    Implements IPostBackEventHandler

    ''' <summary>Skins by ID: the built-in ones and those registered by LoadCustomSkin.</summary>
    Private Shared ReadOnly s_skins As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase) From {
        {"Default", "background-color:#f0f0f0;color:#000000;border:1px solid #808080"},
        {"MSDN", "background-color:#ffffff;color:#003399;border:1px solid #6699cc"},
        {"Phthalo_Green", "background-color:#123524;color:#ffffff;border:1px solid #0b2418"},
        {"Office2003", "background-color:#c3daf9;color:#000000;border:1px solid #002d96"},
        {"WindowsXP", "background-color:#ece9d8;color:#000000;border:1px solid #0a246a"}}

    Private ReadOnly m_topGroup As New MenuGroup(Nothing)

    Public Event ItemClick As EventHandler(Of MenuItemClickEventArgs)

    Public Sub New()
        MyBase.New(HtmlTextWriterTag.Div)
    End Sub

    Public ReadOnly Property TopGroup As MenuGroup
        Get
            Return m_topGroup
        End Get
    End Property

    Public ReadOnly Property MenuItems As MenuItemCollection
        Get
            Return m_topGroup.Items
        End Get
    End Property

    Public Property DataSource As Object
        Get
            Return m_topGroup.DataSource
        End Get
        Set(ByVal value As Object)
            m_topGroup.DataSource = value
        End Set
    End Property

    Public Property MenuSkinID As String
        Get
            Return CStr(ViewState("MenuSkinID"))
        End Get
        Set(ByVal value As String)
            ViewState("MenuSkinID") = value
        End Set
    End Property

    Public Overrides Sub DataBind()
        m_topGroup.DataBind()
    End Sub

    ''' <summary>The item whose Path is path, or Nothing.</summary>
    Public Function FindItem(ByVal path As String) As MenuItem
        Dim group As MenuGroup = m_topGroup
        Dim found As MenuItem = Nothing
        For Each key As String In path.Split("/"c)
            found = Nothing
            For Each item As MenuItem In group.Items
                If key = item.Key Then found = item : Exit For
            Next
            If found Is Nothing Then Return Nothing
            group = found.SubMenu
        Next
        Return found
    End Function

    ''' <summary>Registers the look of the first menu in the file under skinID.</summary>
    Public Shared Sub LoadCustomSkin(ByVal virtualPath As String, ByVal skinID As String)
        Dim source As Menu = LoadFirstMenu(virtualPath)
        Dim css As String = source.ControlStyle.GetStyleAttributes(source).Value
        SyncLock s_skins
            s_skins(skinID) = css
        End SyncLock
    End Sub

    ''' <summary>Returns the menu saved in an .ascx file, ready to be added to a page.</summary>
    Public Shared Function LoadMenu(ByVal virtualPath As String) As BaseMenu
        Return DirectCast(LoadFirstMenu(virtualPath), BaseMenu)
    End Function

    Private Shared Function LoadFirstMenu(ByVal virtualPath As String) As Menu
        Dim page As Page = DirectCast(HttpContext.Current.Handler, Page)
        Dim saved As Control = page.LoadControl(virtualPath)
        For Each child As Control In saved.Controls
            If TypeOf child Is Menu Then
                saved.Controls.Remove(child)
                Return DirectCast(child, Menu)
            End If
        Next
        Throw New HttpException("No menu is saved in " & virtualPath & ".")
    End Function

    Protected Overrides Sub AddParsedSubObject(ByVal obj As Object)
        If TypeOf obj Is MenuItem Then MenuItems.Add(DirectCast(obj, MenuItem))
        If Not TypeOf obj Is LiteralControl Then Controls.Add(DirectCast(obj, Control))
    End Sub

    Public Sub RaisePostBackEvent(ByVal eventArgument As String) Implements IPostBackEventHandler.RaisePostBackEvent
        Dim item As MenuItem = FindItem(eventArgument)
        If item Is Nothing OrElse item.Disabled OrElse item.IsSeparator Then Return
        RaiseEvent ItemClick(Me, New MenuItemClickEventArgs(item))
    End Sub

#Region " View state "

    ''' <summary>
    ''' The state names the menu's ID: a menu that a handler puts in another's place, where ASP.NET
    ''' hands it the state saved there, keeps its own items.
    ''' </summary>
    Protected Overrides Function SaveViewState() As Object
        Return New Triplet(MyBase.SaveViewState(), SaveGroup(m_topGroup), ID)
    End Function

    Protected Overrides Sub LoadViewState(ByVal savedState As Object)
        Dim state As Triplet = DirectCast(savedState, Triplet)
        If CStr(state.Third) <> ID Then Return
        MyBase.LoadViewState(state.First)
        Dim customItems As New List(Of MenuItem)
        CollectCustomItems(m_topGroup, customItems)
        LoadGroup(m_topGroup, DirectCast(state.Second, Object()), customItems)
    End Sub

    Private Shared Function SaveGroup(ByVal group As MenuGroup) As Object()
        Dim items As New List(Of Object)
        For Each item As MenuItem In group.Items
            Dim customID As String = If(TypeOf item Is CustomItem, item.ID, Nothing)
            items.Add(New Object() {item.ItemID, item.ItemHTML, item.NavigateUrl, item.Selected, item.Checked,
                                    item.Disabled, item.RaiseServerEvent, item.IsSeparator, customID,
                                    SaveGroup(item.SubMenu)})
        Next
        Return New Object() {CInt(group.ExpandDirection), group.OverlapDepth, items.ToArray()}
    End Function

    Private Shared Sub CollectCustomItems(ByVal group As MenuGroup, ByVal found As List(Of MenuItem))
        For Each item As MenuItem In group.Items
            If TypeOf item Is CustomItem Then found.Add(item)
            CollectCustomItems(item.SubMenu, found)
        Next
    End Sub

    ''' <summary>Rebuilds the group from its saved state; custom items are the markup's own.</summary>
    Private Shared Sub LoadGroup(ByVal group As MenuGroup, ByVal state As Object(), ByVal customItems As List(Of MenuItem))
        group.ExpandDirection = CType(state(0), ExpandDirection)
        group.OverlapDepth = CInt(state(1))
        group.Items.Clear()
        For Each saved As Object() In DirectCast(state(2), Object())
            Dim item As MenuItem = Nothing
            If saved(8) IsNot Nothing Then item = customItems.Find(Function(c) c.ID = CStr(saved(8)))
            If item Is Nothing Then item = New MenuItem()
            item.ItemID = CStr(saved(0))
            item.ItemHTML = CStr(saved(1))
            item.NavigateUrl = CStr(saved(2))
            item.Selected = CBool(saved(3))
            item.Checked = CBool(saved(4))
            item.Disabled = CBool(saved(5))
            item.RaiseServerEvent = CBool(saved(6))
            item.IsSeparator = CBool(saved(7))
            group.Items.Add(item)
            LoadGroup(item.SubMenu, DirectCast(saved(9), Object()), customItems)
        Next
    End Sub

#End Region

#Region " Rendering "

    Protected Overridable ReadOnly Property MenuClass As String
        Get
            Return "brMenu"
        End Get
    End Property

    Protected Overrides Sub AddAttributesToRender(ByVal writer As HtmlTextWriter)
        Dim ownClass As String = CssClass
        CssClass = (MenuClass & " " & ownClass).Trim()
        MyBase.AddAttributesToRender(writer)
        CssClass = ownClass
        If Not String.IsNullOrEmpty(MenuSkinID) Then
            writer.AddAttribute("data-skin", MenuSkinID)
            Dim css As String = Nothing
            SyncLock s_skins
                s_skins.TryGetValue(MenuSkinID, css)
            End SyncLock
            If css IsNot Nothing Then writer.AddAttribute(HtmlTextWriterAttribute.Style, css)
        End If
    End Sub

    Protected Overrides Sub RenderContents(ByVal writer As HtmlTextWriter)
        RenderGroup(writer, m_topGroup)
    End Sub

    ''' <summary>Attributes of a group's list; a slide menu adds its pane height.</summary>
    Protected Overridable Sub AddGroupAttributes(ByVal writer As HtmlTextWriter, ByVal group As MenuGroup)
        writer.AddAttribute(HtmlTextWriterAttribute.Class, "brGroup")
        writer.AddAttribute("data-expand", group.ExpandDirection.ToString())
        writer.AddAttribute("data-overlap", group.OverlapDepth.ToString())
    End Sub

    Private Sub RenderGroup(ByVal writer As HtmlTextWriter, ByVal group As MenuGroup)
        AddGroupAttributes(writer, group)
        writer.RenderBeginTag(HtmlTextWriterTag.Ul)
        For Each item As MenuItem In group.Items
            RenderItem(writer, item)
        Next
        writer.RenderEndTag()
    End Sub

    Private Sub RenderItem(ByVal writer As HtmlTextWriter, ByVal item As MenuItem)
        If item.IsSeparator Then
            writer.AddAttribute(HtmlTextWriterAttribute.Class, "brSeparator")
            writer.RenderBeginTag(HtmlTextWriterTag.Li)
            writer.Write("<hr />")
            writer.RenderEndTag()
            Return
        End If
        Dim css As String = "brItem"
        If item.Selected Then css &= " brSelected"
        If item.Checked Then css &= " brChecked"
        If item.Disabled Then css &= " brDisabled"
        writer.AddAttribute(HtmlTextWriterAttribute.Class, css)
        If item.Selected Then writer.AddStyleAttribute(HtmlTextWriterStyle.FontWeight, "bold")
        If item.Disabled Then writer.AddStyleAttribute(HtmlTextWriterStyle.Color, "#999999")
        writer.AddAttribute("data-path", item.Path)
        writer.RenderBeginTag(HtmlTextWriterTag.Li)
        Dim href As String = Nothing
        If Not item.Disabled Then
            If Not String.IsNullOrEmpty(item.NavigateUrl) Then
                href = ResolveUrl(item.NavigateUrl)
            ElseIf item.RaiseServerEvent Then
                href = Page.ClientScript.GetPostBackClientHyperlink(Me, item.Path)
            End If
        End If
        If href IsNot Nothing Then writer.AddAttribute(HtmlTextWriterAttribute.Href, href)
        writer.RenderBeginTag(If(href Is Nothing, HtmlTextWriterTag.Span, HtmlTextWriterTag.A))
        If item.Checked Then writer.Write("&#10004; ")
        writer.Write(item.ItemHTML)
        writer.RenderEndTag()
        For Each child As Control In item.Controls
            If Not TypeOf child Is MenuItem Then child.RenderControl(writer)
        Next
        If item.SubMenu.Items.Count > 0 Then RenderGroup(writer, item.SubMenu)
        writer.RenderEndTag()
    End Sub

#End Region

End Class

Public Class BaseMenu
    Inherits Menu
End Class

Public Class ContextMenu
    Inherits Menu

    Protected Overrides ReadOnly Property MenuClass As String
        Get
            Return "brMenu brContextMenu"
        End Get
    End Property
End Class

''' <summary>A menu whose top items open their submenus as panes of SlidePaneHeight pixels.</summary>
Public Class SlideMenu
    Inherits BaseMenu

    Public Property SlidePaneHeight As Integer
        Get
            Return If(ViewState("SlidePaneHeight") Is Nothing, 0, CInt(ViewState("SlidePaneHeight")))
        End Get
        Set(ByVal value As Integer)
            ViewState("SlidePaneHeight") = value
        End Set
    End Property

    Protected Overrides ReadOnly Property MenuClass As String
        Get
            Return "brMenu brSlideMenu"
        End Get
    End Property

    Protected Overrides Sub AddGroupAttributes(ByVal writer As HtmlTextWriter, ByVal group As MenuGroup)
        MyBase.AddGroupAttributes(writer, group)
        If SlidePaneHeight > 0 AndAlso group IsNot TopGroup Then
            writer.AddAttribute(HtmlTextWriterAttribute.Style, "height:" & SlidePaneHeight & "px;overflow:auto")
        End If
    End Sub
End Class

Public Class TabStrip
    Inherits BaseMenu

    Protected Overrides ReadOnly Property MenuClass As String
        Get
            Return "brMenu brTabStrip"
        End Get
    End Property
End Class
