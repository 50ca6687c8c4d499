Namespace Business

    '
    ' The base record of MaintenanceMandatoryRequestBreakdown rows: its table holds only the key, ID0.
    '
    Public Class BaseMaintenanceMandatoryRequestBreakdownRecord
        Inherits PrimaryKeyRecord

        ''' <summary>
        ''' Every record of this kind points at the one shared table object, which is built once
        ''' when the table class is first used.
        ''' </summary>
        Public Shared ReadOnly TableUtils As MaintenanceMandatoryRequestBreakdownTable = MaintenanceMandatoryRequestBreakdownTable.Instance

        Protected Sub New()
            MyBase.New(TableUtils)
        End Sub

    End Class

    Public Class MaintenanceMandatoryRequestBreakdownTable
        Inherits PrimaryKeyTable

        Public Shared ReadOnly Instance As MaintenanceMandatoryRequestBreakdownTable = New MaintenanceMandatoryRequestBreakdownTable()

        Protected Sub New()
            ' The name given here forms the App_Code class names
            ' CyveNia.Business.MaintenanceMandatoryRequestBreakdownTable and
            ' CyveNia.Business.MaintenanceMandatoryRequestBreakdownRecord, and the new adapter
            ' takes this table's connection name.
            TableInitializer.Initialize(Me, MaintenanceMandatoryRequestBreakdownDefinition.GetXMLString(), "MaintenanceMandatoryRequestBreakdown", New CyveNia.Data.MaintenanceMandatoryRequestBreakdownSqlTable())
        End Sub

    End Class

End Namespace
