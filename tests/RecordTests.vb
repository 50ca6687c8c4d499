''' <summary>
''' Checks that ProductTree, Customer and breakdown records survive a create-and-read-back round
''' trip through a database that TestDatabase rebuilds from the schema before each test. The Saved
''' helper inserts a record and then fetches it again by its ID, so assertions compare what was set
''' with what the table returns. Because each test starts from an empty file, the expected keys
''' count from 1 within that test alone.
''' </summary>
Public Class RecordTests
    Inherits TestDatabase

    ''' <summary>
    ''' Create runs before GetID so that the lookup uses the key of the row just inserted.
    ''' </summary>
    Private Shared Function Saved(ByVal record As ProductTreeRecord) As ProductTreeRecord
        record.Create()
        Return CType(ProductTreeTable.Instance.GetRecordData(record.GetID(), False), ProductTreeRecord)
    End Function

    <Fact>
    Public Sub ProductTreeRecordReadsBackWhatWasSet()
        Dim record As New ProductTreeRecord()
        record.PARENT_ID = 7
        record.Category = "Pumps"
        record.SetOwnerFieldValue("Ann")
        record.Created = New Date(2024, 3, 5, 10, 20, 30)
        record.SetNoteFieldValue(New ColumnValue("first"))

        Dim back As ProductTreeRecord = Saved(record)

        Assert.Equal(record.ID0, back.ID0)
        Assert.Equal(back.ID0, back.GetID0FieldValue())
        ' The first ProductTree row in a fresh database is expected to get key 1.
        Assert.Equal(1, back.GetID0Value().ToInt32())
        Assert.Equal(7, back.GetPARENT_IDFieldValue())
        Assert.Equal("Pumps", back.GetCategoryValue().ToString())
        Assert.Equal("Ann", back.Owner)
        Assert.Equal(New Date(2024, 3, 5, 10, 20, 30), back.GetCreatedFieldValue())
        Assert.Equal("first", back.Note)

        ' Double, Decimal and Long arguments to the same setter are each expected to be stored as
        ' the integer PARENT_ID.
        Dim doubled As New ProductTreeRecord()
        doubled.SetPARENT_IDFieldValue(2.0R)
        Assert.Equal(2, Saved(doubled).PARENT_ID)
        Dim decimalled As New ProductTreeRecord()
        decimalled.SetPARENT_IDFieldValue(3D)
        Assert.Equal(3, Saved(decimalled).PARENT_ID)
        Dim longed As New ProductTreeRecord()
        longed.SetPARENT_IDFieldValue(4L)
        Dim fourth As ProductTreeRecord = Saved(longed)
        ' This is the fourth row inserted in this test, so its key and its parent are both 4.
        Assert.Equal({4, 4}, {fourth.ID0, fourth.PARENT_ID})
    End Sub

    <Fact>
    Public Sub ProductTreeTextTurnsIntoIntegerAndDate()
        Dim record As New ProductTreeRecord()
        record.SetPARENT_IDFieldValue("12")
        record.SetCreatedFieldValue("2024-03-05 10:20:30")
        ' The text is already converted to 12 before saving, not only on read-back.
        Assert.Equal(12, record.PARENT_ID)

        Dim back As ProductTreeRecord = Saved(record)

        Assert.Equal(12, back.GetPARENT_IDValue().ToInt32())
        Assert.Equal(New Date(2024, 3, 5, 10, 20, 30), back.Created)
        ' Owner was never set, yet it reads back as an empty string.
        Assert.Equal("", back.GetOwnerFieldValue())
    End Sub

    <Fact>
    Public Sub CustomerAndBreakdownRecordsGetTheirKeysFromTheDatabase()
        Dim customer As New CustomerRecord()
        customer.Create()
        customer = New CustomerRecord()
        customer.Create()
        Dim breakdown As New MaintenanceMandatoryRequestBreakdownRecord()
        breakdown.Create()

        ' Two customers were created, so the second one's first key value is expected to be 2 as a
        ' Long.
        Assert.Equal(2L, customer.GetID().Values(0))
        Assert.IsType(Of CustomerRecord)(CustomerTable.Instance.GetRecordData(customer.GetID(), False))
        Assert.IsType(Of MaintenanceMandatoryRequestBreakdownRecord)(MaintenanceMandatoryRequestBreakdownTable.Instance.GetRecordData(breakdown.GetID(), False))
    End Sub

End Class
