Namespace Business
Public Class ProductTreeDefinition
''' <summary>
''' Column order fixes the ColumnList index that ProductTreeTable casts: ID0 0, PARENT_ID 1,
''' Category 2, Owner 3, Created 4, Note 5.
''' </summary>
Private Shared _DefinitionString As String = "" & _
	"<XMLDefinition><ColumnDefinition><Column><columnName>ID0</columnName><columnType>Number</columnT" & _
	"ype><columnPK>Y</columnPK><columnIdentity>Y</columnIdentity></Column><Column><columnName>PARENT_" & _
	"ID</columnName><columnType>Number</columnType><columnPK>N</columnPK><columnIdentity>N</columnIde" & _
	"ntity></Column><Column><columnName>Category</columnName><columnType>String</columnType><columnPK" & _
	">N</columnPK><columnIdentity>N</columnIdentity></Column><Column><columnName>Owner</columnName><c" & _
	"olumnType>String</columnType><columnPK>N</columnPK><columnIdentity>N</columnIdentity></Column><C" & _
	"olumn><columnName>Created</columnName><columnType>Date</columnType><columnPK>N</columnPK><column" & _
	"Identity>N</columnIdentity></Column><Column><columnName>Note</columnName><columnType>String</col" & _
	"umnType><columnPK>N</columnPK><columnIdentity>N</columnIdentity></Column></ColumnDefinition><Tab" & _
	"leName>ProductTree</TableName><ConnectionName>DatabaseDocument1</ConnectionName></XMLDefinition>"
''' <summary>
''' The ProductTree table passes this text to TableInitializer.Initialize, which builds the column
''' objects that its properties cast by index, so if a columnType changes here without a matching
''' change to those casts, the property throws an InvalidCastException.
''' </summary>
Public Shared Function GetXMLString() As String
	Return _DefinitionString
End Function
End Class
End Namespace
