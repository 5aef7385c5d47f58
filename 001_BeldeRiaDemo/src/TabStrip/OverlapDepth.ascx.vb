Namespace TabStrip
Public Class OverlapDepth
    Inherits System.Web.UI.UserControl
    
    Protected TabStrip1 As BeldeRia.WebControls.TabStrip
    Protected tbOverlapDepth As System.Web.UI.WebControls.TextBox
    Protected WithEvents btnApply As System.Web.UI.WebControls.Button
    Protected Dropdownlist2 As System.Web.UI.WebControls.DropDownList
    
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

    ''' <summary>
    ''' An empty box, or text that Integer.Parse rejects, gives 8. For example, "12" gives 12 and
    ''' "abc" gives 8. A parsed value is passed on without a range check.
    ''' </summary>
    Private Sub btnApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApply.Click
        Dim depth As Integer = 8
        If String.Empty <> Me.tbOverlapDepth.Text Then
            Try
                depth = Integer.Parse(Me.tbOverlapDepth.Text)
            Catch ex As Exception
                depth = 8
            End Try
        End If
        ' Only the top group gets the new depth.
        Me.TabStrip1.TopGroup.OverlapDepth = depth
    End Sub
End Class
End Namespace
