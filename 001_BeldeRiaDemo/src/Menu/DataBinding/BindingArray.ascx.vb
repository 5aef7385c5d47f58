Namespace Menu.DataBinding
Public Class BindingArray
    Inherits System.Web.UI.UserControl

    Protected BaseMenu1 As WebControls.BaseMenu
    Protected demoTab As DemoTabControl
    Protected DataGrid1 As System.Web.UI.WebControls.DataGrid
    Protected BaseMenu2 As WebControls.BaseMenu

    Private Sub Page_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' One four-item array feeds both menus and the grid, so each of them shows the same four
        ' cities.
        Dim cities() As String = New String() {"New York", "L.A.", "Chicago", "San Francisco"}
        ' Only the first top item's submenu gets the cities, so MenuItems(0) must already exist in
        ' the markup.
        BaseMenu1.MenuItems(0).SubMenu.DataSource = cities
        BaseMenu1.MenuItems(0).SubMenu.DataBind()

        ' Binding runs on every request, postbacks included.
        BaseMenu2.DataSource = cities
        BaseMenu2.DataBind()

        DataGrid1.DataSource = cities
        DataGrid1.DataBind()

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
