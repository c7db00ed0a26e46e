''' <summary>The page in the host: a new visit, and the two UpdatePanel jobs of the code-behind.</summary>
<Collection("site")>
Public Class PageTests

    ''' <summary>
    ''' A new PageClient per test instance gives each test its own cookie container and form fields,
    ''' while the SiteFixture it talks to is shared.
    ''' </summary>
    Private ReadOnly page As PageClient

    Public Sub New(site As SiteFixture)
        page = New PageClient(site)
        ' The page sends a session without a user to the login page (SignInTests), so each test
        ' signs in first.
        page.SignIn("U1")
    End Sub

    <Fact>
    Public Sub NewOpVisitOpensEmptyWithPrintDisabled()
        ' Open reads the whole form. A list with no selected option reports its first option,
        ' which is why the lists read "0" here.
        Dim response = page.Open(PageClient.OpUrl("NEW-1"))

        Assert.Equal(HttpStatusCode.OK, response.StatusCode)
        Assert.Contains("EYE EXAMINATION", page.Html)
        Assert.Equal("", page.Fields("hidMode"))
        Assert.Equal("0", page.Fields("ddlPLRight"))
        Assert.Equal("0", page.Fields("ddlTypeLeft"))
        Assert.Equal("", page.Fields("txtIntraOccupressureRight"))
        ' Disabled controls are left out of Fields, so IsDisabled checks the tag in Html instead.
        Assert.True(page.IsDisabled("btnPrint"))
        Assert.True(page.IsDisabled("ddlGradeRight"))
        Assert.True(page.IsDisabled("txtMaculaLeft"))
    End Sub

    <Theory>
    <InlineData("Right")>
    <InlineData("Left")>
    Public Sub FundusTypeFillsTheGradeList(eye As String)
        page.Open(PageClient.OpUrl("GRADE-" & eye))

        ' Setting the field and then posting with that list as __EVENTTARGET is what an
        ' AutoPostBack list sends. The updatePanel record in the delta then replaces Html and
        ' re-reads the fields inside the panel.
        page.Fields("ddlType" & eye) = "NPDR"
        page.AsyncPostBack("ddlType" & eye)
        Assert.Equal({"0", "Mild", "Moderate", "Severe", "Very Severe"}, page.Options("ddlGrade" & eye))
        Assert.False(page.IsDisabled("ddlGrade" & eye))

        page.Fields("ddlType" & eye) = "Hypertensive Rectinopathy"
        page.AsyncPostBack("ddlType" & eye)
        Assert.Equal({"0", "Grade I", "Grade II", "Grade III", "Grade IV"}, page.Options("ddlGrade" & eye))

        page.Fields("ddlType" & eye) = "PDR"
        page.AsyncPostBack("ddlType" & eye)
        ' With PDR, the grade list comes back with no options and disabled.
        Assert.Empty(page.Options("ddlGrade" & eye))
        Assert.True(page.IsDisabled("ddlGrade" & eye))
    End Sub

    <Theory>
    <InlineData("Right")>
    <InlineData("Left")>
    Public Sub AnteriorChamberAbnormalEnablesTheRemarks(eye As String)
        page.Open(PageClient.OpUrl("CHAMBER-" & eye))
        Assert.True(page.IsDisabled("txtRemarks" & eye))

        page.Fields("ddlAnetChamber" & eye) = "N"
        page.AsyncPostBack("ddlAnetChamber" & eye)
        Assert.False(page.IsDisabled("txtRemarks" & eye))

        ' Another list's postback keeps the remarks enabled, with what was typed.
        page.Fields("txtRemarks" & eye) = "shallow"
        ' The remarks text travels in Fields with this postback, so it must come back in the
        ' re-rendered panel.
        page.Fields("ddlType" & eye) = "PDR"
        page.AsyncPostBack("ddlType" & eye)
        Assert.False(page.IsDisabled("txtRemarks" & eye))
        Assert.Equal("shallow", page.Fields("txtRemarks" & eye))

        page.Fields("ddlAnetChamber" & eye) = "Y"
        page.AsyncPostBack("ddlAnetChamber" & eye)
        Assert.True(page.IsDisabled("txtRemarks" & eye))
        ' Checking Html rather than Fields matters here because disabled remarks are absent from
        ' Fields.
        Assert.DoesNotContain("shallow", page.Html)
    End Sub

End Class
