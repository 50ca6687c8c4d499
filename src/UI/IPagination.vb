' Gathers the controls of a paging bar behind read-only properties, so callers reach them without
' knowing how they are built. Each group pairs a PagingControl with the control inside it: the
' first, previous, next and last steps with ImageButtons, and current page, total pages and total
' items with Labels.
Namespace UI

    Public Interface IPagination

        ReadOnly Property FirstPage() As BaseClasses.Web.UI.WebControls.PagingControl

        ReadOnly Property FirstButton() As BaseClasses.Web.UI.WebControls.ImageButton

        ReadOnly Property PreviousPage() As BaseClasses.Web.UI.WebControls.PagingControl

        ReadOnly Property PreviousButton() As BaseClasses.Web.UI.WebControls.ImageButton

        ReadOnly Property CurrentPage() As BaseClasses.Web.UI.WebControls.PagingControl

        ReadOnly Property CurrentPageLabel() As BaseClasses.Web.UI.WebControls.Label

        ReadOnly Property TotalPages() As BaseClasses.Web.UI.WebControls.PagingControl

        ReadOnly Property TotalPagesLabel() As BaseClasses.Web.UI.WebControls.Label

        ReadOnly Property NextPage() As BaseClasses.Web.UI.WebControls.PagingControl

        ReadOnly Property NextButton() As BaseClasses.Web.UI.WebControls.ImageButton

        ReadOnly Property LastPage() As BaseClasses.Web.UI.WebControls.PagingControl

        ReadOnly Property LastButton() As BaseClasses.Web.UI.WebControls.ImageButton

        ''' <summary>
        ''' Page size is the only group that takes input: a text box checked by required-field and
        ''' number validators, submitted through an IThemeButton rather than an ImageButton.
        ''' </summary>
        ReadOnly Property PageSize() As BaseClasses.Web.UI.WebControls.PagingControl

        ReadOnly Property PageSizeTextBox() As BaseClasses.Web.UI.WebControls.TextBox

        ReadOnly Property PageSizeTextBoxRequiredFieldValidator() As BaseClasses.Web.UI.WebControls.RequiredFieldValidator

        ReadOnly Property PageSizeTextBoxNumberValidator() As BaseClasses.Web.UI.WebControls.NumberValidator

        ReadOnly Property PageSizeButton() As IThemeButton

        ReadOnly Property TotalItems() As BaseClasses.Web.UI.WebControls.PagingControl

        ReadOnly Property TotalItemsLabel() As BaseClasses.Web.UI.WebControls.Label

    End Interface

End Namespace
