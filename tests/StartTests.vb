Imports System.Xml
Imports XBuMPed

Public Class StartTests

    <Fact>
    Public Sub MainShowsTheWindowWithItsDefaultsAndFileCloseSavesFtpInfo()
        Dim tabs As String = Nothing, mapped As String = Nothing, ftpState As String = Nothing, netState As String = Nothing, menus As String = Nothing
        Dim folder As String = OnUiThread(Sub(dir)
                                              ' The timer is created on this thread before Main is
                                              ' called, so its Tick runs inside Main's message
                                              ' loop.
                                              Dim timer As New System.Windows.Forms.Timer With {.Interval = 200}
                                              AddHandler timer.Tick, Sub()
                                                                         Dim form As Form1 = Application.OpenForms.OfType(Of Form1)().FirstOrDefault()
                                                                         ' Ticks before the window exists or is visible do
                                                                         ' nothing; the next tick tries again.
                                                                         If form Is Nothing OrElse Not form.Visible Then Return
                                                                         timer.Stop()
                                                                         tabs = String.Join(",", form.TabControl1.TabPages.Cast(Of TabPage)().Select(Function(p) p.Text))
                                                                         mapped = String.Join(",", form.clbMap.CheckedIndices.Cast(Of Integer)())
                                                                         ftpState = form.Ftp_connection.Text
                                                                         netState = form.net_connection.Text
                                                                         ' Ampersands are stripped so the captions compare
                                                                         ' without their access keys.
                                                                         menus = String.Join(",", form.Menu.MenuItems.Cast(Of MenuItem)().Select(Function(m) m.Text.Replace("&", "")))
                                                                         ' Closing through the File menu ends Main and writes
                                                                         ' ftpinfo.xml to the working folder, which the
                                                                         ' assertions below read.
                                                                         form.mnuClose.PerformClick()
                                                                     End Sub
                                              timer.Start()
                                              Form1.Main()
                                          End Sub)
        Assert.Equal("Main Settings,Other Settings,Applications,Bookmarks,Music,Pictures,Videos", tabs)
        Assert.Equal("File,Help", menus)
        Assert.Equal("0,2,3", mapped)
        Assert.Equal("Not Connected", ftpState)
        ' The expected text comes from NetUtils itself, so the test passes with or without
        ' Internet access.
        Assert.Equal(If(New NetUtils().InternetConnected, "Connected to Internet", "Not connected to Internet"), netState)
        Dim saved As New XmlDocument
        saved.Load(Path.Combine(folder, "ftpinfo.xml"))
        Assert.Equal("ftpConfig", saved.DocumentElement.Name)
    End Sub

    <Fact>
    Public Sub TheWindowOpensWhereItWasClosed()
        Dim firstPlace As Point, secondPlace As Point
        OnUiThread(Sub(dir)
                       Dim first As New Form1
                       first.Show()
                       ' Lets the Show handlers run before the location is read.
                       Application.DoEvents()
                       firstPlace = first.Location
                       ' Moves the first window 50 pixels left and 40 pixels up before closing it.
                       first.Location = New Point(firstPlace.X - 50, firstPlace.Y - 40)
                       Application.DoEvents()
                       first.Close()
                       Dim second As New Form1
                       second.Show()
                       Application.DoEvents()
                       secondPlace = second.Location
                       second.Close()
                   End Sub)
        Assert.Equal(New Point(firstPlace.X - 50, firstPlace.Y - 40), secondPlace)
    End Sub

    <Fact>
    Public Sub AFirstStartKeepsTheWindowCentred()
        Dim place As Point, centred As Point
        WithForm(Sub(form)
                     place = form.Location
                     Dim screen As Rectangle = System.Windows.Forms.Screen.PrimaryScreen.WorkingArea
                     ' Integer centring: a 1920x1040 working area at 0,0 with an 800x600 window
                     ' gives (560, 220).
                     centred = New Point(screen.X + (screen.Width - form.Width) \ 2, screen.Y + (screen.Height - form.Height) \ 2)
                 End Sub)
        Assert.Equal(centred, place)
    End Sub

End Class
