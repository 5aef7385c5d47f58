Namespace Menu.ServerSideProgramming
Public Class DisabledStyle
    Inherits System.Web.UI.UserControl

    Protected WithEvents BaseMenu1 As WebControls.BaseMenu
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

    Private Sub BaseMenu1_ItemClick(ByVal sender As Object, ByVal e As WebControls.MenuItemClickEventArgs) Handles BaseMenu1.ItemClick

        ' The enableAll item re-enables everything. Any other item disables itself when clicked
        ' and stays disabled until enableAll is clicked.
        If e.MenuItem.ItemID = "enableAll" Then
            ' Starting at TopGroup lets nested submenus be reached too.
            EnableAll(BaseMenu1.TopGroup)
        Else
            e.MenuItem.Disabled = True
        End If

    End Sub

    ''' <summary>
    ''' Clears Disabled depth first and recurses into every item's SubMenu, including the enableAll
    ''' item's own.
    ''' </summary>
    Private Sub EnableAll(ByVal group As WebControls.MenuGroup)
        For Each item As WebControls.MenuItem In group.Items
            item.Disabled = False
            EnableAll(item.SubMenu)
        Next
    End Sub

End Class
End Namespace
