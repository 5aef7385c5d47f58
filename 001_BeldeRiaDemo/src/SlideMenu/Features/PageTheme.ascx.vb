' Switches menu skins at run time. The buttons register a skin file under an ID and point
' SlideMenu2 at it, while the drop-down sets SlideMenu1's skin from its selected value.
Namespace SlideMenu.Features

Public Class PageTheme
	Inherits System.Web.UI.UserControl

	Protected WithEvents listSkin As System.Web.UI.WebControls.DropDownList
	Protected WithEvents btnLoadBlueSkin As System.Web.UI.WebControls.Button
	Protected WithEvents btnLoadRedSkin As System.Web.UI.WebControls.Button

	Protected SlideMenu1 As BeldeRia.WebControls.SlideMenu
	Protected SlideMenu2 As BeldeRia.WebControls.SlideMenu

	Protected demoTab As DemoTabControl

	Private Sub Page_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
		' Runs on every request, postbacks included, so blue is the default. On a red-button
		' postback, Load runs before the click handler, so red wins for that response, and the
		' next postback without that click returns to blue.
		btnLoadBlueSkin_Click(Nothing, Nothing)
	End Sub

	Protected Overrides Sub OnInit(ByVal e As EventArgs)
		'CODEGEN: This call is required by the ASP.NET Web Form Designer.
		InitializeComponent()
		MyBase.OnInit(e)
	End Sub

	Private Sub InitializeComponent()

	End Sub

	Private Sub btnLoadRedSkin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoadRedSkin.Click
		BeldeRia.WebControls.SlideMenu.LoadCustomSkin("~/SlideMenu/Features/PageTheme/slidemenu_style1.BeldeRiaMenu.ascx", "redskin")
		SlideMenu2.MenuSkinID = "redskin"
	End Sub

	Private Sub btnLoadBlueSkin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoadBlueSkin.Click
		BeldeRia.WebControls.SlideMenu.LoadCustomSkin("~/SlideMenu/Features/PageTheme/slidemenu_style2.BeldeRiaMenu.ascx", "blueskin")
		SlideMenu2.MenuSkinID = "blueskin"
	End Sub

	Private Sub listSkin_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles listSkin.SelectedIndexChanged
		SlideMenu1.MenuSkinID = listSkin.SelectedValue
	End Sub
End Class

End Namespace
