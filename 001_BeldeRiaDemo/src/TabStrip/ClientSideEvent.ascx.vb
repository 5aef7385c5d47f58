Namespace TabStrip
''' <summary>
''' Declares only fields for the tab strip and demo tab. No server events are wired here, and
''' Page_Load does nothing.
''' </summary>
Public Class ClientSideEvent
    Inherits System.Web.UI.UserControl
    Protected TabStrip1 As BeldeRia.WebControls.TabStrip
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

End Class
End Namespace
