' Builds a three-column city table and binds it, unchanged, to the first menu item's sub-group and
' to a grid. Unlike the other binding demos, only DataSource is set before DataBind, and no field
' list or property bindings are added in code.
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Data

Imports BeldeRia.WebControls

Namespace SlideMenu.DataBinding

Public Class NestingControlsInTemplateItem
	Inherits System.Web.UI.UserControl

	Protected demoTab As DemoTabControl
	Protected DataGrid1 As System.Web.UI.WebControls.DataGrid

	Protected SlideMenu1 As BeldeRia.WebControls.SlideMenu

	Private Sub Page_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

		Dim dt As DataTable = CreateDataTable()

		' Needs at least one top-level item declared in the markup before Page_Load runs.
		Dim group As MenuGroup = SlideMenu1.MenuItems(0).SubMenu
		group.DataSource = dt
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
        Dim colCountry, colState, colCity As DataColumn
		colCountry = dt.Columns.Add("Country", GetType(String))
		colState = dt.Columns.Add("State", GetType(String))
		colCity = dt.Columns.Add("City", GetType(String))

		' Five rows: U.S.A has two states with two cities each, and Canada has one.
		dt.Rows.Add(New Object() {"U.S.A", "GA", "Atlanta"})
		dt.Rows.Add(New Object() {"U.S.A", "GA", "Savannah"})
		dt.Rows.Add(New Object() {"U.S.A", "FL", "Miami"})
		dt.Rows.Add(New Object() {"U.S.A", "FL", "Orlando"})
		dt.Rows.Add(New Object() {"Canada", "ON", "Toronto"})

		Return dt
	End Function

End Class

End Namespace
