' Loads one demo user control, picked by the "demo" query string and defaulting to "Car", into
' panContent under a shared header. It then marks the matching BaseMenu1 item as selected and
' stores that item's path in session, so the next request can clear the old selection before
' setting a new one.
Option Strict On
Option Explicit On


Imports BeldeRia.WebControls

Namespace Callback
Public Class CallbackDemo
	Inherits System.Web.UI.Page

	Protected BaseMenu1 As BeldeRia.WebControls.BaseMenu
	Protected FeatureLabel As System.Web.UI.WebControls.Label

	Protected panHeader As System.Web.UI.WebControls.Panel
    Protected panContent As System.Web.UI.HtmlControls.HtmlGenericControl

	Private Sub Page_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
		Me.panHeader.Controls.Add(Me.LoadControl("..\PageHeader.ascx"))

		' Get the possible parameters
		Dim demoPage As String = Me.Request.QueryString("demo")
		' A missing parameter and an empty one both fall back to the Car demo.
		If demoPage Is Nothing Then demoPage = String.Empty

		If String.Empty = demoPage Then
			demoPage = "Car"
		End If

		' Load the default page
		Dim demoControlPath As String = demoPage + "\default.ascx"
		' Requests made through demo_vb.aspx load the VB variant, so "Car" becomes
		' "Car\default_vb.ascx".
		If Me.Request.FilePath.ToLower().IndexOf("demo_vb.aspx") > 0 Then
			demoControlPath = demoControlPath.Replace(".ascx", "_vb.ascx")
		End If
		Dim demoBaseDir As String = System.IO.Path.GetDirectoryName(Me.Request.PhysicalPath)
		Dim demoFullPath As String = System.IO.Path.GetFullPath(System.IO.Path.Combine(demoBaseDir, demoControlPath))
		' The control path is resolved against the page's own folder, and any result outside it,
		' for example one reached through "..", gets a 404 before LoadControl runs. The trailing
		' separator stops a sibling folder whose name starts with the same text from passing.
		If Not demoFullPath.StartsWith(demoBaseDir & System.IO.Path.DirectorySeparatorChar, StringComparison.OrdinalIgnoreCase) Then
			Throw New System.Web.HttpException(404, "The requested demo was not found.")
		End If
        Me.panContent.Controls.Add(Me.LoadControl(demoControlPath))

        ' Set the selected menu item
        Dim menuItem As BeldeRia.WebControls.MenuItem = Me.BaseMenu1.FindItem(demoPage)
        ' FindItem looks the item up by the demo name used as a path, so a demo with no menu entry
        ' leaves the menu selection as it was.
        If Not menuItem Is Nothing Then
            Me.SetSingleSelectedItem(menuItem)
        End If
    End Sub


    Private Sub SetSingleSelectedItem(ByVal selectedItem As BeldeRia.WebControls.MenuItem)
        ' We need to clear previous selected state
        Dim lastSelectedItemPath As Object = Session("lastSelectedItemPath")
        ' The session value is the path selected on an earlier request, and that item is
        ' unselected first so the old and new items are not both shown as selected.
        If Not lastSelectedItemPath Is Nothing Then
            Dim path As String = lastSelectedItemPath.ToString()
            If String.Empty <> path Then
                Dim lastSelectedItem As BeldeRia.WebControls.MenuItem = Me.BaseMenu1.FindItem(path)
                If Not lastSelectedItem Is Nothing Then
                    lastSelectedItem.Selected = False
                End If

            End If
        End If

        selectedItem.Selected = True
        Session("lastSelectedItemPath") = selectedItem.Path
    End Sub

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

End Class
End Namespace
