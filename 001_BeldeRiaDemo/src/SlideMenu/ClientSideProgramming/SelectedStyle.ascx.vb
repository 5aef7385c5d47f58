Namespace SlideMenu.ClientSideProgramming

    ''' <summary>
    ''' Code-behind for the client side selected state sample. It has no server logic; the fields
    ''' are bound by ID to the markup's controls.
    ''' </summary>
    Public Class SelectedStyle
        Inherits System.Web.UI.UserControl
        Protected demoTab As BeldeRia.Demo.DemoTabControl

        Protected SlideMenu1 As BeldeRia.WebControls.SlideMenu
        ''' <summary>
        ''' This field is bound by the ID BaseMenu1, so a control with that ID in the markup must be
        ''' a BaseMenu.
        ''' </summary>
        Protected BaseMenu1 As BeldeRia.WebControls.BaseMenu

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

    End Class

End Namespace
