''' <summary>
''' Stand-in for the hospital program's report viewer, at ~/EMR/PrintPreview.aspx; it is no part
''' of the eye examination page and prints nothing. It shows which report (Page) it was asked for
''' and with which parameters, so that a user sees what would be printed for which visit.
''' </summary>
Public Class PrintPreviewStub
    Implements IHttpHandler

    Public ReadOnly Property IsReusable As Boolean Implements IHttpHandler.IsReusable
        Get
            Return True
        End Get
    End Property

    Public Sub ProcessRequest(context As HttpContext) Implements IHttpHandler.ProcessRequest
        Dim query As Specialized.NameValueCollection = context.Request.QueryString
        Dim html As New Text.StringBuilder
        html.Append("<!DOCTYPE html><html><head><title>Print preview (stand-in)</title></head><body>")
        html.Append("<h1>Print preview (stand-in)</h1><p>Report: <b id=""report"">" & HttpUtility.HtmlEncode(query("Page")) & "</b></p><table>")
        For Each name As String In query.AllKeys
            If name <> "Page" Then
                html.Append("<tr><th>" & HttpUtility.HtmlEncode(name) & "</th><td>" & HttpUtility.HtmlEncode(query(name)) & "</td></tr>")
            End If
        Next
        html.Append("</table></body></html>")
        context.Response.ContentType = "text/html"
        context.Response.Write(html.ToString())
    End Sub

End Class
