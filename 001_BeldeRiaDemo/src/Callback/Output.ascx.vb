Imports BeldeRia.WebControls

Namespace Callback
''' <summary>
''' Server time demo that writes its answer straight to the callback writer instead of updating a
''' label.
''' </summary>
Public Class Output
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

#Region "Add following code when switching from Server event to client Callback "
    ' BEGIN: Add following code when switching from Server event to client Callback
    Protected WithEvents Callback1 As BeldeRia.WebControls.Callback
    ''' <summary>
    ''' The parameter is lowercased and matched against "date", "timzone" and "time"; for any other
    ''' value nothing is written after the default output is cleared.
    ''' </summary>
    Private Sub Callback1_Execute(ByVal sender As Object, ByVal e As BeldeRia.WebControls.CallbackEventArgs) Handles Callback1.Execute
        ' Clear the default Server Time output
        e.ClearDefaultOutput()

        ' Output your results here
        Dim info As String = e.Parameter.ToLower()
        If info.CompareTo("date") = 0 Then
            e.Writer.Write("Today is: " + DateTime.Now.ToShortDateString() + " .")
        ElseIf info.CompareTo("timzone") = 0 Then
            e.Writer.Write("Server's time zone is: " + TimeZone.CurrentTimeZone.StandardName + " .")
        ElseIf info.CompareTo("time") = 0 Then
            e.Writer.Write("Current time is: " + DateTime.Now.ToShortTimeString() + " .")
        End If
    End Sub
    ' END: Add following code when switching from Server event to client Callback 
#End Region

	Protected RadioButtonList1 As System.Web.UI.WebControls.RadioButtonList
	Protected lServer As System.Web.UI.WebControls.Label
	Protected carTable As System.Collections.Hashtable
	Protected demoTab As DemoTabControl

	Private Sub Page_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
	End Sub
End Class
End Namespace
