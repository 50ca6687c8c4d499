' Stand-in for the BaseClasses library's web controls: the System.Web controls that the UI
' interfaces of CyveNia name, under the names that they use.
Namespace BaseClasses.Web.UI.WebControls

    Public Class LinkButton
        Inherits Global.System.Web.UI.WebControls.LinkButton
    End Class

    Public Class ImageButton
        Inherits Global.System.Web.UI.WebControls.ImageButton
    End Class

    Public Class Label
        Inherits Global.System.Web.UI.WebControls.Label
    End Class

    Public Class TextBox
        Inherits Global.System.Web.UI.WebControls.TextBox
    End Class

    Public Class RequiredFieldValidator
        Inherits Global.System.Web.UI.WebControls.RequiredFieldValidator
    End Class

    ''' <summary>
    ''' Holds one paging button or label.
    ''' </summary>
    Public Class PagingControl
        Inherits Global.System.Web.UI.WebControls.Panel
    End Class

    ''' <summary>
    ''' Passes only a value that reads as a number.
    ''' </summary>
    Public Class NumberValidator
        Inherits Global.System.Web.UI.WebControls.CompareValidator

        Public Sub New()
            Me.Operator = Global.System.Web.UI.WebControls.ValidationCompareOperator.DataTypeCheck
            Me.Type = Global.System.Web.UI.WebControls.ValidationDataType.Double
        End Sub

    End Class

End Namespace
