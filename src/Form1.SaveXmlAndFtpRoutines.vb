' Builds the player's configuration XML from the form's controls and drives an FTP session that
' lists, browses, deletes and creates folders on a remote server. SaveXML reads check boxes, text
' boxes, combo boxes and the DTMusic, DTPictures, DTVideo, DTApps and DTBookmarks tables, and
' writes a single nested document to a file the user picks. The FTP routines share the Ftp1
' connection, and Connect must succeed before the listing, navigation, delete and make-folder
' routines can act on the server. RefreshListView stores each ListItem in its row's Tag, and
' GetFtpListItem reads it back for DeleteFiles.
Imports XBuMPed.Common
Imports XBuMPed.XmlConfig
Imports DevPower.Net
Imports DevPower.Net.Ftp
Imports DevPower.Collections
Imports System.IO
Imports System.Reflection
Imports System.Data.SqlClient

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes one configuration element that holds a single media element; every setting below is
    ''' written inside media. Each WriteStartElement is paired with a WriteEndElement, so adding a
    ''' setting means adding both calls in the same place.
    ''' </summary>
    Public Sub SaveXML()
        Dim RowCount As Integer
        Dim MapCount As Integer
        Dim MusicCount As Integer
        Dim VideosCount As Integer
        Dim PicturesCount As Integer

        SaveFileDialog1.FileName = "config.xml"
        SaveFileDialog1.DefaultExt = ".xml"
        SaveFileDialog1.Title = "Save config.xml"
        SaveFileDialog1.Filter = "xml (*.xml)|*.xml;*.xml"
        SaveFileDialog1.FilterIndex = 1
        If SaveFileDialog1.ShowDialog() = DialogResult.OK Then
            Dim _XmlDoc As Xml.XmlTextWriter
            Try

                ' Passing Nothing as the encoding makes the writer use UTF-8 and omit the encoding
                ' attribute; an existing file at the chosen path is overwritten.
                _XmlDoc = New Xml.XmlTextWriter(SaveFileDialog1.FileName, Nothing)

                _XmlDoc.Formatting = Xml.Formatting.Indented
                _XmlDoc.WriteStartElement("configuration")
                _XmlDoc.WriteStartElement("media")

                ' The loop bounds are fixed item counts, not the list sizes. clbMap must hold at
                ' least 7 items, chlbMusic and chlbPictures 10, and chlbvideos 21. Otherwise
                ' GetItemCheckState throws, the save falls through to the error message and the
                ' file is closed as far as it was written.
                For MapCount = 0 To 6
                    If clbMap.GetItemCheckState(MapCount) = CheckState.Checked Then
                        _XmlDoc.WriteStartElement("map")
                        _XmlDoc.WriteString(clbMap.Items(MapCount))
                        _XmlDoc.WriteEndElement()
                    End If
                Next

                ' The local element holds only the three address fields; it is closed by the
                ' WriteEndElement after the unstarred gateway or starred gateway entry, before
                ' nameserver.
                _XmlDoc.WriteStartElement("local")
                If ckIP.Checked Then
                    _XmlDoc.WriteStartElement("address")
                    _XmlDoc.WriteString(txtaddress.Text)
                    _XmlDoc.WriteEndElement()

                    _XmlDoc.WriteStartElement("subnet")
                    _XmlDoc.WriteString(txtSubnet.Text)
                    _XmlDoc.WriteEndElement()

                    _XmlDoc.WriteStartElement("gateway")
                    _XmlDoc.WriteString(txtGateway.Text)
                    _XmlDoc.WriteEndElement()
                Else
                    ' When ckIP is unchecked, the same three values are still written, but under
                    ' names ending in an asterisk, so the reader sees the entries without the
                    ' plain names.
                    _XmlDoc.WriteStartElement("address*")
                    _XmlDoc.WriteString(txtaddress.Text)
                    _XmlDoc.WriteEndElement()

                    _XmlDoc.WriteStartElement("subnet*")
                    _XmlDoc.WriteString(txtSubnet.Text)
                    _XmlDoc.WriteEndElement()

                    _XmlDoc.WriteStartElement("gateway*")
                    _XmlDoc.WriteString(txtGateway.Text)
                    _XmlDoc.WriteEndElement()
                End If

                _XmlDoc.WriteStartElement("nameserver")
                _XmlDoc.WriteString(txtnameserver.Text)
                _XmlDoc.WriteEndElement()

                _XmlDoc.WriteStartElement("playlists")
                _XmlDoc.WriteString(txtplaylists.Text)
                _XmlDoc.WriteEndElement()

                _XmlDoc.WriteStartElement("thumbnails")
                _XmlDoc.WriteString(txtthumbnails.Text)
                _XmlDoc.WriteEndElement()

                _XmlDoc.WriteStartElement("bookmarks")
                _XmlDoc.WriteString(txtbookmarks.Text)
                _XmlDoc.WriteEndElement()

                _XmlDoc.WriteStartElement("imdb")
                _XmlDoc.WriteString(txtIMDB.Text)
                _XmlDoc.WriteEndElement()

                _XmlDoc.WriteStartElement("home")
                _XmlDoc.WriteString(txthome.Text)
                _XmlDoc.WriteEndElement()

                ' Closes local, so nameserver through home, and everything after, sit directly
                ' under media.
                _XmlDoc.WriteEndElement()

                Dim row() As DataRow

                Dim musicRow As DataRow
                Dim pictureRow As DataRow
                Dim videoRow As DataRow
                Dim appRow As DataRow
                Dim bookmarkRow As DataRow

                ' Select() with no filter returns the table's rows as an array, which the loop
                ' below indexes by position.
                row = DTMusic.Select()
                _XmlDoc.WriteStartElement("music")

                For RowCount = 0 To DTMusic.Rows.Count - 1

                    musicRow = row(RowCount)
                    _XmlDoc.WriteStartElement("share")

                    _XmlDoc.WriteStartElement("name")
                    _XmlDoc.WriteString(musicRow("name").ToString)
                    _XmlDoc.WriteEndElement()

                    _XmlDoc.WriteStartElement("url")
                    _XmlDoc.WriteString(musicRow("url").ToString)
                    _XmlDoc.WriteEndElement()

                    ' A cachesize element is written only when the "cache size" cell is non-empty;
                    ' a DBNull cell turns into an empty string here, so it is skipped too.
                    If musicRow("cache size").ToString <> "" Then
                        _XmlDoc.WriteStartElement("cachesize")
                        _XmlDoc.WriteString(musicRow("cache size").ToString)
                        _XmlDoc.WriteEndElement()
                    End If


                    _XmlDoc.WriteEndElement()

                Next
                _XmlDoc.WriteEndElement()

                row = DTPictures.Select()
                _XmlDoc.WriteStartElement("pictures")

                For RowCount = 0 To DTPictures.Rows.Count - 1

                    pictureRow = row(RowCount)
                    _XmlDoc.WriteStartElement("share")

                    _XmlDoc.WriteStartElement("name")
                    _XmlDoc.WriteString(pictureRow("name").ToString)
                    _XmlDoc.WriteEndElement()

                    _XmlDoc.WriteStartElement("url")
                    _XmlDoc.WriteString(pictureRow("url").ToString)
                    _XmlDoc.WriteEndElement()

                    If pictureRow("cache size").ToString <> "" Then
                        _XmlDoc.WriteStartElement("cachesize")
                        _XmlDoc.WriteString(pictureRow("cache size").ToString)
                        _XmlDoc.WriteEndElement()
                    End If

                    _XmlDoc.WriteEndElement()

                Next
                _XmlDoc.WriteEndElement()

                row = DTVideo.Select()
                _XmlDoc.WriteStartElement("videos")

                For RowCount = 0 To DTVideo.Rows.Count - 1

                    videoRow = row(RowCount)
                    _XmlDoc.WriteStartElement("share")

                    _XmlDoc.WriteStartElement("name")
                    _XmlDoc.WriteString(videoRow("name").ToString)
                    _XmlDoc.WriteEndElement()

                    _XmlDoc.WriteStartElement("url")
                    _XmlDoc.WriteString(videoRow("url").ToString)
                    _XmlDoc.WriteEndElement()

                    If videoRow("cache size").ToString <> "" Then
                        _XmlDoc.WriteStartElement("cachesize")
                        _XmlDoc.WriteString(videoRow("cache size").ToString)
                        _XmlDoc.WriteEndElement()
                    End If

                    _XmlDoc.WriteEndElement()

                Next
                _XmlDoc.WriteEndElement()

                ' App rows have no cache size column in use here; each share gets only name and
                ' url.
                row = DTApps.Select()
                _XmlDoc.WriteStartElement("apps")

                For RowCount = 0 To DTApps.Rows.Count - 1

                    appRow = row(RowCount)
                    _XmlDoc.WriteStartElement("share")

                    _XmlDoc.WriteStartElement("name")
                    _XmlDoc.WriteString(appRow("name").ToString)
                    _XmlDoc.WriteEndElement()

                    _XmlDoc.WriteStartElement("url")
                    _XmlDoc.WriteString(appRow("url").ToString)
                    _XmlDoc.WriteEndElement()

                    _XmlDoc.WriteEndElement()

                Next
                _XmlDoc.WriteEndElement()

                ' Bookmark rows are written as bookmark elements with name and path, inside an
                ' element named applications rather than bookmarks.
                row = DTBookmarks.Select()
                _XmlDoc.WriteStartElement("applications")

                For RowCount = 0 To DTBookmarks.Rows.Count - 1

                    bookmarkRow = row(RowCount)
                    _XmlDoc.WriteStartElement("bookmark")

                    _XmlDoc.WriteStartElement("name")
                    _XmlDoc.WriteString(bookmarkRow("name").ToString)
                    _XmlDoc.WriteEndElement()

                    _XmlDoc.WriteStartElement("path")
                    _XmlDoc.WriteString(bookmarkRow("path").ToString)
                    _XmlDoc.WriteEndElement()

                    _XmlDoc.WriteEndElement()

                Next
                _XmlDoc.WriteEndElement()

                _XmlDoc.WriteStartElement("extensions")
                _XmlDoc.WriteStartElement("music")

                Dim musicExt As String
                Dim videosExt As String
                Dim pictureExt As String

                ' Joins each checked extension with a trailing pipe and then trims the last one.
                ' For example, two checked items ".mp3" and ".ogg" give ".mp3|.ogg|" and then
                ' ".mp3|.ogg".
                For MusicCount = 0 To 9
                    If chlbMusic.GetItemCheckState(MusicCount) = CheckState.Checked Then
                        musicExt = musicExt + chlbMusic.Items(MusicCount) + "|"
                    End If
                Next

                ' With nothing checked the string stays Nothing, Len returns 0, and the music
                ' element is written empty instead of with a stray pipe.
                If Len(musicExt) <> 0 Then
                    musicExt = Microsoft.VisualBasic.Left(musicExt, Len(musicExt) - 1)
                    _XmlDoc.WriteString(musicExt)
                End If

                _XmlDoc.WriteEndElement()

                _XmlDoc.WriteStartElement("videos")

                For VideosCount = 0 To 20
                    If chlbvideos.GetItemCheckState(VideosCount) = CheckState.Checked Then
                        videosExt = videosExt + chlbvideos.Items(VideosCount) + "|"
                    End If
                Next

                If Len(videosExt) <> 0 Then
                    videosExt = Microsoft.VisualBasic.Left(videosExt, Len(videosExt) - 1)
                    _XmlDoc.WriteString(videosExt)
                End If
                _XmlDoc.WriteEndElement()

                _XmlDoc.WriteStartElement("pictures")

                For PicturesCount = 0 To 9
                    If chlbPictures.GetItemCheckState(PicturesCount) = CheckState.Checked Then
                        pictureExt = pictureExt + chlbPictures.Items(PicturesCount) + "|"
                    End If
                Next

                If Len(pictureExt) <> 0 Then
                    pictureExt = Microsoft.VisualBasic.Left(pictureExt, Len(pictureExt) - 1)
                    _XmlDoc.WriteString(pictureExt)
                End If

                _XmlDoc.WriteEndElement()

                ' Closes extensions, leaving the following settings directly under media.
                _XmlDoc.WriteEndElement()

                _XmlDoc.WriteStartElement("dashboard")
                _XmlDoc.WriteString(txtdashboard.Text)
                _XmlDoc.WriteEndElement()

                _XmlDoc.WriteStartElement("shutdowntime")
                _XmlDoc.WriteString(txtshutdowntime.Text)
                _XmlDoc.WriteEndElement()

                _XmlDoc.WriteStartElement("sensitivity")
                _XmlDoc.WriteString(txtsensitivity.Text)
                _XmlDoc.WriteEndElement()

                _XmlDoc.WriteStartElement("xnsbuffer")
                _XmlDoc.WriteString(txtxnsbuffer.Text)
                _XmlDoc.WriteEndElement()


                Dim Resolution As Object
                Dim Language As Object
                Resolution = cmbScreen.SelectedItem
                ' Keeps only the first character of the selected screen item after trimming. An
                ' item beginning "3 ..." would be written as "3".
                Resolution = Microsoft.VisualBasic.Left(Resolution, 1)
                Resolution = Trim(Resolution)
                _XmlDoc.WriteStartElement("resolution")
                _XmlDoc.WriteString(Resolution)
                _XmlDoc.WriteEndElement()

                ' The language is the first three characters of the selected item, trimmed, so an
                ' item "en English" gives "en ". and then "en". An unchecked cklang writes the
                ' same value under the starred name.
                If cklang.Checked Then
                    Language = cmblanguage.SelectedItem
                    Language = Microsoft.VisualBasic.Left(Language, 3)
                    Language = Trim(Language)
                    _XmlDoc.WriteStartElement("language")
                    _XmlDoc.WriteString(Language)
                    _XmlDoc.WriteEndElement()
                Else
                    Language = cmblanguage.SelectedItem
                    Language = Microsoft.VisualBasic.Left(Language, 3)
                    Language = Trim(Language)
                    _XmlDoc.WriteStartElement("language*")
                    _XmlDoc.WriteString(Language)
                    _XmlDoc.WriteEndElement()
                End If

                _XmlDoc.WriteStartElement("subtitleencoding")
                _XmlDoc.WriteString(txtsubtitleencoding.Text)
                _XmlDoc.WriteEndElement()

                _XmlDoc.WriteStartElement("usettfuifont")
                _XmlDoc.WriteString(cmbusettfuifont.SelectedItem)
                _XmlDoc.WriteEndElement()

                _XmlDoc.WriteStartElement("screensaver")
                _XmlDoc.WriteString(txtscreensaver.Text)
                _XmlDoc.WriteEndElement()

                _XmlDoc.WriteStartElement("snapstreamserver")
                _XmlDoc.WriteString(txtsnapstreamserver.Text)
                _XmlDoc.WriteEndElement()

                _XmlDoc.WriteStartElement("snapstreamuser")
                _XmlDoc.WriteString(txtsnapstreamuser.Text)
                _XmlDoc.WriteEndElement()

                _XmlDoc.WriteStartElement("precache")
                _XmlDoc.WriteString(txtprecache.Text)
                _XmlDoc.WriteEndElement()

                _XmlDoc.WriteStartElement("shoutcasttimeout")
                _XmlDoc.WriteString(txtshoutcasttimeout.Text)
                _XmlDoc.WriteEndElement()

                _XmlDoc.WriteStartElement("recordingpath")
                _XmlDoc.WriteString(txtrecordingpath.Text)
                _XmlDoc.WriteEndElement()

                _XmlDoc.WriteStartElement("scrollysuffix")
                _XmlDoc.WriteString(txtscrollysuffix.Text)
                _XmlDoc.WriteEndElement()

                _XmlDoc.WriteStartElement("autolaunchxbox")
                _XmlDoc.WriteString(cmbAutoLaunchXbox.SelectedItem)
                _XmlDoc.WriteEndElement()

                _XmlDoc.WriteStartElement("autolaunchdvd")
                _XmlDoc.WriteString(cmbAutoLaunchDVD.SelectedItem)
                _XmlDoc.WriteEndElement()

                _XmlDoc.WriteStartElement("autolaunchcdda")
                _XmlDoc.WriteString(cmbAutoLaunchCDDA.SelectedItem)
                _XmlDoc.WriteEndElement()

                ' These two calls close media and configuration, the last open elements, so the
                ' document is complete before it is flushed.
                _XmlDoc.WriteEndElement()
                _XmlDoc.WriteEndElement()

                _XmlDoc.Flush()
                _XmlDoc.Close()

            Catch ex As Exception
                MessageBox.Show("The following error occurred while trying to save xml: " & ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                ' Runs on success and on error, so the file handle is released even when an
                ' exception stopped the writing partway.
                If _XmlDoc IsNot Nothing Then _XmlDoc.Close()
            End Try

        End If

    End Sub
    ''' <summary>
    ''' Maps a path that starts with a drive letter followed by a backslash, for c, d, e, f, x, y or
    ''' z in either case, to that letter with a colon in PathFix. For example, CutPath "E\Music"
    ''' sets PathFix to "e:". Any other start leaves PathFix as it was.
    ''' </summary>
    Sub Fixpath()

        If LCase(Microsoft.VisualBasic.Left(CutPath, 2)) = "c\" Then PathFix = "c:"
        If LCase(Microsoft.VisualBasic.Left(CutPath, 2)) = "d\" Then PathFix = "d:"
        If LCase(Microsoft.VisualBasic.Left(CutPath, 2)) = "e\" Then PathFix = "e:"
        If LCase(Microsoft.VisualBasic.Left(CutPath, 2)) = "f\" Then PathFix = "f:"
        If LCase(Microsoft.VisualBasic.Left(CutPath, 2)) = "x\" Then PathFix = "x:"
        If LCase(Microsoft.VisualBasic.Left(CutPath, 2)) = "y\" Then PathFix = "y:"
        If LCase(Microsoft.VisualBasic.Left(CutPath, 2)) = "z\" Then PathFix = "z:"

    End Sub
    ''' <summary>
    ''' Lets the user pick a folder, starting at the network neighborhood, and writes it into a path
    ''' text box with backslashes turned to forward slashes, so "\\server\share" becomes
    ''' "//server/share". If no folder is chosen, the path is empty and no text box changes.
    ''' </summary>
    Function GetDirectory()
        Dim objDirectory As New DirectoryListBox
        objDirectory.StartLocation = DirectoryListBox.FolderBrowserFolder.NetworkNeighborhood
        objDirectory.ShowDialog()
        If objDirectory.DirectoryPath <> "" Then

            ' Focus is a method call: it tries to move focus to the tab page and returns whether
            ' that worked. Each of the three checks runs in turn, and every one that returns True
            ' sets its text box.
            If tbPictures.Focus Then
                txtPicturesPath.Text = Replace(objDirectory.DirectoryPath, "\", "/")

            End If
            If tbVideo.Focus Then
                txtVideoPath.Text = Replace(objDirectory.DirectoryPath, "\", "/")

            End If
            If tbMusic.Focus Then
                txtMusicPath.Text = Replace(objDirectory.DirectoryPath, "\", "/")
            End If
        End If
    End Function
#Region " Ftp Routines "

    'sets the icon of the corresponding statusbar panel
    Private Sub SetConnectedState(ByVal internet As Boolean, ByVal connected As Boolean)
        ' Picks the internet panel or the FTP panel, then shows image 0 for connected and image 1
        ' for not connected, taken from imlToolbar. Any failure while turning the bitmap into an
        ' icon is swallowed and leaves the old icon in place.
        Dim iImage As Int32
        Dim panel As StatusBarPanel

        If internet Then
            panel = Me.net_connection
        Else
            panel = Me.Ftp_connection
        End If

        If connected Then
            iImage = 0
        Else
            iImage = 1
        End If
        Try
            panel.Icon = Icon.FromHandle(CType(Me.imlToolbar.Images(iImage), Bitmap).GetHicon())
        Catch
        End Try
    End Sub

    'returns a ListItem from a selected listview item
    Private Function GetFtpListItem(ByVal lvItem As ListViewItem) As ListItem
        ' Works only on rows filled by RefreshListView, which puts the ListItem in Tag. A row with
        ' no Tag gives Nothing, and a Tag of another type throws InvalidCastException.
        Return CType(lvItem.Tag, ListItem)
    End Function

    'connects to the web server
    Private Sub Connect()
        ' A second connection is refused while one is open, so the user must call Disconnect
        ' first.
        If Ftp1.IsConnected Then
            MessageBox.Show("Please disconnect from " & Ftp1.Server & " before trying to connect again.", "Already connected", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Dim fConnect As New frmConnect(m_XmlConfig)
        Dim Result As DialogResult = fConnect.ShowDialog(Me)

        If Result = DialogResult.OK Then
            Me.Cursor = Cursors.WaitCursor
            Me.general.Text = "Connecting to " & fConnect.txtServer.Text & ":" & fConnect.txtPort.Text & "..."
            Try
                'connect to the server
                If (Ftp1.IsFullVersion) Then Ftp1.ConnectTimeOutMS = 15000
                ' The port text is converted here. Non-numeric input throws before any connection,
                ' and the Catch reports it like any other connection failure.
                Ftp1.Connect(fConnect.txtServer.Text, fConnect.txtUser.Text, fConnect.txtPassword.Text, Convert.ToInt32(fConnect.txtPort.Text), False)
                ' Sets the local working directory to the folder that holds the running assembly.
                Ftp1.LCD = Path.GetDirectoryName(Path.GetFullPath(System.Reflection.Assembly.GetExecutingAssembly().Location))
                ' The last connection name is saved only after Connect and LCD both succeed. A
                ' failure skips this line.
                m_XmlConfig.LastConnection = fConnect.cmbConnection.Text

            Catch ex As Exception
                Me.general.Text = "Connection failed: " & ex.Message
                MessageBox.Show("Connection failed: " & ex.Message, "Connection failed", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                Me.Cursor = Cursors.Default
            End Try
        End If
        ' The dialog is disposed whether it was confirmed, cancelled or the connection failed,
        ' after its text boxes have been read.
        fConnect.Dispose()
    End Sub

    'disconnects from the remote server
    Private Sub Disconnect()
        Ftp1.Disconnect()

        ' The button states are read from IsConnected after the call, so they reflect whatever
        ' state the connection is actually in.
        Me.btnRemoteConnect.Enabled = Not Ftp1.IsConnected
        Me.btnRemoteDisconnect.Enabled = Ftp1.IsConnected
        Me.Ftp_connection.Text = "Not Connected"

        'hide the remote listview
        Me.GroupExplorer.Visible = False

    End Sub

    ''' <summary>
    ''' Always lists the remote directory into lvRemote, whatever the local argument. The sorted
    ''' list is also kept in m_aRemoteList.
    ''' </summary>
    Private Sub RefreshListView(ByVal local As Boolean)
        Dim largeIcons As Boolean = False

        Dim count As Integer = 0

        Dim iImage As Integer = 0

        Dim lv As ListView
        Dim ilist As ImageList
        Dim arr As ArrayList

        Me.Cursor = Cursors.WaitCursor
        general.Text = "Getting Remote Directory List..."
        lv = lvRemote
        arr = Ftp1.SortList(Ftp1.List(), ListSortOrder.Ascending)
        m_aRemoteList = arr

        'enable parent dir button
        Me.btnRemoteParent.Enabled = (m_sRemoteDir <> "/")
        'now we got the directory list
        largeIcons = (lv.View = View.LargeIcon)
        If largeIcons Then
            ilist = lv.LargeImageList
        Else
            ilist = lv.SmallImageList
        End If
        ' The image list is cleared and refilled with one icon per item, in the same order as the
        ' rows, so the running iImage counter is both the new row's image index and its icon's
        ' position.
        lv.Items.Clear()
        ilist.Images.Clear()

        Dim lvItem As ListViewItem
        Dim Size As Int64


        For Each ftpItem As ListItem In arr
            lvItem = lv.Items.Add(ftpItem.Name)
            ilist.Images.Add(ftpItem.GetIcon(largeIcons))
            lvItem.ImageIndex = iImage
            'remote size
            Size = CType(ftpItem.Size / 1024, Int64)
            If Size < 1 Then Size = 1
            ' The "#,###" format adds group separators, so 1234567 shows as "1,234,567 KB".
            lvItem.SubItems.Add(Size.ToString("#,###") & " KB")

            lvItem.SubItems.Add(ftpItem.Description)
            lvItem.SubItems.Add(ftpItem.DateTime.ToShortDateString & " " & ftpItem.DateTime.ToShortTimeString)

            lvItem.Tag = ftpItem

            count += 1
            ' Repaints the list after every 25 added rows so a long listing shows progress before
            ' the loop ends.
            If count > 24 Then
                lv.Refresh()
                count = 0
            End If
            iImage = iImage + 1
        Next

        general.Text = lv.Items.Count.ToString & " item(s)..."
        Me.Cursor = Cursors.Default
    End Sub

    'navigates to the parentdirectory
    Private Sub GotoParentDir(ByVal local As Boolean)
        ' For the local side, a trailing separator is dropped and the path is cut at the last
        ' remaining separator. "C:\Apps\Tool\" becomes "C:\Apps", and "C:\Apps" becomes "C:".
        ' "C:\" becomes "C:", has no separator left, and so leaves LCD unchanged.
        If local Then
            'local dir
            Dim sLocal As String = Ftp1.LCD
            If sLocal.Substring(sLocal.Length - 1) = Path.DirectorySeparatorChar.ToString Then
                sLocal = sLocal.Substring(0, sLocal.Length - 1)
            End If
            Dim lastIndexOf As Integer = sLocal.LastIndexOf(Path.DirectorySeparatorChar)
            If lastIndexOf > 0 Then Ftp1.LCD = sLocal.Substring(0, lastIndexOf)
        Else
            'remote dir
            Ftp1.CD = ".."
        End If
    End Sub

    'delete the selected files
    Private Sub DeleteFiles(ByVal local As Boolean)
        ' The prompt always says remote, and deletion works only on the items selected in
        ' lvRemote.
        Dim sType As String = "remote"

        Dim sFilename As String = ""

        Dim result As DialogResult = MessageBox.Show("Are you sure you want to delete the selected " & sType & " item(s)?", "Delete " & sType & " item(s)", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If result = DialogResult.No Then Exit Sub

        'delete from the server
        Me.Cursor = Cursors.WaitCursor
        Try
            ' Files go through Delete and every other item type through RmDir. The first exception
            ' ends the loop, so later selected items are not processed. sFilename then names the
            ' item that failed.
            For Each lvItem As ListViewItem In lvRemote.SelectedItems
                Dim ftpItem As ListItem = GetFtpListItem(lvItem)
                sFilename = ftpItem.Name
                If ftpItem.ItemType = ListItemType.File Then
                    general.Text = "Deleting file '" & sFilename & "'..."
                    Ftp1.Delete(sFilename)
                Else
                    general.Text = "Removing folder '" & sFilename & "'..."
                    Ftp1.RmDir(sFilename)
                End If
            Next
        Catch ex As Exception
            MessageBox.Show("Error while deleting " & sFilename & ": " & ex.Message, "Error deleting", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    'creates a new directory
    Private Sub MkDir(ByVal local As Boolean)
        ' The folder is created on the server under the name typed into the prompt, relative to
        ' the current remote directory. Cancelling skips the server call, and the prompt is
        ' disposed either way.
        Dim fPrompt As New frmPrompt("Make Folder", "Enter the name for the new folder", "")
        Dim dr As DialogResult = fPrompt.ShowDialog(Me)
        If dr = DialogResult.OK Then
            Try
                general.Text = "Creating folder " & fPrompt.Value
                Ftp1.MkDir(fPrompt.Value)
                ' This status line is reached only if MkDir did not throw. On failure the status
                ' still shows "Creating folder" and a message box gives the error.
                general.Text = "Created folder " & fPrompt.Value
            Catch ex As Exception
                MessageBox.Show("Error while making folder '" & fPrompt.Value & "': " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
            End Try
        End If
        fPrompt.Dispose()
    End Sub

#End Region
End Class
