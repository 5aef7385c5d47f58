Namespace Menu.Features.CrossFrame
Public Class BannerForm
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' WithEvents is required for the Handles clause on Basemenu1_ItemClick below.
    ''' </summary>
    Protected WithEvents Basemenu1 As WebControls.BaseMenu
    Protected Label1 As System.Web.UI.WebControls.Label

    Private Sub Page_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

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

    Private Sub Basemenu1_ItemClick(ByVal sender As System.Object, ByVal e As WebControls.MenuItemClickEventArgs) Handles Basemenu1.ItemClick

        ' The label changes only on a click postback. On first load it keeps its markup text.
        Label1.Text = String.Format("Menu Item '{0}' clicked.", e.MenuItem.Text.Html)

    End Sub
End Class
End Namespace
