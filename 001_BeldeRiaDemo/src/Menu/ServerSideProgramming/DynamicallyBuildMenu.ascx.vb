' Two buttons each replace the contents of MainPanel with one menu. One loads a menu saved in an
' ascx file through BaseMenu.LoadMenu; the other builds an account menu item by item in code. Each
' handler also sets LabelDescription to say which way the menu was made. The menu is added only in
' the click handler of the request that posted that button. Nothing here adds it again, so a later
' postback that is not one of these clicks renders the panel without it.
Imports BeldeRia.WebControls
Imports System.Web
Imports System.Web.UI

Namespace Menu.ServerSideProgramming

    Public Class DynamicallyBuildMenu
        Inherits System.Web.UI.UserControl

        Protected WithEvents BtnBuildContent As System.Web.UI.WebControls.Button
        Protected WithEvents BtnWelcomeMenu As System.Web.UI.WebControls.Button
        Protected LabelDescription As System.Web.UI.WebControls.Label
        Protected MainPanel As System.Web.UI.WebControls.Panel
        Protected demoTab As BeldeRia.Demo.DemoTabControl

        Private Sub Page_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
            'Put user code to initialize the page here
        End Sub

#Region " Web Form Designer Generated Code "

        'This call is required by the Web Form Designer.
        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        End Sub

        Protected Overrides Sub OnInit(ByVal e As EventArgs)
            '
            'CODEGEN: This method call is required by the Web Form Designer
            'Do not modify it using the code editor.
            '
            InitializeComponent()
            MyBase.OnInit(e)
        End Sub

#End Region

        Private Sub BtnWelcomeMenu_Click(ByVal sender As System.Object, _
                ByVal e As System.EventArgs) Handles BtnWelcomeMenu.Click
            BuildWelcomeMenu()
            ' The text is set after the menu is built, so it describes the menu now in the panel.
            LabelDescription.Text = "Welcome menu is saved into an ascx file and loaded by ASP.NET."
        End Sub
        Private Sub BtnBuildContent_Click(ByVal sender As System.Object, _
            ByVal e As System.EventArgs) Handles BtnBuildContent.Click
            BuildContentMenu()
            LabelDescription.Text = "My account menu is built dynamically."
        End Sub

        Private Sub BuildWelcomeMenu()
            ' App-relative path of the saved welcome menu.
            Dim fileName As String = _
                "~/Menu/ServerSideProgramming/DynamicallyBuildMenu/WelcomeMenu.BeldeRiaMenu.ascx"
            ' Clearing first keeps at most one menu in the panel when the two buttons are clicked
            ' in turn.
            MainPanel.Controls.Clear()
            Dim menu As BaseMenu = BaseMenu.LoadMenu(fileName)
            MainPanel.Controls.Add(menu)
        End Sub

        Private Sub BuildContentMenu()
            Dim selectItem As MenuItem
            Dim menu As New BaseMenu
            menu.MenuSkinID = "MSDN"
            Dim homeItem As New MenuItem("Home")
            ' Only Home has RaiseServerEvent set; this control wires no handler for the menu's
            ' events.
            homeItem.RaiseServerEvent = True
            menu.MenuItems.Add(homeItem)
            ' The top level alternates items and separators: Home, Accounts, Payments, Investment,
            ' Service and Help with five separators between them, eleven entries in all.
            menu.MenuItems.Add(MenuItem.CreateSeparator())
            ' Accounts is kept in a variable so its submenu can be filled after the top-level list
            ' is complete.
            selectItem = New MenuItem("Accounts")
            menu.MenuItems.Add(selectItem)
            menu.MenuItems.Add(MenuItem.CreateSeparator())
            menu.MenuItems.Add(New MenuItem("Payments"))
            menu.MenuItems.Add(MenuItem.CreateSeparator())
            menu.MenuItems.Add(New MenuItem("Investment"))
            menu.MenuItems.Add(MenuItem.CreateSeparator())
            menu.MenuItems.Add(New MenuItem("Service"))
            menu.MenuItems.Add(MenuItem.CreateSeparator())
            menu.MenuItems.Add(New MenuItem("Help"))
            ' Personal Account and Business Account become the only submenu entries of Accounts.
            selectItem.SubMenu.Items.Add(New MenuItem("Personal Account"))
            selectItem.SubMenu.Items.Add(New MenuItem("Business Account"))

            ' As with the welcome menu, any earlier menu is removed before the new one is added.
            MainPanel.Controls.Clear()
            MainPanel.Controls.Add(menu)
        End Sub

    End Class
End Namespace
