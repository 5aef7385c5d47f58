' Demonstrates three selection behaviours on one slide menu, chosen by text inside the clicked
' item's ItemID. "Single" unselects the previously single-selected item before selecting the new
' one, and "Multi" toggles items independently. "Path" highlights the clicked item together with
' all its ancestors. The single and path modes keep the last affected item's Path in session state
' under separate keys and look the item up again with FindItem on the next click.
Namespace SlideMenu.ServerSideProgramming
Public Class SelectedStyle
    Inherits System.Web.UI.UserControl
    
    Protected WithEvents SlideMenu1 As BeldeRia.WebControls.SlideMenu
    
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

    Private Sub SlideMenu1_ItemClick(ByVal sender As Object, ByVal e As BeldeRia.WebControls.MenuItemClickEventArgs) Handles SlideMenu1.ItemClick
        Dim itemID As String = e.MenuItem.ItemID
        ' Each test needs its word after position 0, so an ID that begins with "Single" does not
        ' match. "Single" is checked first, so an ID containing both "Single" and "Multi" uses the
        ' single mode.
        If itemID.IndexOf("Single") > 0 Then
            SetSingleSelectedItem(e.MenuItem)
        ElseIf itemID.IndexOf("Multi") > 0 Then
            ToggleSelectedItem(e.MenuItem)
        ElseIf itemID.IndexOf("Path") > 0 Then
            HighLightSelectedItemsPath(e.MenuItem)
        End If
    End Sub

    Private Sub SetSingleSelectedItem(ByVal selectedItem As BeldeRia.WebControls.MenuItem)
        Dim lastSelectedItemPath As String
        ' On the first single-mode click in a session there is no stored path, so only the new
        ' item gets selected.
        If Not (Session("lastSelectedItemPath") Is Nothing) Then
            lastSelectedItemPath = Session("lastSelectedItemPath").ToString()
            If Not (lastSelectedItemPath Is Nothing) AndAlso lastSelectedItemPath.Length > 0 Then
                ' Only the path string is kept between requests, so the previous item is found
                ' again by path. If the path no longer resolves to an item, nothing is cleared.
                Dim lastSelectedItem As BeldeRia.WebControls.MenuItem = SlideMenu1.FindItem(lastSelectedItemPath)
                If Not lastSelectedItem Is Nothing Then
                    lastSelectedItem.Selected = False
                End If
            End If
        End If
        selectedItem.Selected = True
        ' Stored after selecting so that the next single-mode click can unselect this item.
        Session("lastSelectedItemPath") = selectedItem.Path
    End Sub

    Private Sub ToggleSelectedItem(ByVal selectedItem As BeldeRia.WebControls.MenuItem)
        ' No session state is used here; the new state depends only on the item's current Selected
        ' value.
        selectedItem.Selected = Not (selectedItem.Selected)

    End Sub

    Private Sub HighLightSelectedItemsPath(ByVal selectedItem As BeldeRia.WebControls.MenuItem)
        Dim lastHighlightedItemPath As String
        If Not (Session("lastHighlightedItemPath") Is Nothing) Then
            lastHighlightedItemPath = Session("lastHighlightedItemPath").ToString()
            If Not (lastHighlightedItemPath Is Nothing) AndAlso lastHighlightedItemPath.Length > 0 Then
                Dim lastSelectedItem As BeldeRia.WebControls.MenuItem = SlideMenu1.FindItem(lastHighlightedItemPath)
                If Not lastSelectedItem Is Nothing Then
                    ' The whole previous chain is cleared before the new one is set, so ancestors
                    ' shared by both chains end up selected again.
                    SetSelectedItemAndPathItems(lastSelectedItem, False)
                End If
            End If
        End If
        SetSelectedItemAndPathItems(selectedItem, True)
        Session("lastHighlightedItemPath") = selectedItem.Path
    End Sub
    ' set selected state of this item and its parent items
    Private Sub SetSelectedItemAndPathItems(ByVal item As BeldeRia.WebControls.MenuItem, ByVal selectedState As Boolean)
        If item Is Nothing Then
            Return
        End If
        item.Selected = selectedState
        ' Recursion climbs one parent per call and stops at a top-level item; for example, a
        ' third-level item sets itself, its parent and its top-level grandparent.
        If Not item.IsTopLevel Then
            SetSelectedItemAndPathItems(item.ParentItem, selectedState)
        End If
    End Sub
End Class
End Namespace
