' Stand-in for the BeldeRia.WebControls control library (see README): menu items and their lists.

''' <summary>
''' One menu entry. It is a control only so that markup can declare it as a nested tag; the menu
''' that owns it renders it and keeps its state.
''' </summary>
<ParseChildren(False), ControlBuilder(GetType(MenuItemBuilder))>
Public Class MenuItem
    Inherits Control

    Private m_subMenu As MenuGroup
    Private m_text As ItemText
    Friend ParentGroup As MenuGroup

    Public Property ItemID As String
    Public Property ItemHTML As String
    Public Property NavigateUrl As String
    Public Property Selected As Boolean
    Public Property Checked As Boolean
    Public Property Disabled As Boolean
    Public Property RaiseServerEvent As Boolean
    Public Property IsSeparator As Boolean

    Public Sub New()
        m_subMenu = New MenuGroup(Me)
        m_text = New ItemText(Me)
    End Sub

    Public Sub New(ByVal text As String)
        Me.New()
        ItemHTML = text
    End Sub

    Public Shared Function CreateSeparator() As MenuItem
        Return New MenuItem() With {.IsSeparator = True}
    End Function

    ''' <summary>The same text as ItemHTML, reachable as Text.Html and in markup as Text-Html.</summary>
    Public ReadOnly Property Text As ItemText
        Get
            Return m_text
        End Get
    End Property

    Public ReadOnly Property SubMenu As MenuGroup
        Get
            Return m_subMenu
        End Get
    End Property

    Public ReadOnly Property ParentItem As MenuItem
        Get
            If ParentGroup Is Nothing Then Return Nothing
            Return ParentGroup.ParentItem
        End Get
    End Property

    Public ReadOnly Property IsTopLevel As Boolean
        Get
            Return ParentItem Is Nothing
        End Get
    End Property

    ''' <summary>
    ''' The keys from the top item down, joined by "/": a key is the ItemID, or "#" and the index
    ''' for an item without one. A top-level item's Path is its key.
    ''' </summary>
    Public ReadOnly Property Path As String
        Get
            If IsTopLevel Then Return Key
            Return ParentItem.Path & "/" & Key
        End Get
    End Property

    ''' <summary>The item's key in its group: the ItemID, or "#" and the index.</summary>
    Friend ReadOnly Property Key As String
        Get
            If Not String.IsNullOrEmpty(ItemID) Then Return ItemID
            Return "#" & If(ParentGroup Is Nothing, 0, ParentGroup.Items.IndexOf(Me))
        End Get
    End Property

    ''' <summary>Nested item tags fill the submenu; other controls stay children (CustomItem).</summary>
    Protected Overrides Sub AddParsedSubObject(ByVal obj As Object)
        If TypeOf obj Is MenuItem Then SubMenu.Items.Add(DirectCast(obj, MenuItem))
        If Not TypeOf obj Is LiteralControl Then Controls.Add(DirectCast(obj, Control))
    End Sub
End Class

''' <summary>A menu item that holds other controls, such as a whole menu, and renders them.</summary>
Public Class CustomItem
    Inherits MenuItem
End Class

Public Class ItemText
    Private ReadOnly m_item As MenuItem

    Friend Sub New(ByVal item As MenuItem)
        m_item = item
    End Sub

    Public Property Html As String
        Get
            Return m_item.ItemHTML
        End Get
        Set(ByVal value As String)
            m_item.ItemHTML = value
        End Set
    End Property
End Class

''' <summary>The items of one group; adding, removing and moving keep each item's parent.</summary>
Public Class MenuItemCollection
    Inherits System.Collections.ObjectModel.Collection(Of MenuItem)

    Private ReadOnly m_group As MenuGroup

    Friend Sub New(ByVal group As MenuGroup)
        m_group = group
    End Sub

    Public Overloads Function Add(ByVal text As String) As MenuItem
        Dim item As New MenuItem(text)
        Add(item)
        Return item
    End Function

    Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As MenuItem)
        MyBase.InsertItem(index, item)
        item.ParentGroup = m_group
    End Sub

    Protected Overrides Sub SetItem(ByVal index As Integer, ByVal item As MenuItem)
        Me(index).ParentGroup = Nothing
        MyBase.SetItem(index, item)
        item.ParentGroup = m_group
    End Sub

    Protected Overrides Sub RemoveItem(ByVal index As Integer)
        Me(index).ParentGroup = Nothing
        MyBase.RemoveItem(index)
    End Sub

    Protected Overrides Sub ClearItems()
        For Each item As MenuItem In Me
            item.ParentGroup = Nothing
        Next
        MyBase.ClearItems()
    End Sub
End Class

''' <summary>
''' Lets markup nest item tags (MenuItem, CustomItem) without runat="server"; other tags are
''' parsed as usual. Mono's parser skips this for a tag inside one of the same name, so an item
''' nested in an item needs runat="server".
''' </summary>
Public Class MenuItemBuilder
    Inherits ControlBuilder

    Public Overrides Function GetChildControlType(ByVal tagName As String, ByVal attribs As IDictionary) As Type
        Dim name As String = tagName.Substring(tagName.IndexOf(":"c) + 1)
        Dim t As Type = GetType(MenuItem).Assembly.GetType("BeldeRia.WebControls." & name, False, True)
        If t IsNot Nothing AndAlso GetType(MenuItem).IsAssignableFrom(t) Then Return t
        Return Nothing
    End Function

    Public Overrides Function AllowWhitespaceLiterals() As Boolean
        Return False
    End Function
End Class
