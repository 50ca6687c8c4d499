' Exposes the columns of the product tree table as typed getters and setters on a record. Every
' accessor reads or writes through the column objects of ProductTreeTable.Instance, held in the
' shared TableUtils field. Each column has a ...Value getter that returns the raw ColumnValue and
' a ...FieldValue getter that converts it. Matching properties wrap the same calls. ID0 can be
' read but has no setter in this class. An empty ProductTreeRecord subclass gives callers the
' concrete type.
#Region "Imports statements"

Imports System
Imports System.Data

Imports BaseClasses
Imports BaseClasses.Data
Imports BaseClasses.Data.SqlProvider

Imports CyveNia.Business
Imports CyveNia.Data

#End Region


'
' This object is the base record object that may be used as a strongly typed record object 
' for rows of data in the underlying database table.
'
' This file contains the definition of the BaseProductTreeRecord which implements
' the base record functionality for ProductTreeRecord and
' exposes properties for the columns in the ProductTree  database table.
'
Namespace Business

    Public Class BaseProductTreeRecord
        Inherits PrimaryKeyRecord

        ''' <summary>
        ''' Shared by every instance. All accessors take their column objects from it, and both
        ''' constructors hand it to the base class.
        ''' </summary>
        Public Shared ReadOnly TableUtils As ProductTreeTable = ProductTreeTable.Instance

        Protected Sub New()
            MyBase.New(TableUtils)
        End Sub

        ''' <summary>
        ''' Builds this record from an existing PrimaryKeyRecord while keeping it bound to the
        ''' product tree table.
        ''' </summary>
        Protected Sub New(ByVal record As PrimaryKeyRecord)
            MyBase.New(record, TableUtils)
        End Sub


#Region "Convenience methods to get/set values of fields "

#Region "ID0"

        ''' <summary>
        ''' ID0 gets only getters here, so this class never writes it.
        ''' </summary>
        Public Function GetID0Value() As ColumnValue
            Return Me.GetValue(TableUtils.ID0Column)
        End Function

        Public Function GetID0FieldValue() As Integer
            Return Me.GetValue(TableUtils.ID0Column).ToInt32()
        End Function


#End Region

#Region "PARENT_ID"

        Public Function GetPARENT_IDValue() As ColumnValue
            Return Me.GetValue(TableUtils.PARENT_IDColumn)
        End Function

        Public Function GetPARENT_IDFieldValue() As Integer
            Return Me.GetValue(TableUtils.PARENT_IDColumn).ToInt32()
        End Function

        ''' <summary>
        ''' PARENT_ID accepts several input types. A ColumnValue is stored as given, a String goes
        ''' through SetString so the column converts it, and Double, Decimal and Long values are
        ''' wrapped in a new ColumnValue.
        ''' </summary>
        Public Sub SetPARENT_IDFieldValue(ByVal val As ColumnValue)
            Me.SetValue(val, TableUtils.PARENT_IDColumn)
        End Sub

        Public Sub SetPARENT_IDFieldValue(ByVal val As String)
            Me.SetString(val, TableUtils.PARENT_IDColumn)
        End Sub

        Public Sub SetPARENT_IDFieldValue(ByVal val As Double)
            Me.SetValue(New ColumnValue(val), TableUtils.PARENT_IDColumn)
        End Sub

        Public Sub SetPARENT_IDFieldValue(ByVal val As Decimal)
            Me.SetValue(New ColumnValue(val), TableUtils.PARENT_IDColumn)
        End Sub

        Public Sub SetPARENT_IDFieldValue(ByVal val As Long)
            Me.SetValue(New ColumnValue(val), TableUtils.PARENT_IDColumn)
        End Sub

#End Region

#Region "Category"

        Public Function GetCategoryValue() As ColumnValue
            Return Me.GetValue(TableUtils.CategoryColumn)
        End Function

        Public Function GetCategoryFieldValue() As String
            Return Me.GetValue(TableUtils.CategoryColumn).ToString()
        End Function

        Public Sub SetCategoryFieldValue(ByVal val As ColumnValue)
            Me.SetValue(val, TableUtils.CategoryColumn)
        End Sub

        ''' <summary>
        ''' Unlike the String setters for PARENT_ID and Created, this one wraps the text directly in
        ''' a ColumnValue instead of calling SetString.
        ''' </summary>
        Public Sub SetCategoryFieldValue(ByVal val As String)
            Me.SetValue(New ColumnValue(val), TableUtils.CategoryColumn)
        End Sub

#End Region

#Region "Owner"

        Public Function GetOwnerValue() As ColumnValue
            Return Me.GetValue(TableUtils.OwnerColumn)
        End Function

        Public Function GetOwnerFieldValue() As String
            Return Me.GetValue(TableUtils.OwnerColumn).ToString()
        End Function

        Public Sub SetOwnerFieldValue(ByVal val As ColumnValue)
            Me.SetValue(val, TableUtils.OwnerColumn)
        End Sub

        Public Sub SetOwnerFieldValue(ByVal val As String)
            Me.SetValue(New ColumnValue(val), TableUtils.OwnerColumn)
        End Sub

#End Region

#Region "Created"

        Public Function GetCreatedValue() As ColumnValue
            Return Me.GetValue(TableUtils.CreatedColumn)
        End Function

        Public Function GetCreatedFieldValue() As Date
            Return Me.GetValue(TableUtils.CreatedColumn).ToDateTime()
        End Function

        Public Sub SetCreatedFieldValue(ByVal val As ColumnValue)
            Me.SetValue(val, TableUtils.CreatedColumn)
        End Sub

        ''' <summary>
        ''' The string is passed to SetString, so converting it to a date is left to the column.
        ''' </summary>
        Public Sub SetCreatedFieldValue(ByVal val As String)
            Me.SetString(val, TableUtils.CreatedColumn)
        End Sub

        Public Sub SetCreatedFieldValue(ByVal val As Date)
            Me.SetValue(New ColumnValue(val), TableUtils.CreatedColumn)
        End Sub

#End Region

#Region "Note"

        Public Function GetNoteValue() As ColumnValue
            Return Me.GetValue(TableUtils.NoteColumn)
        End Function

        Public Function GetNoteFieldValue() As String
            Return Me.GetValue(TableUtils.NoteColumn).ToString()
        End Function

        Public Sub SetNoteFieldValue(ByVal val As ColumnValue)
            Me.SetValue(val, TableUtils.NoteColumn)
        End Sub

        Public Sub SetNoteFieldValue(ByVal val As String)
            Me.SetValue(New ColumnValue(val), TableUtils.NoteColumn)
        End Sub

#End Region

#End Region

#Region "Convenience methods to get field names"

        ''' <summary>
        ''' These properties mirror the FieldValue getters. ID0 is read-only, matching the absence
        ''' of an ID0 setter above.
        ''' </summary>
        Public ReadOnly Property ID0 As Integer
            Get
                Return Me.GetValue(TableUtils.ID0Column).ToInt32()
            End Get
        End Property

        Public Property PARENT_ID As Integer
            Get
                Return Me.GetValue(TableUtils.PARENT_IDColumn).ToInt32()
            End Get
            Set(ByVal val As Integer)
                ' The Integer is wrapped in a ColumnValue, the same path the numeric
                ' SetPARENT_IDFieldValue overloads take.
                Me.SetValue(New ColumnValue(val), TableUtils.PARENT_IDColumn)
            End Set
        End Property

        Public Property Category As String
            Get
                Return Me.GetValue(TableUtils.CategoryColumn).ToString()
            End Get
            Set(ByVal val As String)
                Me.SetValue(New ColumnValue(val), TableUtils.CategoryColumn)
            End Set
        End Property

        Public Property Owner As String
            Get
                Return Me.GetValue(TableUtils.OwnerColumn).ToString()
            End Get
            Set(ByVal val As String)
                Me.SetValue(New ColumnValue(val), TableUtils.OwnerColumn)
            End Set
        End Property

        Public Property Created As Date
            Get
                Return Me.GetValue(TableUtils.CreatedColumn).ToDateTime()
            End Get
            Set(ByVal val As Date)
                ' A Date is stored directly, avoiding the string conversion done by
                ' SetCreatedFieldValue(String).
                Me.SetValue(New ColumnValue(val), TableUtils.CreatedColumn)
            End Set
        End Property

        Public Property Note As String
            Get
                Return Me.GetValue(TableUtils.NoteColumn).ToString()
            End Get
            Set(ByVal val As String)
                Me.SetValue(New ColumnValue(val), TableUtils.NoteColumn)
            End Set
        End Property

#End Region

    End Class   ' End of BaseProductTreeRecord

End Namespace   ' End of CyveNia.Business

#Region "Class ProductTreeRecord"

Namespace Business

    '
    ' This empty class extends the base record class and ensures that
    ' both the table object and the record object can be type safe
    ' (e.g. ProductTreeTable.Instance and ProductTreeRecord).
    '
    <SerializableAttribute()> _
    Public Class ProductTreeRecord
        Inherits BaseProductTreeRecord

    End Class   ' End of ProductTreeRecord

End Namespace   ' End of CyveNia.Business

#End Region
