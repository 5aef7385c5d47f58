Namespace TabStrip.Features
''' <summary>
''' Holds no server logic. Each field must match a control ID in the markup for ASP.NET to assign
''' it.
''' </summary>
Public Class WithMultiPage
    Inherits System.Web.UI.UserControl
    Protected TabStrip1 As BeldeRia.WebControls.TabStrip
    Protected tbOverlapDepth As System.Web.UI.WebControls.TextBox
    ''' <summary>
    ''' No field here is WithEvents, so this class handles no server events from these controls.
    ''' </summary>
    Protected btnLoad As System.Web.UI.WebControls.Button
    Protected Dropdownlist2 As System.Web.UI.WebControls.DropDownList
    Protected dropOLDirection As System.Web.UI.WebControls.DropDownList
    Protected MultiPage1 As BeldeRia.WebControls.MultiPage
    Protected PVEvent As BeldeRia.WebControls.PageView
    Protected PVOverlap As BeldeRia.WebControls.PageView
    Protected PVDataBinding As BeldeRia.WebControls.PageView
    Protected PVSkin As BeldeRia.WebControls.PageView
    Protected PVBuilder As BeldeRia.WebControls.PageView
    Protected demoTab As DemoTabControl

#Region " Web Form Designer Generated Code "

    'This call is required by the Web Form Designer.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()

    End Sub

    Private Sub Page_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Put user code to initialize the page here
    End Sub


    Protected Overrides Sub OnInit(ByVal e As EventArgs)
        '
        'CODEGEN: This call is required by the ASP.NET Web Form Designer.
        '
        InitializeComponent()
        MyBase.OnInit(e)
    End Sub

#End Region

End Class
End Namespace
