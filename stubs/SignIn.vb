' Stand-in for the hospital system's sign-in, which is not part of this form. It signs in the
' user code that it is given, with no password: GET /SignIn.ashx?UserCode=...&ReturnUrl=...
' puts the code into Session("UserCode") and returns to ReturnUrl.
Imports System.Web
Imports System.Web.SessionState

Public Class SignIn
    Implements IHttpHandler, IRequiresSessionState

    Public ReadOnly Property IsReusable As Boolean Implements IHttpHandler.IsReusable
        Get
            Return True
        End Get
    End Property

    Public Sub ProcessRequest(ByVal context As HttpContext) Implements IHttpHandler.ProcessRequest
        context.Session("UserCode") = context.Request.QueryString("UserCode")
        context.Response.Redirect(If(context.Request.QueryString("ReturnUrl"), "/"), False)
    End Sub

End Class
