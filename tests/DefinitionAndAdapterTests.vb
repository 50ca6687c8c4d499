''' <summary>
''' Checks that a definition string parses into typed columns with their key flags, table name and
''' connection name, and that an adapter subclass runs a query with a bound parameter.
''' </summary>
Public Class DefinitionAndAdapterTests
    Inherits TestDatabase

    <Fact>
    Public Sub EquipmentTypeDefinitionParsesIntoItsColumns()
        Dim definition As New XmlTableDefinition(EquipmentTypeDefinition.GetXMLString())
        Dim table As New TableDefinition()
        definition.InitializeTableDefinition(table)

        ' The column order follows the order of the Column elements in the definition, which the
        ' casts by index depend on.
        Assert.Equal({"TypeCode", "TypeName", "Notes"}, table.ColumnList.Select(Function(c) c.UniqueName).ToArray())
        Assert.IsType(Of StringColumn)(table.ColumnList(0))
        Assert.True(table.ColumnList(0).IsPrimaryKey)
        Assert.IsType(Of StringColumn)(table.ColumnList(1))
        Assert.False(table.ColumnList(1).IsPrimaryKey)
        Assert.IsType(Of ClobColumn)(table.ColumnList(2))
        Assert.Equal("EquipmentType", table.TableName)
        Assert.Equal("DatabaseDocument1", definition.GetConnectionName())
    End Sub

    <Fact>
    Public Sub MaintenanceRequestTypeSqlTableRunsAParameterizedQuery()
        ' Rows are added through DepartmentTable but read through another adapter class, and both
        ' reach the same database because both use the DatabaseDocument1 connection.
        DepartmentTable.Instance.NewRecord("D1", "Sales", "")
        DepartmentTable.Instance.NewRecord("D2", "Repairs", "")
        Dim adapter As New CyveNia.Data.MaintenanceRequestTypeSqlTable() With {.ConnectionName = "DatabaseDocument1"}

        ' "D2" is bound to @p0, so only the Repairs row matches and Single succeeds.
        Dim rows As DataTable = adapter.ExecuteQuery("SELECT DepartmentName FROM Department WHERE DepartmentNo = @p0", "D2")

        Assert.Equal("Repairs", rows.Rows.Cast(Of DataRow)().Single()(0))
    End Sub

End Class
