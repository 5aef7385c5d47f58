Imports BeldeRia.WebControls

Namespace SlideMenu.DataBinding

    Public Class BindingArray
        Inherits System.Web.UI.UserControl

        Protected SlideMenu1 As BeldeRia.WebControls.SlideMenu
        Protected DataGrid1 As System.Web.UI.WebControls.DataGrid
        Protected demoTab As BeldeRia.Demo.DemoTabControl

        ''' <summary>
        ''' Binding runs on every request, postbacks included, so the submenu is refilled each time.
        ''' The grid shows the same array beside the menu.
        ''' </summary>
        Private Sub Page_Load(ByVal sender As System.Object, _
                ByVal e As System.EventArgs) Handles MyBase.Load
            Dim itemArr() As String = _
                New String() {"New York", "L.A.", "Chicago", "San Francisco"}
            ' Item(0) requires the markup to declare at least one top-level item. Its submenu gets
            ' four items, one per city.
            SlideMenu1.MenuItems.Item(0).SubMenu.DataSource = itemArr
            SlideMenu1.MenuItems.Item(0).SubMenu.DataBind()

            ' A grid bound to a string array shows one row per string, here four.
            DataGrid1.DataSource = itemArr
            DataGrid1.DataBind()

        End Sub

        Private Sub BindMenu()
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
