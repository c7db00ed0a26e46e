''' <summary>The page's markup resource as the browser gets it: head script, rows and files.</summary>
<Collection("site")>
Public Class MarkupTests

    Private ReadOnly site As SiteFixture
    Private ReadOnly page As PageClient

    Public Sub New(site As SiteFixture)
        Me.site = site
        page = New PageClient(site)
        ' Without a UserCode in the session, CheckSession would redirect the page to the sign-in
        ' address.
        page.SignIn("U1")
    End Sub

    ''' <summary>Each row's controls, the first one labelled; {0} is the eye.</summary>
    Private Shared ReadOnly Rows As String()() = {
        ({"ddlPL{0}"}), ({"ddlFCIMP{0}", "ddlFCIMPVal{0}"}), ({"ddlHMCF{0}"}), ({"ddlWithPinhole{0}"}), ({"ddlWithPresentGlass{0}"}),
        ({"ddlDistantVisionSpher{0}", "txtDistantVisionSpher{0}", "ddlDistantVisionCylin{0}", "txtDistantVisionCylin{0}", "txtDistantVisionAxis{0}"}),
        ({"ddlNearVision{0}", "txtNearVision{0}"}), ({"txtIntraOccupressure{0}"}), ({"ddlAnetChamber{0}"}), ({"txtRemarks{0}"}),
        ({"ddlType{0}"}), ({"ddlGrade{0}"}), ({"chkMacula{0}", "txtMacula{0}"}), ({"chkHomorrhage{0}"}), ({"chkRetinalDet{0}"}),
        ({"txtRetinaDiagnosis{0}"}), ({"ddlWithglassRight"}), ({"ddlWithoutGlassRight"}), ({"txtcupRatioRight", "txtDiscRatioRight"}),
        ({"ddlWithNewGlassLeft"}), ({"ddlWithOutGlassLeft"}), ({"txtcupRatioLeft", "txtDiscratioLeft"})}

    <Theory>
    <InlineData("OP")>
    <InlineData("IP")>
    Public Sub PagePrintsItsOwnVisitAndLabelsEveryRow(opip As String)
        ' OP opens visit PRINT-1 with doctor D1; IP opens admission IP-PRINT-1 with doctor D2.
        page.Open(If(opip = "OP", PageClient.OpUrl("PRINT-1"), PageClient.IpUrl("IP-PRINT-1", "D2")))

        ' The head script run as the browser runs it, then Print[Alt+P] clicked.
        Dim result As String() = RunHeadScript(page.Html).Split({vbLf}, StringSplitOptions.RemoveEmptyEntries)
        If opip = "OP" Then
            ' Print opens the report viewer with this visit's own patient, visit and doctor, type
            ' OPD or IPD following OPIP.
            Assert.Equal("../EMR/PrintPreview.aspx?Page=SpectaclePrescriptionOld&type=OPD&Pt_No=PT-PRINT-1&VisitNo=PRINT-1&DoCode=D1&OPIP=OP", result(0))
            Assert.Equal("shown:", result(1))
        Else
            Assert.Equal("../EMR/PrintPreview.aspx?Page=SpectaclePrescriptionOld&type=IPD&Pt_No=PT-IP-PRINT-1&VisitNo=IP-PRINT-1&DoCode=D2&OPIP=IP", result(0))
            ' Only the inpatient page shows divPrevData, the admission's earlier examinations.
            Assert.Equal("shown:#divPrevData", result(1))
        End If

        ' Non-greedy and Singleline, so each match spans lines but stops at its own closing tag.
        Dim tableRows = Regex.Matches(page.Html, "<tr>(.*?)</tr>", RegexOptions.Singleline).Cast(Of Match)().Select(Function(m) m.Value).ToList()
        For Each eye In {"Right", "Left"}
            For Each row In Rows
                Dim ids = row.Select(Function(id) String.Format(id, eye)).ToArray()
                ' A row passes when its first control's label starts with a word character, so it
                ' has text, and the row holds every id of the group.
                Assert.True(tableRows.Any(Function(r) Regex.IsMatch(r, "<label for=""" & ids(0) & """>\w") AndAlso ids.All(Function(id) r.Contains("id=""" & id & """"))),
                            "no labelled row holds " & String.Join(", ", ids))
            Next
        Next

        Using http As New HttpClient()
            ' The script and the image must be served by the site itself.
            Assert.Contains("jQuery v1.", http.GetStringAsync(site.BaseUrl & "/js/jquery.min.js").Result)
            Assert.Equal("image/png", http.GetAsync(site.BaseUrl & "/img/edit.png").Result.Content.Headers.ContentType.MediaType)
        End Using
    End Sub

    ''' <summary>
    ''' Runs the page's own head script in node with a small stand-in for jQuery, clicks
    ''' btnPrint, and returns the address window.open got and the elements shown.
    ''' </summary>
    Private Shared Function RunHeadScript(html As String) As String
        ' Only the first text/javascript block is taken, the head script.
        Dim script As String = Regex.Match(html, "<script type=""text/javascript"">(.*?)</script>", RegexOptions.Singleline).Groups(1).Value
        ' The stub $ runs a function argument at once, as document-ready; for a selector it
        ' returns an object whose click stores the handler under that selector, so
        ' clicks['#btnPrint'] is the page's print handler. Two lines come out: the addresses
        ' opened, then the selectors shown.
        Dim harness As String =
            "var clicks = {}, shown = [], opened = [], document = {}, window = { open: function (u) { opened.push(u); } };" &
            "function $(x) { if (typeof x === 'function') { x(); return; }" &
            "  return { show: function () { shown.push(x); }, on: function () {}, val: function () {}," &
            "    click: function (handler) { clicks[x] = handler; } }; }" &
            "eval(require('fs').readFileSync(0, 'utf8'));" &
            "clicks['#btnPrint']();" &
            "console.log(opened.join(' ')); console.log('shown:' + shown.join(' '));"
        ' The harness goes on the command line and the page script on standard input, where
        ' readFileSync(0) reads it and eval runs it in the harness's scope.
        Dim info As New ProcessStartInfo("node", "-e """ & harness & """") With {
            .UseShellExecute = False, .RedirectStandardInput = True, .RedirectStandardOutput = True}
        Using node As Process = Process.Start(info)
            node.StandardInput.Write(script)
            ' Closing standard input ends the stream so node's read returns.
            node.StandardInput.Close()
            ' Output is read to the end before WaitForExit, so a full pipe cannot stall node.
            Dim output As String = node.StandardOutput.ReadToEnd()
            node.WaitForExit()
            Return output
        End Using
    End Function

End Class
