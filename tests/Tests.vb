''' <summary>
''' xUnit tests that fetch one page from a server on local port 8080 and match its text against
''' regular expressions, each test through its own Probe request.
''' </summary>
Public Class Tests
    Function Probe() As String
        ' .Result blocks until the whole body arrives.
        Return New System.Net.Http.HttpClient().GetStringAsync("http://127.0.0.1:8080/Probe.aspx").Result
    End Function

    <Xunit.Fact>
    Sub SessionStartFillsKeys()
        ' Expects each listed key to be empty and STARTIME to be non-empty, then 480 and
        ' whitespace.
        Xunit.Assert.Matches("^DATABASE_AIS=;USERNAME_AIS=;PASSWORD_AIS=;DATABASE_ROUTE=;USERNAME_ROUTE=;PASSWORD_ROUTE=;DATABASE_NOTAM=;USERNAME_NOTAM=;PASSWORD_NOTAM=;URL_FTP_HTTP=;URL_USERNAME=;URL_PASSWORD=;DATEBASE_VERSION=;EDITION=;STARTIME=[^;]+;480\s", Probe())
    End Sub

    <Xunit.Fact>
    Sub SessionEndAsksToLogIn()
        ' Expects the re-login prompt and then a digit of the last login time.
        Xunit.Assert.Matches("请重新登录！你上次登录时间为：\d", Probe())
    End Sub
End Class
