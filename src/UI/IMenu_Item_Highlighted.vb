' Same single read-only LinkButton contract as IMenu_Item, declared as a distinct type.
Namespace UI

    Public Interface IMenu_Item_Highlighted

        ReadOnly Property Button() As BaseClasses.Web.UI.WebControls.LinkButton

    End Interface

End Namespace
