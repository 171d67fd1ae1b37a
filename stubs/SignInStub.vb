' STAND-IN: the larger program's sign-in page is not part of this project. This handler only
' stores the UserCode and HoCode it is given in the session and sends the browser back; it checks
' no password. Reached through stubs/Login.ashx, which the start and test commands copy into src/.
Public Class SignInStub
    Implements IHttpHandler, IRequiresSessionState

    Public ReadOnly Property IsReusable As Boolean Implements IHttpHandler.IsReusable
        Get
            Return True
        End Get
    End Property

    Public Sub ProcessRequest(ByVal context As HttpContext) Implements IHttpHandler.ProcessRequest
        Dim userCode As String = context.Request("UserCode")
        Dim hoCode As String = context.Request("HoCode")
        Dim returnUrl As String = If(context.Request("ReturnUrl"), "/")
        If Not String.IsNullOrEmpty(userCode) AndAlso Not String.IsNullOrEmpty(hoCode) Then
            context.Session("UserCode") = userCode
            context.Session("HoCode") = hoCode
            context.Response.Redirect(returnUrl, False)
            Return
        End If
        context.Response.ContentType = "text/html"
        context.Response.Write("<!DOCTYPE html><html><head><title>Sign in (stand-in)</title></head><body>" &
                               "<form method=""get""><input type=""hidden"" name=""ReturnUrl"" value=""" & HttpUtility.HtmlAttributeEncode(returnUrl) & """ />" &
                               "<p>User code <input name=""UserCode"" /></p><p>Hospital code <input name=""HoCode"" /></p>" &
                               "<p><input type=""submit"" value=""Sign in"" /></p></form></body></html>")
    End Sub
End Class
