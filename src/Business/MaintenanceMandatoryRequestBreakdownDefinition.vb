Namespace Business
''' <summary>
''' Has the same shape as the Customer definition but names the MaintenanceMandatoryRequestBreakdown
''' table, and its only column is the identity key ID0, so an insert has no columns to send and uses
''' DEFAULT VALUES.
''' </summary>
Public Class MaintenanceMandatoryRequestBreakdownDefinition
''' <summary>
''' One column, ID0, the key that the database assigns.
''' </summary>
Private Shared _DefinitionString As String = "" & _
	"<XMLDefinition><ColumnDefinition><Column><columnName>ID0</columnName><columnType>Number</columnT" & _
	"ype><columnPK>Y</columnPK><columnIdentity>Y</columnIdentity></Column></ColumnDefinition><TableNa" & _
	"me>MaintenanceMandatoryRequestBreakdown</TableName><ConnectionName>DatabaseDocument1</Connection" & _
	"Name></XMLDefinition>"
Public Shared Function GetXMLString() As String
	Return _DefinitionString
End Function
End Class
End Namespace
