Namespace Business

    '
    ' This empty class extends the base table class; its Instance serves every Shared method of
    ' BaseDepartmentTable.
    '
    Public Class DepartmentTable
        Inherits BaseDepartmentTable

        Public Shared ReadOnly Instance As DepartmentTable = New DepartmentTable()

    End Class

    '
    ' The record of a Department row, created by the table from its RecordClassName.
    '
    Public Class DepartmentRecord
        Inherits PrimaryKeyRecord

        Public Sub New()
            MyBase.New(DepartmentTable.Instance)
        End Sub

    End Class

End Namespace
