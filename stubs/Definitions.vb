' Stand-in for the BaseClasses library's table definitions: it reads the columns, the table name
' and the connection name from a table's definition XML.

Namespace BaseClasses.Data

    Public Class BaseColumn
        Public Property UniqueName As String
        Public Property IsPrimaryKey As Boolean
        Public Property IsIdentity As Boolean
    End Class

    Public Class StringColumn
        Inherits BaseColumn
    End Class

    Public Class ClobColumn
        Inherits BaseColumn
    End Class

    Public Class NumberColumn
        Inherits BaseColumn
    End Class

    Public Class DateColumn
        Inherits BaseColumn
    End Class

    Public Class TableDefinition
        Public Property TableClassName As String
        Public Property TableName As String
        Public Property AdapterMetaData As Object
        Public ReadOnly Property ColumnList As New List(Of BaseColumn)()
    End Class

    Public Class XmlTableDefinition

        Private ReadOnly _definition As New XmlDocument()

        Public Sub New(ByVal xml As String)
            _definition.LoadXml(xml)
        End Sub

        ''' <summary>
        ''' Adds a column for each Column element, in document order, and sets the table name.
        ''' </summary>
        Public Sub InitializeTableDefinition(ByVal definition As TableDefinition)
            definition.TableName = _definition.SelectSingleNode("//TableName").InnerText
            For Each node As XmlNode In _definition.SelectNodes("//Column")
                Dim column As BaseColumn
                Select Case node("columnType").InnerText
                    Case "String" : column = New StringColumn()
                    Case "Very Large String" : column = New ClobColumn()
                    Case "Number" : column = New NumberColumn()
                    Case "Date" : column = New DateColumn()
                    Case Else : Throw New NotSupportedException("Column type " & node("columnType").InnerText)
                End Select
                column.UniqueName = node("columnName").InnerText
                column.IsPrimaryKey = node("columnPK").InnerText = "Y"
                column.IsIdentity = node("columnIdentity").InnerText = "Y"
                definition.ColumnList.Add(column)
            Next
        End Sub

        Public Function GetConnectionName() As String
            Return _definition.SelectSingleNode("//ConnectionName").InnerText
        End Function

    End Class

End Namespace
