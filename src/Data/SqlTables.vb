Namespace Data

'
' The adapters that the tables create, one for each table, like MaintenanceRequestTypeSqlTable.
'
Public Class DepartmentSqlTable
    Inherits DynamicSQLServerAdapter
End Class

Public Class ProductTreeSqlTable
    Inherits DynamicSQLServerAdapter
End Class

Public Class CustomerSqlTable
    Inherits DynamicSQLServerAdapter
End Class

Public Class MaintenanceMandatoryRequestBreakdownSqlTable
    Inherits DynamicSQLServerAdapter
End Class

End Namespace
