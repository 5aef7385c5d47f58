Imports System.Web.UI.WebControls

Namespace SlideMenu.Features

''' <summary>
''' Code-behind holds no logic; the menu is used as declared in markup, with no server-side setup.
''' </summary>
Public Class Scrolling
	Inherits System.Web.UI.UserControl

	Protected SlideMenu1 As BeldeRia.WebControls.SlideMenu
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
