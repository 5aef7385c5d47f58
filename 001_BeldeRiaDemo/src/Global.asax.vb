''' <summary>
''' The site's application. Mono's Page wraps every exception that a page throws in an
''' HttpUnhandledException, which answers 500; an HttpException keeps its own status here, as on
''' .NET (the Callback host's 404 for a demo outside its folder).
''' </summary>
Public Class DemoApplication
    Inherits System.Web.HttpApplication

    Protected Sub Application_Error(ByVal sender As Object, ByVal e As EventArgs)
        Dim thrown As System.Web.HttpException = TryCast(Server.GetLastError().InnerException, System.Web.HttpException)
        If TypeOf Server.GetLastError() Is System.Web.HttpUnhandledException AndAlso thrown IsNot Nothing Then
            Server.ClearError()
            Context.AddError(thrown)
        End If
    End Sub
End Class
