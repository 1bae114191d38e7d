Imports System.Windows.Forms
Imports System.IO
Imports DevPower
Imports DevPower.Net
Imports DevPower.Net.Ftp
Imports System.Web.UI
Imports System.Xml
Imports System.Management
Imports Microsoft.VisualBasic
Imports System.Net.Mail


Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Keeps the remote file explorer and the update check in step with the user's actions and with
    ''' events from the FTP and version-check components. Connection-state and directory-change
    ''' events set the toolbar buttons, the status text and the remote list, and keep the current
    ''' remote path in m_sRemoteDir. Toolbar, key, mouse and menu handlers send their work to shared
    ''' helpers such as Connect, Disconnect, GotoParentDir and RefreshListView. Clicking a remote
    ''' entry joins m_sRemoteDir with the entry's name to fill txtmapcut. Version-check events
    ''' report the result of either the daily check or the one started from the menu, and a nested
    ''' class shows a browse dialog.
    ''' </summary>
    Private Sub Ftp1_ConnectionState(ByVal sender As Object, ByVal e As DevPower.Net.Ftp.ConnectionStateEventArgs) Handles Ftp1.ConnectionState
        ' Any exception raised in this handler, including one from Reconnect, is swallowed without
        ' a message.
        Try
            Select Case e.State
                Case DevPower.Net.Ftp.ConnectionStatus.LoggedOn
                    btnRemoteConnect.Enabled = False
                    btnRemoteDisconnect.Enabled = True
                    btnRemoteParent.Enabled = True
                    lvRemote.Enabled = True
                    Ftp_connection.Text = "Connected to " & Ftp1.Server

                    ' The first argument False selects the remote status, as in Form1_Load, where
                    ' True goes with the internet status.
                    SetConnectedState(False, True)

                Case DevPower.Net.Ftp.ConnectionStatus.LoggedOff
                    btnRemoteConnect.Enabled = True
                    btnRemoteDisconnect.Enabled = False
                    btnRemoteParent.Enabled = False

                    Ftp_connection.Text = "Not connected"

                    SetConnectedState(False, False)
                    ' Rows from the closed session are removed and the list disabled, so no stale
                    ' entry can be clicked or renamed.
                    lvRemote.Items.Clear()
                    lvRemote.Enabled = False

                ' Handled like LoggedOff, and the user is then offered a reconnect to the same
                ' server.
                Case DevPower.Net.Ftp.ConnectionStatus.ConnectionDropped
                    btnRemoteConnect.Enabled = True
                    btnRemoteDisconnect.Enabled = False
                    btnRemoteParent.Enabled = False

                    Ftp_connection.Text = "Not connected"

                    SetConnectedState(False, False)
                    lvRemote.Items.Clear()
                    lvRemote.Enabled = False

                    If MessageBox.Show("Connection to " & Ftp1.Server & " has been lost - would you like to reconnect?", "Connection lost", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                        Ftp1.Reconnect()
                    End If
            End Select
        Catch
        End Try
    End Sub

    Private Sub Ftp1_RemoteDirectoryChanged(ByVal sender As Object, ByVal e As DevPower.Net.Ftp.DirectoryChangedEventArgs) Handles Ftp1.RemoteDirectoryChanged
        ' lvRemote_Click and the context-menu handlers put this path in front of the selected
        ' item's name, so it must be set before either of them runs.
        m_sRemoteDir = e.Path
        Ftp_connection.Text = m_sRemoteDir & " on " & Ftp1.Server
        ' Reloads the list for the directory just entered.
        RefreshListView(False)
    End Sub


    Private Sub tbRemote_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tbRemote.ButtonClick
        If e.Button Is btnRemoteConnect Then
            Connect()
        End If

        If e.Button Is btnRemoteDisconnect Then
            Disconnect()
            m_XmlConfig.Save()
            ' The buttons are read from IsConnected after Disconnect returns, so they stay enabled
            ' while the component still reports a connection.
            btnRemoteParent.Enabled = Ftp1.IsConnected
            btnRemoteMkDir.Enabled = Ftp1.IsConnected
            btnRemoteRename.Enabled = Ftp1.IsConnected
            btnRemoteDelete.Enabled = Ftp1.IsConnected
            btnRemoteDisconnect.Enabled = Ftp1.IsConnected

        End If

        If e.Button Is btnRemoteParent Then
            GotoParentDir(False)
        End If

        If e.Button Is btnRemoteMkDir Then
            MkDir(False)
        End If

        ' The new name is only applied later, in lvRemote_AfterLabelEdit, once the edit ends.
        If e.Button Is btnRemoteRename And lvRemote.SelectedItems.Count > 0 Then
            lvRemote.SelectedItems(0).BeginEdit()
        End If


        If e.Button Is btnRemoteDelete Then
            DeleteFiles(False)
        End If

        If e.Button Is btnRemoteExit Then
            ' The explorer is hidden before disconnecting. Button4 or Button5 shows it again.
            GroupExplorer.Visible = False
            Disconnect()
            m_XmlConfig.Save()
            btnRemoteParent.Enabled = Ftp1.IsConnected
            btnRemoteMkDir.Enabled = Ftp1.IsConnected
            btnRemoteRename.Enabled = Ftp1.IsConnected
            btnRemoteDelete.Enabled = Ftp1.IsConnected
            btnRemoteDisconnect.Enabled = Ftp1.IsConnected
        End If
    End Sub

    Private Sub mnuFileConnect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Connect()
    End Sub

    Private Sub mnuFileDisconnect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Disconnect()
        m_XmlConfig.Save()
    End Sub


    Private Sub lvRemote_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvRemote.Click
        If lvRemote.SelectedItems.Count > 0 Then
            ' For example, m_sRemoteDir "/F/apps/" and item "xbplayer.xbe" give
            ' "/F/apps/xbplayer.xbe". The next two steps turn this into "\F\apps\xbplayer.xbe" and
            ' then "\apps\xbplayer.xbe". That leading backslash is kept by btnSaveCut_Click.
            CutPath = m_sRemoteDir & lvRemote.SelectedItems(0).Text

            CutPath = Replace(CutPath, "/", "\")
            ' Drops the first two characters, the leading slash and the drive letter. The joined
            ' path must be at least two characters long.
            CutPath = Strings.Right(CutPath, Len(CutPath) - 2)


            txtmapcut.Text = CutPath
            ToolTip1.SetToolTip(txtmapcut, CutPath)

            btnRemoteDelete.Enabled = True
            btnRemoteRename.Enabled = True
            btnRemoteMkDir.Enabled = True
        Else
            ' With nothing selected, these buttons simply follow the connection state.
            btnRemoteMkDir.Enabled = Ftp1.IsConnected
            btnRemoteDelete.Enabled = Ftp1.IsConnected
            btnRemoteRename.Enabled = Ftp1.IsConnected
        End If
    End Sub


    Private Sub lvRemote_AfterLabelEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.LabelEditEventArgs) Handles lvRemote.AfterLabelEdit
        ' Label is Nothing when the edit is cancelled or the text is left unchanged, so no rename
        ' is sent.
        If e.Label Is Nothing Then Return
        Dim item As DevPower.Net.Ftp.ListItem = GetFtpListItem(lvRemote.Items(e.Item))
        general.Text = "Renaming '" & item.Name & "' to '" & e.Label & "'..."
        Try
            Ftp1.Rename(item.Name, e.Label)
        Catch ex As Exception
            general.Text = "Renaming '" & item.Name & "' failed: " & ex.Message
            MessageBox.Show(general.Text, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' Cancelling puts the old text back on the row.
            e.CancelEdit = True
        Finally
            ' The list is reloaded whether the rename worked or failed, so it shows the names the
            ' server holds.
            RefreshListView(False)
        End Try
    End Sub

    Private Sub lvRemote_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles lvRemote.KeyUp
        ' All three keys are ignored while there is no connection.
        If Not Ftp1.IsConnected Then Return
        Select Case e.KeyCode
            Case Keys.Back
                GotoParentDir(False)
            Case Keys.F2
                If lvRemote.SelectedItems.Count > 0 Then
                    lvRemote.SelectedItems(0).BeginEdit()
                End If
            Case Keys.F5
                RefreshListView(False)
        End Select
    End Sub

    Private Sub lvRemote_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvRemote.DoubleClick
        ' A double-click does the same as the Open menu item.
        cmnuRemoteOpen_Click(sender, e)
    End Sub

    Private Sub lvRemote_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lvRemote.DragEnter
        e.Effect = DragDropEffects.None
        Dim stringType As Type = "".GetType
        If e.Data.GetDataPresent(stringType) Then
        End If
    End Sub

    Private Sub lvRemote_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lvRemote.DragDrop
        e.Effect = DragDropEffects.None
        Dim stringType As Type = "".GetType
        If e.Data.GetDataPresent(stringType) Then
        End If
    End Sub

    Private Sub lvRemote_ItemDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemDragEventArgs) Handles lvRemote.ItemDrag
        If lvRemote.SelectedItems.Count > 0 Then
            ' The drag data is the list view's Name string, not the selected item. That matches
            ' the string type tested in DragEnter and DragDrop.
            DoDragDrop(lvRemote.Name, DragDropEffects.Copy)
        End If
    End Sub

    Private Sub cmnuRemoteOpen_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        If lvRemote.SelectedItems.Count > 0 Then
            Dim item As DevPower.Net.Ftp.ListItem = GetFtpListItem(lvRemote.SelectedItems(0))
            ' Any entry that is not a file is entered as a directory, and files are ignored.
            If item.ItemType <> DevPower.Net.Ftp.ListItemType.File Then
                Ftp1.CD = item.Name
            End If
        End If
    End Sub

    Private Sub DownloadException(ByVal e As Exception) Handles WebVerCheck.ExceptionOccurredEvent
        ' ToString includes the exception type and stack trace as well as the message.
        MessageBox.Show(e.ToString, "Error in download", MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Sub

    Private Sub UpdateIsAvailable(ByVal newVersion As String, ByVal downloadURL As String, ByVal abstractText As String, ByVal customText As String) Handles WebVerCheck.UpdateAvailableEvent
        Dim message As String
        ' With no download URL there is nothing to open, so the message has only an OK button.
        If downloadURL.Length > 0 Then
            message = "A new version is available!" & vbCrLf & vbCrLf & "XBMPed Version:" & newVersion & vbCrLf & vbCrLf & abstractText & vbCrLf & customText & vbCrLf & "Would you like to download now?"
            If MessageBox.Show(message, "Update Available", MessageBoxButtons.YesNo, MessageBoxIcon.Information) = Windows.Forms.DialogResult.Yes Then
                ' Runs IExplore.exe with the URL as its argument, rather than the default browser.
                Process.Start("IExplore.exe", downloadURL)
            End If
        Else
            message = "A new version is available!" & vbCrLf & vbCrLf & "XBMPed Version:" & newVersion & vbCrLf & vbCrLf & abstractText & vbCrLf & customText & vbCrLf
            MessageBox.Show(message, "Update Available", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    Private Sub UpdateNotAvailable() Handles WebVerCheck.UpdateUnavailableEvent
        MessageBox.Show("You have the most up to date version", _
        "Update Not Available", _
        MessageBoxButtons.OK, _
        MessageBoxIcon.Information)
    End Sub

    Private Sub mnuUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUpdate.Click
        ' This compares against the exact label text set in Form1_Load, so changing that text
        ' there disables manual checks.
        If net_connection.Text = "Connected to Internet" Then
            ' Stores today's date under the key Form1_Load reads, so a later startup today skips
            ' the automatic check.
            SaveSetting("XBMPed", "Settings", "lastupdate", Format(Now, "d"))
            ' The running assembly's version is sent for comparison. The answer arrives through
            ' the three handlers above.
            Me.WebVerCheck.Check("http://updates.example/files/xbmp/xbmped.xml", Reflection.Assembly.GetExecutingAssembly.GetName.Version.ToString)
        Else
            MessageBox.Show("You are not currently connected to the internet", "Please connect!", MessageBoxButtons.OK, MessageBoxIcon.Information)

        End If
    End Sub

    ''' <summary>
    ''' Derives from FolderNameEditor only to reach its protected nested FolderBrowser type.
    ''' </summary>
    Public Class BrowseForFolder
        Inherits System.Windows.Forms.Design.FolderNameEditor

        ''' <summary>
        ''' One browser per instance. Its settings are set again on every call.
        ''' </summary>
        Private bDialog As System.Windows.Forms.Design.FolderNameEditor.FolderBrowser

        Public Sub New()
            bDialog = New System.Windows.Forms.Design.FolderNameEditor.FolderBrowser()
        End Sub

        Public Function BrowseDialog(ByVal sTitle As String) As Object
            With bDialog
                ' BrowseForEverything lets files as well as folders be picked, and browsing starts
                ' at My Computer.
                .Style = System.Windows.Forms.Design.FolderNameEditor.FolderBrowserStyles.BrowseForEverything
                .StartLocation = System.Windows.Forms.Design.FolderNameEditor.FolderBrowserFolder.MyComputer
                .Description = sTitle
                ' The dialog's result is not examined. The method returns whatever DirectoryPath
                ' holds once the dialog closes, typed as Object.
                .ShowDialog()
                BrowseDialog = .DirectoryPath
            End With
        End Function
    End Class
End Class
