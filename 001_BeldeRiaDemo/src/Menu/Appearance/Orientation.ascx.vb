Imports System.Web.UI

Namespace Menu.Appearance
''' <summary>
''' The code-behind only declares the menu and tab controls and adds no behavior.
''' </summary>
Public Class Orientation
	Inherits System.Web.UI.UserControl

#Region " Web Form Designer Generated Code "

	'This call is required by the Web Form Designer.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()

	End Sub

	Protected Overrides Sub OnInit(ByVal e As System.EventArgs)
		'CODEGEN: This method call is required by the Web Form Designer
		'Do not modify it using the code editor.
		InitializeComponent()
		MyBase.OnInit(e)
	End Sub

#End Region

	Protected BaseMenu1 As BeldeRia.WebControls.BaseMenu
	Protected demoTab As DemoTabControl

	Private Sub Page_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
	End Sub
End Class
End Namespace
