' Stand-in for the larger site's sign-in, which is not rebuilt here. Served at SignIn.ashx (Web.config),
' it takes the user from its query string, e.g. SignIn.ashx?UserId=1&AccountId=100&OrgElementId=10,
' keeps it in the session where Pelravia.Bank.SessionHelper and the page read it, and opens the page.
Public Class SignIn
    Implements IHttpHandler, SessionState.IRequiresSessionState

    Public ReadOnly Property IsReusable() As Boolean Implements IHttpHandler.IsReusable
        Get
            Return True
        End Get
    End Property

    Public Sub ProcessRequest(ByVal context As HttpContext) Implements IHttpHandler.ProcessRequest
        Dim query = context.Request.QueryString
        context.Session("User") = New Pelravia.Bank.SessionUser With {.UserId = CInt(query("UserId"))}
        context.Session("HelpDesk_AccountId") = CInt(query("AccountId"))
        context.Session("SelectedAccountOrgElementId") = CInt(query("OrgElementId"))
        context.Response.Redirect("LCAmendmentRequest.aspx")
    End Sub
End Class
