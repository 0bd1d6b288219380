' Stand-in for the Jet OLE DB provider, which exists on Windows alone and which Mono's own OleDb
' classes do not implement. It holds only the members that the chat program calls, and hands the
' work on to Mono.Data.Sqlite: the connection string's Data Source is opened as an SQLite file.
Imports Mono.Data.Sqlite

Namespace System.Data.OleDb

    Public Class OleDbConnection
        Friend ReadOnly Inner As SqliteConnection

        Public Sub New(connectionString As String)
            Dim builder As New Common.DbConnectionStringBuilder()
            builder.ConnectionString = connectionString
            Inner = New SqliteConnection("Data Source=" & CStr(builder("Data Source")))
        End Sub

        Public Sub Open()
            Inner.Open()
        End Sub

        Public Sub Close()
            Inner.Close()
        End Sub
    End Class

    Public Class OleDbCommand
        Private ReadOnly inner As SqliteCommand

        Public Sub New(commandText As String, connection As OleDbConnection)
            inner = New SqliteCommand(commandText, connection.Inner)
            Parameters = New OleDbParameterCollection(inner.Parameters)
        End Sub

        Public ReadOnly Property Parameters As OleDbParameterCollection

        Public Function ExecuteReader() As OleDbDataReader
            Return New OleDbDataReader(inner.ExecuteReader())
        End Function
    End Class

    Public Class OleDbParameterCollection
        Private ReadOnly inner As SqliteParameterCollection

        Friend Sub New(parameters As SqliteParameterCollection)
            inner = parameters
        End Sub

        ' OLE DB binds ? by position, so the name is not handed on: SQLite then binds the values
        ' to the ? marks in the order they were added.
        Public Sub AddWithValue(parameterName As String, value As Object)
            inner.Add(New SqliteParameter() With {.Value = value})
        End Sub
    End Class

    Public Class OleDbDataReader
        Private ReadOnly inner As SqliteDataReader

        Friend Sub New(reader As SqliteDataReader)
            inner = reader
        End Sub

        Public Function Read() As Boolean
            Return inner.Read()
        End Function

        Default Public ReadOnly Property Item(ordinal As Integer) As Object
            Get
                Return inner(ordinal)
            End Get
        End Property
    End Class
End Namespace
