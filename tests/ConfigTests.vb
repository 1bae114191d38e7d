Imports System.Xml
Imports XBuMPed

''' <summary>
''' These tests drive Form1 through its menus and buttons inside WithForm and check what its
''' controls and DSConfig tables hold afterwards.
''' </summary>
Public Class ConfigTests

    <Fact>
    Public Sub SavedConfigComesBackOnOpenAndNewBringsBackTheDefaults()
        WithForm(Sub(form)
                     Dim file As String = Path.Combine(Environment.CurrentDirectory, "config.xml")
                     form.ckIP.Checked = True
                     form.txtaddress.Text = "10.0.0.7"
                     form.cklang.Checked = False
                     form.cmblanguage.SelectedIndex = 23
                     form.cmbScreen.SelectedIndex = 2
                     ' The defaults tick 10 music entries, so unticking index 6 is expected to
                     ' leave 9 after reopening.
                     form.chlbMusic.SetItemChecked(6, False)
                     form.chlbvideos.SetItemChecked(5, False)
                     ' Unticking 7, 8 and 9 is expected to leave exactly 0 through 6 ticked after
                     ' the round trip.
                     For Each unticked As Integer In {7, 8, 9}
                         form.chlbPictures.SetItemChecked(unticked, False)
                     Next
                     ' The map defaults are {0, 2, 3}; ticking 1 and 4 and unticking 2 gives the
                     ' {0, 1, 3, 4} checked after reopening.
                     form.clbMap.SetItemChecked(1, True)
                     form.clbMap.SetItemChecked(2, False)
                     form.clbMap.SetItemChecked(4, True)
                     form.txtscrollysuffix.Text = "*"
                     form.txthome.Text = "e:\apps\player\"
                     form.txtdashboard.Text = "Dash.xbe"
                     form.DTMusic.Rows.Add("Jazz", "smb://box/jazz", "256")
                     ' The video row gets only two values, so its third column reads back as
                     ' DBNull.Value.
                     form.DTVideo.Rows.Add("films", "smb://box/films")
                     form.DTApps.Rows.Add("emu", "f:\apps\emu\default.xbe")
                     form.DTBookmarks.Rows.Add("news", "http://news.example/")
                     Answering(Sub() form.mnuSaveFile.PerformClick(), FileName(file, "Save"))

                     ' New must bring back the defaults before the reopen, so every value asserted
                     ' below can only have come from the file.
                     form.mnuNew.PerformClick()
                     AssertDefaults(form)

                     Answering(Sub() form.mnuOpen.PerformClick(), FileName(file, "Open"))
                     Assert.True(form.ckIP.Checked)
                     Assert.Equal("10.0.0.7", form.txtaddress.Text)
                     Assert.False(form.cklang.Checked)
                     Assert.Equal(23, form.cmblanguage.SelectedIndex)
                     Assert.Equal(2, form.cmbScreen.SelectedIndex)
                     Assert.False(form.chlbMusic.GetItemChecked(6))
                     Assert.Equal(9, form.chlbMusic.CheckedItems.Count)
                     Assert.False(form.chlbvideos.GetItemChecked(5))
                     Assert.Equal({0, 1, 2, 3, 4, 5, 6}, form.chlbPictures.CheckedIndices.Cast(Of Integer)())
                     Assert.Equal({0, 1, 3, 4}, form.clbMap.CheckedIndices.Cast(Of Integer)())
                     Assert.Equal("*", form.txtscrollysuffix.Text)
                     Assert.Equal("e:\apps\player\", form.txthome.Text)
                     Assert.Equal("dash.xbe", form.txtdashboard.Text)
                     ' The test never sets the subtitle encoding, yet "UTF-8" is expected after
                     ' the open.
                     Assert.Equal("UTF-8", form.txtsubtitleencoding.Text)
                     Assert.Equal({"jazz", "smb://box/jazz", "256"}, form.DTMusic.Rows(0).ItemArray)
                     Assert.Equal({"films", "smb://box/films", DBNull.Value}, form.DTVideo.Rows(0).ItemArray)
                     Assert.Equal({"emu", "f:\apps\emu\default.xbe"}, form.DTApps.Rows(0).ItemArray)
                     Assert.Equal({"news", "http://news.example/"}, form.DTBookmarks.Rows(0).ItemArray)
                     ' A cancelled Open must leave the loaded data in place.
                     Answering(Sub() form.mnuOpen.PerformClick(), Press("Cancel"))
                     ' That data is one row in each of the four filled tables, 4 rows in all.
                     Assert.Equal(4, form.DSConfig.Tables.Cast(Of DataTable)().Sum(Function(t) t.Rows.Count))

                     ' The second New must also empty every table again, not just the controls.
                     form.mnuNew.PerformClick()
                     AssertDefaults(form)
                 End Sub)
    End Sub

    <Fact>
    Public Sub OpenReadsStarredTagsMapsAndExtensionLists()
        WithForm(Sub(form)
                     Dim file As String = Path.Combine(Environment.CurrentDirectory, "player.xml")
                     IO.File.WriteAllText(file, String.Join(vbLf,
                        "<configuration>", "<media>",
                        "<map>X:,Harddisk0\Partition3</map>",
                        "<local>", "<address*>192.168.0.9</address*>", "<home>F:\Apps\XBMP\</home>", "</local>",
                        "<videos>", "</videos>", "<pictures>", "</pictures>",
                        "<extensions>", "<pictures>jpg|tiff</pictures>", "<videos>avi</videos>", "</extensions>",
                        "<language>51</language>", "<resolution>7</resolution>", "<usettfuifont>true</usettfuifont>", "<autolaunchdvd>false</autolaunchdvd>",
                        "</media>", "</configuration>"))
                     ' ckIP starts ticked, so the address read from the starred tag can be seen to
                     ' untick it.
                     form.ckIP.Checked = True
                     Answering(Sub() form.mnuOpen.PerformClick(), FileName(file, "Open"))
                     ' The one map entry "X:,Harddisk0\Partition3" is expected to tick only index
                     ' 4.
                     Assert.Equal({4}, form.clbMap.CheckedIndices.Cast(Of Integer)())
                     Assert.False(form.ckIP.Checked)
                     Assert.Equal("192.168.0.9", form.txtaddress.Text)
                     ' "F:\Apps\XBMP\" comes back lowercased.
                     Assert.Equal("f:\apps\xbmp\", form.txthome.Text)
                     ' "jpg|tiff" splits on the bar and ticks picture indices 1 and 7. "avi" ticks
                     ' video index 15.
                     Assert.Equal({1, 7}, form.chlbPictures.CheckedIndices.Cast(Of Integer)())
                     Assert.Equal({15}, form.chlbvideos.CheckedIndices.Cast(Of Integer)())
                     Assert.True(form.cklang.Checked)
                     ' Language 51 is expected at index 22 and resolution 7 at index 6.
                     Assert.Equal(22, form.cmblanguage.SelectedIndex)
                     Assert.Equal(6, form.cmbScreen.SelectedIndex)
                     ' "true" selects index 1 and "false" index 0.
                     Assert.Equal(1, form.cmbusettfuifont.SelectedIndex)
                     Assert.Equal(0, form.cmbAutoLaunchDVD.SelectedIndex)

                     ' The file stops inside a music share, and the expected outcome is that no
                     ' row is added to DTMusic.
                     IO.File.WriteAllText(file, String.Join(vbLf, "<configuration>", "<music>", "<share>", "<name>cut off</name>"))
                     Answering(Sub() form.mnuOpen.PerformClick(), FileName(file, "Open"))
                     Assert.Equal(0, form.DTMusic.Rows.Count)
                     ' FileShare.None makes Open's read fail. The second answer presses OK on the
                     ' error box, whose text is texts(1).
                     Using locked As New FileStream(file, FileMode.Open, FileAccess.Read, FileShare.None)
                         Dim texts As List(Of String) = Answering(Sub() form.mnuOpen.PerformClick(), FileName(file, "Open"), Press("OK"))
                         Assert.StartsWith("The following error occurred while trying to Load config.xml", texts(1))
                     End Using
                     ' The cursor must be back to Default even though the load failed.
                     Assert.Equal(Cursors.Default, form.Cursor)
                 End Sub)
    End Sub

    ''' <summary>
    ''' These are the values New must restore: home and dashboard paths, ckIP off, first language,
    ''' 10 music ticks, map {0, 2, 3}, the padded bar suffix and all tables empty.
    ''' </summary>
    Private Sub AssertDefaults(ByVal form As Form1)
        Assert.Equal("f:\apps\xbplayer\", form.txthome.Text)
        Assert.Equal("evoxdash.xbe", form.txtdashboard.Text)
        Assert.False(form.ckIP.Checked)
        Assert.Equal(0, form.cmblanguage.SelectedIndex)
        Assert.Equal(10, form.chlbMusic.CheckedItems.Count)
        Assert.Equal({0, 2, 3}, form.clbMap.CheckedIndices.Cast(Of Integer)())
        Assert.Equal("     |     ", form.txtscrollysuffix.Text)
        Assert.Equal(0, form.DSConfig.Tables.Cast(Of DataTable)().Sum(Function(t) t.Rows.Count))
    End Sub

    <Fact>
    Public Sub CutFileIsWrittenForExactlyOneCheckedPartition()
        WithForm(Sub(form)
                     Dim file As String = Path.Combine(Environment.CurrentDirectory, "xbplayer.cut")
                     form.TabControl1.SelectedTab = form.tbOther
                     form.txtmapcut.Text = "apps\xbplayer\xbplayer.xbe"
                     Dim texts As List(Of String) = Answering(Sub() form.btnSaveCut.PerformClick(), Press("OK"))
                     Assert.Contains("at least one partition", texts(0))

                     form.clbMapcut.SetItemChecked(0, True)
                     form.clbMapcut.SetItemChecked(3, True)
                     ' With indices 0 and 3 ticked, the message must say only one partition is
                     ' allowed.
                     texts = Answering(Sub() form.btnSaveCut.PerformClick(), Press("OK"))
                     Assert.Contains("only one partition", texts(0))
                     Assert.False(IO.File.Exists(file))

                     form.clbMapcut.SetItemChecked(0, False)
                     Answering(Sub() form.btnSaveCut.PerformClick(), FileName(file, "Save"))
                     Dim cut As New XmlDocument
                     cut.Load(file)
                     ' Index 3 alone gives "Harddisk0\Partition6\" in front of the typed path.
                     Assert.Equal("Harddisk0\Partition6\apps\xbplayer\xbplayer.xbe", cut.SelectSingleNode("/shortcut/path").InnerText)

                     form.clbMapcut.SetItemChecked(3, False)
                     form.clbMapcut.SetItemChecked(6, True)
                     ' A second file name keeps the first file untouched. Index 6 is expected to
                     ' map to Partition5.
                     Answering(Sub() form.btnSaveCut.PerformClick(), FileName(file.Replace("xbplayer.cut", "z.cut"), "Save"))
                     cut.Load(file.Replace("xbplayer.cut", "z.cut"))
                     Assert.Equal("Harddisk0\Partition5\apps\xbplayer\xbplayer.xbe", cut.SelectSingleNode("/shortcut/path").InnerText)
                 End Sub)
    End Sub

    <Fact>
    Public Sub ExplorerIsShownByItsButtonsAndHiddenByClose()
        WithForm(Sub(form)
                     form.Button5.PerformClick()
                     Assert.Equal(1, form.TabControl1.SelectedIndex)
                     Assert.True(form.GroupExplorer.Visible)
                     ClickToolbar(form, form.btnRemoteExit)
                     Assert.False(form.GroupExplorer.Visible)
                     form.Button4.PerformClick()
                     Assert.True(form.GroupExplorer.Visible)
                 End Sub)
    End Sub

    <Fact>
    Public Sub MusicFolderButtonPutsThePickedFolderInThePathBox()
        WithForm(Sub(form)
                     Dim share As String = Directory.CreateDirectory(Path.Combine(Environment.CurrentDirectory, "Music Share")).FullName
                     form.TabControl1.SelectedTab = form.tbMusic
                     ' DoEvents lets the tab switch handle its queued messages before the button
                     ' is clicked.
                     Application.DoEvents()
                     Answering(Sub() form.Button1.PerformClick(), PickFolder(share))
                     ' The picked folder is stored with forward slashes.
                     Assert.Equal(share.Replace("\", "/"), form.txtMusicPath.Text)
                     Answering(Sub() form.Button1.PerformClick(), Press("Cancel"))
                     ' After Cancel the box is expected to hold the folder in its backslash form.
                     Assert.Equal(share, form.txtMusicPath.Text)
                 End Sub)
    End Sub

    <Fact>
    Public Sub AboutShowsTheVersionAndOkClosesIt()
        ' These live outside the lambda so the captured results survive WithForm's teardown.
        Dim shown As String = Nothing
        Dim about As Form = Nothing
        WithForm(Sub(form)
                     Answering(Sub() form.mnuabout.PerformClick(),
                               Sub(dialog)
                                   about = dialog
                                   ' All label texts are joined, so the version is found whichever
                                   ' label holds it.
                                   shown = String.Join(" ", Controls(Of Label)(dialog).Select(Function(l) l.Text))
                                   Press("OK")(dialog)
                               End Sub)
                     ' After OK only Form1 stays open and the dialog is disposed.
                     Assert.Equal(1, Application.OpenForms.Count)
                     Assert.True(about.IsDisposed)
                 End Sub)
        ' The About dialog's class sits in Form1's assembly, so this version is the one its label
        ' shows.
        Assert.Contains(GetType(Form1).Assembly.GetName().Version.ToString(), shown)
    End Sub

End Class
