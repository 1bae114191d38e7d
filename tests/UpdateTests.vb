Imports XBuMPed

Public Class UpdateTests

    <Fact>
    Public Sub UpdateTellsOfANewVersionOfTheSameVersionAndOfADownloadError()
        Using server As New VersionServer
            WithForm(Sub(form)
                         server.Body = "<version number=""99.1.0.0""><download>http://updates.example/xbmped.zip</download><abstract>Faster lists</abstract><custom>Enjoy</custom></version>"
                         ' The first reply carries a download link, abstract and custom text, and
                         ' the first returned text must contain the version, abstract and custom
                         ' text; the request line shows which path the check fetches.
                         Dim texts As List(Of String) = Answering(Sub() form.mnuUpdate.PerformClick(), Press("No"))
                         Assert.Equal("GET http://updates.example/files/xbmp/xbmped.xml HTTP/1.1", server.Request)
                         Assert.StartsWith("A new version is available!", texts(0))
                         Assert.Contains("99.1.0.0", texts(0))
                         Assert.Contains("Faster lists", texts(0))
                         Assert.Contains("Enjoy", texts(0))

                         ' Without a download element, the check still reports a newer version.
                         server.Body = "<version number=""99.1.0.0""><abstract>Faster lists</abstract></version>"
                         texts = Answering(Sub() form.mnuUpdate.PerformClick(), Press("OK"))
                         Assert.StartsWith("A new version is available!", texts(0))

                         ' Serving the running assembly's own version yields the up-to-date
                         ' message, so an equal version is not treated as new.
                         server.Body = "<version number=""" & GetType(Form1).Assembly.GetName().Version.ToString() & """ />"
                         texts = Answering(Sub() form.mnuUpdate.PerformClick(), Press("OK"))
                         Assert.Equal("You have the most up to date version", texts(0))

                         ' With no body set, the returned text carries the HTTP 404 status.
                         server.Body = Nothing
                         texts = Answering(Sub() form.mnuUpdate.PerformClick(), Press("OK"))
                         Assert.Contains("(404) Not Found", texts(0))
                     End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub TheFirstStartOfTheDayChecksForUpdates()
        ' Assigned inside the UI-thread callback so it can be asserted after the form has closed.
        Dim checkedOn As String = Nothing
        Using server As New VersionServer
            ' A lower version than the running one, so showing the form reports no update.
            server.Body = "<version number=""0.1.0.0"" />"
            OnUiThread(Sub(dir)
                           ' Clearing the stored date makes the next form show count as the first
                           ' start of the day.
                           SaveSetting("XBMPed", "Settings", "lastupdate", "")
                           Dim form As New Form1
                           Dim texts As List(Of String) = Answering(Sub() form.Show(), Press("OK"))
                           Assert.Equal("You have the most up to date version", texts(0))
                           checkedOn = GetSetting("XBMPed", "Settings", "lastupdate", "")
                           form.Close()
                       End Sub)
            ' The startup check's request goes to a different host than the menu check in the
            ' first test.
            Assert.Equal("GET http://www.allxboxskins.com/files/xbmp/xbmped.xml HTTP/1.1", server.Request)
        End Using
        ' After the check, the setting holds today's short date.
        Assert.Equal(Format(Now, "d"), checkedOn)
    End Sub

End Class
