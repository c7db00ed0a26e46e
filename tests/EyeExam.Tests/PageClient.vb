''' <summary>
''' Speaks HTTP to the site as a browser does: keeps the cookies, reads the form's fields from each
''' page, and posts them back with __EVENTTARGET, fully or as an UpdatePanel's async postback.
''' </summary>
Public Class PageClient

    Private ReadOnly http As HttpClient
    Private ReadOnly site As SiteFixture

    ''' <summary>The address of the page last opened, and its HTML after the last response.</summary>
    Public Property Url As String
    Public Property Html As String
    ''' <summary>The form's fields as a browser would post them: disabled ones left out.</summary>
    Public ReadOnly Fields As New Dictionary(Of String, String)

    Public Sub New(site As SiteFixture)
        Me.site = site
        http = New HttpClient(New HttpClientHandler With {.CookieContainer = New CookieContainer()})
    End Sub

    Public Shared Function OpUrl(visitNo As String, Optional visitDate As String = "15/12/2026", Optional doCode As String = "D1") As String
        Return "/EMR/EyeExaminationOld.aspx?OPIP=OP&VisitNo=" & visitNo & "&pt_no=PT-" & visitNo & "&DoCode=" & doCode &
               "&VisitDate=" & visitDate & "&type=OPD"
    End Function

    Public Shared Function IpUrl(ipNo As String, doCode As String, Optional trSlno As String = "1") As String
        Return "/EMR/EyeExaminationOld.aspx?OPIP=IP&IPno=" & ipNo & "&pt_no=PT-" & ipNo & "&DoCode=" & doCode &
               "&Admitdate=01/12/2026&CvSlno=1&TrSlno=" & trSlno & "&type=IPD"
    End Function

    Public Sub SignIn(userCode As String)
        http.GetAsync(site.BaseUrl & "/Login.aspx?UserCode=" & userCode).Result.EnsureSuccessStatusCode()
    End Sub

    ''' <summary>Opens an address (redirects followed) and reads its form.</summary>
    Public Function Open(path As String) As HttpResponseMessage
        Dim response = http.GetAsync(site.BaseUrl & path).Result
        Url = response.RequestMessage.RequestUri.ToString()
        Html = response.Content.ReadAsStringAsync().Result
        ReadFields(Html, True)
        Return response
    End Function

    ''' <summary>A full postback of the form, as btSave's or btnLoad's click sends it (redirects followed).</summary>
    Public Sub PostBack(target As String)
        Fields("__EVENTTARGET") = target
        Fields("__EVENTARGUMENT") = ""
        Dim response = http.PostAsync(Url, New FormUrlEncodedContent(Fields)).Result
        response.EnsureSuccessStatusCode()
        Url = response.RequestMessage.RequestUri.ToString()
        Html = response.Content.ReadAsStringAsync().Result
        ReadFields(Html, True)
    End Sub

    ''' <summary>An async postback of updPanel1, as an AutoPostBack list inside it sends it.</summary>
    Public Sub AsyncPostBack(target As String)
        Dim form As New Dictionary(Of String, String)(Fields)
        form("ScriptManager1") = "updPanel1|" & target
        form("__EVENTTARGET") = target
        form("__EVENTARGUMENT") = ""
        form("__ASYNCPOST") = "true"
        Dim request As New HttpRequestMessage(HttpMethod.Post, Url) With {.Content = New FormUrlEncodedContent(form)}
        request.Headers.Add("X-MicrosoftAjax", "Delta=true")
        Dim response = http.SendAsync(request).Result
        response.EnsureSuccessStatusCode()
        ' The delta is a run of length|type|id|content| records.
        Dim delta As String = response.Content.ReadAsStringAsync().Result
        Dim position As Integer = 0
        Do While position < delta.Length
            Dim parts = delta.Substring(position).Split({"|"c}, 4)
            Dim content As String = parts(3).Substring(0, CInt(parts(0)))
            If parts(1) = "updatePanel" Then
                Html = content
                ReadFields(content, False)
            ElseIf parts(1) = "hiddenField" Then
                Fields(parts(2)) = content
            End If
            position += parts(0).Length + parts(1).Length + parts(2).Length + 3 + content.Length + 1
        Loop
    End Sub

    Private Sub ReadFields(page As String, wholeForm As Boolean)
        If wholeForm Then Fields.Clear()
        For Each input As Match In Regex.Matches(page, "<input([^>]*)>")
            Dim name = Attribute(input.Value, "name")
            If name Is Nothing Then Continue For
            Fields.Remove(name)
            Dim type = If(Attribute(input.Value, "type"), "text")
            If input.Value.Contains("disabled=") OrElse type = "button" OrElse type = "submit" OrElse type = "image" Then Continue For
            If type = "checkbox" Then
                If input.Value.Contains("checked=") Then Fields(name) = "on"
            Else
                Fields(name) = If(Attribute(input.Value, "value"), "")
            End If
        Next
        For Each element As Match In Regex.Matches(page, "<(select|textarea)([^>]*)>(.*?)</\1>", RegexOptions.Singleline)
            Dim name = Attribute(element.Value, "name")
            Fields.Remove(name)
            If element.Groups(2).Value.Contains("disabled=") Then Continue For
            If element.Groups(1).Value = "textarea" Then
                Fields(name) = WebUtility.HtmlDecode(element.Groups(3).Value.TrimStart(ControlChars.Cr, ControlChars.Lf))
            Else
                Dim options = Regex.Matches(element.Groups(3).Value, "<option[^>]*>").Cast(Of Match)().Select(Function(o) o.Value).ToList()
                Dim chosen = If(options.FirstOrDefault(Function(o) o.Contains("selected=")), options.FirstOrDefault())
                If chosen IsNot Nothing Then Fields(name) = Attribute(chosen, "value")
            End If
        Next
    End Sub

    Private Shared Function Attribute(tag As String, name As String) As String
        Dim found = Regex.Match(tag, "\s" & name & "=""([^""]*)""")
        Return If(found.Success, WebUtility.HtmlDecode(found.Groups(1).Value), Nothing)
    End Function

    ''' <summary>The opening tag of the element with that id in the last HTML.</summary>
    Public Function Tag(id As String) As String
        Return Regex.Match(Html, "<\w+[^>]*\sid=""" & id & """[^>]*>").Value
    End Function

    Public Function IsDisabled(id As String) As Boolean
        Return Tag(id).Contains("disabled=")
    End Function

    ''' <summary>The option values of a list in the last HTML.</summary>
    Public Function Options(id As String) As String()
        Dim list = Regex.Match(Html, "<select[^>]*\sid=""" & id & """[^>]*>(.*?)</select>", RegexOptions.Singleline)
        Return Regex.Matches(list.Groups(1).Value, "value=""([^""]*)""").Cast(Of Match)().Select(Function(m) m.Groups(1).Value).ToArray()
    End Function

End Class
