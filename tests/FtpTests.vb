Imports System.Xml
Imports XBuMPed

''' <summary>
''' The XBOX Explorer's jobs against a real FTP server on 127.0.0.1.
''' </summary>
Public Class FtpTests

    ''' <summary>Fills the Connect dialog for the server, then clicks OK.</summary>
    Private Shared Function Connecting(ByVal server As FtpServer) As Action(Of Form)
        ' Returns a handler for Answering that casts the dialog it is given to frmConnect. The
        ' cast throws for any other form, so the handler must sit at the queue position where the
        ' connect dialog opens.
        Return Sub(dialog)
                   Dim connect As frmConnect = CType(dialog, frmConnect)
                   connect.txtServer.Text = "127.0.0.1"
                   connect.txtPort.Text = server.Port.ToString()
                   connect.txtUser.Text = "xbox"
                   connect.txtPassword.Text = "xbox"
                   Press("OK")(dialog)
               End Sub
    End Function

    ''' <summary>Shows the explorer and connects through a "(New)" connection, not saved.</summary>
    Private Shared Sub Connect(ByVal form As Form1, ByVal server As FtpServer)
        form.Button5.PerformClick()
        ' Answering hands out its answers in the order the dialogs open: Connecting fills the
        ' connect dialog, and the next question is answered No. Any other number of dialogs fails
        ' the test.
        Answering(Sub() ClickToolbar(form, form.btnRemoteConnect), Connecting(server), Press("No"))
    End Sub

    ''' <summary>
    ''' Joins the item texts of the remote list in list order, so a test can compare the whole
    ''' listing at once. For example, the three drive folders give "C,E,F".
    ''' </summary>
    Private Shared Function Listed(ByVal form As Form1) As String
        Return String.Join(",", form.lvRemote.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text))
    End Function

    ''' <summary>
    ''' Sets Selected on every item, so any item not named is deselected. Called with no names, it
    ''' clears the selection, which the location tests use to check what happens with nothing
    ''' selected.
    ''' </summary>
    Private Shared Sub [Select](ByVal form As Form1, ByVal ParamArray names() As String)
        For Each item As ListViewItem In form.lvRemote.Items
            item.Selected = names.Contains(item.Text)
        Next
    End Sub

    ''' <summary>Selects a folder and double-clicks it.</summary>
    Private Shared Sub Open(ByVal form As Form1, ByVal name As String)
        [Select](form, name)
        ' The selection made above tells the handler which item to open. OnDoubleClick is the
        ' protected method a real double-click goes through.
        Raise(form.lvRemote, "OnDoubleClick", EventArgs.Empty)
    End Sub

    <Fact>
    Public Sub ConnectListsTheDrivesAndDisconnectClearsTheList()
        Using server As New FtpServer
            WithForm(Sub(form)
                         ' Records cmdOK.Enabled after each of the three edits below, in order.
                         Dim okFor As New List(Of Boolean)
                         Dim shown As frmConnect = Nothing
                         form.Button5.PerformClick()
                         Answering(Sub() ClickToolbar(form, form.btnRemoteConnect),
                                   Sub(dialog)
                                       Dim connect As frmConnect = CType(dialog, frmConnect)
                                       shown = connect
                                       connect.txtServer.Text = "127.0.0.1"
                                       connect.txtUser.Text = "xbox"
                                       connect.txtPassword.Text = "xbox"
                                       ' A non-numeric port, with every other field filled in.
                                       connect.txtPort.Text = "ftp"
                                       okFor.Add(connect.cmdOK.Enabled)
                                       connect.txtPort.Text = server.Port.ToString()
                                       ' The port is now valid, but the password is empty.
                                       connect.txtPassword.Text = ""
                                       okFor.Add(connect.cmdOK.Enabled)
                                       ' A wrong but non-empty password, so the check here is
                                       ' against the server rather than the dialog.
                                       connect.txtPassword.Text = "wrong"
                                       okFor.Add(connect.cmdOK.Enabled)
                                       Press("OK")(dialog)
                                   End Sub,
                                   Press("No"), Press("OK"))
                         ' OK stays disabled for the bad port and for the empty password, and is
                         ' enabled only at the third edit.
                         Assert.Equal({False, False, True}, okFor)
                         Assert.StartsWith("Connection failed", form.general.Text)
                         ' The connect dialog must be disposed after OK, not just hidden.
                         Assert.True(shown.IsDisposed)
                         ' A failed login leaves the remote list empty.
                         Assert.Equal(0, form.lvRemote.Items.Count)

                         Connect(form, server)
                         Assert.Equal("C,E,F", Listed(form))
                         Assert.Equal("Connected to 127.0.0.1", form.Ftp_connection.Text)
                         ' Connecting while already connected opens a single message, answered OK,
                         ' and no connect dialog.
                         Dim texts As List(Of String) = Answering(Sub() ClickToolbar(form, form.btnRemoteConnect), Press("OK"))
                         Assert.StartsWith("Please disconnect from 127.0.0.1", texts(0))

                         ' Disconnecting from the toolbar empties the list and resets the status
                         ' text.
                         ClickToolbar(form, form.btnRemoteDisconnect)
                         Assert.Equal(0, form.lvRemote.Items.Count)
                         Assert.Equal("Not Connected", form.Ftp_connection.Text)

                         Connect(form, server)
                         Assert.Equal("C,E,F", Listed(form))
                         ' The context-menu disconnect also empties the list, and it also hides
                         ' GroupExplorer.
                         form.cmnuDisconnect.PerformClick()
                         Assert.Equal(0, form.lvRemote.Items.Count)
                         Assert.False(form.GroupExplorer.Visible)
                     End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub ASiteSavedOnConnectIsOfferedNextTime()
        Using server As New FtpServer
            ' These are assigned inside the dialog handler and checked only after WithForm has
            ' returned.
            Dim chosen As String = Nothing, filled As String = Nothing, siteNames As String = Nothing
            Dim again As List(Of String) = Nothing
            ' WithForm returns the temporary working folder, which is where ftpinfo.xml is read
            ' from below.
            Dim folder As String = WithForm(Sub(form)
                                                form.Button5.PerformClick()
                                                ' Dialogs in order: the connect dialog, Yes to
                                                ' saving, the name prompt given "console", then the
                                                ' confirmation message. This makes texts(3) the
                                                ' fourth dialog's text.
                                                Dim texts As List(Of String) = Answering(Sub() ClickToolbar(form, form.btnRemoteConnect), Connecting(server), Press("Yes"), Type("console"), Press("OK"))
                                                Assert.Equal("console settings saved.", texts(3))
                                                Assert.Equal("C,E,F", Listed(form))
                                                ClickToolbar(form, form.btnRemoteDisconnect)
                                                form.Button5.PerformClick()
                                                again = Answering(Sub() ClickToolbar(form, form.btnRemoteConnect),
                                                          Sub(dialog)
                                                              Dim connect As frmConnect = CType(dialog, frmConnect)
                                                              ' The second time, the dialog already shows the
                                                              ' saved site and fills in its server and port.
                                                              chosen = connect.cmbConnection.Text
                                                              filled = connect.txtServer.Text & ":" & connect.txtPort.Text
                                                              ' Saving the same site again raises its confirmation
                                                              ' message, which becomes again(1) and is answered
                                                              ' OK. Cancel then closes the dialog without
                                                              ' connecting.
                                                              connect.cmdSave.PerformClick()
                                                              siteNames = String.Join(",", connect.cmbConnection.Items.Cast(Of String)())
                                                              Press("Cancel")(dialog)
                                                          End Sub, Press("OK"))
                                            End Sub)
            Assert.Equal("console", chosen)
            Assert.Equal("127.0.0.1:" & server.Port, filled)
            Assert.Equal("console settings saved.", again(1))
            ' After the second save, the list still holds one "console" entry beside "(New)".
            Assert.Equal("(New),console", siteNames)
            Dim saved As New XmlDocument
            saved.Load(Path.Combine(folder, "ftpinfo.xml"))
            Dim site As XmlElement = CType(saved.SelectSingleNode("/ftpConfig/ftpSite[@name='console']"), XmlElement)
            Assert.Equal("127.0.0.1", site.GetAttribute("server"))
            ' The second save of "console" leaves a single ftpSite element rather than adding
            ' another.
            Assert.Equal(1, saved.SelectNodes("/ftpConfig/ftpSite").Count)
            Assert.Equal("console", saved.DocumentElement.GetAttribute("lastConnection"))
            ' Only checks that lastUsed was written; its format is not checked.
            Assert.NotEqual("", site.GetAttribute("lastUsed"))
        End Using
    End Sub

    <Fact>
    Public Sub FoldersOpenGoUpAndRefresh()
        Using server As New FtpServer
            ' Created before connecting, so F already holds apps when it is opened.
            Directory.CreateDirectory(Path.Combine(server.Root, "F", "apps"))
            WithForm(Sub(form)
                         Connect(form, server)
                         Open(form, "F")
                         Assert.Equal("apps", Listed(form))
                         ' The status shows the current remote folder with its trailing slash.
                         Assert.Equal("/F/ on 127.0.0.1", form.Ftp_connection.Text)
                         Assert.True(form.btnRemoteParent.Enabled)
                         ClickToolbar(form, form.btnRemoteParent)
                         Assert.Equal("C,E,F", Listed(form))

                         Open(form, "F")
                         ' Backspace in the list goes up to the parent, just as the toolbar button
                         ' does.
                         Raise(form.lvRemote, "OnKeyUp", New KeyEventArgs(Keys.Back))
                         Assert.Equal("C,E,F", Listed(form))

                         ' X is created on disk after the listing was made, so it can only appear
                         ' through the F5 refresh.
                         Directory.CreateDirectory(Path.Combine(server.Root, "X"))
                         Raise(form.lvRemote, "OnKeyUp", New KeyEventArgs(Keys.F5))
                         Assert.Equal("C,E,F,X", Listed(form))
                     End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub FoldersAreMadeRenamedAndDeletedOnTheServer()
        Using server As New FtpServer
            Dim drive As String = Path.Combine(server.Root, "E")
            ' E starts with one file, which is renamed and then deleted below.
            File.WriteAllText(Path.Combine(drive, "old.txt"), "x")
            WithForm(Sub(form)
                         Connect(form, server)
                         Open(form, "E")
                         ' The prompt is answered through Type, which fills its first text box and
                         ' presses OK.
                         Answering(Sub() ClickToolbar(form, form.btnRemoteMkDir), Type("games"))
                         Assert.True(Directory.Exists(Path.Combine(drive, "games")))

                         ' Refreshes so the list matches the server before the item's Index is
                         ' taken.
                         Raise(form.lvRemote, "OnKeyUp", New KeyEventArgs(Keys.F5))
                         ' LabelEditEventArgs names the edited item by index, so the index of
                         ' old.txt is needed.
                         Dim index As Integer = form.lvRemote.Items.Cast(Of ListViewItem)().First(Function(i) i.Text = "old.txt").Index
                         [Select](form, "old.txt")
                         ' The rename button is clicked first; raising OnAfterLabelEdit then plays
                         ' the end of the user's edit with the new label.
                         ClickToolbar(form, form.btnRemoteRename)
                         Raise(form.lvRemote, "OnAfterLabelEdit", New LabelEditEventArgs(index, "new.txt"))
                         Assert.True(File.Exists(Path.Combine(drive, "new.txt")))
                         Assert.Equal("games,new.txt", Listed(form))

                         [Select](form, "games", "new.txt")
                         ' Answering No to the delete question must leave both entries on the
                         ' server.
                         Answering(Sub() ClickToolbar(form, form.btnRemoteDelete), Press("No"))
                         Assert.Equal(2, Directory.GetFileSystemEntries(drive).Length)
                         ' Answering Yes removes the folder and the file in one action, which
                         ' leaves E empty.
                         Dim texts As List(Of String) = Answering(Sub() ClickToolbar(form, form.btnRemoteDelete), Press("Yes"))
                         Assert.StartsWith("Are you sure", texts(0))
                         Assert.Empty(Directory.GetFileSystemEntries(drive))
                     End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub ARemoteFolderSetsEachLocationAndAFileTheCutPath()
        Using server As New FtpServer
            Directory.CreateDirectory(Path.Combine(server.Root, "F", "apps", "xbmp"))
            File.WriteAllText(Path.Combine(server.Root, "F", "apps", "default.xbe"), "x")
            WithForm(Sub(form)
                         Connect(form, server)
                         Open(form, "F")
                         Open(form, "apps")
                         [Select](form, "xbmp")
                         ' Pairs each context-menu item with the text box it fills.
                         Dim boxes As New Dictionary(Of MenuItem, TextBox) From {
                             {form.cmnuHome, form.txthome}, {form.cmnuPlaylist, form.txtplaylists}, {form.cmnuthumbs, form.txtthumbnails},
                             {form.cmnuBookmarks, form.txtbookmarks}, {form.cmnuIMDB, form.txtIMDB}, {form.cmnuRecordingPath, form.txtrecordingpath}}
                         For Each pair As KeyValuePair(Of MenuItem, TextBox) In boxes
                             pair.Key.PerformClick()
                             ' The selected remote folder /F/apps/xbmp is written as
                             ' "f:\apps\xbmp": lower-case drive letter, a colon and backslashes.
                             Assert.Equal("f:\apps\xbmp", pair.Value.Text)
                         Next
                         ' With nothing selected, each menu item must leave its text box as it
                         ' was.
                         [Select](form)
                         For Each pair As KeyValuePair(Of MenuItem, TextBox) In boxes
                             pair.Key.PerformClick()
                             Assert.Equal("f:\apps\xbmp", pair.Value.Text)
                         Next

                         [Select](form, "default.xbe")
                         Raise(form.lvRemote, "OnClick", EventArgs.Empty)
                         ' A selected file gives a path without the drive: /F/apps/default.xbe
                         ' becomes "\apps\default.xbe".
                         Assert.Equal("\apps\default.xbe", form.txtmapcut.Text)
                         [Select](form)
                         Raise(form.lvRemote, "OnClick", EventArgs.Empty)
                         ' A click with nothing selected keeps the last path.
                         Assert.Equal("\apps\default.xbe", form.txtmapcut.Text)
                     End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub ALostConnectionIsOfferedAgainAndReconnects()
        Using server As New FtpServer
            WithForm(Sub(form)
                         Dim state As String = Nothing
                         Connect(form, server)
                         ' Killing the server leaves the program still believing it is connected,
                         ' until its next request.
                         server.Stop()
                         ' The refresh fails and asks one question; answering No leaves the list
                         ' empty and connecting enabled again.
                         Answering(Sub() Raise(form.lvRemote, "OnKeyUp", New KeyEventArgs(Keys.F5)), Press("No"))
                         Assert.Equal(0, form.lvRemote.Items.Count)
                         Assert.True(form.btnRemoteConnect.Enabled)

                         ' Start reuses the same Port and Root, so Connect can be called again.
                         server.Start()
                         Connect(form, server)
                         server.Stop()
                         Dim texts As List(Of String) = Answering(Sub() Raise(form.lvRemote, "OnKeyUp", New KeyEventArgs(Keys.F5)),
                                                                  Sub(dialog)
                                                                      ' The status is read while the question is still
                                                                      ' open. The server is restarted before Yes, so the
                                                                      ' reconnect that follows can succeed.
                                                                      state = form.Ftp_connection.Text
                                                                      server.Start()
                                                                      Press("Yes")(dialog)
                                                                  End Sub)
                         Assert.StartsWith("Connection to 127.0.0.1 has been lost", texts(0))
                         ' Spelled with a lower-case c, unlike the "Not Connected" shown after a
                         ' user's disconnect.
                         Assert.Equal("Not connected", state)
                         Assert.Equal("C,E,F", Listed(form))
                         Assert.Equal("Connected to 127.0.0.1", form.Ftp_connection.Text)
                     End Sub)
        End Using
    End Sub

End Class
