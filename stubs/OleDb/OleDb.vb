' Stand-in for System.Data.OleDb with the Jet provider, which Mono does not implement (see
' README). It hands on to SQLite through Mono.Data.Sqlite, opening the file that the connection
' string's Data Source names; only the members the Callback samples call are here.
Imports System.Collections
Imports System.Collections.Generic
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Class OleDbConnection
        Implements IDisposable

        Friend ReadOnly Inner As SqliteConnection

        ''' <summary>
        ''' Only the Data Source key is read and every other key, Provider among them, is dropped,
        ''' whereas the real OleDbConnection hands the whole string to the named provider;
        ''' FailIfMissing also makes opening fail when the SQLite file does not already exist.
        ''' </summary>
        Public Sub New(ByVal connectionString As String)
            Dim dataSource As String = Nothing
            For Each part As String In connectionString.Split(";"c)
                Dim pair As String() = part.Split(New Char() {"="c}, 2)
                If pair.Length = 2 AndAlso pair(0).Trim().Equals("Data Source", StringComparison.OrdinalIgnoreCase) Then
                    dataSource = pair(1).Trim()
                End If
            Next
            Inner = New SqliteConnection("Data Source=" & dataSource & ";FailIfMissing=True")
        End Sub

        Public Sub Open()
            Inner.Open()
        End Sub

        Public Sub Close()
            Inner.Close()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Inner.Dispose()
        End Sub
    End Class

    Public Class OleDbParameter
        ''' <summary>
        ''' ParameterName and Value are read-only here and can be set only through the constructor,
        ''' while the real OleDbParameter lets both be set at any time.
        ''' </summary>
        Public ReadOnly Property ParameterName As String
        Public ReadOnly Property Value As Object

        Public Sub New(ByVal name As String, ByVal value As Object)
            ParameterName = name
            Me.Value = value
        End Sub
    End Class

    ''' <summary>Binds its parameters to the command's "?" markers by position, as OLE DB does.</summary>
    Public Class OleDbCommand
        Public Property Connection As OleDbConnection
        Public Property CommandText As String
        Public ReadOnly Property Parameters As New List(Of OleDbParameter)

        Private Function CreateInner() As SqliteCommand
            Dim cmd As SqliteCommand = Connection.Inner.CreateCommand()
            cmd.CommandText = CommandText
            For Each parameter As OleDbParameter In Parameters
                cmd.Parameters.Add(New SqliteParameter() With {.Value = parameter.Value})
            Next
            Return cmd
        End Function

        Public Function ExecuteReader() As OleDbDataReader
            Return New OleDbDataReader(CreateInner().ExecuteReader())
        End Function

        Public Function ExecuteNonQuery() As Integer
            Using cmd As SqliteCommand = CreateInner()
                Return cmd.ExecuteNonQuery()
            End Using
        End Function
    End Class

    Public Class OleDbDataReader
        Implements IEnumerable, IDisposable

        Private ReadOnly m_inner As SqliteDataReader

        Friend Sub New(ByVal inner As SqliteDataReader)
            m_inner = inner
        End Sub

        Public Function Read() As Boolean
            Return m_inner.Read()
        End Function

        Public Function GetString(ByVal i As Integer) As String
            Return m_inner.GetString(i)
        End Function

        Public Function GetInt32(ByVal i As Integer) As Integer
            Return m_inner.GetInt32(i)
        End Function

        Public Function GetDouble(ByVal i As Integer) As Double
            Return m_inner.GetDouble(i)
        End Function

        Public Sub Close()
            m_inner.Close()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            m_inner.Dispose()
        End Sub

        ''' <summary>The rows as data records, for binding a grid to the reader.</summary>
        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return m_inner.GetEnumerator()
        End Function
    End Class

End Namespace
