' Two buttons each empty MainPanel and put a single slide menu in it. One loads a menu saved as a
' user control file, and the other builds a small menu object by object. The label text is updated
' to say how the current menu was produced. The menu is added only during the click event, so it
' appears on the response to that click and is not recreated on later requests.
Imports BeldeRia.WebControls
Imports System.Web.UI

Namespace SlideMenu.ServerSideProgramming

Public Class DynamicallyBuildMenu
	Inherits System.Web.UI.UserControl

    Protected demoTab As DemoTabControl
    Protected MainPanel As System.Web.UI.WebControls.Panel
    Protected LabelDescription As System.Web.UI.WebControls.Label
    Protected WithEvents BtnWelcomeMenu As System.Web.UI.WebControls.Button
    Protected WithEvents BtnBuildContent As System.Web.UI.WebControls.Button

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

    Private Sub BtnWelcomeMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnWelcomeMenu.Click
        BuildWelcomeMenu()
        LabelDescription.Text = "The following slide menu is loaded from a file saved by Menu Builder."
    End Sub

    Private Sub BtnBuildContent_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBuildContent.Click
        BuildContentMenu()
        LabelDescription.Text = "The following slide menu is built dynamically."
    End Sub

    Private Sub BuildWelcomeMenu()
        Dim path As String = "~/SlideMenu/ServerSideProgramming/DynamicallyBuildMenu/Demo.BeldeRiaSlideMenu.ascx"
        ' Clearing first removes whatever the panel already holds, so the loaded menu is its only
        ' child.
        MainPanel.Controls.Clear()
        MainPanel.Controls.Add(BeldeRia.WebControls.SlideMenu.LoadMenu(path))
    End Sub

    Private Sub BuildContentMenu()
        Dim menu As New BeldeRia.WebControls.SlideMenu
        menu.SlidePaneHeight = 120
        menu.MenuSkinID = "Phthalo_Green"

        Dim home As New MenuItem("Home")
        ' Home is set not to raise a server event. Its five children are added to its SubMenu
        ' after Home is already in the menu.
        home.RaiseServerEvent = False
        menu.MenuItems.Add(home)

        home.SubMenu.Items.Add(New MenuItem("Accounts"))
        home.SubMenu.Items.Add(New MenuItem("Payments"))
        home.SubMenu.Items.Add(New MenuItem("Investment"))
        home.SubMenu.Items.Add(New MenuItem("Service"))
        home.SubMenu.Items.Add(New MenuItem("Help"))

        MainPanel.Controls.Clear()
        MainPanel.Controls.Add(menu)
    End Sub
End Class

End Namespace
