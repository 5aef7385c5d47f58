Namespace Menu.ServerSideProgramming
Public Class CheckUncheckItem
    Inherits System.Web.UI.UserControl

    ''' <summary>
    ''' WithEvents lets the handler below attach through Handles.
    ''' </summary>
    Protected WithEvents CheckUncheckMenu As WebControls.BaseMenu
    Protected demoTab As DemoTabControl

    Private Sub Page_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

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

    Private Sub CheckUncheckMenu_ItemClick(ByVal sender As Object, ByVal e As WebControls.MenuItemClickEventArgs) Handles CheckUncheckMenu.ItemClick
        ' Each click flips the state. An unchecked item becomes checked, and the next click clears
        ' it.
        e.MenuItem.Checked = Not e.MenuItem.Checked
    End Sub

End Class
End Namespace
