' Stand-in for the BaseClasses library's records: a record keeps its values by column, and a
' primary key record is saved and found through its table.

Namespace BaseClasses.Data

    ''' <summary>
    ''' A stored or set value; Nothing stands for NULL.
    ''' </summary>
    Public Class ColumnValue

        Public ReadOnly Property Value As Object

        Public Sub New(ByVal value As Object)
            If Not IsDBNull(value) Then Me.Value = value
        End Sub

        Public Overrides Function ToString() As String
            Return Convert.ToString(Value, CultureInfo.InvariantCulture)
        End Function

        Public Function ToInt32() As Integer
            Return Convert.ToInt32(Value, CultureInfo.InvariantCulture)
        End Function

        Public Function ToDateTime() As DateTime
            Return Convert.ToDateTime(Value, CultureInfo.InvariantCulture)
        End Function

    End Class

    ''' <summary>
    ''' The values of a record's key columns, in column order.
    ''' </summary>
    Public Class KeyValue

        Public ReadOnly Property Values As Object()

        Public Sub New(ByVal ParamArray values() As Object)
            Me.Values = values
        End Sub

    End Class

    Public Class BaseRecord

        Private ReadOnly _values As New Dictionary(Of String, ColumnValue)()

        Public Function GetValue(ByVal column As BaseColumn) As ColumnValue
            Dim value As ColumnValue = Nothing
            Return If(_values.TryGetValue(column.UniqueName, value), value, New ColumnValue(Nothing))
        End Function

        Public Sub SetValue(ByVal value As ColumnValue, ByVal column As BaseColumn)
            _values(column.UniqueName) = value
        End Sub

        Protected Sub CopyValues(ByVal record As BaseRecord)
            For Each pair As KeyValuePair(Of String, ColumnValue) In record._values
                _values(pair.Key) = pair.Value
            Next
        End Sub

    End Class

    Public Interface IPrimaryKeyRecord
        Sub SetString(ByVal value As String, ByVal column As BaseColumn)
        Sub Create()
        Function GetID() As KeyValue
    End Interface

    Public Class PrimaryKeyRecord
        Inherits BaseRecord
        Implements IPrimaryKeyRecord

        Private ReadOnly _table As PrimaryKeyTable

        Public Sub New(ByVal table As PrimaryKeyTable)
            _table = table
        End Sub

        Public Sub New(ByVal record As PrimaryKeyRecord, ByVal table As PrimaryKeyTable)
            _table = table
            CopyValues(record)
        End Sub

        Public Sub SetString(ByVal value As String, ByVal column As BaseColumn) Implements IPrimaryKeyRecord.SetString
            SetValue(New ColumnValue(value), column)
        End Sub

        ''' <summary>
        ''' Inserts the record and takes the value that the database gave its identity column.
        ''' </summary>
        Public Sub Create() Implements IPrimaryKeyRecord.Create
            Dim rowId As Object = _table.InsertRecord(Me)
            For Each column As BaseColumn In _table.TableDefinition.ColumnList.Where(Function(c) c.IsIdentity)
                SetValue(New ColumnValue(rowId), column)
            Next
        End Sub

        Public Function GetID() As KeyValue Implements IPrimaryKeyRecord.GetID
            Return New KeyValue(_table.KeyColumns().Select(Function(c) GetValue(c).Value).ToArray())
        End Function

    End Class

End Namespace
