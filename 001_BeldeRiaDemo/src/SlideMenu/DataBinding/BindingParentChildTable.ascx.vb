' Builds a self-referencing folder table inside a DataSet, binds the whole DataSet to the first
' menu item's sub-group and shows the flat Folders table in a grid. The nested relation links each
' folder to its parent, so the DataSet describes a tree: Root holds My Documents and Windows, and
' Windows holds System32 and Temp.
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Data

Imports BeldeRia.WebControls

Namespace SlideMenu.DataBinding

Public Class BindingParentChildTable
	Inherits System.Web.UI.UserControl

	Protected demoTab As DemoTabControl
	Protected DataGrid1 As System.Web.UI.WebControls.DataGrid

	Protected SlideMenu1 As BeldeRia.WebControls.SlideMenu

	Private Sub Page_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
		
        Dim ds As DataSet = CreateDataSet()

		Dim group As MenuGroup = SlideMenu1.MenuItems(0).SubMenu
		group.DataSource = ds

		Dim newBinding As New MenuDataBinding
		newBinding.DataField = "FolderName"
		' Each item's Text-Html takes the row's FolderName.
		newBinding.Property = "Text-Html"
		group.Bindings.Add(newBinding)

		group.DataBind()

		DataGrid1.DataSource = ds.Tables("Folders")
		DataGrid1.DataBind()

	End Sub

	Protected Overrides Sub OnInit(ByVal e As EventArgs)
		'CODEGEN: This call is required by the ASP.NET Web Form Designer.
		InitializeComponent()
		MyBase.OnInit(e)
	End Sub

	Private Sub InitializeComponent()

	End Sub

	Private Function CreateDataSet() As DataSet
        Dim ds As New DataSet
        Dim colID, colParentID, colFolderName As DataColumn
        Dim rel As DataRelation

        ' create table structure
        Dim dt As DataTable = ds.Tables.Add("Folders")
        colID = dt.Columns.Add("FolderID", GetType(Integer))
        colParentID = dt.Columns.Add("ParentFolderID", GetType(Integer))
        colFolderName = dt.Columns.Add("FolderName", GetType(String))

        ' Nothing leaves Root without a parent value, which makes it the only row that is not
        ' another folder's child.
        dt.Rows.Add(New Object() {1, Nothing, "Root"})
        dt.Rows.Add(New Object() {2, 1, "My Documents"})
        dt.Rows.Add(New Object() {3, 1, "Windows"})
        dt.Rows.Add(New Object() {4, 3, "System32"})
        dt.Rows.Add(New Object() {5, 3, "Temp"})

        'add relationship
        rel = ds.Relations.Add(colID, colParentID)
        rel.Nested = True

        Return ds
    End Function

End Class

End Namespace
