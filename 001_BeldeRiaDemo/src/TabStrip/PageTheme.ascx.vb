Imports BeldeRia
Imports BeldeRia.WebControls

Namespace TabStrip
Public Class PageTheme
    Inherits System.Web.UI.UserControl
    Protected TabStrip1 As BeldeRia.WebControls.TabStrip
    Protected WithEvents listSkin As System.Web.UI.WebControls.DropDownList
    Protected WithEvents btnLoadBlueSkin As System.Web.UI.WebControls.Button
    Protected WithEvents btnLoadRedSkin As System.Web.UI.WebControls.Button
    Protected Tabstrip2 As BeldeRia.WebControls.TabStrip
    Protected demoTab As DemoTabControl

#Region " Web Form Designer Generated Code "

    'This call is required by the Web Form Designer.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()

    End Sub

    ''' <summary>
    ''' Runs on every request, postbacks included, so "blueskin" is registered and set before any
    ''' click handler. A red click runs after Load and overrides it for that response only.
    ''' </summary>
    Private Sub Page_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Put user code to initialize the page here
        Me.btnLoadBlueSkin_Click(Nothing, Nothing)
    End Sub


    Protected Overrides Sub OnInit(ByVal e As EventArgs)
        '
        'CODEGEN: This call is required by the ASP.NET Web Form Designer.
        '
        InitializeComponent()
        MyBase.OnInit(e)
    End Sub

#End Region

    ' when user selects other skin for the tabstrip, change the skinid property
    Private Sub listSkin_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles listSkin.SelectedIndexChanged
        ' Only TabStrip1 follows the list. Tabstrip2 shows the custom skins.
        Me.TabStrip1.MenuSkinID = Me.listSkin.SelectedValue
    End Sub
    ' Load a custom skin and change to this skin
    Private Sub btnLoadBlueSkin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoadBlueSkin.Click
        ' The name given here is the one MenuSkinID must use on the next line.
        BeldeRia.WebControls.TabStrip.LoadCustomSkin("~/TabStrip/Features/PageTheme/tabstrip_bluestyle.BeldeRiaTabStrip.ascx", "blueskin")
        Me.Tabstrip2.MenuSkinID = "blueskin"
    End Sub
    ' Load a custom skin and change to this skin
    Private Sub btnLoadRedSkin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoadRedSkin.Click
        BeldeRia.WebControls.TabStrip.LoadCustomSkin("~/TabStrip/Features/PageTheme/tabstrip_redstyle.BeldeRiaTabStrip.ascx", "redskin")
        Me.Tabstrip2.MenuSkinID = "redskin"
    End Sub
End Class
End Namespace
