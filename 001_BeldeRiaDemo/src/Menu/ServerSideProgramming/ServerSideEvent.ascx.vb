Imports BeldeRia.WebControls

Imports System
Imports System.ComponentModel
Imports System.Drawing
Imports System.Web
Imports System.Web.UI

Namespace Menu.ServerSideProgramming
    Public Class ServerSideEvent
        Inherits System.Web.UI.UserControl

        Protected LabelItemText As System.Web.UI.WebControls.Label
        Protected LabelItemPath As System.Web.UI.WebControls.Label
        Protected LabelItemID As System.Web.UI.WebControls.Label
        Protected WithEvents Menu1 As BeldeRia.WebControls.BaseMenu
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


        ''' <summary>
        ''' ItemHTML goes into Label.Text, which renders it as markup without encoding, so
        ''' formatting in the item text shows.
        ''' </summary>
        Private Sub Menu1_ItemClick(ByVal sender As System.Object, ByVal e As BeldeRia.WebControls.MenuItemClickEventArgs) Handles Menu1.ItemClick
            LabelItemID.Text = e.MenuItem.ItemID
            LabelItemText.Text = e.MenuItem.ItemHTML
            LabelItemPath.Text = GetMenuItemPath(e.MenuItem)
        End Sub

        'Get the full path of the current menu item, like "Menu->Sub Menu->Current Item"
        Private Function GetMenuItemPath(ByVal item As MenuItem) As String
            ' Starts from the clicked item and prepends each ancestor with "->". Recent under Open
            ' under File gives "File->Open->Recent".
            Dim pathBuf As New System.Text.StringBuilder(item.ItemHTML)

            Dim parentItem As MenuItem = item
            ' The loop stops at the first top-level item. For a top-level item the result is just
            ' its own HTML.
            While Not parentItem.IsTopLevel
                parentItem = parentItem.ParentItem
                pathBuf.Insert(0, "->")
                pathBuf.Insert(0, parentItem.ItemHTML)
            End While

            Return pathBuf.ToString

        End Function

    End Class

End Namespace
