' Contract for a control exposing exactly one read-only LinkButton.
Namespace UI

    Public Interface IMenu_Item

        ReadOnly Property Button() As BaseClasses.Web.UI.WebControls.LinkButton

    End Interface

End Namespace
