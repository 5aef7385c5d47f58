Namespace Menu.Features
Public Class ElementBoundContextMenu
    Inherits System.Web.UI.UserControl

    ''' <summary>
    ''' Each field is wired to the control with the same ID in the markup.
    ''' </summary>
    Protected ContextMenu1 As WebControls.ContextMenu
    Protected ContextMenu2 As WebControls.ContextMenu
    Protected Contextmenu3 As WebControls.ContextMenu
    Protected Contextmenu4 As WebControls.ContextMenu
    Protected Contextmenu5 As WebControls.ContextMenu
    Protected demoTab As DemoTabControl
    ''' <summary>
    ''' This field is typed as Menu rather than ContextMenu, so only Menu members are available
    ''' through it.
    ''' </summary>
    Protected ContextMenu As WebControls.Menu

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

End Class
End Namespace
