' Edits a slide menu on the server in response to clicks, choosing the action from text in the
' clicked item's ItemID. IDs starting with "Add" append a new item and IDs starting with "Remove"
' delete the clicked item. IDs containing "up", "down", "first" or "last" move the clicked item
' within its parent's submenu. Every edit goes through the parent item's SubMenu.Items collection,
' so the clicked item needs a parent item.
Namespace SlideMenu.ServerSideProgramming
Public Class DynamicallyModifyMenu
    Inherits System.Web.UI.UserControl
    
    Protected WithEvents BaseMenu1 As BeldeRia.WebControls.SlideMenu
    Protected LabelDescription As System.Web.UI.WebControls.Label
    
    Protected demoTab As DemoTabControl
    
#Region " Web Form Designer Generated Code "

    'This call is required by the Web Form Designer.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()

    End Sub

    Private Sub Page_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Put user code to initialize the page here
    End Sub


    Protected Overrides Sub OnInit(ByVal e As EventArgs)
        '
        'CODEGEN: This call is required by the ASP.NET Web Form Designer.
        '
        InitializeComponent()
        MyBase.OnInit(e)
    End Sub

#End Region

    Private Sub BaseMenu1_ItemClick(ByVal sender As Object, ByVal e As BeldeRia.WebControls.MenuItemClickEventArgs) Handles BaseMenu1.ItemClick
        Dim parentItem As BeldeRia.WebControls.MenuItem = e.MenuItem.ParentItem
        ' Items without an ID are ignored, which also keeps the IndexOf calls below from running
        ' on Nothing.
        If e.MenuItem.ItemID Is Nothing Then
            Return
        End If
        ' Add and Remove need their word at position 0, while the move tests accept their word
        ' anywhere in the ID. The first matching branch wins, so an ID like "Addup" only adds.
        If e.MenuItem.ItemID.IndexOf("Add") = 0 Then
            ' The new item takes the clicked item's HTML text, so clicking an add entry appends an
            ' item with the same caption to the end of the list.
            parentItem.SubMenu.Items.Add(e.MenuItem.Text.Html)
        ElseIf e.MenuItem.ItemID.IndexOf("Remove") = 0 Then
            parentItem.SubMenu.Items.Remove(e.MenuItem)
        ElseIf e.MenuItem.ItemID.IndexOf("up") >= 0 Then
            Dim itemIndex As Integer = parentItem.SubMenu.Items.IndexOf(e.MenuItem)
            ' Index 0 is already at the top, so nothing moves; at index 2 the item is removed and
            ' reinserted at 1.
            If itemIndex >= 1 Then
                parentItem.SubMenu.Items.RemoveAt(itemIndex)
                parentItem.SubMenu.Items.Insert(itemIndex - 1, e.MenuItem)
            End If
        ElseIf e.MenuItem.ItemID.IndexOf("down") >= 0 Then
            Dim itemIndex As Integer = parentItem.SubMenu.Items.IndexOf(e.MenuItem)
            If itemIndex < parentItem.SubMenu.Items.Count Then
                ' For the last item, removing it and adding it again leaves it at the end.
                ' Otherwise, with [A,B,C] and B clicked, removing at 1 and inserting at 2 gives
                ' [A,C,B].
                If itemIndex = parentItem.SubMenu.Items.Count - 1 Then
                    parentItem.SubMenu.Items.RemoveAt(itemIndex)
                    parentItem.SubMenu.Items.Add(e.MenuItem)
                Else
                    parentItem.SubMenu.Items.RemoveAt(itemIndex)
                    parentItem.SubMenu.Items.Insert(itemIndex + 1, e.MenuItem)
                End If
            End If
        ElseIf e.MenuItem.ItemID.IndexOf("first") >= 0 Then
            parentItem.SubMenu.Items.Remove(e.MenuItem)
            parentItem.SubMenu.Items.Insert(0, e.MenuItem)
        ElseIf e.MenuItem.ItemID.IndexOf("last") >= 0 Then
            parentItem.SubMenu.Items.Remove(e.MenuItem)
            parentItem.SubMenu.Items.Add(e.MenuItem)
        End If

    End Sub
End Class
End Namespace
