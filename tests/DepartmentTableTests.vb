''' <summary>
''' Exercises DepartmentTable's Shared and instance methods against three rows: D1 Sales, D2 Repairs
''' and D3 Stores. The constructor adds these rows, and xUnit runs it again before each test. Names
''' turns records into their DepartmentName texts, and ByName builds a sort on that column, so most
''' asserts compare arrays of names in a set order.
''' </summary>
Public Class DepartmentTableTests
    Inherits TestDatabase

    Public Sub New()
        ' The D1 explanation holds a comma and quotes, and the export test expects this field to
        ' come back quoted, with its inner quotes doubled.
        DepartmentTable.Instance.NewRecord("D1", "Sales", "Sells, and ""ships""")
        DepartmentTable.Instance.NewRecord("D2", "Repairs", "Fixes")
        DepartmentTable.Instance.NewRecord("D3", "Stores", "Keeps")
    End Sub

    Private Shared Function Names(ByVal records() As DepartmentRecord) As String()
        Return Array.ConvertAll(records, Function(r) r.GetValue(DepartmentTable.Instance.DepartmentNameColumn).ToString())
    End Function

    Private Shared Function ByName(ByVal ascending As Boolean) As BaseClasses.Data.SqlBuilderSortOrder
        Dim order As New BaseClasses.Data.SqlBuilderSortOrder()
        order.Add(DepartmentTable.Instance.DepartmentNameColumn, ascending)
        Return order
    End Function

    <Fact>
    Public Sub NewRecordReturnsTheKeyThatGetRecordFinds()
        Dim id As KeyValue = DepartmentTable.Instance.NewRecord("D4", "Audit", "Checks")

        ' GetRecord accepts either the KeyValue that NewRecord returned or a plain DepartmentNo
        ' string, and it gives Nothing for a key that has no row.
        Dim byKey As DepartmentRecord = DepartmentTable.Instance.GetRecord(id, False)
        Assert.Equal("Audit", byKey.GetValue(DepartmentTable.Instance.DepartmentNameColumn).ToString())
        Assert.Equal("Checks", byKey.GetValue(DepartmentTable.Instance.ExplanationsColumn).ToString())
        Assert.Equal("Repairs", Names({DepartmentTable.Instance.GetRecord("D2", True)})(0))
        Assert.Null(DepartmentTable.Instance.GetRecord("D9", False))
    End Sub

    <Fact>
    Public Sub GetRecordsFiltersSortsAndPages()
        ' With a blank where text and no sort, the test expects the rows in the order they were
        ' added: Sales, Repairs, Stores.
        Assert.Equal({"Sales", "Repairs", "Stores"}, Names(DepartmentTable.GetRecords(" ")))
        Assert.Equal({"Stores", "Sales"}, Names(DepartmentTable.GetRecords("DepartmentNo <> 'D2'", ByName(False))))
        ' Page 1 of size 2 over the ascending names Repairs, Sales, Stores skips the first two,
        ' which leaves Stores.
        Assert.Equal({"Stores"}, Names(DepartmentTable.GetRecords(Nothing, ByName(True), 1, 2)))
        ' Counts come back as Long, and an empty where text counts all three rows.
        Assert.Equal(2L, DepartmentTable.GetRecordCount("DepartmentName LIKE 'S%'"))
        Assert.Equal(3L, DepartmentTable.GetRecordCount(""))
    End Sub

    <Fact>
    Public Sub GetRecordByWhereReturnsTheFirstMatchOrNothing()
        ' Descending order puts Stores before Sales, so Stores is the first match.
        Assert.Equal("Stores", Names({DepartmentTable.GetRecord("DepartmentName LIKE 'S%'", ByName(False))})(0))
        Assert.Equal("Sales", Names({DepartmentTable.GetRecord("DepartmentNo = 'D1'")})(0))
        Assert.Null(DepartmentTable.GetRecord("DepartmentNo = 'D9'"))
    End Sub

    <Fact>
    Public Sub GetDataTableHoldsTheSameRowsUnderTheColumnNames()
        ' D1 is filtered out, and the ascending sort by name puts Repairs (D2) before Stores (D3),
        ' both within page 0 of size 5.
        Dim table As DataTable = DepartmentTable.GetDataTable("DepartmentNo <> 'D1'", ByName(True), 0, 5)

        Assert.Equal({DepartmentTable.DepartmentNoName, DepartmentTable.DepartmentNameName, DepartmentTable.ExplanationsName},
                     table.Columns.Cast(Of DataColumn)().Select(Function(c) c.ColumnName).ToArray())
        Assert.Equal({"DepartmentNo", "DepartmentName", "Explanations"}, {DepartmentTable.DepartmentNoName, DepartmentTable.DepartmentNameName, DepartmentTable.ExplanationsName})
        Assert.Equal({"D2", "D3"}, table.Rows.Cast(Of DataRow)().Select(Function(r) CStr(r("DepartmentNo"))).ToArray())
        Assert.Equal(3, DepartmentTable.GetDataTable(Nothing).Rows.Count)
    End Sub

    <Fact>
    Public Sub DeleteRecordsDeletesTheMatchesAndNothingForABlankWhere()
        ' A where text of only spaces deletes nothing, as the count of three that follows shows.
        DepartmentTable.DeleteRecords("  ")
        Assert.Equal(3L, DepartmentTable.GetRecordCount(Nothing))

        ' Sales and Stores both start with S, so only Repairs remains.
        DepartmentTable.DeleteRecords("DepartmentName LIKE 'S%'")
        Assert.Equal({"Repairs"}, Names(DepartmentTable.GetRecords(Nothing)))
    End Sub

    <Fact>
    Public Sub ExportQuotesFieldsThatNeedIt()
        ' The header line comes first, and each line ends in CR LF.
        Assert.Equal("DepartmentNo,DepartmentName,Explanations" & vbCrLf & "D1,Sales,""Sells, and """"ships""""""" & vbCrLf,
                     DepartmentTable.Export("DepartmentNo = 'D1'"))
        ' One header line plus three rows makes four lines once the empty entry after the final CR
        ' LF is dropped.
        Assert.Equal(4, DepartmentTable.Export(Nothing).Split({vbCrLf}, StringSplitOptions.RemoveEmptyEntries).Length)
    End Sub

End Class
