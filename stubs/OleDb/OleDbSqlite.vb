' Stand-in for the Jet OLE DB provider (a Windows DLL that is not available here).
' It keeps the System.Data.OleDb names that DatabaseTools uses and hands the work on to SQLite
' through Mono.Data.Sqlite, on the file named by the connection string's Data Source.
' Parameters bind by position, as OleDb does; Jet's "SELECT TOP n" becomes SQLite's LIMIT.
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Class OleDbConnection
        Implements IDisposable

        Friend ReadOnly Inner As SqliteConnection

        Public Sub New(connectionString As String)
            Dim m As Match = Regex.Match(connectionString, "Data Source=([^;]*)", RegexOptions.IgnoreCase)
            ' The program joins its paths with "\"; the native SQLite library wants "/".
            Inner = New SqliteConnection("Data Source=" & m.Groups(1).Value.Replace("\", "/"))
        End Sub

        Public Sub Open()
            Inner.Open()
        End Sub

        Public Sub Close()
            Inner.Close()
        End Sub

        Public Function GetSchema(collectionName As String, restrictionValues As String()) As DataTable
            Return Inner.GetSchema(collectionName, restrictionValues)
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            Inner.Dispose()
        End Sub
    End Class

    Public Class OleDbParameterCollection
        Friend ReadOnly Values As New List(Of Object)

        ''' <summary>
        ''' Returns the value it was given rather than an OleDbParameter, as the real collection
        ''' does; the name is dropped, which matches OleDb's binding by position.
        ''' </summary>
        Public Function AddWithValue(parameterName As String, value As Object) As Object
            Values.Add(value)
            Return value
        End Function
    End Class

    Public Class OleDbCommand
        Implements IDisposable

        Private ReadOnly sql As String
        Private ReadOnly connection As OleDbConnection
        Public ReadOnly Property Parameters As New OleDbParameterCollection
        ''' <summary>
        ''' This stub never reads the property, so every command runs as plain text, unlike the real
        ''' OleDbCommand, which honours the command type.
        ''' </summary>
        Public Property CommandType As CommandType = CommandType.Text

        Public Sub New(cmdText As String, connection As OleDbConnection)
            sql = cmdText
            Me.connection = connection
        End Sub

        ''' <summary>
        ''' Each @name in the text becomes a positional "?" taking the next added value.
        ''' </summary>
        Friend Function ToSqlite() As SqliteCommand
            Dim text As String = Regex.Replace(sql, "^(\s*select\s+)top\s+(\d+)\s+(.*)$", "$1$3 LIMIT $2", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
            Dim count As Integer = 0
            text = Regex.Replace(text, "@\w+", Function(m)
                                                   count += 1
                                                   Return If(count <= Parameters.Values.Count, "?", m.Value)
                                               End Function)
            Dim cmd As New SqliteCommand(text, connection.Inner)
            For i As Integer = 0 To Math.Min(count, Parameters.Values.Count) - 1
                cmd.Parameters.Add(New SqliteParameter With {.Value = Parameters.Values(i)})
            Next
            Return cmd
        End Function

        Public Function ExecuteNonQuery() As Integer
            Return ToSqlite().ExecuteNonQuery()
        End Function

        Public Function ExecuteReader() As OleDbDataReader
            Return New OleDbDataReader(ToSqlite().ExecuteReader())
        End Function

        ''' <summary>
        ''' Disposing does nothing here, unlike the real OleDbCommand, whose Dispose releases its
        ''' resources.
        ''' </summary>
        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class OleDbDataReader
        Private ReadOnly inner As SqliteDataReader

        Friend Sub New(reader As SqliteDataReader)
            inner = reader
        End Sub

        Public ReadOnly Property HasRows As Boolean
            Get
                Return inner.HasRows
            End Get
        End Property

        Default Public ReadOnly Property Item(name As String) As Object
            Get
                Return inner(name)
            End Get
        End Property

        Public Function Read() As Boolean
            Return inner.Read()
        End Function

        Public Sub Close()
            inner.Close()
        End Sub
    End Class

    Public Class OleDbDataAdapter
        Private ReadOnly command As OleDbCommand

        Public Sub New(selectCommandText As String, selectConnection As OleDbConnection)
            command = New OleDbCommand(selectCommandText, selectConnection)
        End Sub

        Public Function Fill(dataTable As DataTable) As Integer
            Return New SqliteDataAdapter(command.ToSqlite()).Fill(dataTable)
        End Function
    End Class

End Namespace
