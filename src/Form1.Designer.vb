Imports System.IO
Imports System.Xml
Imports System.Web.HttpUtility
Imports System.Management

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Form1))
        Me.MainMenu = New System.Windows.Forms.MainMenu
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.mnuNew = New System.Windows.Forms.MenuItem
        Me.mnuOpen = New System.Windows.Forms.MenuItem
        Me.mnuSaveFile = New System.Windows.Forms.MenuItem
        Me.mnuLoadInfo = New System.Windows.Forms.MenuItem
        Me.mnuSaveInfo = New System.Windows.Forms.MenuItem
        Me.MenuItem3 = New System.Windows.Forms.MenuItem
        Me.mnuClose = New System.Windows.Forms.MenuItem
        Me.mnuhelp = New System.Windows.Forms.MenuItem
        Me.mnuUpdate = New System.Windows.Forms.MenuItem
        Me.mnuLinks = New System.Windows.Forms.MenuItem
        Me.lnkxbmp = New System.Windows.Forms.MenuItem
        Me.lnkallxboxskins = New System.Windows.Forms.MenuItem
        Me.lnkxboxscene = New System.Windows.Forms.MenuItem
        Me.MenuItem6 = New System.Windows.Forms.MenuItem
        Me.mnuabout = New System.Windows.Forms.MenuItem
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Button3 = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.cklang = New System.Windows.Forms.CheckBox
        Me.txtmapcut = New System.Windows.Forms.TextBox
        Me.Button4 = New System.Windows.Forms.Button
        Me.Button5 = New System.Windows.Forms.Button
        Me.lvRemote = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.cmnuRemote = New System.Windows.Forms.ContextMenu
        Me.cmnuHome = New System.Windows.Forms.MenuItem
        Me.cmnuPlaylist = New System.Windows.Forms.MenuItem
        Me.cmnuthumbs = New System.Windows.Forms.MenuItem
        Me.cmnuBookmarks = New System.Windows.Forms.MenuItem
        Me.cmnuIMDB = New System.Windows.Forms.MenuItem
        Me.cmnuRecordingPath = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.cmnuNewFolder = New System.Windows.Forms.MenuItem
        Me.cmnuRename = New System.Windows.Forms.MenuItem
        Me.cmnuDelete = New System.Windows.Forms.MenuItem
        Me.MenuItem7 = New System.Windows.Forms.MenuItem
        Me.cmnuDisconnect = New System.Windows.Forms.MenuItem
        Me.imlRemote = New System.Windows.Forms.ImageList(Me.components)
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.NotifyIcon1 = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.tbMain = New System.Windows.Forms.TabPage
        Me.chlbPictures = New System.Windows.Forms.CheckedListBox
        Me.Label40 = New System.Windows.Forms.Label
        Me.Label39 = New System.Windows.Forms.Label
        Me.txtrecordingpath = New System.Windows.Forms.TextBox
        Me.chlbMusic = New System.Windows.Forms.CheckedListBox
        Me.chlbvideos = New System.Windows.Forms.CheckedListBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label33 = New System.Windows.Forms.Label
        Me.txthome = New System.Windows.Forms.TextBox
        Me.txtshoutcasttimeout = New System.Windows.Forms.TextBox
        Me.Label30 = New System.Windows.Forms.Label
        Me.ckIP = New System.Windows.Forms.CheckBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtsnapstreamserver = New System.Windows.Forms.TextBox
        Me.txtsnapstreamuser = New System.Windows.Forms.TextBox
        Me.txtxnsbuffer = New System.Windows.Forms.TextBox
        Me.txtIMDB = New System.Windows.Forms.TextBox
        Me.txtbookmarks = New System.Windows.Forms.TextBox
        Me.txtthumbnails = New System.Windows.Forms.TextBox
        Me.txtplaylists = New System.Windows.Forms.TextBox
        Me.txtnameserver = New System.Windows.Forms.TextBox
        Me.txtGateway = New System.Windows.Forms.TextBox
        Me.txtSubnet = New System.Windows.Forms.TextBox
        Me.clbMap = New System.Windows.Forms.CheckedListBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtaddress = New System.Windows.Forms.TextBox
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.tbOther = New System.Windows.Forms.TabPage
        Me.GroupExplorer = New System.Windows.Forms.GroupBox
        Me.Label43 = New System.Windows.Forms.Label
        Me.tbRemote = New System.Windows.Forms.ToolBar
        Me.btnRemoteConnect = New System.Windows.Forms.ToolBarButton
        Me.btnRemoteDisconnect = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton3 = New System.Windows.Forms.ToolBarButton
        Me.btnRemoteParent = New System.Windows.Forms.ToolBarButton
        Me.btnRemoteMkDir = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton6 = New System.Windows.Forms.ToolBarButton
        Me.btnRemoteRename = New System.Windows.Forms.ToolBarButton
        Me.btnRemoteDelete = New System.Windows.Forms.ToolBarButton
        Me.btnRemoteExit = New System.Windows.Forms.ToolBarButton
        Me.imlToolbar = New System.Windows.Forms.ImageList(Me.components)
        Me.cmbAutoLaunchCDDA = New System.Windows.Forms.ComboBox
        Me.Label45 = New System.Windows.Forms.Label
        Me.cmbAutoLaunchDVD = New System.Windows.Forms.ComboBox
        Me.Label44 = New System.Windows.Forms.Label
        Me.cmbAutoLaunchXbox = New System.Windows.Forms.ComboBox
        Me.Label42 = New System.Windows.Forms.Label
        Me.Label46 = New System.Windows.Forms.Label
        Me.cmbScreen = New System.Windows.Forms.ComboBox
        Me.Label41 = New System.Windows.Forms.Label
        Me.cmblanguage = New System.Windows.Forms.ComboBox
        Me.cmbusettfuifont = New System.Windows.Forms.ComboBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.txtsubtitleencoding = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label29 = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.Label34 = New System.Windows.Forms.Label
        Me.btnSaveCut = New System.Windows.Forms.Button
        Me.clbMapcut = New System.Windows.Forms.CheckedListBox
        Me.Label35 = New System.Windows.Forms.Label
        Me.Label36 = New System.Windows.Forms.Label
        Me.Label37 = New System.Windows.Forms.Label
        Me.Label32 = New System.Windows.Forms.Label
        Me.txtscrollysuffix = New System.Windows.Forms.TextBox
        Me.Label31 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtprecache = New System.Windows.Forms.TextBox
        Me.txtshutdowntime = New System.Windows.Forms.TextBox
        Me.txtsensitivity = New System.Windows.Forms.TextBox
        Me.txtscreensaver = New System.Windows.Forms.TextBox
        Me.txtdashboard = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label38 = New System.Windows.Forms.Label
        Me.tbApps = New System.Windows.Forms.TabPage
        Me.DataApps = New System.Windows.Forms.DataGrid
        Me.DTApps = New System.Data.DataTable
        Me.AppsName = New System.Data.DataColumn
        Me.AppsPath = New System.Data.DataColumn
        Me.tbBookmarks = New System.Windows.Forms.TabPage
        Me.GridBookmarks = New System.Windows.Forms.DataGrid
        Me.DTBookmarks = New System.Data.DataTable
        Me.BookmarksName = New System.Data.DataColumn
        Me.BookmarksPath = New System.Data.DataColumn
        Me.tbMusic = New System.Windows.Forms.TabPage
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.txtMusicPath = New System.Windows.Forms.TextBox
        Me.GridMusic = New System.Windows.Forms.DataGrid
        Me.DTMusic = New System.Data.DataTable
        Me.MusicName = New System.Data.DataColumn
        Me.MusicURL = New System.Data.DataColumn
        Me.MusicCacheSize = New System.Data.DataColumn
        Me.tbPictures = New System.Windows.Forms.TabPage
        Me.TextBox4 = New System.Windows.Forms.TextBox
        Me.txtPicturesPath = New System.Windows.Forms.TextBox
        Me.GridPictures = New System.Windows.Forms.DataGrid
        Me.DTPictures = New System.Data.DataTable
        Me.PicturesName = New System.Data.DataColumn
        Me.PicturesURL = New System.Data.DataColumn
        Me.PicturesCacheSize = New System.Data.DataColumn
        Me.tbVideo = New System.Windows.Forms.TabPage
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.txtVideoPath = New System.Windows.Forms.TextBox
        Me.GridVideos = New System.Windows.Forms.DataGrid
        Me.DTVideo = New System.Data.DataTable
        Me.VideosName = New System.Data.DataColumn
        Me.VideosURL = New System.Data.DataColumn
        Me.VideosCacheSize = New System.Data.DataColumn
        Me.DataGridTextBoxColumn1 = New System.Windows.Forms.DataGridTextBoxColumn
        Me.DataGridTextBoxColumn2 = New System.Windows.Forms.DataGridTextBoxColumn
        Me.DSConfig = New System.Data.DataSet
        Me.imgs = New System.Windows.Forms.ImageList(Me.components)
        Me.Column1 = New System.Windows.Forms.DataGridTextBoxColumn
        Me.Column2 = New System.Windows.Forms.DataGridTextBoxColumn
        Me.Ftp1 = New DevPower.Net.Ftp(Me.components)
        Me.StatusBar2 = New System.Windows.Forms.StatusBar
        Me.general = New System.Windows.Forms.StatusBarPanel
        Me.Ftp_connection = New System.Windows.Forms.StatusBarPanel
        Me.net_connection = New System.Windows.Forms.StatusBarPanel
        Me.btnRemoteSep1 = New System.Windows.Forms.ToolBarButton
        Me.btnRemoteSep2 = New System.Windows.Forms.ToolBarButton
        Me.btnRemoteSep3 = New System.Windows.Forms.ToolBarButton
        Me.colRemoteName = New System.Windows.Forms.ColumnHeader
        Me.TabControl1.SuspendLayout()
        Me.tbMain.SuspendLayout()
        Me.tbOther.SuspendLayout()
        Me.GroupExplorer.SuspendLayout()
        Me.tbApps.SuspendLayout()
        CType(Me.DataApps, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DTApps, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbBookmarks.SuspendLayout()
        CType(Me.GridBookmarks, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DTBookmarks, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbMusic.SuspendLayout()
        CType(Me.GridMusic, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DTMusic, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbPictures.SuspendLayout()
        CType(Me.GridPictures, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DTPictures, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbVideo.SuspendLayout()
        CType(Me.GridVideos, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DTVideo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DSConfig, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.general, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ftp_connection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.net_connection, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MainMenu
        '
        Me.MainMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem1, Me.mnuhelp})
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 0
        Me.MenuItem1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuNew, Me.mnuOpen, Me.mnuSaveFile, Me.mnuLoadInfo, Me.mnuSaveInfo, Me.MenuItem3, Me.mnuClose})
        Me.MenuItem1.Text = "File"
        '
        'mnuNew
        '
        Me.mnuNew.Index = 0
        Me.mnuNew.Text = "New"
        '
        'mnuOpen
        '
        Me.mnuOpen.Index = 1
        Me.mnuOpen.Text = "Open"
        '
        'mnuSaveFile
        '
        Me.mnuSaveFile.Index = 2
        Me.mnuSaveFile.Text = "Save File As"
        '
        'mnuLoadInfo
        '
        Me.mnuLoadInfo.Index = 3
        Me.mnuLoadInfo.Text = "Load Info"
        Me.mnuLoadInfo.Visible = False
        '
        'mnuSaveInfo
        '
        Me.mnuSaveInfo.Index = 4
        Me.mnuSaveInfo.Text = "Save Info"
        Me.mnuSaveInfo.Visible = False
        '
        'MenuItem3
        '
        Me.MenuItem3.Index = 5
        Me.MenuItem3.Text = "-"
        '
        'mnuClose
        '
        Me.mnuClose.Index = 6
        Me.mnuClose.Text = "Close"
        '
        'mnuhelp
        '
        Me.mnuhelp.Index = 1
        Me.mnuhelp.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuUpdate, Me.mnuLinks, Me.MenuItem6, Me.mnuabout})
        Me.mnuhelp.Text = "Help"
        '
        'mnuUpdate
        '
        Me.mnuUpdate.Index = 0
        Me.mnuUpdate.Text = "Update"
        '
        'mnuLinks
        '
        Me.mnuLinks.Index = 1
        Me.mnuLinks.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.lnkxbmp, Me.lnkallxboxskins, Me.lnkxboxscene})
        Me.mnuLinks.Text = "Links"
        '
        'lnkxbmp
        '
        Me.lnkxbmp.Index = 0
        Me.lnkxbmp.Text = "xboxmediaplayer.com"
        '
        'lnkallxboxskins
        '
        Me.lnkallxboxskins.Index = 1
        Me.lnkallxboxskins.Text = "allxboxskins.com"
        '
        'lnkxboxscene
        '
        Me.lnkxboxscene.Index = 2
        Me.lnkxboxscene.Text = "xbox-scene.com"
        '
        'MenuItem6
        '
        Me.MenuItem6.Index = 2
        Me.MenuItem6.Text = "-"
        '
        'mnuabout
        '
        Me.mnuabout.Index = 3
        Me.mnuabout.Text = "About"
        '
        'ImageList1
        '
        Me.ImageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.ImageList1.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'ToolTip1
        '
        Me.ToolTip1.AutomaticDelay = 200
        Me.ToolTip1.AutoPopDelay = 7000
        Me.ToolTip1.InitialDelay = 200
        Me.ToolTip1.ReshowDelay = 40
        '
        'Button3
        '
        Me.Button3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button3.Image = CType(resources.GetObject("Button3.Image"), System.Drawing.Bitmap)
        Me.Button3.Location = New System.Drawing.Point(8, 248)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(32, 24)
        Me.Button3.TabIndex = 5
        Me.ToolTip1.SetToolTip(Me.Button3, "Browse Network")
        '
        'Button1
        '
        Me.Button1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button1.Image = CType(resources.GetObject("Button1.Image"), System.Drawing.Bitmap)
        Me.Button1.Location = New System.Drawing.Point(8, 248)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(32, 24)
        Me.Button1.TabIndex = 8
        Me.ToolTip1.SetToolTip(Me.Button1, "Browse Network")
        '
        'Button2
        '
        Me.Button2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button2.Image = CType(resources.GetObject("Button2.Image"), System.Drawing.Bitmap)
        Me.Button2.Location = New System.Drawing.Point(8, 248)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(32, 24)
        Me.Button2.TabIndex = 8
        Me.ToolTip1.SetToolTip(Me.Button2, "Browse Network")
        '
        'cklang
        '
        Me.cklang.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cklang.Location = New System.Drawing.Point(210, 34)
        Me.cklang.Name = "cklang"
        Me.cklang.Size = New System.Drawing.Size(168, 16)
        Me.cklang.TabIndex = 90
        Me.cklang.Text = "Force to language specified"
        Me.ToolTip1.SetToolTip(Me.cklang, "Leave Uncheck to Allow Xbox to Set Language")
        '
        'txtmapcut
        '
        Me.txtmapcut.Location = New System.Drawing.Point(454, 282)
        Me.txtmapcut.Name = "txtmapcut"
        Me.txtmapcut.Size = New System.Drawing.Size(150, 20)
        Me.txtmapcut.TabIndex = 76
        Me.txtmapcut.Text = "default.xbe"
        Me.ToolTip1.SetToolTip(Me.txtmapcut, "me.text")
        '
        'Button4
        '
        Me.Button4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button4.Image = CType(resources.GetObject("Button4.Image"), System.Drawing.Bitmap)
        Me.Button4.Location = New System.Drawing.Point(586, 250)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(20, 18)
        Me.Button4.TabIndex = 94
        Me.Button4.Text = "B"
        Me.ToolTip1.SetToolTip(Me.Button4, "Open XBOX Ftp Explorer")
        '
        'Button5
        '
        Me.Button5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button5.Image = CType(resources.GetObject("Button5.Image"), System.Drawing.Bitmap)
        Me.Button5.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button5.Location = New System.Drawing.Point(18, 158)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(132, 22)
        Me.Button5.TabIndex = 95
        Me.Button5.Text = "Browse For Folders"
        Me.Button5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.Button5, "Open XBOX Ftp Explorer")
        '
        'lvRemote
        '
        Me.lvRemote.AllowDrop = True
        Me.lvRemote.BackColor = System.Drawing.SystemColors.Control
        Me.lvRemote.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lvRemote.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1})
        Me.lvRemote.ContextMenu = Me.cmnuRemote
        Me.lvRemote.Enabled = False
        Me.lvRemote.HideSelection = False
        Me.lvRemote.LabelEdit = True
        Me.lvRemote.Location = New System.Drawing.Point(6, 44)
        Me.lvRemote.Name = "lvRemote"
        Me.lvRemote.Size = New System.Drawing.Size(418, 306)
        Me.lvRemote.SmallImageList = Me.imlRemote
        Me.lvRemote.TabIndex = 11
        Me.ToolTip1.SetToolTip(Me.lvRemote, "Remote Files")
        Me.lvRemote.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Name"
        Me.ColumnHeader1.Width = 370
        '
        'cmnuRemote
        '
        Me.cmnuRemote.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.cmnuHome, Me.cmnuPlaylist, Me.cmnuthumbs, Me.cmnuBookmarks, Me.cmnuIMDB, Me.cmnuRecordingPath, Me.MenuItem2, Me.cmnuNewFolder, Me.cmnuRename, Me.cmnuDelete, Me.MenuItem7, Me.cmnuDisconnect})
        '
        'cmnuHome
        '
        Me.cmnuHome.Index = 0
        Me.cmnuHome.Text = "Set Home"
        '
        'cmnuPlaylist
        '
        Me.cmnuPlaylist.Index = 1
        Me.cmnuPlaylist.Text = "Set Playlist"
        '
        'cmnuthumbs
        '
        Me.cmnuthumbs.Index = 2
        Me.cmnuthumbs.Text = "Set Thumbs"
        '
        'cmnuBookmarks
        '
        Me.cmnuBookmarks.Index = 3
        Me.cmnuBookmarks.Text = "Set Bookmarks"
        '
        'cmnuIMDB
        '
        Me.cmnuIMDB.Index = 4
        Me.cmnuIMDB.Text = "Set IMDB"
        '
        'cmnuRecordingPath
        '
        Me.cmnuRecordingPath.Index = 5
        Me.cmnuRecordingPath.Text = "Set Recording Path"
        '
        'MenuItem2
        '
        Me.MenuItem2.Index = 6
        Me.MenuItem2.Text = "-"
        '
        'cmnuNewFolder
        '
        Me.cmnuNewFolder.Index = 7
        Me.cmnuNewFolder.Text = "Create Folder"
        '
        'cmnuRename
        '
        Me.cmnuRename.Index = 8
        Me.cmnuRename.Text = "Rename"
        '
        'cmnuDelete
        '
        Me.cmnuDelete.Index = 9
        Me.cmnuDelete.Text = "Delete"
        '
        'MenuItem7
        '
        Me.MenuItem7.Index = 10
        Me.MenuItem7.Text = "-"
        '
        'cmnuDisconnect
        '
        Me.cmnuDisconnect.Index = 11
        Me.cmnuDisconnect.Text = "Disconnect"
        '
        'imlRemote
        '
        Me.imlRemote.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.imlRemote.ImageSize = New System.Drawing.Size(16, 16)
        Me.imlRemote.TransparentColor = System.Drawing.Color.Transparent
        '
        'SaveFileDialog1
        '
        Me.SaveFileDialog1.FileName = "doc1"
        '
        'NotifyIcon1
        '
        Me.NotifyIcon1.Text = "NotifyIcon1"
        Me.NotifyIcon1.Visible = True
        '
        'TabControl1
        '
        Me.TabControl1.Controls.AddRange(New System.Windows.Forms.Control() {Me.tbMain, Me.tbOther, Me.tbApps, Me.tbBookmarks, Me.tbMusic, Me.tbPictures, Me.tbVideo})
        Me.TabControl1.ImageList = Me.ImageList1
        Me.TabControl1.Location = New System.Drawing.Point(4, 8)
        Me.TabControl1.Multiline = True
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(635, 392)
        Me.TabControl1.SizeMode = System.Windows.Forms.TabSizeMode.FillToRight
        Me.TabControl1.TabIndex = 1
        '
        'tbMain
        '
        Me.tbMain.Controls.AddRange(New System.Windows.Forms.Control() {Me.Button5, Me.chlbPictures, Me.Label40, Me.Label39, Me.txtrecordingpath, Me.chlbMusic, Me.chlbvideos, Me.Label22, Me.Label19, Me.Label23, Me.Label33, Me.txthome, Me.txtshoutcasttimeout, Me.Label30, Me.ckIP, Me.Label18, Me.Label17, Me.Label16, Me.Label15, Me.Label14, Me.Label2, Me.txtsnapstreamserver, Me.txtsnapstreamuser, Me.txtxnsbuffer, Me.txtIMDB, Me.txtbookmarks, Me.txtthumbnails, Me.txtplaylists, Me.txtnameserver, Me.txtGateway, Me.txtSubnet, Me.clbMap, Me.Label1, Me.txtaddress, Me.Label24, Me.Label3, Me.Label20, Me.Label21, Me.Label5, Me.Label26, Me.Label4, Me.Label25})
        Me.tbMain.ImageIndex = 18
        Me.tbMain.Location = New System.Drawing.Point(4, 23)
        Me.tbMain.Name = "tbMain"
        Me.tbMain.Size = New System.Drawing.Size(627, 365)
        Me.tbMain.TabIndex = 0
        Me.tbMain.Text = "Main Settings"
        '
        'chlbPictures
        '
        Me.chlbPictures.CheckOnClick = True
        Me.chlbPictures.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chlbPictures.Items.AddRange(New Object() {"png", "jpg", "jpeg", "bmp", "gif", "ico", "tif", "tiff", "tga", "pcx"})
        Me.chlbPictures.Location = New System.Drawing.Point(548, 186)
        Me.chlbPictures.Name = "chlbPictures"
        Me.chlbPictures.ScrollAlwaysVisible = True
        Me.chlbPictures.Size = New System.Drawing.Size(64, 169)
        Me.chlbPictures.TabIndex = 86
        '
        'Label40
        '
        Me.Label40.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Label40.Location = New System.Drawing.Point(552, 170)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(56, 152)
        Me.Label40.TabIndex = 87
        Me.Label40.Text = "Pictures"
        Me.Label40.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label39
        '
        Me.Label39.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label39.Location = New System.Drawing.Point(14, 330)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(84, 16)
        Me.Label39.TabIndex = 85
        Me.Label39.Text = "Recording Path"
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'txtrecordingpath
        '
        Me.txtrecordingpath.Location = New System.Drawing.Point(98, 332)
        Me.txtrecordingpath.Name = "txtrecordingpath"
        Me.txtrecordingpath.Size = New System.Drawing.Size(288, 20)
        Me.txtrecordingpath.TabIndex = 84
        Me.txtrecordingpath.Text = "e:\music\recordings"
        '
        'chlbMusic
        '
        Me.chlbMusic.CheckOnClick = True
        Me.chlbMusic.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chlbMusic.Items.AddRange(New Object() {"nfo", "pls", "rm", "sc", "mpa", "wav", "wma", "ogg", "mp3", "m3u"})
        Me.chlbMusic.Location = New System.Drawing.Point(410, 186)
        Me.chlbMusic.Name = "chlbMusic"
        Me.chlbMusic.ScrollAlwaysVisible = True
        Me.chlbMusic.Size = New System.Drawing.Size(62, 169)
        Me.chlbMusic.TabIndex = 80
        '
        'chlbvideos
        '
        Me.chlbvideos.CheckOnClick = True
        Me.chlbvideos.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chlbvideos.Items.AddRange(New Object() {"nfo", "rm", "mp3", "m3u", "ifo", "mov", "qt", "divx", "vob", "pva", "wmv", "asf", "asx", "ogm", "m2v", "avi", "bin", "dat", "mp2", "mpg", "mpeg"})
        Me.chlbvideos.Location = New System.Drawing.Point(474, 186)
        Me.chlbvideos.Name = "chlbvideos"
        Me.chlbvideos.Size = New System.Drawing.Size(72, 169)
        Me.chlbvideos.TabIndex = 79
        '
        'Label22
        '
        Me.Label22.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Label22.Location = New System.Drawing.Point(482, 170)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(56, 152)
        Me.Label22.TabIndex = 82
        Me.Label22.Text = "Video"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label19
        '
        Me.Label19.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Label19.Location = New System.Drawing.Point(418, 170)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(48, 152)
        Me.Label19.TabIndex = 81
        Me.Label19.Text = "Music"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label23
        '
        Me.Label23.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Label23.Location = New System.Drawing.Point(402, 154)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(220, 208)
        Me.Label23.TabIndex = 83
        Me.Label23.Text = "File Filters"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label33
        '
        Me.Label33.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label33.Location = New System.Drawing.Point(58, 184)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(40, 16)
        Me.Label33.TabIndex = 74
        Me.Label33.Text = "Home"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'txthome
        '
        Me.txthome.Location = New System.Drawing.Point(98, 182)
        Me.txthome.Name = "txthome"
        Me.txthome.Size = New System.Drawing.Size(288, 20)
        Me.txthome.TabIndex = 73
        Me.txthome.Text = "e:\apps\xbmp"
        '
        'txtshoutcasttimeout
        '
        Me.txtshoutcasttimeout.Location = New System.Drawing.Point(568, 32)
        Me.txtshoutcasttimeout.Name = "txtshoutcasttimeout"
        Me.txtshoutcasttimeout.Size = New System.Drawing.Size(40, 20)
        Me.txtshoutcasttimeout.TabIndex = 71
        Me.txtshoutcasttimeout.Text = "12"
        '
        'Label30
        '
        Me.Label30.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label30.Location = New System.Drawing.Point(464, 32)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(104, 16)
        Me.Label30.TabIndex = 72
        Me.Label30.Text = "Shoutcast Timeout"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'ckIP
        '
        Me.ckIP.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ckIP.Location = New System.Drawing.Point(200, 24)
        Me.ckIP.Name = "ckIP"
        Me.ckIP.Size = New System.Drawing.Size(88, 16)
        Me.ckIP.TabIndex = 49
        Me.ckIP.Text = "Use Static IP"
        '
        'Label18
        '
        Me.Label18.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label18.Location = New System.Drawing.Point(38, 300)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(60, 16)
        Me.Label18.TabIndex = 41
        Me.Label18.Text = "IMDB Info"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'Label17
        '
        Me.Label17.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label17.Location = New System.Drawing.Point(28, 272)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(70, 16)
        Me.Label17.TabIndex = 40
        Me.Label17.Text = "Bookmarks"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'Label16
        '
        Me.Label16.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label16.Location = New System.Drawing.Point(34, 242)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(64, 16)
        Me.Label16.TabIndex = 39
        Me.Label16.Text = "Thumbnails"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'Label15
        '
        Me.Label15.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label15.Location = New System.Drawing.Point(52, 214)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(46, 16)
        Me.Label15.TabIndex = 38
        Me.Label15.Text = "Playlists"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'Label14
        '
        Me.Label14.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label14.Location = New System.Drawing.Point(496, 62)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(64, 16)
        Me.Label14.TabIndex = 37
        Me.Label14.Text = "XNS Buffer"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label2
        '
        Me.Label2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label2.Location = New System.Drawing.Point(200, 40)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(96, 16)
        Me.Label2.TabIndex = 25
        Me.Label2.Text = "IP Addess"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'txtsnapstreamserver
        '
        Me.txtsnapstreamserver.Location = New System.Drawing.Point(344, 34)
        Me.txtsnapstreamserver.Name = "txtsnapstreamserver"
        Me.txtsnapstreamserver.Size = New System.Drawing.Size(96, 20)
        Me.txtsnapstreamserver.TabIndex = 22
        Me.txtsnapstreamserver.Text = "192.168.1.4"
        '
        'txtsnapstreamuser
        '
        Me.txtsnapstreamuser.Location = New System.Drawing.Point(344, 70)
        Me.txtsnapstreamuser.Name = "txtsnapstreamuser"
        Me.txtsnapstreamuser.Size = New System.Drawing.Size(96, 20)
        Me.txtsnapstreamuser.TabIndex = 21
        Me.txtsnapstreamuser.Text = "common"
        '
        'txtxnsbuffer
        '
        Me.txtxnsbuffer.Location = New System.Drawing.Point(568, 58)
        Me.txtxnsbuffer.Name = "txtxnsbuffer"
        Me.txtxnsbuffer.Size = New System.Drawing.Size(40, 20)
        Me.txtxnsbuffer.TabIndex = 15
        Me.txtxnsbuffer.Text = "8192"
        '
        'txtIMDB
        '
        Me.txtIMDB.Location = New System.Drawing.Point(98, 302)
        Me.txtIMDB.Name = "txtIMDB"
        Me.txtIMDB.Size = New System.Drawing.Size(288, 20)
        Me.txtIMDB.TabIndex = 9
        Me.txtIMDB.Text = "e:\apps\xbmp\imdb"
        '
        'txtbookmarks
        '
        Me.txtbookmarks.Location = New System.Drawing.Point(98, 272)
        Me.txtbookmarks.Name = "txtbookmarks"
        Me.txtbookmarks.Size = New System.Drawing.Size(288, 20)
        Me.txtbookmarks.TabIndex = 8
        Me.txtbookmarks.Text = "e:\apps\xbmp\bookmarks"
        '
        'txtthumbnails
        '
        Me.txtthumbnails.Location = New System.Drawing.Point(98, 242)
        Me.txtthumbnails.Name = "txtthumbnails"
        Me.txtthumbnails.Size = New System.Drawing.Size(288, 20)
        Me.txtthumbnails.TabIndex = 7
        Me.txtthumbnails.Text = "e:\apps\xbmp\thumbs"
        '
        'txtplaylists
        '
        Me.txtplaylists.Location = New System.Drawing.Point(98, 212)
        Me.txtplaylists.Name = "txtplaylists"
        Me.txtplaylists.Size = New System.Drawing.Size(288, 20)
        Me.txtplaylists.TabIndex = 6
        Me.txtplaylists.Text = "e:\apps\xbmp\playlists"
        '
        'txtnameserver
        '
        Me.txtnameserver.Location = New System.Drawing.Point(344, 104)
        Me.txtnameserver.Name = "txtnameserver"
        Me.txtnameserver.Size = New System.Drawing.Size(96, 20)
        Me.txtnameserver.TabIndex = 5
        Me.txtnameserver.Text = "192.168.1.4"
        '
        'txtGateway
        '
        Me.txtGateway.Location = New System.Drawing.Point(200, 88)
        Me.txtGateway.Name = "txtGateway"
        Me.txtGateway.Size = New System.Drawing.Size(96, 20)
        Me.txtGateway.TabIndex = 4
        Me.txtGateway.Text = "192.168.1.1"
        '
        'txtSubnet
        '
        Me.txtSubnet.Location = New System.Drawing.Point(200, 120)
        Me.txtSubnet.Name = "txtSubnet"
        Me.txtSubnet.Size = New System.Drawing.Size(96, 20)
        Me.txtSubnet.TabIndex = 3
        Me.txtSubnet.Text = "255.255.255.0"
        '
        'clbMap
        '
        Me.clbMap.CheckOnClick = True
        Me.clbMap.Cursor = System.Windows.Forms.Cursors.Hand
        Me.clbMap.Items.AddRange(New Object() {"C:,Harddisk0\Partition2", "D:,Harddisk0\Partition0", "E:,Harddisk0\Partition1", "F:,Harddisk0\Partition6", "X:,Harddisk0\Partition3", "Y:,Harddisk0\Partition4", "Z:,Harddisk0\Partition5"})
        Me.clbMap.Location = New System.Drawing.Point(16, 24)
        Me.clbMap.Name = "clbMap"
        Me.clbMap.Size = New System.Drawing.Size(144, 109)
        Me.clbMap.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(8, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(160, 140)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Mapped Drives"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'txtaddress
        '
        Me.txtaddress.Location = New System.Drawing.Point(200, 56)
        Me.txtaddress.Name = "txtaddress"
        Me.txtaddress.Size = New System.Drawing.Size(96, 20)
        Me.txtaddress.TabIndex = 0
        Me.txtaddress.Text = "192.168.1.200"
        '
        'Label24
        '
        Me.Label24.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(8, 154)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(388, 208)
        Me.Label24.TabIndex = 47
        Me.Label24.Text = "Folder Locations"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label3
        '
        Me.Label3.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label3.Location = New System.Drawing.Point(200, 104)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(88, 16)
        Me.Label3.TabIndex = 26
        Me.Label3.Text = "Subnet"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'Label20
        '
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label20.Location = New System.Drawing.Point(344, 20)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(102, 16)
        Me.Label20.TabIndex = 43
        Me.Label20.Text = "Snapstream Server"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'Label21
        '
        Me.Label21.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label21.Location = New System.Drawing.Point(344, 54)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(104, 16)
        Me.Label21.TabIndex = 44
        Me.Label21.Text = "Snapstream User"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'Label5
        '
        Me.Label5.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label5.Location = New System.Drawing.Point(344, 90)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(88, 16)
        Me.Label5.TabIndex = 28
        Me.Label5.Text = "Nameserver"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'Label26
        '
        Me.Label26.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label26.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(328, 8)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(296, 140)
        Me.Label26.TabIndex = 50
        Me.Label26.Text = "Network Services"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label4
        '
        Me.Label4.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label4.Location = New System.Drawing.Point(200, 74)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(96, 16)
        Me.Label4.TabIndex = 27
        Me.Label4.Text = "Gateway"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'Label25
        '
        Me.Label25.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label25.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(176, 8)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(144, 140)
        Me.Label25.TabIndex = 48
        Me.Label25.Text = "Xbox TCP Settings"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'tbOther
        '
        Me.tbOther.Controls.AddRange(New System.Windows.Forms.Control() {Me.GroupExplorer, Me.cmbAutoLaunchCDDA, Me.Label45, Me.cmbAutoLaunchDVD, Me.Label44, Me.cmbAutoLaunchXbox, Me.Label42, Me.Label46, Me.Button4, Me.cmbScreen, Me.Label41, Me.cklang, Me.cmblanguage, Me.cmbusettfuifont, Me.Label11, Me.Label9, Me.txtsubtitleencoding, Me.Label8, Me.Label29, Me.Label28, Me.Label34, Me.btnSaveCut, Me.txtmapcut, Me.clbMapcut, Me.Label35, Me.Label36, Me.Label37, Me.Label32, Me.txtscrollysuffix, Me.Label31, Me.Label13, Me.Label12, Me.Label7, Me.txtprecache, Me.txtshutdowntime, Me.txtsensitivity, Me.txtscreensaver, Me.txtdashboard, Me.Label10, Me.Label6, Me.Label27, Me.Label38})
        Me.tbOther.ImageIndex = 18
        Me.tbOther.Location = New System.Drawing.Point(4, 23)
        Me.tbOther.Name = "tbOther"
        Me.tbOther.Size = New System.Drawing.Size(627, 365)
        Me.tbOther.TabIndex = 6
        Me.tbOther.Text = "Other Settings"
        '
        'GroupExplorer
        '
        Me.GroupExplorer.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label43, Me.tbRemote, Me.lvRemote})
        Me.GroupExplorer.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.GroupExplorer.Location = New System.Drawing.Point(4, 4)
        Me.GroupExplorer.Name = "GroupExplorer"
        Me.GroupExplorer.Size = New System.Drawing.Size(426, 354)
        Me.GroupExplorer.TabIndex = 95
        Me.GroupExplorer.TabStop = False
        Me.GroupExplorer.Text = "XBOX Explorer"
        Me.GroupExplorer.Visible = False
        '
        'Label43
        '
        Me.Label43.Location = New System.Drawing.Point(202, 26)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(216, 14)
        Me.Label43.TabIndex = 16
        Me.Label43.Text = "Right-Click to set folder locations"
        '
        'tbRemote
        '
        Me.tbRemote.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.btnRemoteConnect, Me.btnRemoteDisconnect, Me.ToolBarButton3, Me.btnRemoteParent, Me.btnRemoteMkDir, Me.ToolBarButton6, Me.btnRemoteRename, Me.btnRemoteDelete, Me.btnRemoteExit})
        Me.tbRemote.Dock = System.Windows.Forms.DockStyle.None
        Me.tbRemote.DropDownArrows = True
        Me.tbRemote.ImageList = Me.imlToolbar
        Me.tbRemote.Location = New System.Drawing.Point(8, 16)
        Me.tbRemote.Name = "tbRemote"
        Me.tbRemote.ShowToolTips = True
        Me.tbRemote.Size = New System.Drawing.Size(416, 39)
        Me.tbRemote.TabIndex = 17
        '
        'btnRemoteConnect
        '
        Me.btnRemoteConnect.ImageIndex = 0
        Me.btnRemoteConnect.Tag = "btnRemoteConnect"
        Me.btnRemoteConnect.ToolTipText = "Connect"
        '
        'btnRemoteDisconnect
        '
        Me.btnRemoteDisconnect.Enabled = False
        Me.btnRemoteDisconnect.ImageIndex = 1
        Me.btnRemoteDisconnect.Tag = "btnRemoteDisconnect"
        Me.btnRemoteDisconnect.ToolTipText = "Disconnect"
        '
        'ToolBarButton3
        '
        Me.ToolBarButton3.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'btnRemoteParent
        '
        Me.btnRemoteParent.Enabled = False
        Me.btnRemoteParent.ImageIndex = 4
        Me.btnRemoteParent.Tag = "btnRemoteParent"
        Me.btnRemoteParent.ToolTipText = "Up"
        '
        'btnRemoteMkDir
        '
        Me.btnRemoteMkDir.Enabled = False
        Me.btnRemoteMkDir.ImageIndex = 6
        Me.btnRemoteMkDir.Tag = "btnRemoteMkDir"
        Me.btnRemoteMkDir.ToolTipText = "Make a directory"
        '
        'ToolBarButton6
        '
        Me.ToolBarButton6.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'btnRemoteRename
        '
        Me.btnRemoteRename.Enabled = False
        Me.btnRemoteRename.ImageIndex = 9
        Me.btnRemoteRename.Tag = "btnRemoteRename"
        Me.btnRemoteRename.ToolTipText = "Rename"
        '
        'btnRemoteDelete
        '
        Me.btnRemoteDelete.Enabled = False
        Me.btnRemoteDelete.ImageIndex = 8
        Me.btnRemoteDelete.Tag = "btnRemoteDelete"
        Me.btnRemoteDelete.ToolTipText = "Delete"
        '
        'btnRemoteExit
        '
        Me.btnRemoteExit.ImageIndex = 5
        Me.btnRemoteExit.Tag = "btnRemoteExit"
        Me.btnRemoteExit.ToolTipText = "Close XBOX Explorer"
        '
        'imlToolbar
        '
        Me.imlToolbar.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.imlToolbar.ImageSize = New System.Drawing.Size(16, 16)
        Me.imlToolbar.ImageStream = CType(resources.GetObject("imlToolbar.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imlToolbar.TransparentColor = System.Drawing.Color.Magenta
        '
        'cmbAutoLaunchCDDA
        '
        Me.cmbAutoLaunchCDDA.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmbAutoLaunchCDDA.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAutoLaunchCDDA.ImeMode = System.Windows.Forms.ImeMode.On
        Me.cmbAutoLaunchCDDA.ItemHeight = 13
        Me.cmbAutoLaunchCDDA.Items.AddRange(New Object() {"false", "true"})
        Me.cmbAutoLaunchCDDA.Location = New System.Drawing.Point(94, 292)
        Me.cmbAutoLaunchCDDA.Name = "cmbAutoLaunchCDDA"
        Me.cmbAutoLaunchCDDA.Size = New System.Drawing.Size(84, 21)
        Me.cmbAutoLaunchCDDA.TabIndex = 101
        '
        'Label45
        '
        Me.Label45.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label45.Location = New System.Drawing.Point(36, 292)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(46, 16)
        Me.Label45.TabIndex = 100
        Me.Label45.Text = "CDDA"
        Me.Label45.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'cmbAutoLaunchDVD
        '
        Me.cmbAutoLaunchDVD.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmbAutoLaunchDVD.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAutoLaunchDVD.ImeMode = System.Windows.Forms.ImeMode.On
        Me.cmbAutoLaunchDVD.ItemHeight = 13
        Me.cmbAutoLaunchDVD.Items.AddRange(New Object() {"false", "true"})
        Me.cmbAutoLaunchDVD.Location = New System.Drawing.Point(94, 266)
        Me.cmbAutoLaunchDVD.Name = "cmbAutoLaunchDVD"
        Me.cmbAutoLaunchDVD.Size = New System.Drawing.Size(84, 21)
        Me.cmbAutoLaunchDVD.TabIndex = 99
        '
        'Label44
        '
        Me.Label44.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label44.Location = New System.Drawing.Point(36, 266)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(46, 16)
        Me.Label44.TabIndex = 98
        Me.Label44.Text = "DVD"
        Me.Label44.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'cmbAutoLaunchXbox
        '
        Me.cmbAutoLaunchXbox.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmbAutoLaunchXbox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAutoLaunchXbox.ImeMode = System.Windows.Forms.ImeMode.On
        Me.cmbAutoLaunchXbox.ItemHeight = 13
        Me.cmbAutoLaunchXbox.Items.AddRange(New Object() {"false", "true"})
        Me.cmbAutoLaunchXbox.Location = New System.Drawing.Point(94, 240)
        Me.cmbAutoLaunchXbox.Name = "cmbAutoLaunchXbox"
        Me.cmbAutoLaunchXbox.Size = New System.Drawing.Size(84, 21)
        Me.cmbAutoLaunchXbox.TabIndex = 97
        '
        'Label42
        '
        Me.Label42.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label42.Location = New System.Drawing.Point(36, 240)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(46, 16)
        Me.Label42.TabIndex = 96
        Me.Label42.Text = "XBOX"
        Me.Label42.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'Label46
        '
        Me.Label46.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label46.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label46.Location = New System.Drawing.Point(14, 220)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(168, 104)
        Me.Label46.TabIndex = 102
        Me.Label46.Text = "Auto Launch Settings"
        Me.Label46.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'cmbScreen
        '
        Me.cmbScreen.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmbScreen.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbScreen.ItemHeight = 13
        Me.cmbScreen.Items.AddRange(New Object() {"1 = Let Xbox determine setting", "2 = NTSC  720x480  @  4:3                ", "3 = NTSC  720x480  @ 16:9                ", "4 = PAL   720x576  @  4:3                ", "5 = PAL   720x576  @ 16:9                ", "6 = HDTV 1280x720  @ 16:9                ", "7 = HDTV 1920x1080 @ 16:9 "})
        Me.cmbScreen.Location = New System.Drawing.Point(12, 186)
        Me.cmbScreen.Name = "cmbScreen"
        Me.cmbScreen.Size = New System.Drawing.Size(172, 21)
        Me.cmbScreen.TabIndex = 92
        '
        'Label41
        '
        Me.Label41.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label41.Location = New System.Drawing.Point(12, 170)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(108, 16)
        Me.Label41.TabIndex = 91
        Me.Label41.Text = "Screen Resolution"
        Me.Label41.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'cmblanguage
        '
        Me.cmblanguage.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmblanguage.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmblanguage.ItemHeight = 13
        Me.cmblanguage.Items.AddRange(New Object() {"1  =  English", "2  = Japanese", "3  = German", "4  = French", "5  = Spanish", "6  = Italian", "9  = Portugese (European)", "10 = Portugese (Brazilian)", "20 = Dutch", "21 = Norwegian (bokmål)", "22 = Swedish ", "23 = Danish", "24 = Finnish", "25 = Croatian", "26 = Hungarian", "27 = Norwegian (nynorsk)", "30 = Albanian", "31 = Turkish", "41 = Chinese (Simplified)", "42 = Chinese (Traditional)", "44 = *Thai *", "45 = Korean", "51 = *Russian*", "54 = *Polish*", "55 = Czech"})
        Me.cmblanguage.Location = New System.Drawing.Point(210, 66)
        Me.cmblanguage.Name = "cmblanguage"
        Me.cmblanguage.Size = New System.Drawing.Size(168, 21)
        Me.cmblanguage.TabIndex = 88
        '
        'cmbusettfuifont
        '
        Me.cmbusettfuifont.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmbusettfuifont.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbusettfuifont.ImeMode = System.Windows.Forms.ImeMode.On
        Me.cmbusettfuifont.ItemHeight = 13
        Me.cmbusettfuifont.Items.AddRange(New Object() {"false", "true"})
        Me.cmbusettfuifont.Location = New System.Drawing.Point(290, 98)
        Me.cmbusettfuifont.Name = "cmbusettfuifont"
        Me.cmbusettfuifont.Size = New System.Drawing.Size(88, 21)
        Me.cmbusettfuifont.TabIndex = 87
        '
        'Label11
        '
        Me.Label11.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label11.Location = New System.Drawing.Point(210, 98)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(72, 16)
        Me.Label11.TabIndex = 85
        Me.Label11.Text = "Use TT Font"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'Label9
        '
        Me.Label9.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label9.Location = New System.Drawing.Point(210, 50)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(56, 16)
        Me.Label9.TabIndex = 84
        Me.Label9.Text = "Language"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'txtsubtitleencoding
        '
        Me.txtsubtitleencoding.Location = New System.Drawing.Point(314, 130)
        Me.txtsubtitleencoding.Name = "txtsubtitleencoding"
        Me.txtsubtitleencoding.Size = New System.Drawing.Size(64, 20)
        Me.txtsubtitleencoding.TabIndex = 82
        Me.txtsubtitleencoding.Text = "UTF-8"
        '
        'Label8
        '
        Me.Label8.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.Label8.Location = New System.Drawing.Point(218, 130)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(96, 16)
        Me.Label8.TabIndex = 83
        Me.Label8.Text = "Subtitle Encoding"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'Label29
        '
        Me.Label29.Location = New System.Drawing.Point(216, 158)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(160, 16)
        Me.Label29.TabIndex = 89
        Me.Label29.Text = "*XML language does not exist"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label28
        '
        Me.Label28.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label28.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(196, 8)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(234, 174)
        Me.Label28.TabIndex = 86
        Me.Label28.Text = "Language  Settings"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label34
        '
        Me.Label34.Location = New System.Drawing.Point(448, 24)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(166, 64)
        Me.Label34.TabIndex = 78
        Me.Label34.Text = "This creates shortcuts to your applications.    If you need more information on t" & _
        "he use of .cut files.  Other resources are available."
        '
        'btnSaveCut
        '
        Me.btnSaveCut.Location = New System.Drawing.Point(452, 324)
        Me.btnSaveCut.Name = "btnSaveCut"
        Me.btnSaveCut.Size = New System.Drawing.Size(130, 22)
        Me.btnSaveCut.TabIndex = 77
        Me.btnSaveCut.Text = "Save .cut File"
        '
        'clbMapcut
        '
        Me.clbMapcut.CheckOnClick = True
        Me.clbMapcut.Cursor = System.Windows.Forms.Cursors.Hand
        Me.clbMapcut.Items.AddRange(New Object() {"C:,Harddisk0\Partition2", "D:,Cdrom0", "E:,Harddisk0\Partition1", "F:,Harddisk0\Partition6", "X:,Harddisk0\Partition3", "Y:,Harddisk0\Partition4", "Z:,Harddisk0\Partition5"})
        Me.clbMapcut.Location = New System.Drawing.Point(458, 126)
        Me.clbMapcut.Name = "clbMapcut"
        Me.clbMapcut.Size = New System.Drawing.Size(144, 109)
        Me.clbMapcut.TabIndex = 75
        '
        'Label35
        '
        Me.Label35.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label35.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.Location = New System.Drawing.Point(450, 94)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(160, 148)
        Me.Label35.TabIndex = 74
        Me.Label35.Text = "Which Partition will you be using? (Select Only One)"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label36
        '
        Me.Label36.Location = New System.Drawing.Point(452, 266)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(142, 18)
        Me.Label36.TabIndex = 80
        Me.Label36.Text = "example: xbmp\default.xbe"
        '
        'Label37
        '
        Me.Label37.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label37.Location = New System.Drawing.Point(450, 248)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(160, 64)
        Me.Label37.TabIndex = 79
        Me.Label37.Text = "Path && File name of .xbe"
        '
        'Label32
        '
        Me.Label32.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label32.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.Location = New System.Drawing.Point(196, 188)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(234, 170)
        Me.Label32.TabIndex = 73
        Me.Label32.Text = "Visualization Settings"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'txtscrollysuffix
        '
        Me.txtscrollysuffix.Location = New System.Drawing.Point(140, 150)
        Me.txtscrollysuffix.Name = "txtscrollysuffix"
        Me.txtscrollysuffix.Size = New System.Drawing.Size(40, 20)
        Me.txtscrollysuffix.TabIndex = 71
        Me.txtscrollysuffix.Text = "     |     "
        '
        'Label31
        '
        Me.Label31.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label31.Location = New System.Drawing.Point(36, 150)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(104, 16)
        Me.Label31.TabIndex = 72
        Me.Label31.Text = "Scrolly Suffix"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'Label13
        '
        Me.Label13.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label13.Location = New System.Drawing.Point(36, 78)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(88, 16)
        Me.Label13.TabIndex = 68
        Me.Label13.Text = "Sensitivity"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'Label12
        '
        Me.Label12.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label12.Location = New System.Drawing.Point(76, 102)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(64, 16)
        Me.Label12.TabIndex = 67
        Me.Label12.Text = "Pre-Cache"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label7.Location = New System.Drawing.Point(36, 54)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(88, 16)
        Me.Label7.TabIndex = 65
        Me.Label7.Text = "Shutdown Time"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'txtprecache
        '
        Me.txtprecache.Location = New System.Drawing.Point(140, 102)
        Me.txtprecache.Name = "txtprecache"
        Me.txtprecache.Size = New System.Drawing.Size(40, 20)
        Me.txtprecache.TabIndex = 63
        Me.txtprecache.Text = "10"
        '
        'txtshutdowntime
        '
        Me.txtshutdowntime.Location = New System.Drawing.Point(124, 54)
        Me.txtshutdowntime.Name = "txtshutdowntime"
        Me.txtshutdowntime.Size = New System.Drawing.Size(56, 20)
        Me.txtshutdowntime.TabIndex = 62
        Me.txtshutdowntime.Text = "0"
        '
        'txtsensitivity
        '
        Me.txtsensitivity.Location = New System.Drawing.Point(124, 78)
        Me.txtsensitivity.Name = "txtsensitivity"
        Me.txtsensitivity.Size = New System.Drawing.Size(56, 20)
        Me.txtsensitivity.TabIndex = 61
        Me.txtsensitivity.Text = "0.2"
        '
        'txtscreensaver
        '
        Me.txtscreensaver.Location = New System.Drawing.Point(140, 126)
        Me.txtscreensaver.Name = "txtscreensaver"
        Me.txtscreensaver.Size = New System.Drawing.Size(40, 20)
        Me.txtscreensaver.TabIndex = 60
        Me.txtscreensaver.Text = "0"
        '
        'txtdashboard
        '
        Me.txtdashboard.Location = New System.Drawing.Point(84, 30)
        Me.txtdashboard.Name = "txtdashboard"
        Me.txtdashboard.Size = New System.Drawing.Size(96, 20)
        Me.txtdashboard.TabIndex = 59
        Me.txtdashboard.Text = "evoxdash.xbe"
        '
        'Label10
        '
        Me.Label10.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label10.Location = New System.Drawing.Point(60, 126)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(80, 16)
        Me.Label10.TabIndex = 66
        Me.Label10.Text = "Screensaver"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label6
        '
        Me.Label6.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label6.Location = New System.Drawing.Point(20, 30)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(80, 16)
        Me.Label6.TabIndex = 64
        Me.Label6.Text = "Dashboard"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'Label27
        '
        Me.Label27.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label27.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(4, 8)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(186, 350)
        Me.Label27.TabIndex = 52
        Me.Label27.Text = "General Settings"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label38
        '
        Me.Label38.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label38.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label38.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.Location = New System.Drawing.Point(438, 8)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(184, 352)
        Me.Label38.TabIndex = 81
        Me.Label38.Text = ".cut creator"
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'tbApps
        '
        Me.tbApps.Controls.AddRange(New System.Windows.Forms.Control() {Me.DataApps})
        Me.tbApps.ImageIndex = 17
        Me.tbApps.Location = New System.Drawing.Point(4, 23)
        Me.tbApps.Name = "tbApps"
        Me.tbApps.Size = New System.Drawing.Size(627, 365)
        Me.tbApps.TabIndex = 1
        Me.tbApps.Text = "Applications"
        '
        'DataApps
        '
        Me.DataApps.AllowDrop = True
        Me.DataApps.AlternatingBackColor = System.Drawing.SystemColors.Control
        Me.DataApps.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.DataApps.CaptionBackColor = System.Drawing.Color.DarkGreen
        Me.DataApps.CaptionFont = New System.Drawing.Font("Tahoma", 8.0!)
        Me.DataApps.CaptionForeColor = System.Drawing.Color.White
        Me.DataApps.CaptionText = "Applications"
        Me.DataApps.DataMember = ""
        Me.DataApps.DataSource = Me.DTApps
        Me.DataApps.Dock = System.Windows.Forms.DockStyle.Top
        Me.DataApps.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.DataApps.ForeColor = System.Drawing.Color.Black
        Me.DataApps.GridLineColor = System.Drawing.Color.Black
        Me.DataApps.HeaderFont = New System.Drawing.Font("Tahoma", 8.0!)
        Me.DataApps.HeaderForeColor = System.Drawing.Color.Black
        Me.DataApps.LinkColor = System.Drawing.Color.DarkGreen
        Me.DataApps.Name = "DataApps"
        Me.DataApps.ParentRowsBackColor = System.Drawing.Color.Silver
        Me.DataApps.ParentRowsForeColor = System.Drawing.Color.Black
        Me.DataApps.ParentRowsVisible = False
        Me.DataApps.PreferredColumnWidth = 304
        Me.DataApps.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DataApps.RowHeaderWidth = 15
        Me.DataApps.SelectionBackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.DataApps.SelectionForeColor = System.Drawing.Color.White
        Me.DataApps.Size = New System.Drawing.Size(627, 368)
        Me.DataApps.TabIndex = 2
        '
        'DTApps
        '
        Me.DTApps.Columns.AddRange(New System.Data.DataColumn() {Me.AppsName, Me.AppsPath})
        Me.DTApps.Namespace = "Apps"
        Me.DTApps.TableName = "Apps"
        '
        'AppsName
        '
        Me.AppsName.Caption = "Name"
        Me.AppsName.ColumnName = "Name"
        Me.AppsName.DefaultValue = ""
        '
        'AppsPath
        '
        Me.AppsPath.ColumnName = "URL"
        Me.AppsPath.DefaultValue = ""
        '
        'tbBookmarks
        '
        Me.tbBookmarks.Controls.AddRange(New System.Windows.Forms.Control() {Me.GridBookmarks})
        Me.tbBookmarks.ImageIndex = 19
        Me.tbBookmarks.Location = New System.Drawing.Point(4, 23)
        Me.tbBookmarks.Name = "tbBookmarks"
        Me.tbBookmarks.Size = New System.Drawing.Size(627, 365)
        Me.tbBookmarks.TabIndex = 2
        Me.tbBookmarks.Text = "Bookmarks"
        '
        'GridBookmarks
        '
        Me.GridBookmarks.AllowDrop = True
        Me.GridBookmarks.AlternatingBackColor = System.Drawing.SystemColors.Control
        Me.GridBookmarks.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.GridBookmarks.CaptionBackColor = System.Drawing.Color.DarkGreen
        Me.GridBookmarks.CaptionFont = New System.Drawing.Font("Tahoma", 8.0!)
        Me.GridBookmarks.CaptionForeColor = System.Drawing.Color.White
        Me.GridBookmarks.CaptionText = "Bookmarks"
        Me.GridBookmarks.DataMember = ""
        Me.GridBookmarks.DataSource = Me.DTBookmarks
        Me.GridBookmarks.Dock = System.Windows.Forms.DockStyle.Top
        Me.GridBookmarks.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.GridBookmarks.ForeColor = System.Drawing.Color.Black
        Me.GridBookmarks.GridLineColor = System.Drawing.Color.Black
        Me.GridBookmarks.HeaderFont = New System.Drawing.Font("Tahoma", 8.0!)
        Me.GridBookmarks.HeaderForeColor = System.Drawing.Color.Black
        Me.GridBookmarks.LinkColor = System.Drawing.Color.DarkGreen
        Me.GridBookmarks.Name = "GridBookmarks"
        Me.GridBookmarks.ParentRowsBackColor = System.Drawing.Color.Silver
        Me.GridBookmarks.ParentRowsForeColor = System.Drawing.Color.Black
        Me.GridBookmarks.ParentRowsVisible = False
        Me.GridBookmarks.PreferredColumnWidth = 304
        Me.GridBookmarks.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GridBookmarks.RowHeaderWidth = 15
        Me.GridBookmarks.SelectionBackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.GridBookmarks.SelectionForeColor = System.Drawing.Color.White
        Me.GridBookmarks.Size = New System.Drawing.Size(627, 368)
        Me.GridBookmarks.TabIndex = 1
        '
        'DTBookmarks
        '
        Me.DTBookmarks.Columns.AddRange(New System.Data.DataColumn() {Me.BookmarksName, Me.BookmarksPath})
        Me.DTBookmarks.Namespace = "BookMarks"
        Me.DTBookmarks.TableName = "BookMarks"
        '
        'BookmarksName
        '
        Me.BookmarksName.Caption = "Name"
        Me.BookmarksName.ColumnName = "Name"
        Me.BookmarksName.DefaultValue = ""
        '
        'BookmarksPath
        '
        Me.BookmarksPath.Caption = "Path"
        Me.BookmarksPath.ColumnName = "Path"
        Me.BookmarksPath.DefaultValue = ""
        '
        'tbMusic
        '
        Me.tbMusic.Controls.AddRange(New System.Windows.Forms.Control() {Me.TextBox2, Me.txtMusicPath, Me.Button1, Me.GridMusic})
        Me.tbMusic.ImageIndex = 29
        Me.tbMusic.Location = New System.Drawing.Point(4, 23)
        Me.tbMusic.Name = "tbMusic"
        Me.tbMusic.Size = New System.Drawing.Size(627, 365)
        Me.tbMusic.TabIndex = 3
        Me.tbMusic.Text = "Music"
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(8, 272)
        Me.TextBox2.Multiline = True
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.ReadOnly = True
        Me.TextBox2.Size = New System.Drawing.Size(608, 88)
        Me.TextBox2.TabIndex = 10
        Me.TextBox2.Text = "Network (XBMSP) = xbmsp://192.168.0.1/folder" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Network (SMB) = //use" & _
            "rname:password@workgroup/computer name/share" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Network (XNS) = c:\share\folder@192.16" & _
            "8.1.2" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "HDD =  f:\foldername\foldername" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "DVDROM (UDF) = D:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "DVDROM (iso9660) = iso9" & _
            "660:"
        '
        'txtMusicPath
        '
        Me.txtMusicPath.Location = New System.Drawing.Point(48, 248)
        Me.txtMusicPath.Name = "txtMusicPath"
        Me.txtMusicPath.Size = New System.Drawing.Size(568, 20)
        Me.txtMusicPath.TabIndex = 9
        Me.txtMusicPath.Text = ""
        '
        'GridMusic
        '
        Me.GridMusic.AlternatingBackColor = System.Drawing.SystemColors.Control
        Me.GridMusic.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.GridMusic.CaptionBackColor = System.Drawing.Color.DarkGreen
        Me.GridMusic.CaptionFont = New System.Drawing.Font("Tahoma", 8.0!)
        Me.GridMusic.CaptionForeColor = System.Drawing.Color.White
        Me.GridMusic.CaptionText = "Music"
        Me.GridMusic.DataMember = ""
        Me.GridMusic.DataSource = Me.DTMusic
        Me.GridMusic.Dock = System.Windows.Forms.DockStyle.Top
        Me.GridMusic.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.GridMusic.ForeColor = System.Drawing.Color.Black
        Me.GridMusic.GridLineColor = System.Drawing.Color.Black
        Me.GridMusic.HeaderFont = New System.Drawing.Font("Tahoma", 8.0!)
        Me.GridMusic.HeaderForeColor = System.Drawing.Color.Black
        Me.GridMusic.LinkColor = System.Drawing.Color.DarkGreen
        Me.GridMusic.Name = "GridMusic"
        Me.GridMusic.ParentRowsBackColor = System.Drawing.Color.Silver
        Me.GridMusic.ParentRowsForeColor = System.Drawing.Color.Black
        Me.GridMusic.ParentRowsVisible = False
        Me.GridMusic.PreferredColumnWidth = 202
        Me.GridMusic.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GridMusic.RowHeaderWidth = 15
        Me.GridMusic.SelectionBackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.GridMusic.SelectionForeColor = System.Drawing.Color.White
        Me.GridMusic.Size = New System.Drawing.Size(627, 240)
        Me.GridMusic.TabIndex = 1
        '
        'DTMusic
        '
        Me.DTMusic.Columns.AddRange(New System.Data.DataColumn() {Me.MusicName, Me.MusicURL, Me.MusicCacheSize})
        Me.DTMusic.Namespace = "Music"
        Me.DTMusic.TableName = "Music"
        '
        'MusicName
        '
        Me.MusicName.Caption = "Name"
        Me.MusicName.ColumnName = "Name"
        Me.MusicName.DefaultValue = ""
        '
        'MusicURL
        '
        Me.MusicURL.Caption = "URL"
        Me.MusicURL.ColumnName = "URL"
        Me.MusicURL.DefaultValue = ""
        '
        'MusicCacheSize
        '
        Me.MusicCacheSize.Caption = "Cache Size"
        Me.MusicCacheSize.ColumnName = "Cache Size"
        Me.MusicCacheSize.DefaultValue = ""
        '
        'tbPictures
        '
        Me.tbPictures.Controls.AddRange(New System.Windows.Forms.Control() {Me.TextBox4, Me.txtPicturesPath, Me.Button3, Me.GridPictures})
        Me.tbPictures.ImageIndex = 23
        Me.tbPictures.Location = New System.Drawing.Point(4, 23)
        Me.tbPictures.Name = "tbPictures"
        Me.tbPictures.Size = New System.Drawing.Size(627, 365)
        Me.tbPictures.TabIndex = 4
        Me.tbPictures.Text = "Pictures"
        '
        'TextBox4
        '
        Me.TextBox4.Location = New System.Drawing.Point(8, 272)
        Me.TextBox4.Multiline = True
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.ReadOnly = True
        Me.TextBox4.Size = New System.Drawing.Size(608, 88)
        Me.TextBox4.TabIndex = 7
        Me.TextBox4.Text = "Network (XBMSP) = xbmsp://192.168.0.1/folder" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Network (SMB) = //use" & _
            "rname:password@workgroup/computer name/share" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Network (XNS) = c:\share\folder@192.16" & _
            "8.1.2" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "HDD =  f:\foldername\foldername" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "DVDROM (UDF) = D:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "DVDROM (iso9660) = iso9" & _
            "660:"
        '
        'txtPicturesPath
        '
        Me.txtPicturesPath.Location = New System.Drawing.Point(48, 248)
        Me.txtPicturesPath.Name = "txtPicturesPath"
        Me.txtPicturesPath.Size = New System.Drawing.Size(568, 20)
        Me.txtPicturesPath.TabIndex = 6
        Me.txtPicturesPath.Text = ""
        '
        'GridPictures
        '
        Me.GridPictures.AlternatingBackColor = System.Drawing.SystemColors.Control
        Me.GridPictures.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.GridPictures.CaptionBackColor = System.Drawing.Color.DarkGreen
        Me.GridPictures.CaptionFont = New System.Drawing.Font("Tahoma", 8.0!)
        Me.GridPictures.CaptionForeColor = System.Drawing.Color.White
        Me.GridPictures.CaptionText = "Pictures"
        Me.GridPictures.DataMember = ""
        Me.GridPictures.DataSource = Me.DTPictures
        Me.GridPictures.Dock = System.Windows.Forms.DockStyle.Top
        Me.GridPictures.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.GridPictures.ForeColor = System.Drawing.Color.Black
        Me.GridPictures.GridLineColor = System.Drawing.Color.Black
        Me.GridPictures.HeaderFont = New System.Drawing.Font("Tahoma", 8.0!)
        Me.GridPictures.HeaderForeColor = System.Drawing.Color.Black
        Me.GridPictures.LinkColor = System.Drawing.Color.DarkGreen
        Me.GridPictures.Name = "GridPictures"
        Me.GridPictures.ParentRowsBackColor = System.Drawing.Color.Silver
        Me.GridPictures.ParentRowsForeColor = System.Drawing.Color.Black
        Me.GridPictures.ParentRowsVisible = False
        Me.GridPictures.PreferredColumnWidth = 202
        Me.GridPictures.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GridPictures.RowHeaderWidth = 15
        Me.GridPictures.SelectionBackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.GridPictures.SelectionForeColor = System.Drawing.Color.White
        Me.GridPictures.Size = New System.Drawing.Size(627, 240)
        Me.GridPictures.TabIndex = 2
        '
        'DTPictures
        '
        Me.DTPictures.Columns.AddRange(New System.Data.DataColumn() {Me.PicturesName, Me.PicturesURL, Me.PicturesCacheSize})
        Me.DTPictures.Namespace = "Pictures"
        Me.DTPictures.TableName = "Pictures"
        '
        'PicturesName
        '
        Me.PicturesName.ColumnName = "Name"
        Me.PicturesName.DefaultValue = ""
        '
        'PicturesURL
        '
        Me.PicturesURL.ColumnName = "URL"
        Me.PicturesURL.DefaultValue = ""
        '
        'PicturesCacheSize
        '
        Me.PicturesCacheSize.Caption = "Cache Size"
        Me.PicturesCacheSize.ColumnName = "Cache Size"
        Me.PicturesCacheSize.DefaultValue = ""
        '
        'tbVideo
        '
        Me.tbVideo.Controls.AddRange(New System.Windows.Forms.Control() {Me.TextBox1, Me.txtVideoPath, Me.Button2, Me.GridVideos})
        Me.tbVideo.ImageIndex = 27
        Me.tbVideo.Location = New System.Drawing.Point(4, 23)
        Me.tbVideo.Name = "tbVideo"
        Me.tbVideo.Size = New System.Drawing.Size(627, 365)
        Me.tbVideo.TabIndex = 5
        Me.tbVideo.Text = "Videos"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(8, 272)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.Size = New System.Drawing.Size(608, 88)
        Me.TextBox1.TabIndex = 11
        Me.TextBox1.Text = "Network (XBMSP) = xbmsp://192.168.0.1/folder" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Network (SMB) = //use" & _
            "rname:password@workgroup/computer name/share" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Network (XNS) = c:\share\folder@192.16" & _
            "8.1.2" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "HDD =  f:\foldername\foldername" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "DVDROM (UDF) = D:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "DVDROM (iso9660) = iso9" & _
            "660:"
        '
        'txtVideoPath
        '
        Me.txtVideoPath.Location = New System.Drawing.Point(48, 248)
        Me.txtVideoPath.Name = "txtVideoPath"
        Me.txtVideoPath.Size = New System.Drawing.Size(568, 20)
        Me.txtVideoPath.TabIndex = 9
        Me.txtVideoPath.Text = ""
        '
        'GridVideos
        '
        Me.GridVideos.AlternatingBackColor = System.Drawing.SystemColors.Control
        Me.GridVideos.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.GridVideos.CaptionBackColor = System.Drawing.Color.DarkGreen
        Me.GridVideos.CaptionFont = New System.Drawing.Font("Tahoma", 8.0!)
        Me.GridVideos.CaptionForeColor = System.Drawing.Color.White
        Me.GridVideos.CaptionText = "Videos"
        Me.GridVideos.DataMember = ""
        Me.GridVideos.DataSource = Me.DTVideo
        Me.GridVideos.Dock = System.Windows.Forms.DockStyle.Top
        Me.GridVideos.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.GridVideos.ForeColor = System.Drawing.Color.Black
        Me.GridVideos.GridLineColor = System.Drawing.Color.Black
        Me.GridVideos.HeaderFont = New System.Drawing.Font("Tahoma", 8.0!)
        Me.GridVideos.HeaderForeColor = System.Drawing.Color.Black
        Me.GridVideos.LinkColor = System.Drawing.Color.DarkGreen
        Me.GridVideos.Name = "GridVideos"
        Me.GridVideos.ParentRowsBackColor = System.Drawing.Color.Silver
        Me.GridVideos.ParentRowsForeColor = System.Drawing.Color.Black
        Me.GridVideos.ParentRowsVisible = False
        Me.GridVideos.PreferredColumnWidth = 202
        Me.GridVideos.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GridVideos.RowHeaderWidth = 15
        Me.GridVideos.SelectionBackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.GridVideos.SelectionForeColor = System.Drawing.Color.White
        Me.GridVideos.Size = New System.Drawing.Size(627, 240)
        Me.GridVideos.TabIndex = 2
        '
        'DTVideo
        '
        Me.DTVideo.Columns.AddRange(New System.Data.DataColumn() {Me.VideosName, Me.VideosURL, Me.VideosCacheSize})
        Me.DTVideo.Namespace = "Video"
        Me.DTVideo.TableName = "Videos"
        '
        'VideosName
        '
        Me.VideosName.ColumnName = "Name"
        Me.VideosName.DefaultValue = ""
        '
        'VideosURL
        '
        Me.VideosURL.ColumnName = "URL"
        Me.VideosURL.DefaultValue = ""
        '
        'VideosCacheSize
        '
        Me.VideosCacheSize.Caption = "Cache Size"
        Me.VideosCacheSize.ColumnName = "Cache Size"
        Me.VideosCacheSize.DefaultValue = ""
        '
        'DataGridTextBoxColumn1
        '
        Me.DataGridTextBoxColumn1.Format = ""
        Me.DataGridTextBoxColumn1.FormatInfo = Nothing
        Me.DataGridTextBoxColumn1.MappingName = "Name"
        Me.DataGridTextBoxColumn1.NullText = ""
        Me.DataGridTextBoxColumn1.Width = 75
        '
        'DataGridTextBoxColumn2
        '
        Me.DataGridTextBoxColumn2.Format = ""
        Me.DataGridTextBoxColumn2.FormatInfo = Nothing
        Me.DataGridTextBoxColumn2.MappingName = "URL"
        Me.DataGridTextBoxColumn2.NullText = ""
        Me.DataGridTextBoxColumn2.Width = 300
        '
        'DSConfig
        '
        Me.DSConfig.DataSetName = "DSConfig"
        Me.DSConfig.Locale = New System.Globalization.CultureInfo("en-US")
        Me.DSConfig.Tables.AddRange(New System.Data.DataTable() {Me.DTApps, Me.DTBookmarks, Me.DTMusic, Me.DTPictures, Me.DTVideo})
        '
        'imgs
        '
        Me.imgs.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.imgs.ImageSize = New System.Drawing.Size(16, 16)
        Me.imgs.ImageStream = CType(resources.GetObject("imgs.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgs.TransparentColor = System.Drawing.Color.Transparent
        '
        'Column1
        '
        Me.Column1.Format = ""
        Me.Column1.FormatInfo = Nothing
        Me.Column1.HeaderText = "Name"
        Me.Column1.MappingName = "Name"
        Me.Column1.NullText = ""
        Me.Column1.Width = 75
        '
        'Column2
        '
        Me.Column2.Format = ""
        Me.Column2.FormatInfo = Nothing
        Me.Column2.HeaderText = "URL"
        Me.Column2.MappingName = "URL"
        Me.Column2.NullText = ""
        Me.Column2.Width = 300
        '
        'Ftp1
        '
        Me.Ftp1.Passive = False
        Me.Ftp1.Server = ""
        '
        'StatusBar2
        '
        Me.StatusBar2.Location = New System.Drawing.Point(0, 403)
        Me.StatusBar2.Name = "StatusBar2"
        Me.StatusBar2.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.general, Me.Ftp_connection, Me.net_connection})
        Me.StatusBar2.ShowPanels = True
        Me.StatusBar2.Size = New System.Drawing.Size(642, 20)
        Me.StatusBar2.SizingGrip = False
        Me.StatusBar2.TabIndex = 15
        Me.StatusBar2.Text = "StatusBar2"
        '
        'general
        '
        Me.general.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
        Me.general.Text = "Ready"
        Me.general.Width = 214
        '
        'Ftp_connection
        '
        Me.Ftp_connection.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
        Me.Ftp_connection.Text = "No Connection"
        Me.Ftp_connection.ToolTipText = "Ftp connection state"
        Me.Ftp_connection.Width = 214
        '
        'net_connection
        '
        Me.net_connection.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
        Me.net_connection.Text = "No Internet Connection"
        Me.net_connection.ToolTipText = "Internet connection state"
        Me.net_connection.Width = 214
        '
        'btnRemoteSep1
        '
        Me.btnRemoteSep1.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'btnRemoteSep2
        '
        Me.btnRemoteSep2.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'btnRemoteSep3
        '
        Me.btnRemoteSep3.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'colRemoteName
        '
        Me.colRemoteName.Text = "Name"
        Me.colRemoteName.Width = 370
        '
        'Form1
        '
        Me.AutoScale = False
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(642, 423)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.StatusBar2, Me.TabControl1})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximumSize = New System.Drawing.Size(656, 488)
        Me.Menu = Me.MainMenu
        Me.MinimumSize = New System.Drawing.Size(656, 488)
        Me.Name = "Form1"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "XBMPed"
        Me.TabControl1.ResumeLayout(False)
        Me.tbMain.ResumeLayout(False)
        Me.tbOther.ResumeLayout(False)
        Me.GroupExplorer.ResumeLayout(False)
        Me.tbApps.ResumeLayout(False)
        CType(Me.DataApps, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DTApps, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbBookmarks.ResumeLayout(False)
        CType(Me.GridBookmarks, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DTBookmarks, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbMusic.ResumeLayout(False)
        CType(Me.GridMusic, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DTMusic, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbPictures.ResumeLayout(False)
        CType(Me.GridPictures, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DTPictures, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbVideo.ResumeLayout(False)
        CType(Me.GridVideos, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DTVideo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DSConfig, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.general, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Ftp_connection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.net_connection, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
