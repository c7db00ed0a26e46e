''' <summary>Saving, updating and reloading examinations through the page, and the rules under them.</summary>
<Collection("site")>
Public Class ExaminationTests

    Private ReadOnly site As SiteFixture
    Private ReadOnly page As PageClient

    Public Sub New(site As SiteFixture)
        Me.site = site
        page = New PageClient(site)
        ' Every test runs signed in as U1; without a UserCode in the session, CheckSession would
        ' redirect the page to the sign-in address.
        page.SignIn("U1")
    End Sub

    ''' <summary>A value in every control of both eyes, as a user enters them.</summary>
    Private Shared ReadOnly Examination As New Dictionary(Of String, String) From {
        {"ddlPLRight", "Y"}, {"ddlFCIMPRight", "N"}, {"ddlFCIMPValRight", "3/60"}, {"ddlHMCFRight", "Y"},
        {"ddlWithglassRight", "6/9"}, {"ddlWithoutGlassRight", "6/18"}, {"ddlWithPinholeRight", "6/12"}, {"ddlWithPresentGlassRight", "6/6"},
        {"ddlDistantVisionSpherRight", "+"}, {"txtDistantVisionSpherRight", "1.25"}, {"ddlDistantVisionCylinRight", "-"},
        {"txtDistantVisionCylinRight", "0.5"}, {"txtDistantVisionAxisRight", "90"}, {"ddlNearVisionRight", "+"}, {"txtNearVisionRight", "2.5"},
        {"txtIntraOccupressureRight", "18"}, {"ddlAnetChamberRight", "N"}, {"txtRemarksRight", "shallow chamber"},
        {"ddlTypeRight", "NPDR"}, {"ddlGradeRight", "Moderate"}, {"chkMaculaRight", "on"}, {"txtMaculaRight", "drusen"},
        {"chkHomorrhageRight", "on"}, {"chkRetinalDetRight", "on"}, {"txtcupRatioRight", "0.3"}, {"txtDiscRatioRight", "0.5"},
        {"txtRetinaDiagnosisRight", "background retinopathy"},
        {"ddlPLLeft", "N"}, {"ddlFCIMPLeft", "Y"}, {"ddlFCIMPValLeft", "1/60"}, {"ddlHMCFLeft", "N"},
        {"ddlWithNewGlassLeft", "6/12"}, {"ddlWithOutGlassLeft", "6/24"}, {"ddlWithPinholeLeft", "6/9"}, {"ddlWithPresentGlassLeft", "6/36"},
        {"ddlDistantVisionSpherLeft", "-"}, {"txtDistantVisionSpherLeft", "0.75"}, {"ddlDistantVisionCylinLeft", "+"},
        {"txtDistantVisionCylinLeft", "1.5"}, {"txtDistantVisionAxisLeft", "180"}, {"ddlNearVisionLeft", "-"}, {"txtNearVisionLeft", "1.75"},
        {"txtIntraOccupressureLeft", "16"}, {"ddlAnetChamberLeft", "Y"}, {"ddlTypeLeft", "Hypertensive Rectinopathy"},
        {"ddlGradeLeft", "Grade II"}, {"chkMaculaLeft", "on"}, {"txtMaculaLeft", "edema"}, {"chkRetinalDetLeft", "on"},
        {"txtcupRatioLeft", "0.4"}, {"txtDiscratioLeft", "0.6"}, {"txtRetinaDiagnosisLeft", "AV nipping"}}

    <Fact>
    Public Sub SavedOpExaminationReopensWithEveryValueAndUpdates()
        Dim url As String = PageClient.OpUrl("EXAM-1")
        page.Open(url)
        ' The lists that fill or enable others post back first, as in the browser.
        For Each list In {"ddlTypeRight", "ddlTypeLeft", "ddlAnetChamberRight"}
            page.Fields(list) = Examination(list)
            page.AsyncPostBack(list)
        Next
        For Each value In Examination
            page.Fields(value.Key) = value.Value
        Next
        ' The visit has no examination yet, so this save inserts one and the reply's script calls
        ' ShowSuccess and NextPage.
        page.PostBack("btSave")
        Assert.Contains("ShowSuccess();NextPage();", page.Html)

        page.Open(url)
        ' Reopening the same address must bring back each entered value; the ContainsKey check
        ' fails for a control that comes back with no posted value, such as an unticked box.
        For Each value In Examination
            Assert.True(page.Fields.ContainsKey(value.Key), value.Key & " is not posted")
            Assert.Equal(value.Value, page.Fields(value.Key))
        Next
        ' Never ticked in the data, so it must reload unticked: the stored False comes back as
        ' unchecked.
        Assert.False(page.Fields.ContainsKey("chkHomorrhageLeft"))
        ' hidMode 'E' shows the page loaded the stored examination, so the later saves below
        ' change it rather than add one, as the count at the end checks.
        Assert.Equal("E", page.Fields("hidMode"))
        Assert.False(page.IsDisabled("btnPrint"))
        ' USER_CODE is the signed-in session's U1.
        Assert.Equal("U1", site.Execute("SELECT USER_CODE FROM EYE_EXAMINATION WHERE PT_NO = 'PT-EXAM-1'"))

        ' A list's postback and a save that fails (a sphere that is no number) leave enabled what
        ' the page enabled: the ticked macula's text box and Print.
        page.AsyncPostBack("ddlTypeLeft")
        Assert.False(page.IsDisabled("txtMaculaLeft"))
        page.Fields("txtDistantVisionSpherRight") = "abc"
        page.PostBack("btSave")
        Assert.Contains("ShowError(", page.Html)
        Assert.False(page.IsDisabled("btnPrint"))
        page.Fields("txtDistantVisionSpherRight") = "1.25"

        ' Changed: the pressure, and the macula box cleared, which disables its text box.
        page.Fields("txtIntraOccupressureRight") = "21"
        ' Dropping both from Fields is what the browser posts for an unticked box and its disabled
        ' text box.
        page.Fields.Remove("chkMaculaRight")
        page.Fields.Remove("txtMaculaRight")
        page.PostBack("btSave")
        page.Open(url)
        Assert.Equal("21", page.Fields("txtIntraOccupressureRight"))
        Assert.False(page.Fields.ContainsKey("chkMaculaRight"))
        Assert.True(page.IsDisabled("txtMaculaRight"))
        ' The left eye's macula text is untouched, so clearing the right one changed only its own
        ' columns.
        Assert.Equal("edema", page.Fields("txtMaculaLeft"))
        ' Three saves of one visit leave one row: after the first, each was an update.
        Assert.Equal(1L, site.Execute("SELECT COUNT(*) FROM EYE_EXAMINATION WHERE PT_NO = 'PT-EXAM-1'"))
    End Sub

    <Fact>
    Public Sub SavedIpExaminationIsFoundAgain()
        ' trSlno 2 is matched in GetIPConsultation with IS, so the stored TR_SLNO must equal it
        ' for the reopened page to find the saved examination.
        Dim url As String = PageClient.IpUrl("IP-SAVE-1", "D1", trSlno:="2")
        page.Open(url)
        page.Fields("txtRetinaDiagnosisRight") = "after transfer"
        page.PostBack("btSave")

        page.Open(url)
        Assert.Equal("E", page.Fields("hidMode"))
        Assert.Equal("after transfer", page.Fields("txtRetinaDiagnosisRight"))
    End Sub

    <Fact>
    Public Sub IpVisitListsTheAdmissionsExaminationsAndLoadsOne()
        page.Open(PageClient.IpUrl("IP-LIST-1", "D1"))
        ' Before any save the admission's list shows Data Not Found.
        Assert.Matches("<div id=""divPrevData""[^>]*>\s*Data Not Found\s*</div>", page.Html)
        page.Fields("txtRetinaDiagnosisRight") = "seen by D1"
        page.PostBack("btSave")
        ' Same admission under another doctor adds a second examination row for IP-LIST-1.
        page.Open(PageClient.IpUrl("IP-LIST-1", "D2"))
        page.Fields("txtRetinaDiagnosisRight") = "seen by D2"
        page.PostBack("btSave")

        page.Open(PageClient.IpUrl("IP-LIST-1", "D2"))
        ' Each list row: serial, dd/MM/yyyy date, doctor name, and an edit image carrying the
        ' EYE_CODE in data-eyecode.
        Dim list = Regex.Matches(page.Html, "<td>(\d+)</td>\s*<td>(\d\d/\d\d/\d{4})</td>\s*<td>([^<]*)</td>\s*<td><img [^>]*class='[^']*clsEditData' data-eyecode='(\d+)'")
        Assert.Equal(2, list.Count)
        ' GetVisitDates orders by ENTRY_DATE then EYE_CODE, so D1's examination, saved first, is
        ' listed first; names come from DOCTOR_MASTER.
        Assert.Equal({"Dr. Asha", "Dr. Ravi"}, list.Cast(Of Match)().Select(Function(m) m.Groups(3).Value))
        ' Opened as D2, the form shows D2's own examination.
        Assert.Equal("seen by D2", page.Fields("txtRetinaDiagnosisRight"))

        ' Putting a listed EYE_CODE in hdnPrevEyecode and posting btnLoad loads that examination,
        ' and hidEyeCode then holds its key.
        page.Fields("hdnPrevEyecode") = list(0).Groups(4).Value
        page.PostBack("btnLoad")
        Assert.Equal("seen by D1", page.Fields("txtRetinaDiagnosisRight"))
        Assert.Equal(list(0).Groups(4).Value, page.Fields("hidEyeCode"))
    End Sub

    <Fact>
    Public Sub VisitDateOutsideDdMmYyyyShowsAnErrorAndStoresNothing()
        ' The visit date comes as yyyy-MM-dd, which a dd/MM/yyyy exact parse rejects.
        page.Open(PageClient.OpUrl("BAD-DATE-1", visitDate:="2026-12-15"))
        page.Fields("txtRetinaDiagnosisRight") = "not stored"
        page.PostBack("btSave")

        ' The failure is logged with the visit number before anything is written: neither a
        ' consultation nor an examination exists afterwards.
        Assert.Contains("ShowError('Error','Failed to Save Eye Examination.');", page.Html)
        Assert.Matches("Invalid Visit Date .*BAD-DATE-1", File.ReadAllText(site.LogFile))
        Assert.Equal(0L, site.Execute("SELECT COUNT(*) FROM EYE_EXAMINATION WHERE PT_NO = 'PT-BAD-DATE-1'"))
        Assert.Equal(0L, site.Execute("SELECT COUNT(*) FROM CONSULTATION WHERE PT_NO = 'PT-BAD-DATE-1'"))
    End Sub

    <Fact>
    Public Sub ConsultationIsCreatedOnceAndReused()
        ' A visit without a consultation gets one; the save after it reuses it.
        page.Open(PageClient.OpUrl("ONCE-1"))
        ' With no stored consultation, SaveEyeExam inserts one (OpnKey 0) in the same transaction
        ' as the examination.
        page.PostBack("btSave")
        Assert.Equal(1L, site.Execute("SELECT COUNT(*) FROM CONSULTATION WHERE VISIT_SLNO = 'ONCE-1'"))
        ' A consultation stored before the examination takes it.
        Dim key = site.Execute("INSERT INTO CONSULTATION (PAT_TYPE, VISIT_SLNO, PT_NO, DO_CODE, VISIT_DATE) " &
                               "VALUES ('O', 'REUSE-1', 'PT-REUSE-1', 'D1', '2026-12-15 00:00:00'); SELECT last_insert_rowid()")
        page.Open(PageClient.OpUrl("REUSE-1"))
        page.PostBack("btSave")
        ' GetOpConsultation finds the stored consultation, so its OPN_KEY is reused and no second
        ' consultation is inserted.
        Assert.Equal(key, site.Execute("SELECT OPN_KEY FROM EYE_EXAMINATION WHERE PT_NO = 'PT-REUSE-1'"))
        Assert.Equal(1L, site.Execute("SELECT COUNT(*) FROM CONSULTATION WHERE VISIT_SLNO = 'REUSE-1'"))
    End Sub

    <Fact>
    Public Sub UnknownVisitGivesOpnKeyZero()
        ' The BLL opens the database itself from the connection string's %EYEEXAM_DB%, so the test
        ' points that variable at the site's file.
        Environment.SetEnvironmentVariable("EYEEXAM_DB", site.DatabaseFile)
        site.Execute("INSERT INTO CONSULTATION (PAT_TYPE, VISIT_SLNO, PT_NO, DO_CODE, VISIT_DATE) VALUES ('O', 'KNOWN-1', 'PT-KNOWN-1', 'D1', '2026-12-15 00:00:00')")
        Dim consultations As New Cylaza.Mediware.CAS.Core.OpConsultBLL

        Assert.NotEqual(0L, consultations.GetOpConsultation("KNOWN-1", "PT-KNOWN-1", "D1", "N").OpnKey)
        ' VISIT_SLNO, PT_NO and DO_CODE must all match: another doctor or visit gives the empty
        ' dto with OpnKey 0.
        Assert.Equal(0L, consultations.GetOpConsultation("KNOWN-1", "PT-KNOWN-1", "D2", "N").OpnKey)
        Assert.Equal(0L, consultations.GetOpConsultation("UNKNOWN-1", "PT-KNOWN-1", "D1", "N").OpnKey)
    End Sub

    <Fact>
    Public Sub ConvertToDateTakesOnlyTheGivenFormat()
        Dim functions As New Cylaza.Mediware.CAS.Core.GenFunction
        Dim result As Date
        ' In dd/MM/yyyy, 05/12/2026 is 5 December 2026.
        Assert.True(functions.ConvertToDate("05/12/2026", result, "dd/MM/yyyy"))
        Assert.Equal(New Date(2026, 12, 5), result)
        ' Exact parsing: ISO order, month first, a one-digit day, an empty string and Nothing all
        ' return False rather than throw.
        For Each value In {"2026-12-05", "12/31/2026", "5/12/2026", "", Nothing}
            Assert.False(functions.ConvertToDate(value, result, "dd/MM/yyyy"), value)
        Next
    End Sub

End Class
