' Switches menu skins at run time. The two buttons register a skin file under an ID and point
' BaseMenu2 at that ID, and the drop-down applies its selected value as BaseMenu1's skin ID.
' Page_Load always applies the blue skin first, so a red-button click, handled after Load,
' replaces it for that request only.
Imports System.Web.UI

Imports BeldeRia.WebControls

Namespace Menu.Appearance
Public Class PageTheme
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

  Protected BaseMenu2 As BeldeRia.WebControls.BaseMenu
  Protected BaseMenu1 As BeldeRia.WebControls.BaseMenu
  Protected demoTab As DemoTabControl

  Private Sub Page_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    btnLoadBlueSkin_Click(Nothing, Nothing)
  End Sub

  Protected WithEvents btnLoadRedSkin As System.Web.UI.WebControls.Button
  Protected WithEvents btnLoadBlueSkin As System.Web.UI.WebControls.Button
  Protected WithEvents listSkin As System.Web.UI.WebControls.DropDownList

  Private Sub btnLoadRedSkin_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnLoadRedSkin.Click
    ' LoadCustomSkin is called on the BaseMenu type, not on an instance. Its second argument is
    ' the ID that MenuSkinID then refers to.
    BaseMenu.LoadCustomSkin("~/Menu/Appearance/PageTheme/menu_style1.BeldeRiaMenu.ascx", "redskin")
    Me.BaseMenu2.MenuSkinID = "redskin"
  End Sub

  Private Sub btnLoadBlueSkin_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnLoadBlueSkin.Click
    BaseMenu.LoadCustomSkin("~/Menu/Appearance/PageTheme/menu_style2.BeldeRiaMenu.ascx", "blueskin")
    Me.BaseMenu2.MenuSkinID = "blueskin"
  End Sub

  Private Sub listSkin_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles listSkin.SelectedIndexChanged
    ' The selected value is used directly as the skin ID.
    Me.BaseMenu1.MenuSkinID = Me.listSkin.SelectedValue
  End Sub
End Class
End Namespace
