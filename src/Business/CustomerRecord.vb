' Provides callers a concrete, serializable customer record type built on BaseCustomerRecord.
#Region "Imports statements"

Imports System

Imports BaseClasses
Imports BaseClasses.Data

Imports CyveNia.Data

#End Region


Namespace Business


    <SerializableAttribute()> _
    Public Class CustomerRecord
        Inherits BaseCustomerRecord

    End Class

End Namespace
