Namespace Business
Public Class CustomerDefinition
''' <summary>
''' One column, ID0, the key that the database assigns.
''' </summary>
Private Shared _DefinitionString As String = "" & _
	"<XMLDefinition><ColumnDefinition><Column><columnName>ID0</columnName><columnType>Number</columnT" & _
	"ype><columnPK>Y</columnPK><columnIdentity>Y</columnIdentity></Column></ColumnDefinition><TableNa" & _
	"me>Customer</TableName><ConnectionName>DatabaseDocument1</ConnectionName></XMLDefinition>"
Public Shared Function GetXMLString() As String
	Return _DefinitionString
End Function
End Class
End Namespace
