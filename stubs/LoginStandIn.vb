''' <summary>
''' STAND-IN for the program's sign-in page, which is not part of this code. Mapped at Login.aspx
''' in web.config: it signs in a fixed user, with no password asked, by putting it into the
''' session under the key that GenFunction.CheckSession reads, and returns to ReturnUrl.
''' </summary>
Public Class LoginStandIn
    Implements IHttpHandler, IRequiresSessionState

    Public ReadOnly Property IsReusable As Boolean Implements IHttpHandler.IsReusable
        Get
            Return True
        End Get
    End Property

    Public Sub ProcessRequest(ByVal context As HttpContext) Implements IHttpHandler.ProcessRequest
        context.Session(GenFunction.SignedInUserKey) = "standin"
        context.Response.Redirect(context.Request.QueryString("ReturnUrl"))
    End Sub

End Class
