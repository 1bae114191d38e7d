Imports XBuMPed

Public Class UpdateTests

    <Fact>
    Public Sub UpdateTellsOfANewVersionOfTheSameVersionAndOfADownloadError()
        Using server As New VersionServer
            WithForm(Sub(form)
                         server.Body = "<version number=""99.1.0.0""><download>http://updates.example/xbmped.zip</download><abstract>Faster lists</abstract><custom>Enjoy</custom></version>"
                         Dim texts As List(Of String) = Answering(Sub() form.mnuUpdate.PerformClick(), Press("No"))
                         Assert.Equal("GET http://updates.example/files/xbmp/xbmped.xml HTTP/1.1", server.Request)
                         Assert.StartsWith("A new version is available!", texts(0))
                         Assert.Contains("99.1.0.0", texts(0))
                         Assert.Contains("Faster lists", texts(0))
                         Assert.Contains("Enjoy", texts(0))

                         server.Body = "<version number=""" & GetType(Form1).Assembly.GetName().Version.ToString() & """ />"
                         texts = Answering(Sub() form.mnuUpdate.PerformClick(), Press("OK"))
                         Assert.Equal("You have the most up to date version", texts(0))

                         server.Body = Nothing
                         texts = Answering(Sub() form.mnuUpdate.PerformClick(), Press("OK"))
                         Assert.Contains("(404) Not Found", texts(0))
                     End Sub)
        End Using
    End Sub

End Class
