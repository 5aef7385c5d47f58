' Server-side clicks on SlideMenu1 either disable the clicked item or, for the item whose ItemID
' is enableAll, walk the whole menu tree and re-enable everything.
Imports BeldeRia.WebControls

Namespace SlideMenu.ServerSideProgramming

Public Class DisabledStyle
	Inherits System.Web.UI.UserControl

	Protected demoTab As DemoTabControl

	Protected WithEvents SlideMenu1 As BeldeRia.WebControls.SlideMenu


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

	Private Sub SlideMenu1_ItemClick(ByVal sender As Object, ByVal e As MenuItemClickEventArgs) Handles SlideMenu1.ItemClick
		If e.MenuItem.ItemID = "enableAll" Then
			EnableAll(SlideMenu1.TopGroup)
		Else
			e.MenuItem.Disabled = True
		End If
	End Sub

	''' <summary>
	''' Works depth-first: it clears Disabled on each item in the group, then recurses into that
	''' item's SubMenu, and a group with no items ends the recursion.
	''' </summary>
	Private Sub EnableAll(ByVal group As MenuGroup)
		Dim item As MenuItem
		For Each item In group.Items
			item.Disabled = False
			EnableAll(item.SubMenu)
		Next
	End Sub
End Class

End Namespace
