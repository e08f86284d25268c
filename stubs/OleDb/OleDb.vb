' Stand-in for the Jet OLE DB provider (System.Data.OleDb), which Mono does not implement:
' only the members the pages call, handing the work on to SQLite through Mono.Data.Sqlite.
Imports Mono.Data.Sqlite

Public Class OleDbConnection
    Implements IDisposable

    Friend ReadOnly Connection As SqliteConnection

    Public Sub New(ByVal connectionString As String)
        Dim builder As New Common.DbConnectionStringBuilder()
        builder.ConnectionString = connectionString
        Dim file As String = CStr(builder("Data Source"))
        If file.StartsWith("|DataDirectory|") Then
            file = IO.Path.Combine(CStr(AppDomain.CurrentDomain.GetData("DataDirectory")), file.Substring("|DataDirectory|".Length))
        End If
        Connection = New SqliteConnection("Data Source=" & file & ";FailIfMissing=True")
    End Sub

    Public Sub Open()
        Connection.Open()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Connection.Dispose()
    End Sub
End Class

Public Class OleDbCommand
    Implements IDisposable

    Private ReadOnly Command As SqliteCommand
    Public ReadOnly Parameters As OleDbParameterCollection

    Public Sub New(ByVal cmdText As String, ByVal connection As OleDbConnection)
        Command = New SqliteCommand(cmdText, connection.Connection)
        Parameters = New OleDbParameterCollection(Command.Parameters)
    End Sub

    ' Jet gives a count back as an Integer, SQLite as a Long.
    Public Function ExecuteScalar() As Object
        Dim value As Object = Command.ExecuteScalar()
        If TypeOf value Is Long Then Return CInt(value)
        Return value
    End Function

    Public Function ExecuteNonQuery() As Integer
        Return Command.ExecuteNonQuery()
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Command.Dispose()
    End Sub
End Class

Public Class OleDbParameterCollection
    Private ReadOnly Parameters As SqliteParameterCollection

    Friend Sub New(ByVal parameters As SqliteParameterCollection)
        Me.Parameters = parameters
    End Sub

    ' The ? parameters are bound in the order they are added; their names are not used.
    Public Sub AddWithValue(ByVal parameterName As String, ByVal value As Object)
        Parameters.AddWithValue(Nothing, value)
    End Sub
End Class
