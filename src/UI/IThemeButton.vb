' Exposes the LinkButton inside a button control so callers can reach it directly.
Namespace UI

    Public Interface IThemeButton

        ReadOnly Property Button() As BaseClasses.Web.UI.WebControls.LinkButton

    End Interface

End Namespace
