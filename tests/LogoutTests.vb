Public Class LogoutTests
    <Fact>
    Public Sub LogoutEmptiesTheSessionAndRedirectsToLoginInItsFolder()
        ' The page reads the site's Web.config, so ASP.NET is given the site folder as its application.
        AppDomain.CurrentDomain.SetData(".appPath", Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "..", "src")))
        AppDomain.CurrentDomain.SetData(".appVPath", "/")
        Dim context As New HttpContext(New LogoutRequest())
        HttpContext.Current = context
        Dim session As New HttpSessionStateContainer("id", New SessionStateItemCollection(), New HttpStaticObjectsCollection(), 20, True, HttpCookieMode.UseCookies, SessionStateMode.InProc, False)
        session.Add("user", "admin")
        session.Add("role", 1)
        SessionStateUtility.AddHttpSessionStateToContext(context, session)

        Dim page As New ASP.adminpanel_logout_aspx()
        page.ProcessRequest(context)

        Assert.IsAssignableFrom(Of IRequiresSessionState)(page)
        Assert.Equal(0, session.Count)
        Assert.Equal(302, context.Response.StatusCode)
        Assert.Equal("/AdminPanel/Login.aspx", context.Response.RedirectLocation)
    End Sub

    ' The request as the FastCGI host hands it over; Mono's SimpleWorkerRequest alone would take "/AdminPanel" as the file.
    Private Class LogoutRequest
        Inherits Hosting.SimpleWorkerRequest

        Public Sub New()
            MyBase.New("AdminPanel/logout.aspx", "", New StringWriter())
        End Sub

        Public Overrides Function GetFilePath() As String
            Return "/AdminPanel/logout.aspx"
        End Function
    End Class
End Class
