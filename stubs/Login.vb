Imports System.Web

''' <summary>
''' Stand-in for the EMR's sign-in, which is not part of this code (Login.aspx): it asks for a user
''' code, keeps it in Session("UserCode") and returns to the ReturnUrl that CheckSession gave it.
''' An empty user code signs nobody in and shows the form again.
''' </summary>
Public Class Login
    Implements IHttpHandler, System.Web.SessionState.IRequiresSessionState

    Public ReadOnly Property IsReusable As Boolean Implements IHttpHandler.IsReusable
        Get
            Return True
        End Get
    End Property

    Public Sub ProcessRequest(ByVal context As HttpContext) Implements IHttpHandler.ProcessRequest
        Dim userCode As String = Trim(context.Request.Form("UserCode"))
        If userCode <> "" Then
            context.Session("UserCode") = userCode
            Dim returnUrl As String = context.Request.QueryString("ReturnUrl")
            context.Response.Redirect(If(String.IsNullOrEmpty(returnUrl), "~/", returnUrl), False)
            Return
        End If
        ' The form posts back to this URL, ReturnUrl included.
        context.Response.Write("<html><head><title>Sign in</title></head><body><form method=""post"">" &
                               "<label>User code <input type=""text"" name=""UserCode"" /></label> <input type=""submit"" value=""Sign in"" />" &
                               "</form></body></html>")
    End Sub

End Class
