' Stand-in for System.Data.OleDb (Mono's throws NotImplementedException), compiled into the VB
' projects that use it: only the members they call. Provider=Microsoft.Jet.OLEDB.4.0 hands on to
' SQLite (Mono.Data.Sqlite) on the Data Source file, ignoring the Jet password; any other provider
' (SQLOLEDB, SQLNCLI) to System.Data.SqlClient with the remaining connection string keys.
Imports System.Data.Common

Namespace Global.System.Data.OleDb

    Friend Class OleDbConnection
        Public Property ConnectionString As String
        Friend Inner As DbConnection

        Public Sub New()
        End Sub

        Public Sub New(ByVal connectionString As String)
            Me.ConnectionString = connectionString
        End Sub

        Public Sub Open()
            Dim b As New DbConnectionStringBuilder()
            b.ConnectionString = ConnectionString
            Dim provider As String = CStr(b("Provider"))
            b.Remove("Provider")
            If provider.StartsWith("Microsoft.Jet", StringComparison.OrdinalIgnoreCase) Then
                Dim s As New DbConnectionStringBuilder()
                s("Data Source") = CStr(b("Data Source")).Replace("\"c, IO.Path.DirectorySeparatorChar)
                s("FailIfMissing") = "True"
                Inner = New Global.Mono.Data.Sqlite.SqliteConnection(s.ConnectionString)
            Else
                Inner = New SqlClient.SqlConnection(b.ConnectionString)
            End If
            Inner.Open()
        End Sub

        Public Sub Close()
            If Inner IsNot Nothing Then Inner.Close()
        End Sub

        Public Sub Dispose()
            If Inner IsNot Nothing Then Inner.Dispose()
        End Sub
    End Class

    Friend Class OleDbCommand
        Private ReadOnly Sql As String
        Private ReadOnly Conn As OleDbConnection

        Public Sub New(ByVal cmdText As String, ByVal connection As OleDbConnection)
            Sql = cmdText
            Conn = connection
        End Sub

        Friend Function Create() As DbCommand
            Dim c As DbCommand = Conn.Inner.CreateCommand()
            c.CommandText = Sql
            Return c
        End Function

        Public Function ExecuteReader() As OleDbDataReader
            Return New OleDbDataReader(Create().ExecuteReader())
        End Function

        Public Sub Dispose()
        End Sub
    End Class

    Friend Class OleDbDataReader
        Private ReadOnly R As DbDataReader

        Friend Sub New(ByVal reader As DbDataReader)
            R = reader
        End Sub

        Public Function Read() As Boolean
            Return R.Read()
        End Function

        Default Public ReadOnly Property Item(ByVal name As String) As Object
            Get
                Return R(name)
            End Get
        End Property

        Public Sub Close()
            R.Close()
        End Sub
    End Class

    ' Fill(DataSet) and Dispose come from DbDataAdapter; the connection is open when it is made.
    Friend Class OleDbDataAdapter
        Inherits DbDataAdapter

        Public Sub New()
        End Sub

        Public Sub New(ByVal selectCommandText As String, ByVal selectConnection As OleDbConnection)
            SelectCommand = New OleDbCommand(selectCommandText, selectConnection).Create()
        End Sub
    End Class

End Namespace
