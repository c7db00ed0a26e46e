''' <summary>CheckSession: the page asks for a signed-in user.</summary>
<Collection("site")>
Public Class SignInTests

    Private ReadOnly page As PageClient

    Public Sub New(site As SiteFixture)
        ' No SignIn here, so the session starts without a user.
        page = New PageClient(site)
    End Sub

    <Fact>
    Public Sub PageSendsAnUnknownUserToSignInAndBack()
        page.Open(PageClient.OpUrl("SIGN-IN-1"))
        ' Open follows the redirect, so Url is the login page's address with the exam page as
        ' ReturnUrl.
        Assert.Contains("/Login.aspx?ReturnUrl=", page.Url)
        Assert.DoesNotContain("EYE EXAMINATION", page.Html)

        page.Fields("UserCode") = "U7"
        ' The empty target posts the login form. The redirect to ReturnUrl is followed, leaving
        ' Url on the exam page.
        page.PostBack("")
        Assert.Contains("/EMR/EyeExaminationOld.aspx?OPIP=OP&VisitNo=SIGN-IN-1", page.Url)
        Assert.Contains("EYE EXAMINATION", page.Html)
        Assert.Equal("", page.Fields("hidMode"))
    End Sub

End Class
