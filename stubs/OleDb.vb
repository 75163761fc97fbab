' Stand-in for the Access database engine: the System.Data.OleDb types with only the members the site
' calls, handing on to Mono.Data.Sqlite over the SQLite file that the connection string names.
Imports Mono.Data.Sqlite

Namespace System.Data.OleDb

    Public Class OleDbConnection
        Implements IDisposable

        Friend ReadOnly Sqlite As SqliteConnection

        Public Sub New(connectionString As String)
            Sqlite = New SqliteConnection(connectionString)
        End Sub

        Public Sub Open()
            Sqlite.Open()
        End Sub

        Public Sub Close()
            Sqlite.Close()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Sqlite.Dispose()
        End Sub
    End Class

    Public Class OleDbCommand
        Private ReadOnly Sqlite As SqliteCommand
        Public ReadOnly Parameters As OleDbParameterCollection

        Public Sub New(commandText As String, connection As OleDbConnection)
            Sqlite = New SqliteCommand(commandText, connection.Sqlite)
            Parameters = New OleDbParameterCollection(Sqlite.Parameters)
        End Sub

        Public Function ExecuteNonQuery() As Integer
            Return Sqlite.ExecuteNonQuery()
        End Function

        Public Function ExecuteReader() As OleDbDataReader
            Return New OleDbDataReader(Sqlite.ExecuteReader())
        End Function

        Public Sub Dispose()
            Sqlite.Dispose()
        End Sub
    End Class

    ''' <summary>Binds each value by its name (@f1, ...), as the SQL names it.</summary>
    Public Class OleDbParameterCollection
        Private ReadOnly Sqlite As SqliteParameterCollection

        Friend Sub New(parameters As SqliteParameterCollection)
            Sqlite = parameters
        End Sub

        Public Sub AddWithValue(parameterName As String, value As Object)
            Sqlite.AddWithValue(parameterName, value)
        End Sub
    End Class

    Public Class OleDbDataReader
        Private ReadOnly Sqlite As SqliteDataReader

        Private OnRow As Boolean

        Friend Sub New(reader As SqliteDataReader)
            Sqlite = reader
        End Sub

        Public Function Read() As Boolean
            OnRow = Sqlite.Read()
            Return OnRow
        End Function

        Public ReadOnly Property HasRows As Boolean
            Get
                Return Sqlite.HasRows
            End Get
        End Property

        Default Public ReadOnly Property Item(name As String) As Object
            Get
                ' As in OLE DB, a column has no value before the first row or after the last.
                If Not OnRow Then Throw New InvalidOperationException("No data exists for the row/column.")
                Return Sqlite(name)
            End Get
        End Property

        Public Sub Close()
            Sqlite.Close()
        End Sub
    End Class

End Namespace
