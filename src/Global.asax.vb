' Blanks the database, credential, URL, version and edition session keys and records the login
' time when a session starts, then writes that time in a re-login message when it ends.
Namespace ASP
Public Class Global_asax
    Inherits System.Web.HttpApplication

    ''' <summary>
    ''' Timeout is in minutes: 8 * 3600 / 60 gives 480, so an idle session lasts eight hours.
    ''' </summary>
    Sub Session_OnStart()
        Session("DATABASE_AIS") = ""
        Session("USERNAME_AIS") = ""
        Session("PASSWORD_AIS") = ""

        Session("DATABASE_ROUTE") = ""
        Session("USERNAME_ROUTE") = ""
        Session("PASSWORD_ROUTE") = ""

        Session("DATABASE_NOTAM") = ""
        Session("USERNAME_NOTAM") = ""
        Session("PASSWORD_NOTAM") = ""

        Session("URL_FTP_HTTP") = ""
        Session("URL_USERNAME") = ""
        Session("URL_PASSWORD") = ""

        Session("DATEBASE_VERSION") = ""

        Session("EDITION") = ""
        '//初始化用户登陆时间
        Session("STARTIME") = Now()
        '//初始化连接时间
        Session.Timeout = 8 * 3600 / 60
    End Sub

    Sub Session_OnEnd(sender As Object, e As EventArgs)
        ' The ?. operator skips the write when there is no current HTTP context.
        System.Web.HttpContext.Current?.Response.Write("请重新登录！你上次登录时间为：" + Session("STARTIME"))
    End Sub

End Class
End Namespace
