Namespace Business

    '
    ' The base record of Customer rows: its table holds only the key, ID0.
    '
    Public Class BaseCustomerRecord
        Inherits PrimaryKeyRecord

        Public Shared ReadOnly TableUtils As CustomerTable = CustomerTable.Instance

        Protected Sub New()
            MyBase.New(TableUtils)
        End Sub

    End Class

    Public Class CustomerTable
        Inherits PrimaryKeyTable

        Public Shared ReadOnly Instance As CustomerTable = New CustomerTable()

        Protected Sub New()
            TableInitializer.Initialize(Me, CustomerDefinition.GetXMLString(), "Customer", New CyveNia.Data.CustomerSqlTable())
        End Sub

    End Class

End Namespace
