Namespace Menu.ClientSideProgramming.DynamicData
    ''' <summary>
    ''' MustInherit works here because ASP.NET compiles the ascx into a class that inherits this
    ''' one. Nothing else creates it directly.
    ''' </summary>
    Public MustInherit Class IndexedProperty
        Inherits System.Web.UI.UserControl

        Protected WithEvents SlideMenu1 As BeldeRia.WebControls.SlideMenu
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
            ' InitializeComponent runs before MyBase.OnInit so designer wiring is done before Init
            ' handlers fire.
            MyBase.OnInit(e)
        End Sub

#End Region

    End Class
End Namespace
