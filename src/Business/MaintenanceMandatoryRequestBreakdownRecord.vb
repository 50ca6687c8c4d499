#Region "Imports statements"

Imports System

Imports BaseClasses
Imports BaseClasses.Data
Imports BaseClasses.Data.SqlProvider

Imports CyveNia.Business
Imports CyveNia.Data

#End Region


#Region "Class MaintenanceMandatoryRequestBreakdownRecord"

Namespace Business

    '
    ' This empty class extends the base record class and ensures that
    ' both the table object and the record object can be type safe
    ' (e.g. MaintenanceMandatoryRequestBreakdownTable.Instance and MaintenanceMandatoryRequestBreakdownRecord).
    '
    <SerializableAttribute()> _
    Public Class MaintenanceMandatoryRequestBreakdownRecord
        Inherits BaseMaintenanceMandatoryRequestBreakdownRecord

    End Class   ' End of MaintenanceMandatoryRequestBreakdownRecord

End Namespace   ' End of CyveNia.Business

#End Region
