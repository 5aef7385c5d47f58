' Fills a five-row table in code and binds it both to the sub-group of the first slide menu item
' and to a grid, so the page shows the same rows as a menu and as a flat table. Each load rebuilds
' the table and rebinds it, with no check for postback.
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Data

Imports BeldeRia.WebControls

Namespace SlideMenu.DataBinding

Public Class BindingDataTable
	Inherits System.Web.UI.UserControl

	Protected demoTab As DemoTabControl
	Protected DataGrid1 As System.Web.UI.WebControls.DataGrid

	Protected SlideMenu1 As BeldeRia.WebControls.SlideMenu

	Private Sub Page_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
		
        Dim dt As DataTable = CreateDataTable()

		' Assumes the markup declares at least one top-level item, whose SubMenu is the group that
		' receives the data.
		Dim group As MenuGroup = SlideMenu1.MenuItems(0).SubMenu
		group.DataSource = dt
        group.DataFields = "Country|State|City"

		' Copies each row's WebSite value into the generated item's NavigateUrl, so Population
		' appears only in the grid.
		Dim newBinding As New MenuDataBinding
		newBinding.DataField = "WebSite"
		newBinding.Property = "NavigateUrl"
		group.Bindings.Add(newBinding)

		group.DataBind()

		DataGrid1.DataSource = dt
		DataGrid1.DataBind()
	End Sub

	Protected Overrides Sub OnInit(ByVal e As EventArgs)
		'CODEGEN: This call is required by the ASP.NET Web Form Designer.
		InitializeComponent()
		MyBase.OnInit(e)
	End Sub

	Private Sub InitializeComponent()

	End Sub

	Private Function CreateDataTable() As DataTable
		Dim dt As New DataTable
		dt.Columns.Add("Country", GetType(String))
		dt.Columns.Add("State", GetType(String))
		dt.Columns.Add("City", GetType(String))
		dt.Columns.Add("WebSite", GetType(String))
		dt.Columns.Add("Population", GetType(Integer))

		dt.Rows.Add(New Object() {"U.S.A", "GA", "Atlanta", "http://www.atlantaga.gov", "123456"})
		dt.Rows.Add(New Object() {"U.S.A", "GA", "Savannah", "http://www.ci.savannah.ga.us", "200000"})
		dt.Rows.Add(New Object() {"U.S.A", "FL", "Miami", "http://www.ci.miami.fl.us", "3000"})
		dt.Rows.Add(New Object() {"U.S.A", "FL", "Orlando", "http://www.cityoforlando.net", "4000"})
		dt.Rows.Add(New Object() {"Canada", "ON", "Toronto", "http://www.city.toronto.on.ca", "50000"})

		Return dt
	End Function

End Class

End Namespace
