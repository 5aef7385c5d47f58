Imports System.Web.UI.WebControls

Namespace SlideMenu.Features

''' <summary>
''' Two menus are declared here; the code-behind sets nothing on either, so their behaviour comes
''' from markup alone.
''' </summary>
Public Class SingleExpand
	Inherits System.Web.UI.UserControl

	Protected SingleExpandMenu As BeldeRia.WebControls.SlideMenu
	Protected MultipleExpand As BeldeRia.WebControls.SlideMenu
	Protected demoTab As DemoTabControl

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

End Class

End Namespace
