Namespace SlideMenu.ClientSideProgramming

    ''' <summary>
    ''' Code-behind for the client side show / hide sample. It has no server logic; the fields are
    ''' bound by ID to the markup's controls.
    ''' </summary>
    Public Class ShowHideItem
        Inherits System.Web.UI.UserControl

        Protected demoTab As BeldeRia.Demo.DemoTabControl

        ''' <summary>
        ''' The field is named BaseMenu1 but typed SlideMenu, so the markup control with ID
        ''' BaseMenu1 must be a SlideMenu.
        ''' </summary>
        Protected BaseMenu1 As BeldeRia.WebControls.SlideMenu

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
