<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

'
' Each test starts on a new database file made from the schema, as the host makes it.
'
Public MustInherit Class TestDatabase

    Protected Sub New()
        File.Delete("cyvenia-tests.db")
        Dim adapter As New DynamicSQLServerAdapter("DatabaseDocument1")
        adapter.ExecuteNonQuery(File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Schema.sql")))
    End Sub

End Class
