' Handles clicks on a menu whose command items edit the list they sit in. The clicked item's
' ItemID picks an action, which adds to, removes from or reorders the submenu of the clicked
' item's parent. The tests run in a fixed order and the first match wins. Add and Remove must
' start the ItemID, while up, down, first and last are case-sensitive substrings anywhere in it;
' Remove_up therefore removes rather than moves.
Imports BeldeRia.WebControls
Imports System.Web
Imports System.Web.UI

Namespace Menu.ServerSideProgramming
    Public Class DynamicallyModifyMenu
        Inherits System.Web.UI.UserControl

        Protected WithEvents BaseMenu1 As BeldeRia.WebControls.BaseMenu
        Protected LabelDescription As System.Web.UI.WebControls.Label
        Protected demoTab As BeldeRia.Demo.DemoTabControl

        Private Sub Page_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
            'Put user code to initialize the page here
        End Sub

#Region " Web Form Designer Generated Code "

        'This call is required by the Web Form Designer.
        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()

        End Sub

        Protected Overrides Sub OnInit(ByVal e As EventArgs)
            '
            'CODEGEN: This method call is required by the Web Form Designer
            'Do not modify it using the code editor.
            '
            InitializeComponent()
            MyBase.OnInit(e)
        End Sub

#End Region


        Private Sub BaseMenu1_ItemClick(ByVal sender As System.Object, _
                ByVal e As BeldeRia.WebControls.MenuItemClickEventArgs) Handles BaseMenu1.ItemClick

            Dim parentItem As MenuItem = e.MenuItem.ParentItem
            ' Items with no ItemID carry no command and are ignored.
            If (e.MenuItem.ItemID Is Nothing) Then Return

            If (e.MenuItem.ItemID.IndexOf("Add") = 0) Then
                ' Appends a new entry made from the clicked item's text; the clicked item itself
                ' stays where it is.
                parentItem.SubMenu.Items.Add(e.MenuItem.Text.Html)
            ElseIf (e.MenuItem.ItemID.IndexOf("Remove") = 0) Then
                parentItem.SubMenu.Items.Remove(e.MenuItem)
            ElseIf (e.MenuItem.ItemID.IndexOf("up") >= 0) Then
                Dim index As Integer = parentItem.SubMenu.Items.IndexOf(e.MenuItem)
                ' In A, B, C, clicking C finds index 2, removes it and inserts at 1, giving A, C,
                ' B. At index 0 nothing changes.
                If (index >= 1) Then
                    parentItem.SubMenu.Items.RemoveAt(index)
                    parentItem.SubMenu.Items.Insert(index - 1, e.MenuItem)
                End If
            ElseIf (e.MenuItem.ItemID.IndexOf("down") >= 0) Then
                Dim index As Integer = parentItem.SubMenu.Items.IndexOf(e.MenuItem)
                If (index < parentItem.SubMenu.Items.Count) Then
                    ' The last item is removed and appended again, so it stays last.
                    If (index = parentItem.SubMenu.Items.Count - 1) Then
                        parentItem.SubMenu.Items.RemoveAt(index)
                        parentItem.SubMenu.Items.Add(e.MenuItem)
                    Else
                        parentItem.SubMenu.Items.RemoveAt(index)
                        ' After RemoveAt the next sibling has moved down to index, so inserting at
                        ' index + 1 puts the item after it. In A, B, C, clicking A gives B, A, C.
                        parentItem.SubMenu.Items.Insert(index + 1, e.MenuItem)
                    End If
                End If
            ElseIf (e.MenuItem.ItemID.IndexOf("first") >= 0) Then
                ' Removing first keeps the item from appearing twice once it is inserted at the
                ' front.
                parentItem.SubMenu.Items.Remove(e.MenuItem)
                parentItem.SubMenu.Items.Insert(0, e.MenuItem)
            ElseIf (e.MenuItem.ItemID.IndexOf("last") >= 0) Then
                ' Same pattern as first: removed and then appended, so the item ends up last.
                parentItem.SubMenu.Items.Remove(e.MenuItem)
                parentItem.SubMenu.Items.Add(e.MenuItem)
            End If

        End Sub

    End Class
End Namespace
