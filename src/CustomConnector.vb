Imports System.Configuration
Imports MySqlConnector

Namespace Global.TELSAREX.NetworkConnections
    ''' <summary>
    ''' The program's database connector: one MariaDB connection and one statement, whose
    ''' parameters stay until ClearParameters. Server and login come from the settings file.
    ''' </summary>
    Public Class CustomConnector
        Private ReadOnly connection As MySqlConnection
        Private ReadOnly command As New MySqlCommand

        Public Sub New(database As String, useSsl As Boolean, pooling As Boolean)
            Dim settings As New MySqlConnectionStringBuilder(ConfigurationManager.ConnectionStrings("Database").ConnectionString) With {
                .Database = database,
                .SslMode = If(useSsl, MySqlSslMode.Required, MySqlSslMode.None),
                .Pooling = pooling
            }
            connection = New MySqlConnection(settings.ConnectionString)
            command.Connection = connection
        End Sub

        Public Sub Open()
            connection.Open()
        End Sub

        Public Sub Query(sql As String)
            command.CommandText = sql
        End Sub

        Public Sub AddParameter(name As String, value As Object)
            command.Parameters.AddWithValue(name, value)
        End Sub

        Public Sub ClearParameters()
            command.Parameters.Clear()
        End Sub

        Public Function GetTable() As DataTable
            Dim table As New DataTable
            Using reader = command.ExecuteReader()
                table.Load(reader)
            End Using
            Return table
        End Function

        Public Function ExecuteNonQuery() As Integer
            Return command.ExecuteNonQuery()
        End Function

        Public ReadOnly Property LastInsertedID As Long
            Get
                Return command.LastInsertedId
            End Get
        End Property

        Public Sub Close()
            connection.Close()
        End Sub
    End Class
End Namespace
