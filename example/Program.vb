'
' The host's part: makes the database from the schema when its file is missing, adds the
' department given as number, name and explanations, and prints every department as CSV.
'
Module Program

    Sub Main(ByVal args() As String)
        Dim connection As New DbConnectionStringBuilder()
        connection.ConnectionString = ConfigurationManager.ConnectionStrings("DatabaseDocument1").ConnectionString
        If Not File.Exists(CStr(connection("Data Source"))) Then
            Dim adapter As New DynamicSQLServerAdapter("DatabaseDocument1")
            adapter.ExecuteNonQuery(File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Schema.sql")))
        End If

        DepartmentTable.Instance.NewRecord(args(0), args(1), args(2))
        Console.Write(DepartmentTable.Export(Nothing))
    End Sub

End Module
