' The application class, served through bin/global.asax.compiled. Its Session_Start is a stand-in for the
' sign-in, which is not part of this program: it gives every new session the hospital code that
' web.config's appSettings "HoCode" names.
Namespace ASP
    Public Class global_asax
        Inherits System.Web.HttpApplication

        Protected Sub Session_Start(ByVal sender As Object, ByVal e As EventArgs)
            Session("HoCode") = System.Configuration.ConfigurationManager.AppSettings("HoCode")
        End Sub

    End Class
End Namespace
