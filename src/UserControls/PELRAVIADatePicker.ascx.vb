Public Class UserControls_PelraviaDatePicker
    Inherits System.Web.UI.UserControl

    Protected WithEvents uxDate As Global.System.Web.UI.WebControls.TextBox

    ''' <summary>
    ''' The picked date, as its text box holds it.
    ''' </summary>
    Public ReadOnly Property Text() As String
        Get
            Return uxDate.Text
        End Get
    End Property
End Class
