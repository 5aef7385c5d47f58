Namespace Menu.Appearance
Public Class WinXPStartMenu
    Inherits System.Web.UI.UserControl

    ''' <summary>
    ''' ASP.NET fills these fields from the controls with matching IDs in the markup. Renaming a
    ''' field without renaming its control leaves the field Nothing.
    ''' </summary>
    Protected WindowsMenu As WebControls.BaseMenu
    Protected LogoffMenu As WebControls.BaseMenu
    Protected StartSubMenu1 As WebControls.BaseMenu
    Protected StartSubMenu2 As WebControls.BaseMenu
    Protected MainMenuPanelHost As WebControls.CustomItem
    Protected LogOffMenuHost As WebControls.CustomItem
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
        ' Designer setup runs first, so it is in place before the base class raises Init.
        MyBase.OnInit(e)
    End Sub

#End Region

End Class
End Namespace
