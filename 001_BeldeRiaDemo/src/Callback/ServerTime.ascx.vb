Imports BeldeRia.WebControls

Namespace Callback
''' <summary>
''' Shows the server's date, time zone or time; a client callback rewrites the lServer label without
''' a full postback.
''' </summary>
Public Class ServerTime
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

#Region " Add following code when switching from Server event to client Callback "
	' BEGIN: Add following code when switching from Server event to client Callback
    Protected WithEvents Callback1 As BeldeRia.WebControls.Callback

    ''' <summary>
    ''' The parameter is lowercased and must equal "date", "timzone" or "time" exactly; any other
    ''' value leaves the label unchanged.
    ''' </summary>
    Private Sub Callback1_Execute(ByVal sender As Object, ByVal e As BeldeRia.WebControls.CallbackEventArgs) Handles Callback1.Execute
        Dim lowerStr As String = e.Parameter.ToLower()
        If lowerStr.CompareTo("date") = 0 Then
            lServer.Text = "Today is: " + DateTime.Now.ToShortDateString() + " ."
        ElseIf lowerStr.CompareTo("timzone") = 0 Then
            lServer.Text = "Server time zone is: " + TimeZone.CurrentTimeZone.StandardName + " ."
        ElseIf lowerStr.CompareTo("time") = 0 Then
            lServer.Text = "Current time is: " + DateTime.Now.ToShortTimeString() + " ."
        End If
    End Sub
    ' END: Add following code when switching from Server event to client Callback 
#End Region

	Protected RadioButtonList1 As System.Web.UI.WebControls.RadioButtonList
	Protected lServer As System.Web.UI.WebControls.Label
	Protected carTable As System.Collections.Hashtable
	Protected demoTab As DemoTabControl

	Private Sub Page_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
		' Initial label text; a matching callback branch replaces it.
		lServer.Text = "Server time is: " + DateTime.Now.ToShortTimeString() + " ."
	End Sub
End Class
End Namespace
