Namespace Business
''' <summary>
''' Supplies a fixed XML description of the EquipmentType table for a table class to parse. It
''' defines three columns: TypeCode is a required, unique, indexed primary key stored as varchar of
''' length 10 with the notrim function; TypeName is an optional varchar of length 100; Notes is an
''' optional text column whose length set equals Integer.MaxValue. The description also allows
''' creating, editing, deleting and viewing records, and names BinaryChecksum as the concurrency
''' method. All data lives in one shared field, so GetXMLString works without an instance and
''' returns the same content for every caller.
''' </summary>
Public Class EquipmentTypeDefinition
''' <summary>
''' Column order here fixes the ColumnList index of each column: TypeCode 0, TypeName 1, Notes 2.
''' The table class casts by these indexes, so reordering or inserting columns shifts every column
''' accessor.
''' </summary>
Private Shared _DefinitionString As String = "" & _
	"<XMLDefinition Generator=""Iron Speed Designer"" Version=""3.2"" Type=""GENERIC""><Colu" & _
	"mnDefinition><Column InternalName=""0"" Priority=""1"" ColumnNum=""0""><columnName>Type" & _
	"Code</columnName><columnUIName>Type Code</columnUIName><columnType>String</columnTy" & _
	"pe><columnDBType>varchar</columnDBType><columnLengthSet>10</columnLengthSet><column" & _
	"Default></columnDefault><columnDBDefault></columnDBDefault><columnIndex>Y</columnIn" & _
	"dex><columnUnique>Y</columnUnique><columnFunction>notrim</columnFunction><columnDBF" & _
	"ormat></columnDBFormat><columnPK>Y</columnPK><columnPermanent>N</columnPermanent><co" & _
	"lumnComputed>N</columnComputed><columnIdentity>N</columnIdentity><columnReadOnly>N<" & _
	"/columnReadOnly><columnRequired>Y</columnRequired><columnNotNull>Y</columnNotNull><" & _
	"columnVisibleWidth>%ISD_DEFAULT%</columnVisibleWidth><columnTableAliasName></column" & _
	"TableAliasName></Column><Column InternalName=""1"" Priority=""2"" ColumnNum=""1""><colum" & _
	"nName>TypeName</columnName><columnUIName>Type Name</columnUIName><columnType>String" & _
	"</columnType><columnDBType>varchar</columnDBType><columnLengthSet>100</columnLength" & _
	"Set><columnDefault></columnDefault><columnDBDefault></columnDBDefault><columnIndex>" & _
	"N</columnIndex><columnUnique>N</columnUnique><columnFunction></columnFunction><colu" & _
	"mnDBFormat></columnDBFormat><columnPK>N</columnPK><columnPermanent>N</columnPermanen" & _
	"t><columnComputed>N</columnComputed><columnIdentity>N</columnIdentity><columnReadOn" & _
	"ly>N</columnReadOnly><columnRequired>N</columnRequired><columnNotNull>N</columnNotN" & _
	"ull><columnVisibleWidth>%ISD_DEFAULT%</columnVisibleWidth><columnTableAliasName></c" & _
	"olumnTableAliasName></Column><Column InternalName=""2"" Priority=""3"" ColumnNum=""2"">" & _
	"<columnName>Notes</columnName><columnUIName>Notes</columnUIName><columnType>Very La" & _
	"rge String</columnType><columnDBType>text</columnDBType><columnLengthSet>214748364" & _
	"7</columnLengthSet><columnDefault></columnDefault><columnDBDefault></columnDBDefaul" & _
	"t><columnIndex>N</columnIndex><columnUnique>N</columnUnique><columnFunction></colum" & _
	"nFunction><columnDBFormat></columnDBFormat><columnPK>N</columnPK><columnPermanent>N" & _
	"</columnPermanent><columnComputed>N</columnComputed><columnIdentity>N</columnIdenti" & _
	"ty><columnReadOnly>N</columnReadOnly><columnRequired>N</columnRequired><columnNotNu" & _
	"ll>N</columnNotNull><columnVisibleWidth>%ISD_DEFAULT%</columnVisibleWidth><columnTa" & _
	"bleAliasName></columnTableAliasName></Column></ColumnDefinition><TableName>Equipmen" & _
	"tType</TableName><Version></Version><Owner></Owner><TableCodeName>EquipmentType</T" & _
	"ableCodeName><TableAliasName>EquipmentType_</TableAliasName><ConnectionName>Databas" & _
	"eDocument1</ConnectionName><canCreateRecords Source=""Database"">Y</canCreateRecords" & _
	"><canEditRecords Source=""Database"">Y</canEditRecords><canDeleteRecords Source=""Data" & _
	"base"">Y</canDeleteRecords><canViewRecords Source=""Database"">Y</canViewRecords><Conc" & _
	"urrencyMethod>BinaryChecksum</ConcurrencyMethod><AppShortName>CyveNia</Ap" & _
	"pShortName></XMLDefinition>"
''' <summary>
''' Returns the shared definition string. A table class parses it into its column list once, when
''' that table class is constructed.
''' </summary>
Public Shared Function GetXMLString() As String
	' Each call returns the one shared string, and nothing in this class assigns the field after
	' its initializer, so every caller parses identical text. Strings are immutable, so a caller
	' cannot change what later callers receive. Any edit to a column attribute in the literal,
	' such as a length or the primary-key flag, changes what every table class parses from then
	' on.
	Return _DefinitionString
End Function
''' <summary>
''' The constructor has no body and sets no state, because the definition is shared.
''' </summary>
Public Sub New()
End Sub
End Class
End Namespace
