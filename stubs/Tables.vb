' Stand-in for the BaseClasses library's tables: each call builds its SQL from the table's
' definition and runs it through the table's adapter, with values as parameters.

Namespace BaseClasses.Data

    ''' <summary>
    ''' A caller's where text, used as written.
    ''' </summary>
    Public Class SqlFilter

        Public ReadOnly Property Where As String

        Public Sub New(ByVal where As String)
            Me.Where = where
        End Sub

    End Class

    Public Class SqlBuilderSortOrder

        Private ReadOnly _terms As New List(Of String)()

        Public Sub Add(ByVal column As BaseColumn, ByVal ascending As Boolean)
            _terms.Add("[" & column.UniqueName & "]" & If(ascending, " ASC", " DESC"))
        End Sub

        Public Overrides Function ToString() As String
            Return String.Join(", ", _terms)
        End Function

    End Class

    Public Class BaseTable

        Public Const MIN_PAGE_NUMBER As Integer = 0
        Public Const MIN_BATCH_SIZE As Integer = 1
        Public Const MAX_BATCH_SIZE As Integer = Integer.MaxValue

        Public Property TableDefinition As TableDefinition
        Public Property ConnectionName As String
        Public Property RecordClassName As String
        Public Property ApplicationName As String
        Public Property DataAdapter As DynamicSQLServerAdapter

        Public Function CreateRecord() As BaseRecord
            Return CType(Activator.CreateInstance(Type.GetType(RecordClassName, True)), BaseRecord)
        End Function

        ''' <summary>
        ''' Page pageIndex (0 is the first) of pageSize records; a filter of Nothing matches every row.
        ''' </summary>
        Public Function GetRecordList(ByVal filter As SqlFilter, ByVal orderBy As SqlBuilderSortOrder,
                                      ByVal pageIndex As Integer, ByVal pageSize As Integer) As ArrayList
            Dim sql As String = "SELECT * FROM " & FromWhere(filter)
            If orderBy IsNot Nothing Then sql &= " ORDER BY " & orderBy.ToString()
            Return ReadRecords(sql & " LIMIT @p0 OFFSET @p1", pageSize, CLng(pageIndex) * pageSize)
        End Function

        Public Function GetRecordListCount(ByVal filter As SqlFilter, ByVal orderBy As SqlBuilderSortOrder) As Integer
            Return CInt(DataAdapter.ExecuteScalar("SELECT COUNT(*) FROM " & FromWhere(filter)))
        End Function

        Public Function CreateDataTable(ByVal records() As BaseRecord, ByVal columns() As BaseColumn) As DataTable
            If columns Is Nothing Then columns = TableDefinition.ColumnList.ToArray()
            Dim table As New DataTable(TableDefinition.TableName)
            For Each column As BaseColumn In columns
                table.Columns.Add(column.UniqueName, GetType(Object))
            Next
            For Each record As BaseRecord In records
                table.Rows.Add(columns.Select(Function(c) If(record.GetValue(c).Value, DBNull.Value)).ToArray())
            Next
            Return table
        End Function

        Public Sub DeleteRecordList(ByVal filter As SqlFilter)
            DataAdapter.ExecuteNonQuery("DELETE FROM " & FromWhere(filter))
        End Sub

        ''' <summary>
        ''' The matching rows as CSV lines, after a line of column names.
        ''' </summary>
        Public Function ExportRecordData(ByVal filter As SqlFilter) As String
            Dim columns As List(Of BaseColumn) = TableDefinition.ColumnList
            Dim csv As String = CsvLine(columns.Select(Function(c) c.UniqueName))
            For Each record As BaseRecord In GetRecordList(filter, Nothing, MIN_PAGE_NUMBER, MAX_BATCH_SIZE)
                csv &= CsvLine(columns.Select(Function(c) record.GetValue(c).ToString()))
            Next
            Return csv
        End Function

        Private Shared Function CsvLine(ByVal fields As IEnumerable(Of String)) As String
            Return String.Join(",", fields.Select(
                Function(f) If(f.IndexOfAny({","c, """"c, ControlChars.Cr, ControlChars.Lf}) < 0, f, """" & f.Replace("""", """""") & """"))) & vbCrLf
        End Function

        Protected Function FromWhere(ByVal filter As SqlFilter) As String
            Return "[" & TableDefinition.TableName & "]" & If(filter Is Nothing, "", " WHERE " & filter.Where)
        End Function

        Protected Function ReadRecords(ByVal sql As String, ByVal ParamArray values() As Object) As ArrayList
            Dim records As New ArrayList()
            For Each row As DataRow In DataAdapter.ExecuteQuery(sql, values).Rows
                Dim record As BaseRecord = CreateRecord()
                For Each column As BaseColumn In TableDefinition.ColumnList
                    record.SetValue(New ColumnValue(row(column.UniqueName)), column)
                Next
                records.Add(record)
            Next
            Return records
        End Function

    End Class

    Public Class PrimaryKeyTable
        Inherits BaseTable

        Public Function GetRecordData(ByVal id As String, ByVal bMutable As Boolean) As BaseRecord
            Return GetRecordData(New KeyValue(id), bMutable)
        End Function

        Public Function GetRecordData(ByVal id As KeyValue, ByVal bMutable As Boolean) As BaseRecord
            Dim match As IEnumerable(Of String) = KeyColumns().Select(Function(c, i) "[" & c.UniqueName & "] = @p" & i)
            Dim records As ArrayList = ReadRecords("SELECT * FROM " & FromWhere(New SqlFilter(String.Join(" AND ", match))), id.Values)
            Return If(records.Count = 0, Nothing, CType(records(0), BaseRecord))
        End Function

        Friend Function KeyColumns() As IEnumerable(Of BaseColumn)
            Return TableDefinition.ColumnList.Where(Function(c) c.IsPrimaryKey)
        End Function

        ''' <summary>
        ''' Inserts every column but the identity ones and returns the new row's id.
        ''' </summary>
        Friend Function InsertRecord(ByVal record As BaseRecord) As Object
            Dim columns As BaseColumn() = TableDefinition.ColumnList.Where(Function(c) Not c.IsIdentity).ToArray()
            Dim values As String = " DEFAULT VALUES"
            If columns.Length > 0 Then
                values = " (" & String.Join(", ", columns.Select(Function(c) "[" & c.UniqueName & "]")) &
                    ") VALUES (" & String.Join(", ", columns.Select(Function(c, i) "@p" & i)) & ")"
            End If
            Return DataAdapter.ExecuteScalar("INSERT INTO [" & TableDefinition.TableName & "]" & values & "; SELECT last_insert_rowid()",
                columns.Select(Function(c) record.GetValue(c).Value).ToArray())
        End Function

    End Class

End Namespace
