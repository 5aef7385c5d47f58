' Changes which menu items are selected when one is clicked, in one of three modes chosen from the
' clicked item's ItemID: single selection, toggling, or highlighting the item with all its
' ancestors. Single and path modes each store their last choice as an item path under a separate
' session key. They undo that choice on the next click in the same mode, so each mode clears only
' what it recorded itself. Toggle mode keeps no state.
Imports BeldeRia.WebControls

Imports System
Imports System.ComponentModel
Imports System.Drawing
Imports System.Web
Imports System.Web.UI

Namespace Menu.ServerSideProgramming

    Public Class SelectedStyle
        Inherits System.Web.UI.UserControl

        Protected WithEvents BaseMenu1 As BeldeRia.WebControls.BaseMenu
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

            ' Because IndexOf must exceed 0, the mode word has to follow at least one character.
            ' An ItemID of itemSingle picks single mode, while Single1 matches none of the three
            ' and the click does nothing.
            Dim selectType As String = e.MenuItem.ItemID
            If selectType.IndexOf("Single") > 0 Then
                SetSingleSelectedItem(e.MenuItem)
            ElseIf selectType.IndexOf("Multi") > 0 Then
                ToggleSelectedItem(e.MenuItem)
            ElseIf selectType.IndexOf("Path") > 0 Then
                HighLightSelectedItemsPath(e.MenuItem)
            End If
        End Sub

        Private Sub SetSingleSelectedItem(ByVal selectedItem As MenuItem)
            ' The previous selection is kept as a path string rather than a MenuItem, and FindItem
            ' resolves it against the current menu. A missing, empty or unresolved path just skips
            ' the clearing.
            If Not Session("lastSelectedItemPath") Is Nothing Then
                Dim lastPath As String = Session("lastSelectedItemPath").ToString
                If lastPath IsNot Nothing AndAlso lastPath.Length > 0 Then
                    Dim lastSelectItem As MenuItem = BaseMenu1.FindItem(lastPath)
                    If lastSelectItem IsNot Nothing Then
                        lastSelectItem.Selected = False
                    End If
                End If
            End If
            ' Clicking the same item twice clears it and then selects it again, so it stays
            ' selected.
            selectedItem.Selected = True
            Session("lastSelectedItemPath") = selectedItem.Path
        End Sub

        'Set the item selected state to reverse state (toggle)
        Private Sub ToggleSelectedItem(ByVal selectedItem As MenuItem)
            ' No session key is touched, so several items can be selected at once and single mode
            ' never clears them.
            selectedItem.Selected = Not selectedItem.Selected
        End Sub

        'Highlight the selected item and all its ancestors, so the user can see this tree structure
        Private Sub HighLightSelectedItemsPath(ByVal selectedItem As MenuItem)
            If Not Session("lastHighlightedItemPath") Is Nothing Then
                Dim lastPath As String = Session("lastHighlightedItemPath").ToString
                If lastPath IsNot Nothing AndAlso lastPath.Length > 0 Then
                    Dim lastSelectItem As MenuItem = BaseMenu1.FindItem(lastPath)
                    If lastSelectItem IsNot Nothing Then
                        ' The old chain is cleared before the new one is set, so shared ancestors
                        ' stay selected. After A->B->C, clicking A->B->D clears C, B and A, then
                        ' selects D, B and A.
                        SetSelectedItemAndPathItems(lastSelectItem, False)
                    End If
                End If
            End If

            SetSelectedItemAndPathItems(selectedItem, True)
            Session("lastHighlightedItemPath") = selectedItem.Path
        End Sub

        ''' <summary>
        ''' Sets the state on each item while walking up through ParentItem, and stops after the
        ''' first item whose IsTopLevel is true. A Nothing item also ends the walk.
        ''' </summary>
        Private Sub SetSelectedItemAndPathItems(ByVal item As MenuItem, ByVal selectedState As Boolean)
            If item Is Nothing Then Return
            item.Selected = selectedState
            If Not item.IsTopLevel Then
                SetSelectedItemAndPathItems(item.ParentItem, selectedState)
            End If
        End Sub

    End Class

End Namespace
