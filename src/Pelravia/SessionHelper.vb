Namespace Pelravia.Bank
    ''' <summary>
    ''' The signed-in user and the account org element selected for the session.
    ''' </summary>
    Public NotInheritable Class SessionHelper
        Public Shared ReadOnly Property SelectedAccountOrgElementId() As Integer
            Get
                Return HttpContext.Current.Session("SelectedAccountOrgElementId")
            End Get
        End Property

        Public Shared ReadOnly Property User() As SessionUser
            Get
                Return HttpContext.Current.Session("User")
            End Get
        End Property
    End Class

    Public Class SessionUser
        Public Property UserId As Integer
    End Class
End Namespace
