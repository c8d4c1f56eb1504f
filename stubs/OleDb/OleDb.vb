' Stand-in for the Jet OLE DB provider's System.Data.OleDb types (Mono's own throw
' NotImplementedException): hands the SQL to SQLite through Mono.Data.Sqlite.
' Only the members the program calls exist. Of the connection string only Data Source is used.

Namespace System.Data.OleDb

    Public Class OleDbConnection
        Implements IDisposable

        Private ReadOnly dataSource As String
        Friend Sqlite As SqliteConnection

        Public Sub New(ByVal connectionString As String)
            For Each part As String In connectionString.Split(";"c)
                Dim eq As Integer = part.IndexOf("="c)
                If eq > 0 AndAlso String.Equals(part.Substring(0, eq).Trim(), "Data Source", StringComparison.OrdinalIgnoreCase) Then
                    dataSource = part.Substring(eq + 1).Trim()
                End If
            Next
        End Sub

        Public Sub Open()
            ' FailIfMissing: like Jet, opening a database file that is not there is an error.
            Dim builder As New SqliteConnectionStringBuilder()
            builder.DataSource = dataSource
            builder.FailIfMissing = True
            Sqlite = New SqliteConnection(builder.ConnectionString)
            Sqlite.Open()
        End Sub

        Public Sub Close()
            If Sqlite IsNot Nothing Then Sqlite.Close()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Close()
        End Sub
    End Class

    Public Class OleDbCommand
        Private ReadOnly sql As String
        Private ReadOnly connection As OleDbConnection
        Public ReadOnly Property Parameters As New OleDbParameterCollection()

        Public Sub New(ByVal sql As String, ByVal connection As OleDbConnection)
            Me.sql = sql
            Me.connection = connection
        End Sub

        Public Function ExecuteReader() As OleDbDataReader
            Dim command As New SqliteCommand(sql, connection.Sqlite)
            ' OLE DB parameters are positional: each value binds to the next ? in order, so the
            ' SQLite parameters are left unnamed and the given names are ignored.
            For Each value As Object In Parameters.Values
                Dim parameter As New SqliteParameter()
                parameter.Value = value
                command.Parameters.Add(parameter)
            Next
            Return New OleDbDataReader(command.ExecuteReader())
        End Function
    End Class

    Public Class OleDbParameterCollection
        Friend ReadOnly Values As New Collections.Generic.List(Of Object)

        Public Sub AddWithValue(ByVal parameterName As String, ByVal value As Object)
            Values.Add(value)
        End Sub
    End Class

    Public Class OleDbDataReader
        Private ReadOnly reader As SqliteDataReader

        Friend Sub New(ByVal reader As SqliteDataReader)
            Me.reader = reader
        End Sub

        Public Function Read() As Boolean
            Return reader.Read()
        End Function

        Default Public ReadOnly Property Item(ByVal index As Integer) As Object
            Get
                Return reader.GetValue(index)
            End Get
        End Property

        Public Sub Close()
            reader.Close()
        End Sub
    End Class

End Namespace
