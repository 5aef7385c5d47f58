Imports System.Web.UI

Imports BeldeRia.WebControls

Namespace Menu.Appearance
Public Class ExpandDirectionSample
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

	Protected Basemenu1 As BeldeRia.WebControls.BaseMenu
	Protected demoTab As DemoTabControl

	Private Sub Page_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
	End Sub
  Protected WithEvents cbDir As System.Web.UI.WebControls.DropDownList

  ''' <summary>
  ''' Each option's Value must name an ExpandDirection member or Enum.Parse throws; its Text becomes
  ''' the first item's caption, whose submenu then opens in that direction.
  ''' </summary>
  Private Sub cbDir_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbDir.SelectedIndexChanged
    Dim expandDir As ExpandDirection = DirectCast([Enum].Parse(GetType(ExpandDirection), cbDir.SelectedItem.Value), ExpandDirection)
    ' The menu must have a first item with a SubMenu.
    Dim item As MenuItem = Me.Basemenu1.MenuItems(0)
    item.ItemHTML = cbDir.SelectedItem.Text
    item.SubMenu.ExpandDirection = expandDir
  End Sub
End Class
End Namespace
