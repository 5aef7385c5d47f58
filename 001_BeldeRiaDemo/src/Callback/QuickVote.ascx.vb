' Records quick-poll votes and shows the results through a client callback, keeping the counts in
' the voting table of the Access file beside the requested page. The parameter carries a command
' and, for a vote, a comma-separated answer per product. Each answer raises that product's answer
' column and its Total by one, each through a read followed by a write. "viewresult" binds the
' table to DataGrid1 instead. Answers are matched to products by position in the list Page_Load
' builds, and database errors are shown in lbError.
Imports BeldeRia.WebControls
Imports System.Data.OleDb
Imports System.IO

Namespace Callback
Public Class QuickVote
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
    ''' For example, "vote;positive,,neutral" counts a positive for Menu, nothing for SlideMenu and
    ''' a neutral for Callback, while "viewresult" shows the table. Any other command only clears
    ''' lbError.
    ''' </summary>
    Private Sub Callback1_Execute(ByVal sender As Object, ByVal e As BeldeRia.WebControls.CallbackEventArgs) Handles Callback1.Execute
        Dim paramStr As String = e.Parameter.Trim()
        Dim command As String = ""
        Dim voteResult As String = ""
        ParseInputParameter(paramStr, command, voteResult)
        lbError.Text = ""
        If "vote".CompareTo(command) = 0 Then
            ' The results panel is hidden after a vote and shown again only when the update fails.
            Me.plResult.Visible = False

            Dim voteSummary As String() = voteResult.Split(","c)
            ' Fewer than three entries is rejected here, outside the Try below, so this message
            ' does not reach lbError.
            If voteSummary Is Nothing OrElse voteSummary.Length < 3 Then Throw New Exception("Cannot parse the vote result.")

            Try
                Using conn As OleDbConnection = GetDBConnection()
                    conn.Open()
                    Dim i As Integer
                    ' Entry i is applied to product m_Products(i), so the answer order must match
                    ' the order in which Page_Load adds products.
                    For i = 0 To voteSummary.Length - 1
                        Me.UpdateVoteResultInDB(conn, i, voteSummary(i))
                    Next
                End Using
            Catch ex As Exception
                Me.lbError.Text = "Catch an exception when accessing database: " + ex.Message + " Please see source code comment for possible causes."
                Me.plResult.Visible = True
            End Try
        ElseIf "viewresult".CompareTo(command) = 0 Then
            Try
                Me.plResult.Visible = True
                Using conn As OleDbConnection = GetDBConnection()
                    conn.Open()

                    Using reader As OleDbDataReader = ExecuteSQL(conn, "Select ProductName, Positive, Negative, Neutral, Total from voting", True)
                        ' Binding happens inside both Using blocks, while the reader and its
                        ' connection are still open.
                        Me.DataGrid1.DataSource = reader
                        Me.DataGrid1.DataBind()
                    End Using
                End Using
            Catch ex As Exception
                Me.lbError.Text = "Catch an exception when accessing database: " + ex.Message + " Please see source code comment for possible causes."
            End Try
        End If

    End Sub

    ''' <summary>
    ''' An empty entry means that product got no answer. Only the three known column names pass,
    ''' compared case-insensitively, and the text as given is then used as the column name. For
    ''' example, Positive 4 and Total 10 become 5 and 11.
    ''' </summary>
    Private Sub UpdateVoteResultInDB(ByVal conn As OleDbConnection, ByVal i As Integer, ByVal voteResult As String)
        If String.Empty = voteResult Then Return
        If Array.IndexOf(New String() {"positive", "negative", "neutral"}, voteResult.ToLower()) < 0 Then Return

        Dim vFrom As Long = 0
        Dim vTo As Long
        Dim reader As OleDbDataReader
        Dim sql As String = "Select " + voteResult + " from voting where ProductName='" + DirectCast(m_Products(i), String) + "'"
        reader = ExecuteSQL(conn, sql, True)
        ' If the product has no row, the count stays 0 and the Update that follows matches no row.
        If reader.Read() Then
            vFrom = reader.GetInt32(0)
        End If
        ' The reader is closed before the next command runs on the same connection.
        reader.Close()

        vTo = vFrom + 1
        sql = "Update voting set " + voteResult + "=" + vTo.ToString() + " where ProductName='" + DirectCast(m_Products(i), String) + "'"
        ExecuteSQL(conn, sql, False)

        ' Update Total
        sql = "Select Total from voting where ProductName='" + DirectCast(m_Products(i), String) + "'"
        reader = ExecuteSQL(conn, sql, True)
        If reader.Read() Then
            vFrom = reader.GetInt32(0)
        End If
        reader.Close()
        vTo = vFrom + 1
        sql = "Update voting set Total=" + vTo.ToString() + " where ProductName='" + DirectCast(m_Products(i), String) + "'"
        ExecuteSQL(conn, sql, False)
    End Sub

    ''' <summary>
    ''' Split never returns an empty array, so tokens(0) always exists. A missing second token
    ''' leaves voteResult empty.
    ''' </summary>
    Private Sub ParseInputParameter(ByVal input As String, ByRef command As String, ByRef voteResult As String)
        Dim tokens As String() = input.Split(";"c)
        If tokens Is Nothing Then Throw New Exception("Cannot parse the input parameter.")

        command = tokens(0).Trim()
        If tokens.Length > 1 Then
            voteResult = tokens(1).Trim()
        Else
            voteResult = ""
        End If
    End Sub

    ''' <summary>
    ''' Returns an unopened connection, and the caller opens and disposes it.
    ''' </summary>
    Private Function GetDBConnection() As OleDbConnection
        Dim physicalPath As String = Request.PhysicalPath
        Dim db = System.IO.Path.GetDirectoryName(physicalPath)
        db = System.IO.Path.Combine(db, "callback_demo.mdb")

        Dim connstr As String = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" + db

        Return New OleDbConnection(connstr)
    End Function

    ''' <summary>
    ''' A query returns an open reader that the caller must close. Any other statement runs at once
    ''' and returns Nothing.
    ''' </summary>
    Private Function ExecuteSQL(ByVal conn As OleDbConnection, ByVal sql As String, ByVal bIsQuery As Boolean) As OleDbDataReader
        Dim Cmd As New OleDbCommand
        Cmd.Connection = conn
        Cmd.CommandText = sql

        If bIsQuery Then
            Return Cmd.ExecuteReader()
        Else
            Cmd.ExecuteNonQuery()
            Return Nothing
        End If
    End Function
    ' END: Add following code when switching from Server event to client Callback 
#End Region

	Protected RadioButtonList1 As System.Web.UI.WebControls.RadioButtonList
	Protected DataGrid1 As System.Web.UI.WebControls.DataGrid
	Protected plResult As System.Web.UI.WebControls.Panel
	Protected lbError As System.Web.UI.WebControls.Label
	Protected demoTab As DemoTabControl

    ''' <summary>
    ''' Positions 0, 1 and 2 line up with the answer positions in the vote parameter.
    ''' </summary>
    Private m_Products As ArrayList = New ArrayList()

	''' <summary>
	''' The list is filled on each load, and the vote handler relies on all three entries being
	''' present.
	''' </summary>
	Private Sub Page_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
		m_Products.Add("Menu")
		m_Products.Add("SlideMenu")
		m_Products.Add("Callback")
	End Sub
End Class
End Namespace
