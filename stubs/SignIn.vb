' Stand-in for the larger program's sign-in, and for its list of pending requests, which picks the
' request to open. A GET puts the given session values in place and goes on to ReturnUrl.

Public Class SignIn
    Implements IHttpHandler, IRequiresSessionState

    Private Shared ReadOnly SessionNames As String() = {"UserID", "FirstName", "Surname", "AccessRequestID", "PassiveNode", "MobileAccessPermissionsDefault"}

    Public ReadOnly Property IsReusable As Boolean Implements IHttpHandler.IsReusable
        Get
            Return True
        End Get
    End Property

    Public Sub ProcessRequest(context As HttpContext) Implements IHttpHandler.ProcessRequest
        Dim query = context.Request.QueryString
        If String.IsNullOrEmpty(query("UserID")) Then
            context.Response.StatusCode = 400
            context.Response.Write("No UserID given: nobody is signed in.")
            Return
        End If
        For Each name As String In SessionNames
            If query(name) IsNot Nothing Then context.Session(name) = query(name)
        Next
        context.Response.Redirect(If(query("ReturnUrl"), "/passwords/shared/processaccessrequest.aspx"), False)
    End Sub
End Class
