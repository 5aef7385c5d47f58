Imports BeldeRia.WebControls

Namespace SlideMenu.ServerSideProgramming

Public Class CheckUncheckItem
	Inherits System.Web.UI.UserControl

	Protected demoTab As DemoTabControl

	Protected WithEvents CheckUncheckMenu As BeldeRia.WebControls.SlideMenu

	Private Sub Page_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
		'Put user code to initialize the page here
	End Sub

	Protected Overrides Sub OnInit(ByVal e As EventArgs)
		'CODEGEN: This call is required by the ASP.NET Web Form Designer.
		InitializeComponent()
		MyBase.OnInit(e)
	End Sub

	Private Sub InitializeComponent()

	End Sub

	''' <summary>
	''' Each click inverts the clicked item's state, so two clicks restore it; no other item is
	''' changed.
	''' </summary>
	Private Sub CheckUncheckMenu_ItemClick(ByVal sender As Object, ByVal e As MenuItemClickEventArgs) Handles CheckUncheckMenu.ItemClick
		e.MenuItem.Checked = Not e.MenuItem.Checked
	End Sub
End Class

End Namespace
