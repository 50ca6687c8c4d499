Namespace Business

    '
    ' Sets up a table the way BaseDepartmentTable.Initialize does: from its definition, with the
    ' App_Code class names of its table and record, and an adapter of its own.
    '
    Friend Module TableInitializer

        Friend Sub Initialize(ByVal table As PrimaryKeyTable, ByVal definitionXml As String,
                              ByVal name As String, ByVal adapter As DynamicSQLServerAdapter)
            Dim def As XmlTableDefinition = New XmlTableDefinition(definitionXml)

            table.TableDefinition = New TableDefinition()
            table.TableDefinition.TableClassName = System.Reflection.Assembly.CreateQualifiedName("App_Code", "CyveNia.Business." & name & "Table")

            def.InitializeTableDefinition(table.TableDefinition)
            table.ConnectionName = def.GetConnectionName()
            table.RecordClassName = System.Reflection.Assembly.CreateQualifiedName("App_Code", "CyveNia.Business." & name & "Record")
            table.ApplicationName = "App_Code"
            table.DataAdapter = adapter
            adapter.ConnectionName = table.ConnectionName
            table.TableDefinition.AdapterMetaData = adapter.AdapterMetaData
        End Sub

    End Module

End Namespace
