' Builds the metadata for the Department table from an XML definition and wraps the inherited
' record methods of PrimaryKeyTable in typed helpers. Construction runs Initialize, which fills
' TableDefinition, the connection name, the record class name and a DepartmentSqlTable adapter.
' The column properties then index into that definition's column list. The shared helpers turn a
' where string into a SqlFilter, or none when it is blank, and call DepartmentTable.Instance. So
' list, count, single-record, DataTable, delete and export calls all go through that instance
' rather than through the caller's object.
#Region "Imports statements"

Imports System
Imports System.Collections
Imports System.Web
Imports System.Reflection
Imports System.Data
Imports System.Data.SqlClient

Imports BaseClasses
Imports BaseClasses.Data
Imports BaseClasses.Data.SqlProvider

Imports CyveNia.Business

#End Region


Namespace Business

' 
'	This is a table class which represents the database table Department.
'	It implements the base table functionality for all Tables.
'	The methods of the underlying table adapter class are also exposed here.
'

<SerializableAttribute()> _
Public Class BaseDepartmentTable
	Inherits PrimaryKeyTable

     ''' <summary>
     ''' This is read from the generated Department definition and parsed by Initialize. Field
     ''' initializers run before the constructor body, so it is already set when Initialize is
     ''' called from New.
     ''' </summary>
     Private ReadOnly TableDefinitionString As String = DepartmentDefinition.GetXMLString()

	' initialize table definition
	Protected Sub New()
		Initialize()

    End Sub

	''' <summary>
	''' Order matters here. The definition must exist before def.InitializeTableDefinition fills it.
	''' The adapter must be created and given the connection name before its AdapterMetaData is
	''' copied onto the definition.
	''' </summary>
	Protected Overridable Sub Initialize()
		Dim def As XmlTableDefinition = New XmlTableDefinition(TableDefinitionString)
		
		TableDefinition = New TableDefinition()
		' Stored as a name qualified with App_Code, the same application name that is assigned to
		' ApplicationName below.
		TableDefinition.TableClassName = System.Reflection.Assembly.CreateQualifiedName("App_Code", "CyveNia.Business.DepartmentTable")

		def.InitializeTableDefinition(TableDefinition)
		ConnectionName = def.GetConnectionName()
		RecordClassName = System.Reflection.Assembly.CreateQualifiedName("App_Code", "CyveNia.Business.DepartmentRecord")
		ApplicationName = "App_Code"
		DataAdapter = New CyveNia.Data.DepartmentSqlTable()
		DataAdapter.ConnectionName = ConnectionName
		TableDefinition.AdapterMetaData = DataAdapter.AdapterMetaData
		
	End Sub 

	#Region "Column Properties"
	''' <summary>
	''' Columns are fetched by position: 0 is DepartmentNo, 1 is DepartmentName and 2 is
	''' Explanations. The column order in the XML definition must match these indexes and types, or
	''' the CType casts fail.
	''' </summary>
	Public ReadOnly Property DepartmentNoColumn() As StringColumn
		Get
			Return CType(Me.TableDefinition.ColumnList(0), StringColumn)
		End Get
	End Property
		
	''' <summary>
	''' Shared, so it reads the unique column name from DepartmentTable.Instance rather than from a
	''' particular table object.
	''' </summary>
	Public Shared ReadOnly Property DepartmentNoName() As String
		Get
			Return DepartmentTable.Instance.TableDefinition.ColumnList(0).UniqueName
		End Get
	End Property
	
	Public ReadOnly Property DepartmentNameColumn() As StringColumn
		Get
			Return CType(Me.TableDefinition.ColumnList(1), StringColumn)
		End Get
	End Property
		
	Public Shared ReadOnly Property DepartmentNameName() As String
		Get
			Return DepartmentTable.Instance.TableDefinition.ColumnList(1).UniqueName
		End Get
	End Property
	
	Public ReadOnly Property ExplanationsColumn() As ClobColumn
		Get
			Return CType(Me.TableDefinition.ColumnList(2), ClobColumn)
		End Get
	End Property
		
	Public Shared ReadOnly Property ExplanationsName() As String
		Get
			Return DepartmentTable.Instance.TableDefinition.ColumnList(2).UniqueName
		End Get
	End Property
	
#End Region

#Region "Convenience methods to get a record"

	''' <summary>
	''' Both overloads defer to the inherited GetRecordData and cast the result, passing bMutable
	''' straight through.
	''' </summary>
	Public Function GetRecord(ByVal id As String, ByVal bMutable As Boolean) As DepartmentRecord
		Return CType(Me.GetRecordData(id, bMutable), DepartmentRecord)
	End Function
 
	Public Function GetRecord(ByVal id As KeyValue, ByVal bMutable As Boolean) As DepartmentRecord
		Return CType(Me.GetRecordData(id, bMutable), DepartmentRecord)
	End Function
 
		
#End Region

#Region "Convenience methods to create a new record"

	''' <summary>
	''' Shadows hides the inherited NewRecord for callers holding this type. Every value goes
	''' through SetString, so each column converts its own string form. Create runs before GetID, so
	''' the returned key belongs to the record just created.
	''' </summary>
	Public Shadows Function NewRecord( _
				ByVal DepartmentNoValue As String, _
				ByVal DepartmentNameValue As String, _
				ByVal ExplanationsValue As String) As KeyValue
	
		Dim r As IPrimaryKeyRecord = CType(Me.CreateRecord(), IPrimaryKeyRecord)
		
		r.SetString(DepartmentNoValue, DepartmentNoColumn)
		r.SetString(DepartmentNameValue, DepartmentNameColumn)
		r.SetString(ExplanationsValue, ExplanationsColumn)
		
		r.Create()
		
		Return r.GetID()
	
	End Function
	
#End Region

#Region "Convenience methods to get a list of records"

	''' <summary>
	''' The shorter overloads supply no sort order, MIN_PAGE_NUMBER and MAX_BATCH_SIZE, and delegate
	''' to the four-argument version.
	''' </summary>
	Public Shared Function GetRecords( _
				ByVal where As String _
			) As DepartmentRecord()

		Return GetRecords(where, Nothing, BaseTable.MIN_PAGE_NUMBER, _
						BaseTable.MAX_BATCH_SIZE)
	End Function
	
	Public Shared Function GetRecords( _
				ByVal where As String, _
				ByVal orderBy As BaseClasses.Data.SqlBuilderSortOrder _
			) As DepartmentRecord()

		Return GetRecords(where, orderBy, BaseTable.MIN_PAGE_NUMBER, _
						BaseTable.MAX_BATCH_SIZE)
	End Function
	
	Public Shared Function GetRecords( _
				ByVal where As String, _
				ByVal orderBy As BaseClasses.Data.SqlBuilderSortOrder, _
				ByVal pageIndex As Integer, _
				ByVal pageSize As Integer _
			) As DepartmentRecord()

		Dim sqlFilter As SqlFilter = Nothing
		
		' A null, empty or whitespace-only where leaves sqlFilter as Nothing, so no filter is
		' passed. For example, "  " trims to "" and takes this path.
		If Not where Is Nothing AndAlso where.Trim() <> "" Then 
			sqlFilter = New SqlFilter(where)
		End If


		Dim _recList As ArrayList = DepartmentTable.Instance.GetRecordList(sqlFilter, _
			orderBy, pageIndex, pageSize)

		' The ArrayList is copied into a typed array whose element type is looked up by its
		' namespace-qualified name.
		Return CType(_recList.ToArray(Type.GetType("CyveNia.Business.DepartmentRecord")), DepartmentRecord())
		
	End Function 

	Public Shared Function GetRecordCount( _
				ByVal where As String _
			) As Long

		Dim sqlFilter As SqlFilter = Nothing
		
		If Not where Is Nothing AndAlso where.Trim() <> "" Then 
			sqlFilter = New SqlFilter(where)
		End If
	
		' Uses the same blank-where rule as GetRecords and leaves the second argument as Nothing.
		Return DepartmentTable.Instance.GetRecordListCount(sqlFilter, Nothing) 
  
	End Function 
	
	''' <summary>
	''' Passes a Nothing sort order so that the two-argument overload does the work.
	''' </summary>
	Public Shared Function GetRecord( _
				ByVal where As String _
			) As DepartmentRecord
	
		Dim sortOrder As BaseClasses.Data.SqlBuilderSortOrder = Nothing
		
		Return GetRecord(where, sortOrder)
  
	End Function
	
	Public Shared Function GetRecord( _
				ByVal where As String, _
				ByVal orderBy As BaseClasses.Data.SqlBuilderSortOrder _
			) As DepartmentRecord
	
		Dim sqlFilter As SqlFilter = Nothing
		If Not where Is Nothing AndAlso where.Trim() <> "" Then 
			sqlFilter = New SqlFilter(where)
		End If
		
		Dim _recList As ArrayList
		' Fetches only the first page at MIN_BATCH_SIZE, since only the first match is used.
		_recList = DepartmentTable.Instance.GetRecordList( _
			sqlFilter, orderBy, BaseTable.MIN_PAGE_NUMBER, _
			BaseTable.MIN_BATCH_SIZE)

		Dim _rec As DepartmentRecord = Nothing

		' Returns Nothing when no row matches. When several rows match, orderBy decides which one
		' comes first.
		If _recList.Count > 0 Then
			_rec = CType(_recList(0), DepartmentRecord)
		End If

		Return _rec
  
	End Function
	
		
	''' <summary>
	''' Each overload loads records through the matching GetRecords overload, then converts them
	''' with CreateDataTable, passing Nothing as its second argument.
	''' </summary>
	Public Shared Function GetDataTable( _
				ByVal where As String _
			) As DataTable
				
		Dim recs() As DepartmentRecord = GetRecords(where)
		 
		Return DepartmentTable.Instance.CreateDataTable(recs, Nothing)
	
	End Function
	
	Public Shared Function GetDataTable( _
				ByVal where As String, _
				ByVal orderBy As BaseClasses.Data.SqlBuilderSortOrder _
			) As DataTable
		
		Dim recs() As DepartmentRecord = GetRecords(where, orderBy)
		 
		Return DepartmentTable.Instance.CreateDataTable(recs, Nothing)
	
	End Function
	
	Public Shared Function GetDataTable( _
				ByVal where As String, _
				ByVal orderBy As BaseClasses.Data.SqlBuilderSortOrder, _
				ByVal pageIndex As Integer, _
				ByVal pageSize As Integer _
			) As DataTable
			
		Dim recs() As DepartmentRecord = GetRecords(where, orderBy, pageIndex, pageSize)
		 
		Return DepartmentTable.Instance.CreateDataTable(recs, Nothing)
	
	End Function
	
	
	Public Shared Sub DeleteRecords(ByVal where As String)
		 ' Unlike the read methods, a blank where is not treated as "no filter". The method
		 ' returns without deleting anything, so DeleteRecordList is never reached without a
		 ' condition.
		 If where Is Nothing OrElse where.Trim() = "" Then 
			Return
		End If

		Dim sqlFilter As SqlFilter = New SqlFilter(where)
		
		DepartmentTable.Instance.DeleteRecordList(sqlFilter)

	End Sub
	
		
	''' <summary>
	''' A blank where exports with no filter, the same as the read methods and unlike DeleteRecords.
	''' </summary>
	Public Shared Function Export(ByVal where As String) As String
		Dim sqlFilter As SqlFilter = Nothing
		If Not where Is Nothing AndAlso where.Trim() <> "" Then 
			sqlFilter = New SqlFilter(where)
		End If
		
		Return DepartmentTable.Instance.ExportRecordData(sqlFilter)
		
	End Function
	
#End Region

End Class  ' End of BaseDepartmentTable

End Namespace
