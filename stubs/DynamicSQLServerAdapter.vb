' Stand-in for the BaseClasses library's SQL Server adapter: it runs SQL on SQLite through
' Mono.Data.Sqlite, on the connection string that the host's configuration names.

Namespace BaseClasses.Data.SqlProvider

    Public Class DynamicSQLServerAdapter

        Public Property ConnectionName As String

        Public ReadOnly Property AdapterMetaData As Object = "SQLite"

        Public Sub New()
        End Sub

        Public Sub New(ByVal connectionName As String)
            Me.ConnectionName = connectionName
        End Sub

        ''' <summary>
        ''' Runs sql with values bound to @p0, @p1, ... and returns its rows.
        ''' </summary>
        Public Function ExecuteQuery(ByVal sql As String, ByVal ParamArray values() As Object) As DataTable
            Return Run(sql, values,
                Function(command)
                    Dim rows As New DataTable()
                    Using reader As SqliteDataReader = command.ExecuteReader()
                        For i As Integer = 0 To reader.FieldCount - 1
                            rows.Columns.Add(reader.GetName(i), GetType(Object))
                        Next
                        While reader.Read()
                            Dim row(reader.FieldCount - 1) As Object
                            reader.GetValues(row)
                            rows.Rows.Add(row)
                        End While
                    End Using
                    Return rows
                End Function)
        End Function

        Public Function ExecuteNonQuery(ByVal sql As String, ByVal ParamArray values() As Object) As Integer
            Return Run(sql, values, Function(command) command.ExecuteNonQuery())
        End Function

        Public Function ExecuteScalar(ByVal sql As String, ByVal ParamArray values() As Object) As Object
            Return Run(sql, values, Function(command) command.ExecuteScalar())
        End Function

        Private Function Run(Of T)(ByVal sql As String, ByVal values() As Object, ByVal execute As Func(Of SqliteCommand, T)) As T
            Using connection As New SqliteConnection(ConfigurationManager.ConnectionStrings(ConnectionName).ConnectionString)
                connection.Open()
                Using command As SqliteCommand = connection.CreateCommand()
                    command.CommandText = sql
                    For i As Integer = 0 To values.Length - 1
                        command.Parameters.AddWithValue("@p" & i, If(values(i), DBNull.Value))
                    Next
                    Return execute(command)
                End Using
            End Using
        End Function

    End Class

End Namespace
