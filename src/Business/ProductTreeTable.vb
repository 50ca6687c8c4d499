Namespace Business

    '
    ' The table of ProductTree rows, whose column objects every ProductTreeRecord uses.
    '
    Public Class ProductTreeTable
        Inherits PrimaryKeyTable

        ''' <summary>
        ''' The instance is built on first use, and its constructor runs TableInitializer, so each
        ''' column property below reads a ColumnList that is already filled.
        ''' </summary>
        Public Shared ReadOnly Instance As ProductTreeTable = New ProductTreeTable()

        Protected Sub New()
            ' "ProductTree" gives the class names CyveNia.Business.ProductTreeTable and
            ' CyveNia.Business.ProductTreeRecord in App_Code, and each record read through this
            ' table is created from the second.
            TableInitializer.Initialize(Me, ProductTreeDefinition.GetXMLString(), "ProductTree", New CyveNia.Data.ProductTreeSqlTable())
        End Sub

        Public ReadOnly Property ID0Column() As NumberColumn
            Get
                ' Each property casts by position, following ProductTreeDefinition's order (0 ID0,
                ' 1 PARENT_ID, through 5 Note), so a reordered definition returns the wrong column
                ' or throws.
                Return CType(Me.TableDefinition.ColumnList(0), NumberColumn)
            End Get
        End Property

        Public ReadOnly Property PARENT_IDColumn() As NumberColumn
            Get
                Return CType(Me.TableDefinition.ColumnList(1), NumberColumn)
            End Get
        End Property

        Public ReadOnly Property CategoryColumn() As StringColumn
            Get
                Return CType(Me.TableDefinition.ColumnList(2), StringColumn)
            End Get
        End Property

        Public ReadOnly Property OwnerColumn() As StringColumn
            Get
                Return CType(Me.TableDefinition.ColumnList(3), StringColumn)
            End Get
        End Property

        Public ReadOnly Property CreatedColumn() As DateColumn
            Get
                Return CType(Me.TableDefinition.ColumnList(4), DateColumn)
            End Get
        End Property

        Public ReadOnly Property NoteColumn() As StringColumn
            Get
                Return CType(Me.TableDefinition.ColumnList(5), StringColumn)
            End Get
        End Property

    End Class

End Namespace
