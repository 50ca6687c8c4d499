Namespace Business
''' <summary>
''' DepartmentNo is a string key that the caller supplies (columnIdentity N), so an insert sends all
''' three columns, and Explanations has the type Very Large String, which XmlTableDefinition reads
''' as a ClobColumn.
''' </summary>
Public Class DepartmentDefinition
''' <summary>
''' Column order fixes the ColumnList index that BaseDepartmentTable casts: DepartmentNo 0,
''' DepartmentName 1, Explanations 2.
''' </summary>
Private Shared _DefinitionString As String = "" & _
	"<XMLDefinition><ColumnDefinition><Column><columnName>DepartmentNo</columnName><columnType>String" & _
	"</columnType><columnPK>Y</columnPK><columnIdentity>N</columnIdentity></Column><Column><columnName>" & _
	"DepartmentName</columnName><columnType>String</columnType><columnPK>N</columnPK><columnIdentity>N" & _
	"</columnIdentity></Column><Column><columnName>Explanations</columnName><columnType>Very Large Stri" & _
	"ng</columnType><columnPK>N</columnPK><columnIdentity>N</columnIdentity></Column></ColumnDefinition" & _
	"><TableName>Department</TableName><ConnectionName>DatabaseDocument1</ConnectionName></XMLDefinition>"
''' <summary>
''' Every call returns the same shared string, and the table setup parses it each time a table is
''' built, so reordering its Column elements moves the ColumnList indexes.
''' </summary>
Public Shared Function GetXMLString() As String
	Return _DefinitionString
End Function
End Class
End Namespace
