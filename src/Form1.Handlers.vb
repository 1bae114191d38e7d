' Event handlers for the main settings form: on load it fills the checklists and combo boxes with
' defaults, shows the internet state, restores saved control values through m_XmlConfig, and
' starts a version check at most once a day. Menu items reset the form to defaults, hand opening
' and saving to LoadXML and SaveXML, and write a shortcut (.cut) file for the single partition
' chosen in clbMapcut. The remote-list context menu turns the selected FTP entry into a console
' path and copies it into one of the path text boxes, using the shared fields CutPath and PathFix.
' m_XmlConfig is created in Form1_Load and used again in Form1_Closing, so Load must run before
' the form can close.
Imports System.IO
Imports System.Xml
Imports System.Web
Imports DevPower.Net
Imports System.Data
Imports System.Management

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "
#End Region

#Region " Declarations "
#End Region

#Region "Properties"
#End Region

#Region "Form Items"
    ''' <summary>
    ''' Sets defaults first and calls LoadWindowState afterwards, so any value it restores replaces
    ''' these defaults. clbMap needs at least four items for indices 0, 2 and 3.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i As Integer
        For i = 0 To chlbMusic.Items.Count - 1
            chlbMusic.SetItemChecked(i, True)
        Next
        For i = 0 To chlbvideos.Items.Count - 1
            chlbvideos.SetItemChecked(i, True)
        Next
        For i = 0 To chlbPictures.Items.Count - 1
            chlbPictures.SetItemChecked(i, True)
        Next
        clbMap.SetItemChecked(0, True)
        clbMap.SetItemChecked(2, True)
        clbMap.SetItemChecked(3, True)
        ckIP.Checked = False
        cmbusettfuifont.SelectedIndex = 0
        cmblanguage.SelectedIndex = 0
        cmbScreen.SelectedIndex = 0
        cmbAutoLaunchXbox.SelectedIndex = 1
        cmbAutoLaunchDVD.SelectedIndex = 1
        cmbAutoLaunchCDDA.SelectedIndex = 1
        ' The internet result goes into the first SetConnectedState call, whose first argument is
        ' True. The second call passes False, False, matching the FTP label "Not Connected".
        Dim net As New NetUtils()
        If net.InternetConnected Then
            net_connection.Text = "Connected to Internet"
            SetConnectedState(True, True)
        Else
            net_connection.Text = "Not connected to Internet"
            SetConnectedState(True, False)
        End If
        Ftp_connection.Text = "Not Connected"
        SetConnectedState(False, False)

        ' Set up the configuration to automatically save itself when the form closes
        m_XmlConfig = New XmlConfig
        ' Use XmlConfig to load and save window state.
        m_XmlConfig.LoadWindowState(Me)

        ' Get the local directory for setting the remote homedirectory
        Ftp1.InternalMessages = False
        ' Sets the FTP local directory to the folder that holds the running executable.
        ' InternalMessages is off for this single assignment and turned back on straight after.
        Ftp1.LCD = System.IO.Path.GetDirectoryName(System.IO.Path.GetFullPath(System.Reflection.Assembly.GetExecutingAssembly.Location))
        Ftp1.InternalMessages = True
        m_bFormLoaded = True

        ' InternetConnected is queried a second time here rather than reusing the earlier result.
        If net.InternetConnected() Then
            ' Compares the stored "lastupdate" value with today's short date (format "d") to allow
            ' one check per day. The new date is saved before Check runs, so a check that fails is
            ' not retried until the date changes.
            If GetSetting("XBMPed", "Settings", "lastupdate", "") <> Format(Now, "d") Then
                SaveSetting("XBMPed", "Settings", "lastupdate", Format(Now, "d"))
                Me.WebVerCheck.Check("http://www.allxboxskins.com/files/xbmp/xbmped.xml", _
                    System.Reflection.Assembly.GetExecutingAssembly.GetName.Version.ToString)
            End If
        End If
        
    End Sub

    ''' <summary>
    ''' Runs on every close, including the one triggered by Application.Exit from mnuClose. It
    ''' relies on m_XmlConfig having been created in Form1_Load.
    ''' </summary>
    Private Sub Form1_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' Get all controls on the form and their values to be saved for the next time the form is opened.
        m_XmlConfig.SaveWindowState(Me, True)
        ' You should call save after calling saveconfig on a form.
        m_XmlConfig.Save()
    End Sub

    ''' <summary>
    ''' Puts the form back to the same defaults Form1_Load uses. It also explicitly unchecks clbMap
    ''' items 1, 4, 5 and 6, because Load only checks items and never clears them. The five DT
    ''' collections are emptied and every path, network and player text box gets a fixed value, so
    ''' clbMap needs at least seven items.
    ''' </summary>
    Private Sub mnuNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuNew.Click
        clbMap.SetItemChecked(0, True)
        clbMap.SetItemChecked(2, True)
        clbMap.SetItemChecked(3, True)
        clbMap.SetItemChecked(1, False)
        clbMap.SetItemChecked(4, False)
        clbMap.SetItemChecked(5, False)
        clbMap.SetItemChecked(6, False)
        ckIP.Checked = False
        cmbusettfuifont.SelectedIndex = 0
        cmblanguage.SelectedIndex = 0
        cmbScreen.SelectedIndex = 0
        cmbAutoLaunchXbox.SelectedIndex = 1
        cmbAutoLaunchDVD.SelectedIndex = 1
        cmbAutoLaunchCDDA.SelectedIndex = 1
        Dim i As Integer
        For i = 0 To chlbMusic.Items.Count - 1
            chlbMusic.SetItemChecked(i, True)
        Next
        For i = 0 To chlbvideos.Items.Count - 1
            chlbvideos.SetItemChecked(i, True)
        Next
        For i = 0 To chlbPictures.Items.Count - 1
            chlbPictures.SetItemChecked(i, True)
        Next
        ' Clears the media, apps and bookmark lists so that no entries from a previously opened
        ' file remain.
        DTMusic.Clear()
        DTPictures.Clear()
        DTVideo.Clear()
        DTApps.Clear()
        DTBookmarks.Clear()
        txthome.Text = "f:\apps\xbplayer\"
        txtplaylists.Text = "f:\apps\xbplayer\playlists"
        txtbookmarks.Text = "f:\apps\xbplayer\bookmarks"
        txtthumbnails.Text = "f:\apps\xbplayer\thumbnails"
        txtIMDB.Text = "f:\apps\xbplayer\imdb"
        txtrecordingpath.Text = "f:\recordings"
        ckIP.Checked = False
        txtaddress.Text = "192.168.1.3"
        txtGateway.Text = "192.168.1.1"
        txtSubnet.Text = "255.255.255.0"
        txtxnsbuffer.Text = "8192"
        txtsnapstreamserver.Text = "192.168.1.4"
        txtsnapstreamuser.Text = "common"
        txtnameserver.Text = "192.168.1.175"
        txtdashboard.Text = "evoxdash.xbe"
        txtshutdowntime.Text = "0"
        txtsensitivity.Text = "0.2"
        txtprecache.Text = "10"
        txtscreensaver.Text = "0"
        txtshoutcasttimeout.Text = "12"
        cklang.Checked = False
        cmbusettfuifont.SelectedIndex = 0
        txtsubtitleencoding.Text = "UTF-8"
        cmblanguage.SelectedIndex = 0
        txtscrollysuffix.Text = "     |     "
    End Sub

    Private Sub mnuClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuClose.Click
        Application.Exit()
    End Sub

    Private Sub mnuOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOpen.Click
        LoadXML()
        ' see loadxml
    End Sub

    Private Sub mnuSaveFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSaveFile.Click
        SaveXML()
        'see savexml
    End Sub

    Private Sub mnuSaveInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSaveInfo.Click
        'do nothing
    End Sub

    Private Sub mnuLoadInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuLoadInfo.Click
        'do nothing
    End Sub

    Private Sub mnuabout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuabout.Click
        ' ShowDialog does not dispose the form when it closes, so Dispose is called once the modal
        ' dialog returns.
        Dim dlg As Form2 = New Form2()
        dlg.ShowDialog(Me)
        dlg.Dispose()
    End Sub

    ''' <summary>
    ''' Builds a shortcut file whose path element is the checked clbMapcut item, minus its drive
    ''' prefix, followed by the text in txtmapcut.
    ''' </summary>
    Private Sub btnSaveCut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveCut.Click
        Dim strCutPath As String
        ' Makes sure the relative part starts with a backslash. For example, "apps\a.xbe" becomes
        ' "\apps\a.xbe" while "\apps\a.xbe" stays as it is, and an empty box gives "\".
        If Strings.Left(txtmapcut.Text, 1) = "\" Then
            strCutPath = txtmapcut.Text
        Else
            strCutPath = "\" & txtmapcut.Text
        End If
        Dim i As Integer
        ' Requires exactly one checked partition. Zero or more than one shows a message and
        ' returns before any dialog or file is touched.
        For i = 0 To 6
            If clbMapcut.CheckedItems.Count > 1 Then
                MsgBox("You can have only one partition." & vbCr & vbCr & "Choose one(1) and try again!")
                Exit Sub
            ElseIf clbMapcut.CheckedItems.Count < 1 Then
                MsgBox("You must have at least one partition selected." & vbCr & vbCr & "Choose one(1) and try again!")
                Exit Sub
            End If
        Next
        With SaveFileDialog1
            .FileName = "XBOX Media Player.cut"
            .DefaultExt = ".cut"
            .Title = "Save cut"
            .Filter = "cut (*.cut)|*.cut;*.cut"
            .FilterIndex = 1
        End With
        If SaveFileDialog1.ShowDialog = DialogResult.OK Then
            Try
                Dim cutwriter As New XmlTextWriter(SaveFileDialog1.FileName, Nothing)
                cutwriter.Formatting = Xml.Formatting.Indented

                cutwriter.WriteStartElement("shortcut")
                cutwriter.WriteStartElement("path")
                ' Each index removes its own prefix ("C:," for 0 through "Z:," for 6) from that
                ' item's text before appending strCutPath. Only checked items write anything, and
                ' the check above allows just one, so the path element gets a single string.
                For i = 0 To 6
                    If clbMapcut.GetItemCheckState(i) = CheckState.Checked Then
                        If i = 0 Then cutwriter.WriteString(Replace(clbMapcut.Items(i), "C:,", "") & strCutPath)
                        If i = 1 Then cutwriter.WriteString(Replace(clbMapcut.Items(i), "D:,", "") & strCutPath)
                        If i = 2 Then cutwriter.WriteString(Replace(clbMapcut.Items(i), "E:,", "") & strCutPath)
                        If i = 3 Then cutwriter.WriteString(Replace(clbMapcut.Items(i), "F:,", "") & strCutPath)
                        If i = 4 Then cutwriter.WriteString(Replace(clbMapcut.Items(i), "X:,", "") & strCutPath)
                        If i = 5 Then cutwriter.WriteString(Replace(clbMapcut.Items(i), "Y:,", "") & strCutPath)
                        If i = 6 Then cutwriter.WriteString(Replace(clbMapcut.Items(i), "Z:,", "") & strCutPath)
                    End If
                Next
                ' The two calls close path and then shortcut. The comments that follow are
                ' therefore written after the root element and are not inside it.
                cutwriter.WriteEndElement()
                cutwriter.WriteEndElement()
                ' why not document your file? 
                cutwriter.WriteComment("<shortcut><path>Harddisk0\Partition2\xbplayer.xbe</path></shortcut>""")
                cutwriter.WriteComment("This file is used when use XBMP as default dashboard""")
                cutwriter.WriteComment("Place this file in the root of 'C' (""Partition2"")""")
                cutwriter.WriteComment("Edit file to point at the xbplayer.xbe & its folder""")
                cutwriter.WriteComment("Xbox patition table reference""")
                cutwriter.WriteComment("'C', ""Harddisk0\\Partition2""")
                cutwriter.WriteComment("'D', ""Cdrom0""")
                cutwriter.WriteComment("'E', ""Harddisk0\\Partition1""")
                cutwriter.WriteComment("'F', ""Harddisk0\\Partition6""")
                cutwriter.WriteComment("'X', ""Harddisk0\\Partition3""")
                cutwriter.WriteComment("'Y', ""Harddisk0\\Partition4""")
                cutwriter.WriteComment("'Z', ""Harddisk0\\Partition5""")
                'save the buffer to the file
                cutwriter.Flush()
                cutwriter.Close()
            Catch ex As Exception
                ' Any failure while creating or writing the file is reported in a message box and
                ' not rethrown.
                MessageBox.Show("The following error occurred while trying to save xml: " & ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try

        End If

    End Sub

    Private Sub lnkxbmp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lnkxbmp.Click
        ' Process.Start with a web address opens it through the shell's default handler, normally
        ' the browser.
        System.Diagnostics.Process.Start("http://www.xboxmediaplayer.com")
    End Sub

    Private Sub lnkallxboxskins_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lnkallxboxskins.Click
        System.Diagnostics.Process.Start("http://www.allxboxskins.com")
    End Sub

    Private Sub lnkxboxscene_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lnkxboxscene.Click
        System.Diagnostics.Process.Start("http://www.xbox-scene.com")
    End Sub

    ''' <summary>
    ''' Has no Handles clause, so it runs only if it is attached to an event somewhere else.
    ''' </summary>
    Private Sub LinktoLanguages_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)
        System.Diagnostics.Process.Start("http://cvs.sourceforge.net/cgi-bin/viewcvs.cgi/xbplayer/XBMP/freestyle/Media/Resources/Locale/languages.txt?rev=1.6&content-type=text/vnd.viewcvs-markup")
    End Sub

#Region "Remote Files Tree Context Menu"
    ''' <summary>
    ''' Turns the selected remote entry into a console path. With no item selected it does
    ''' nothing. For example, with m_sRemoteDir
    ''' "/F/apps/" and item "xbplayer", CutPath becomes "\F\apps\xbplayer" and then
    ''' "F\apps\xbplayer".
    ''' </summary>
    Private Sub cmnuHome_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnuHome.Click
        ' Each of the six path items below uses the same steps and differs only in the text box it
        ' fills. It needs at least two characters in the combined path; otherwise the second
        ' Strings.Right receives a negative length and throws. PathFix is read only after
        ' Fixpath() has run, so the order of those two lines must stay.
        If lvRemote.SelectedItems.Count = 0 Then Exit Sub
        CutPath = m_sRemoteDir + lvRemote.SelectedItems(0).Text
        CutPath = Replace(CutPath, "/", "\")
        CutPath = Strings.Right(CutPath, Len(CutPath) - 1)
        Fixpath()
        txthome.Text = PathFix + Strings.Right(CutPath, Len(CutPath) - 1)
        ' The tooltip shows CutPath with only its first character removed. The text box drops one
        ' more character and puts PathFix in front.
        ToolTip1.SetToolTip(txthome, CutPath)
    End Sub

    ''' <summary>
    ''' Same steps as cmnuHome_Click, but the result goes to txtplaylists.
    ''' </summary>
    Private Sub cmnuPlaylist_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnuPlaylist.Click
        If lvRemote.SelectedItems.Count = 0 Then Exit Sub
        CutPath = m_sRemoteDir + lvRemote.SelectedItems(0).Text
        CutPath = Replace(CutPath, "/", "\")
        CutPath = Strings.Right(CutPath, Len(CutPath) - 1)
        Fixpath()
        txtplaylists.Text = PathFix + Strings.Right(CutPath, Len(CutPath) - 1)
        ToolTip1.SetToolTip(txtplaylists, CutPath)
    End Sub

    ''' <summary>
    ''' Same steps as cmnuHome_Click, but the result goes to txtthumbnails.
    ''' </summary>
    Private Sub cmnuthumbs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnuthumbs.Click
        If lvRemote.SelectedItems.Count = 0 Then Exit Sub
        CutPath = m_sRemoteDir + lvRemote.SelectedItems(0).Text
        CutPath = Replace(CutPath, "/", "\")
        CutPath = Strings.Right(CutPath, Len(CutPath) - 1)
        Fixpath()
        txtthumbnails.Text = PathFix + Strings.Right(CutPath, Len(CutPath) - 1)
        ToolTip1.SetToolTip(txtthumbnails, CutPath)
    End Sub

    ''' <summary>
    ''' Same steps as cmnuHome_Click, but the result goes to txtbookmarks.
    ''' </summary>
    Private Sub cmnuBookmarks_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnuBookmarks.Click
        If lvRemote.SelectedItems.Count = 0 Then Exit Sub
        CutPath = m_sRemoteDir + lvRemote.SelectedItems(0).Text
        CutPath = Replace(CutPath, "/", "\")
        CutPath = Strings.Right(CutPath, Len(CutPath) - 1)
        Fixpath()
        txtbookmarks.Text = PathFix + Strings.Right(CutPath, Len(CutPath) - 1)
        ToolTip1.SetToolTip(txtbookmarks, CutPath)
    End Sub

    ''' <summary>
    ''' Same steps as cmnuHome_Click, but the result goes to txtIMDB.
    ''' </summary>
    Private Sub cmnuIMDB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnuIMDB.Click
        If lvRemote.SelectedItems.Count = 0 Then Exit Sub
        CutPath = m_sRemoteDir + lvRemote.SelectedItems(0).Text
        CutPath = Replace(CutPath, "/", "\")
        CutPath = Strings.Right(CutPath, Len(CutPath) - 1)
        Fixpath()
        txtIMDB.Text = PathFix + Strings.Right(CutPath, Len(CutPath) - 1)
        ToolTip1.SetToolTip(txtIMDB, CutPath)
    End Sub

    ''' <summary>
    ''' Same steps as cmnuHome_Click, but the result goes to txtrecordingpath.
    ''' </summary>
    Private Sub cmnuRecordingPath_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnuRecordingPath.Click
        If lvRemote.SelectedItems.Count = 0 Then Exit Sub
        CutPath = m_sRemoteDir + lvRemote.SelectedItems(0).Text
        CutPath = Replace(CutPath, "/", "\")
        CutPath = Strings.Right(CutPath, Len(CutPath) - 1)
        Fixpath()
        txtrecordingpath.Text = PathFix + Strings.Right(CutPath, Len(CutPath) - 1)
        ToolTip1.SetToolTip(txtrecordingpath, CutPath)
    End Sub

    Private Sub cmnuDisconnect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnuDisconnect.Click
        Disconnect()
        ' The explorer panel is hidden after disconnecting and shown again by Button4 or Button5.
        GroupExplorer.Visible = False
    End Sub

    Private Sub cmnuNewFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnuNewFolder.Click
        MkDir(True)
    End Sub

    Private Sub cmnuRename_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnuRename.Click
        If lvRemote.SelectedItems.Count > 0 Then
            ' Renames only the first selected item. ListView.BeginEdit throws
            ' InvalidOperationException unless the list's LabelEdit property is True.
            lvRemote.SelectedItems(0).BeginEdit()
        End If
    End Sub

    Private Sub cmnuDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnuDelete.Click
        DeleteFiles(True)
    End Sub
#End Region

    ''' <summary>
    ''' Button1, Button2 and Button3 all run the same GetDirectory call.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        GetDirectory()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        GetDirectory()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        GetDirectory()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        GroupExplorer.Visible = True
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        ' Switches to the second tab (index 1) before showing the remote explorer. Button4 shows
        ' the explorer without changing the tab.
        TabControl1.SelectedIndex = 1
        GroupExplorer.Visible = True
    End Sub

#End Region
End Class
