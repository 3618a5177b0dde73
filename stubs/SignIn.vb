' Stand-in for the hospital system's sign-in, which is not part of this code: it stores the
' request's UserName and CACounterCode in the session, as the real sign-in does, and opens the
' Casualty Settings page. No passwords, no checks.

''' <summary>~/SignIn.axd?UserName=...&amp;CACounterCode=...</summary>
Public Class SignIn
    Implements System.Web.IHttpHandler, System.Web.SessionState.IRequiresSessionState

    Public ReadOnly Property IsReusable As Boolean Implements System.Web.IHttpHandler.IsReusable
        Get
            Return True
        End Get
    End Property

    Public Sub ProcessRequest(ByVal context As System.Web.HttpContext) Implements System.Web.IHttpHandler.ProcessRequest
        context.Session("UserName") = context.Request("UserName")
        context.Session("CACounterCode") = context.Request("CACounterCode")
        context.Response.Redirect("~/Casualty/CASettings.aspx", False)
    End Sub

End Class
