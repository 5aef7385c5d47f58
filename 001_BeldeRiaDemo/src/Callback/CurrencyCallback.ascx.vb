' Converts an amount between two currencies when the client callback fires, and writes either the
' result sentence or the error message into lResult. The callback parameter is split into an
' amount, a source and a target. CurrencyRate then reads each currency's rate against USD from the
' Access file beside the requested page and divides the two rates to get a cross rate.
Imports System.Xml.XPath
Imports System.Data
Imports System.Data.OleDb
Imports System.IO

Imports BeldeRia.WebControls

Namespace Callback
Public Class CurrencyCallback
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
    ''' Every failure ends in the Catch, and its message replaces the result text: a malformed
    ''' parameter, an unknown currency, an amount that won't parse or a database error.
    ''' </summary>
    Private Sub Callback1_Execute(ByVal sender As Object, ByVal e As BeldeRia.WebControls.CallbackEventArgs) Handles Callback1.Execute
        Try
            Dim vFrom As String = ""
            Dim vTo As String = ""
            Dim vAmount As String = ""

            ' The expected form is "amount;from;to", for example "100;EUR;GBP".
            ParseInputParameter(e.Parameter, vAmount, vFrom, vTo)

            Dim rate As New CurrencyRate(Request.PhysicalPath)
            rate.RetrieveRate(vFrom, vTo)

            ' Double.Parse uses the server's current culture for the decimal separator.
            Dim input As Double = Double.Parse(vAmount)
            Dim computeValue As Double = input * rate.Rate

            ' For example, an input of 100 with a rate of 0.875 prints "100 EUR = 87.50 GBP". Only
            ' the converted value is forced to two decimals.
            Me.lResult.Text = input.ToString + " " + vFrom + " = " + computeValue.ToString("0.00") + " " + vTo
        Catch ex As Exception
            lResult.Text = ex.Message
        End Try
    End Sub

    Private Sub ParseInputParameter(ByVal input As String, ByRef amount As String, ByRef from As String, ByRef [to] As String)
        Dim tokens As String() = input.Split(";"c)
        ' Exactly three tokens are required, so both "100;EUR" and "100;EUR;GBP;x" are rejected.
        If tokens Is Nothing OrElse tokens.Length <> 3 Then Throw New Exception("Cannot parse the input parameter.")

        amount = tokens(0).Trim()
        from = tokens(1).Trim()
        [to] = tokens(2).Trim()
    End Sub
    ' END: Add following code when switching from Server event to client Callback 
#End Region

	Protected demoTab As DemoTabControl
    Protected lResult As System.Web.UI.WebControls.Label
	Private Sub Page_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    End Sub

End Class

''' <summary>
''' Holds one computed rate, and Rate stays 0 until RetrieveRate succeeds.
''' </summary>
Friend Class CurrencyRate
    Private m_rate As Double = 0
    Private m_physicalPath As String

    Public Sub New(ByVal physicalPath As String)
        m_physicalPath = physicalPath
    End Sub

    Public Property Rate() As Double
        Get
            Return m_rate
        End Get
        Set(ByVal Value As Double)
            m_rate = Value
        End Set
    End Property

    ''' <summary>
    ''' Both lookups are USD-to-currency rates, and the cross rate is vTo / vFrom. For example,
    ''' USD→EUR 0.8 and USD→GBP 0.7 give an EUR→GBP rate of 0.7 / 0.8 = 0.875. The "USD" test is
    ''' case-sensitive, so "usd" goes to the table lookup.
    ''' </summary>
    Public Sub RetrieveRate(ByVal from As String, ByVal [to] As String)
        Dim vFrom As Double
        Dim vTo As Double

        If "USD".Equals(from) Then
            vFrom = 1.0
        Else
            vFrom = GetDynamicRateFromTable("USD", from)
        End If

        If "USD".Equals([to]) Then
            vTo = 1.0
        Else
            vTo = GetDynamicRateFromTable("USD", [to])
        End If

        ' A 0 from the lookup means no row matched, so the conversion is refused instead of
        ' dividing by zero or returning 0.
        If vFrom = 0 OrElse vTo = 0 Then
            Throw New Exception("Cannot get the rate from database. ")
        End If

        m_rate = vTo / vFrom
    End Sub

    Private Function GetDynamicRateFromTable(ByVal from As String, ByVal [to] As String) As Double
        If from = [to] Then
            Return 1
        End If

        ' The database file is expected in the same folder as the page being requested.
        Dim db = System.IO.Path.GetDirectoryName(m_physicalPath)

        db = System.IO.Path.Combine(db, "callback_demo.mdb")

        Dim connstr As String = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" + db

        Dim rate As Double = 0

        Using conn As New OleDbConnection(connstr)
            conn.Open()
            rate = DoExecuteDBCmd(conn, from, [to])
        End Using

        Return rate
    End Function

    ''' <summary>
    ''' Reads column index 2 of each matching Conversion row. With several matches the last row
    ''' wins, and with none 0.0 is returned. The ? markers are positional, so the parameters must be
    ''' added in the order they appear in the SQL.
    ''' </summary>
    Private Function DoExecuteDBCmd(ByVal conn As OleDbConnection, ByVal from As String, ByVal [to] As String) As Double
        Dim r = 0.0
        Dim sqlstr As String = "Select * from Conversion Where ConvertFrom=? and ConvertTo=?"
        Dim cmd As New OleDbCommand

        cmd.Connection = conn
        cmd.CommandText = sqlstr
        cmd.Parameters.Add(New OleDbParameter("ConvertFrom", from))
        cmd.Parameters.Add(New OleDbParameter("ConvertTo", [to]))

        Using oleReader = cmd.ExecuteReader()
            While oleReader.Read()
                r = oleReader.GetDouble(2)
            End While
        End Using

        Return r
    End Function
End Class
End Namespace
