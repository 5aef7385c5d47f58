' Whenever the server-side ItemClick event fires, shows the clicked slide menu item's ID, HTML
' text and ancestry in three labels. GetMenuItemPath builds the ancestry string by walking parent
' items up to the top level.
Imports BeldeRia.WebControls
Imports System.Text

Namespace SlideMenu.ServerSideProgramming
Public Class ServerSideEvent
    Inherits System.Web.UI.UserControl
    
    Protected WithEvents Menu1 As BeldeRia.WebControls.SlideMenu
    Protected LabelItemText As System.Web.UI.WebControls.Label
    Protected LabelItemPath As System.Web.UI.WebControls.Label
    Protected LabelItemID As System.Web.UI.WebControls.Label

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

    Private Sub Menu1_ItemClick(ByVal sender As Object, ByVal e As MenuItemClickEventArgs) Handles Menu1.ItemClick

        LabelItemID.Text = e.MenuItem.ItemID
        LabelItemText.Text = e.MenuItem.ItemHTML
        LabelItemPath.Text = Me.GetMenuItemPath(e.MenuItem)
    End Sub

    ' get selected item's path
    Private Function GetMenuItemPath(ByVal item As BeldeRia.WebControls.MenuItem) As String
        ' The builder starts with the clicked item and prepends each ancestor in turn. A top-level
        ' item gives just its own text, and a second-level item "Open" under "File" gives
        ' "File->Open", because the arrow and then the parent text are both inserted at position
        ' 0.
        Dim builder As StringBuilder = New StringBuilder(item.ItemHTML)
        Dim parent As BeldeRia.WebControls.MenuItem = item
        Do While Not parent.IsTopLevel
            parent = parent.ParentItem
            builder.Insert(0, "->")
            builder.Insert(0, parent.ItemHTML)
        Loop
        Return builder.ToString()
    End Function
End Class
End Namespace
