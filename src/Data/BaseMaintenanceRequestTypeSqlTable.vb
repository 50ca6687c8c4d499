#Region "Imports statements"

Imports System
Imports System.Data.SqlClient

Imports BaseClasses
Imports BaseClasses.Data
Imports BaseClasses.Data.SqlProvider

Imports CyveNia.Business
Imports CyveNia.Data

#End Region

Namespace Data


'
' This class is used to create and run parameterized Sql queries against the 
' database. It is particularly useful for running SQL queries that cannot
' be created by the Table.GetRecords(...) methods because the Where, OrderBy
' or Selected columns clauses are too complicated.
'
Public Class BaseMaintenanceRequestTypeSqlTable
    Inherits DynamicSQLServerAdapter

    ''' <summary>
    ''' Leaves the connection name to the base adapter. A table class can assign ConnectionName
    ''' after construction, as the department table does with its own adapter.
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Binds the adapter to a named connection from the start.
    ''' </summary>
    Public Sub New(ByVal connectionName As String)
        MyBase.New(connectionName)
    End Sub

End Class

#Region "Class MaintenanceRequestTypeSqlTable"

'
' This empty class extends the base sql table class.
'
Public Class MaintenanceRequestTypeSqlTable
    Inherits BaseMaintenanceRequestTypeSqlTable

End Class

#End Region

End Namespace
