''' <summary>
''' Stand-in for the hospital program's sign-in page, at ~/Login.aspx; it is no part of the eye
''' examination page. It signs in the user code it is given, with no password: it puts the code
''' into Session("UserCode") of the site and returns to ReturnUrl, or says whom it signed in
''' where there is none. With no user code it signs nobody in and shows its form.
''' </summary>
Public Class SignInStub
    Implements IHttpHandler, SessionState.IRequiresSessionState

    Public ReadOnly Property IsReusable As Boolean Implements IHttpHandler.IsReusable
        Get
            Return True
        End Get
    End Property

    Public Sub ProcessRequest(context As HttpContext) Implements IHttpHandler.ProcessRequest
        Dim userCode As String = Trim(context.Request("UserCode"))
        Dim returnUrl As String = context.Request("ReturnUrl")
        If userCode <> "" Then
            context.Session("UserCode") = userCode
            If Not String.IsNullOrEmpty(returnUrl) Then
                context.Response.Redirect(returnUrl, False)
                Return
            End If
        End If
        context.Response.ContentType = "text/html"
        context.Response.Write("<!DOCTYPE html><html><head><title>Sign in (stand-in)</title></head><body><h1>Sign in (stand-in)</h1>")
        If userCode <> "" Then
            context.Response.Write("<p>Signed in as " & HttpUtility.HtmlEncode(userCode) & ".</p>")
        Else
            context.Response.Write("<form method=""post"" action=""" & HttpUtility.HtmlAttributeEncode(context.Request.RawUrl) & """>" &
                "<label>User code <input name=""UserCode"" autofocus></label> <button type=""submit"">Sign in</button></form>")
        End If
        context.Response.Write("</body></html>")
    End Sub

End Class
