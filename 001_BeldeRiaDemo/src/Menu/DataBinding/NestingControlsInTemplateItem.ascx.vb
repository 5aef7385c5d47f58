' Builds a small in-memory table of places on every load and binds that one table to both the menu
' and the grid, so the grid lists exactly the rows the menu receives.
Namespace Menu.DataBinding
Public Class NestingControlsInTemplateItem
    Inherits System.Web.UI.UserControl

    Protected demoTab As DemoTabControl
    Protected DataGrid1 As System.Web.UI.WebControls.DataGrid
    Protected BaseMenu1 As WebControls.BaseMenu

    Private Sub Page_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' A single table instance feeds both controls; rebuilding it separately for each would
        ' risk the two drifting apart.
        Dim dataTable As DataTable = CreateDataTable()

        BaseMenu1.DataSource = dataTable
        BaseMenu1.DataBind()

        DataGrid1.DataSource = dataTable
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

    ''' <summary>
    ''' Returns three string columns and five rows: four under "U.S.A" (two in GA, two in FL) and
    ''' one under "Canada".
    ''' </summary>
    Private Function CreateDataTable() As DataTable

        Dim dataTable As New DataTable

        Dim countryColumn As DataColumn = dataTable.Columns.Add("Country", GetType(String))
        Dim stateColumn As DataColumn = dataTable.Columns.Add("State", GetType(String))
        Dim cityColumn As DataColumn = dataTable.Columns.Add("City", GetType(String))

        ' Each Object array fills the columns by position, so its values must stay in Country,
        ' State, City order.
        dataTable.Rows.Add(New Object() {"U.S.A", "GA", "Atlanta"})
        dataTable.Rows.Add(New Object() {"U.S.A", "GA", "Savannah"})
        dataTable.Rows.Add(New Object() {"U.S.A", "FL", "Miami"})
        dataTable.Rows.Add(New Object() {"U.S.A", "FL", "Orlando"})
        dataTable.Rows.Add(New Object() {"Canada", "ON", "Toronto"})

        Return dataTable

    End Function

End Class
End Namespace
