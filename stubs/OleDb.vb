' Stand-in for the OLE DB classes of System.Data.OleDb that Main.vb calls. The OLE DB providers
' are Windows components and Mono's OleDb is not implemented, so every call is handed to SQLite
' through Mono.Data.Sqlite: the Provider= part of the connection string is dropped and
' Data Source= names the SQLite database file.
Imports System.Data.Common
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public NotInheritable Class OleDbSchemaGuid
        Public Shared ReadOnly Tables As String = "Tables"
        Public Shared ReadOnly Columns As String = "Columns"
    End Class

    Public Class OleDbConnection
        Friend ReadOnly Connection As New SqliteConnection

        Public Property ConnectionString() As String
            Get
                Return Connection.ConnectionString
            End Get
            Set(ByVal value As String)
                Dim builder As New DbConnectionStringBuilder()
                builder.ConnectionString = value
                builder.Remove("Provider")
                Connection.ConnectionString = builder.ConnectionString
            End Set
        End Property

        Public ReadOnly Property State() As ConnectionState
            Get
                Return Connection.State
            End Get
        End Property

        Public Sub Open()
            Connection.Open()
        End Sub

        Public Sub Close()
            Connection.Close()
        End Sub

        ' schema is OleDbSchemaGuid.Tables or .Columns; the restrictions are catalog, schema,
        ' table and table type (Tables) or column name (Columns), as in the SQLite schema.
        Public Function GetOleDbSchemaTable(ByVal schema As String, ByVal restrictions() As Object) As DataTable
            Dim values(restrictions.Length - 1) As String
            For i As Integer = 0 To restrictions.Length - 1
                If restrictions(i) IsNot Nothing Then values(i) = restrictions(i).ToString()
            Next
            Return Connection.GetSchema(schema, values)
        End Function
    End Class

    Public Class OleDbCommand
        Public Connection As OleDbConnection
        Public CommandText As String

        Public Function ExecuteReader() As OleDbDataReader
            Dim command As New SqliteCommand(CommandText, Connection.Connection)
            Return New OleDbDataReader(command.ExecuteReader())
        End Function
    End Class

    Public Class OleDbDataReader
        Private ReadOnly reader As SqliteDataReader

        Friend Sub New(ByVal reader As SqliteDataReader)
            Me.reader = reader
        End Sub

        Public Function Read() As Boolean
            Return reader.Read()
        End Function

        Public Function GetValue(ByVal ordinal As Integer) As Object
            Return reader.GetValue(ordinal)
        End Function

        Public Sub Close()
            reader.Close()
        End Sub
    End Class

End Namespace
