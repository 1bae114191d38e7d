Imports System.Net.Sockets
Imports System.Management
Imports System.Web.HttpServerUtility

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' Controls are Friend WithEvents so their events can be handled with Handles clauses, and
    ''' other types in this assembly can reach them directly.
    ''' </summary>
    Friend WithEvents tbMain As System.Windows.Forms.TabPage
    ''' <summary>
    ''' A TabControl shows one TabPage at a time. A tbXxx page field appears as a tab only after it
    ''' is added to this control's TabPages collection, and the order of that collection is what
    ''' SelectedIndex counts.
    ''' </summary>
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' A NotifyIcon shows in the notification area only while its Visible property is True and an
    ''' Icon is assigned. It stays there until it is hidden or disposed.
    ''' </summary>
    Friend WithEvents NotifyIcon1 As System.Windows.Forms.NotifyIcon
    ''' <summary>
    ''' ShowDialog returns a DialogResult. FileName should be read only when that result is OK,
    ''' because a cancelled dialog leaves whatever name it held before.
    ''' </summary>
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    ''' <summary>
    ''' A single ToolTip component serves any number of controls: each control gets its text through
    ''' SetToolTip, not through a property of its own.
    ''' </summary>
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' Controls that use an ImageList refer to its images by index or key. Reordering or removing
    ''' images shifts what an existing index points at.
    ''' </summary>
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    ''' <summary>
    ''' A MainMenu appears only after it is assigned to the form's Menu property. A MenuItem field
    ''' shows only once it sits in some MenuItems collection.
    ''' </summary>
    Friend WithEvents MainMenu As System.Windows.Forms.MainMenu
    ''' <summary>
    ''' Because this field is declared WithEvents, every Handles WebVerCheck.&lt;event&gt; clause in
    ''' this class is bound through it. Assigning a different instance moves those handlers to the
    ''' new object, and setting it to Nothing leaves them unattached. It is Private, so unlike the
    ''' Friend controls it cannot be reached from elsewhere in the assembly.
    ''' </summary>
    Private WithEvents WebVerCheck As New DevPower.Net.WebVersionCheck
    ''' <summary>
    ''' Declaring a TabPage field does not place the page anywhere. It is Nothing until created, and
    ''' hidden until it is added to a TabControl.
    ''' </summary>
    Friend WithEvents tbBookmarks As System.Windows.Forms.TabPage
    Friend WithEvents tbMusic As System.Windows.Forms.TabPage
    Friend WithEvents tbPictures As System.Windows.Forms.TabPage
    Friend WithEvents tbVideo As System.Windows.Forms.TabPage
    ''' <summary>
    ''' A DataSet keeps its tables in its Tables collection. A DataTable can belong to only one
    ''' DataSet at a time, and adding it to a second one throws an ArgumentException.
    ''' </summary>
    Friend WithEvents DSConfig As System.Data.DataSet
    Friend WithEvents DTApps As System.Data.DataTable
    ''' <summary>
    ''' A DataColumn likewise belongs to only one DataTable. Its DataType is String unless set
    ''' otherwise, so a column meant to hold numbers needs its type set before rows are added.
    ''' </summary>
    Friend WithEvents AppsName As System.Data.DataColumn
    Friend WithEvents AppsPath As System.Data.DataColumn
    Friend WithEvents DTBookmarks As System.Data.DataTable
    Friend WithEvents BookmarksName As System.Data.DataColumn
    Friend WithEvents BookmarksPath As System.Data.DataColumn
    Friend WithEvents DTMusic As System.Data.DataTable
    Friend WithEvents MusicName As System.Data.DataColumn
    Friend WithEvents MusicURL As System.Data.DataColumn
    ''' <summary>
    ''' With the default String type, any size typed into this column is stored as text, and code
    ''' that does arithmetic with it has to convert it first.
    ''' </summary>
    Friend WithEvents MusicCacheSize As System.Data.DataColumn
    Friend WithEvents DTPictures As System.Data.DataTable
    Friend WithEvents PicturesName As System.Data.DataColumn
    Friend WithEvents PicturesURL As System.Data.DataColumn
    Friend WithEvents PicturesCacheSize As System.Data.DataColumn
    Friend WithEvents DTVideo As System.Data.DataTable
    Friend WithEvents VideosName As System.Data.DataColumn
    Friend WithEvents VideosURL As System.Data.DataColumn
    Friend WithEvents VideosCacheSize As System.Data.DataColumn
    ''' <summary>
    ''' A legacy DataGrid shows data through DataSource and DataMember. Edits made in its cells are
    ''' written back to the rows of the bound DataTable, not kept in the grid.
    ''' </summary>
    Friend WithEvents GridMusic As System.Windows.Forms.DataGrid
    Friend WithEvents GridPictures As System.Windows.Forms.DataGrid
    Friend WithEvents GridVideos As System.Windows.Forms.DataGrid
    Friend WithEvents Label1 As System.Windows.Forms.Label
    ''' <summary>
    ''' Items, CheckedItems and CheckedIndices are separate views of a CheckedListBox. Changing
    ''' Items can change which indices count as checked.
    ''' </summary>
    Friend WithEvents clbMap As System.Windows.Forms.CheckedListBox
    ''' <summary>
    ''' TextBox.Text is always a String. Any address or number read from these boxes needs parsing
    ''' or validation before it is used as anything else.
    ''' </summary>
    Friend WithEvents txtaddress As System.Windows.Forms.TextBox
    Friend WithEvents txtSubnet As System.Windows.Forms.TextBox
    Friend WithEvents txtGateway As System.Windows.Forms.TextBox
    Friend WithEvents txtnameserver As System.Windows.Forms.TextBox
    Friend WithEvents txtsnapstreamuser As System.Windows.Forms.TextBox
    Friend WithEvents txtsnapstreamserver As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtxnsbuffer As System.Windows.Forms.TextBox
    Friend WithEvents txtIMDB As System.Windows.Forms.TextBox
    Friend WithEvents txtbookmarks As System.Windows.Forms.TextBox
    Friend WithEvents txtthumbnails As System.Windows.Forms.TextBox
    Friend WithEvents txtplaylists As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    ''' <summary>
    ''' SelectedIndex is -1 when nothing is chosen. Code that indexes Items with it must handle that
    ''' case.
    ''' </summary>
    Friend WithEvents cmbAutoLaunchCDDA As System.Windows.Forms.ComboBox
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents cmbAutoLaunchDVD As System.Windows.Forms.ComboBox
    Friend WithEvents txtPicturesPath As System.Windows.Forms.TextBox
    Friend WithEvents txtMusicPath As System.Windows.Forms.TextBox
    Friend WithEvents txtVideoPath As System.Windows.Forms.TextBox
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents imgs As System.Windows.Forms.ImageList
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Music As System.Windows.Forms.DataGrid
    Friend WithEvents cmbAutoLaunchXbox As System.Windows.Forms.ComboBox
    Friend WithEvents GridBookmarks As System.Windows.Forms.DataGrid
    ''' <summary>
    ''' A DataGridTextBoxColumn affects the grid only after it is added to a DataGridTableStyle's
    ''' GridColumnStyles. Its MappingName must equal a column name, and the style's MappingName must
    ''' equal the bound table's name; otherwise the grid falls back to default columns.
    ''' </summary>
    Friend WithEvents Column1 As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents mnuUpdate As System.Windows.Forms.MenuItem
    Friend WithEvents ckIP As System.Windows.Forms.CheckBox
    Friend WithEvents DataGridTextBoxColumn1 As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents DataGridTextBoxColumn2 As System.Windows.Forms.DataGridTextBoxColumn
    ''' <summary>
    ''' A ToolBar raises one ButtonClick event for all its buttons. The handler tells them apart by
    ''' comparing e.Button with these ToolBarButton fields, so a button that is renamed or replaced
    ''' must also be updated in that comparison.
    ''' </summary>
    Friend WithEvents btnRemoteExit As System.Windows.Forms.ToolBarButton
    Friend WithEvents mnuOpen As System.Windows.Forms.MenuItem
    Friend WithEvents mnuClose As System.Windows.Forms.MenuItem
    Friend WithEvents mnuNew As System.Windows.Forms.MenuItem
    Friend WithEvents btnRemoteDelete As System.Windows.Forms.ToolBarButton
    Friend WithEvents mnuSaveFile As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSaveInfo As System.Windows.Forms.MenuItem
    Friend WithEvents mnuLoadInfo As System.Windows.Forms.MenuItem
    Friend WithEvents btnRemoteRename As System.Windows.Forms.ToolBarButton
    Friend WithEvents mnuLinks As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem6 As System.Windows.Forms.MenuItem
    Friend WithEvents lnkxbmp As System.Windows.Forms.MenuItem
    Friend WithEvents btnRemoteMkDir As System.Windows.Forms.ToolBarButton
    Friend WithEvents lnkallxboxskins As System.Windows.Forms.MenuItem
    Friend WithEvents lnkxboxscene As System.Windows.Forms.MenuItem
    Friend WithEvents mnuhelp As System.Windows.Forms.MenuItem
    Friend WithEvents btnRemoteParent As System.Windows.Forms.ToolBarButton
    Friend WithEvents mnuabout As System.Windows.Forms.MenuItem
    Friend WithEvents DataApps As System.Windows.Forms.DataGrid
    Friend WithEvents tbOther As System.Windows.Forms.TabPage
    Friend WithEvents btnRemoteDisconnect As System.Windows.Forms.ToolBarButton
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents btnRemoteConnect As System.Windows.Forms.ToolBarButton
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtprecache As System.Windows.Forms.TextBox
    Friend WithEvents txtshutdowntime As System.Windows.Forms.TextBox
    Friend WithEvents ToolBarButton6 As System.Windows.Forms.ToolBarButton
    Friend WithEvents txtsensitivity As System.Windows.Forms.TextBox
    Friend WithEvents txtscreensaver As System.Windows.Forms.TextBox
    Friend WithEvents txtdashboard As System.Windows.Forms.TextBox
    Friend WithEvents ToolBarButton3 As System.Windows.Forms.ToolBarButton
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtscrollysuffix As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Buttons take their pictures from the ToolBar's ImageList through each button's ImageIndex.
    ''' The list must be assigned before the indexes mean anything.
    ''' </summary>
    Friend WithEvents tbRemote As System.Windows.Forms.ToolBar
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents txtshoutcasttimeout As System.Windows.Forms.TextBox
    Friend WithEvents GroupExplorer As System.Windows.Forms.GroupBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents txthome As System.Windows.Forms.TextBox
    ''' <summary>
    ''' ColumnHeader objects show only when the ListView's View is Details. In the other views, only
    ''' each item's first text and image are displayed.
    ''' </summary>
    Friend WithEvents lvRemote As System.Windows.Forms.ListView
    Friend WithEvents Label33 As System.Windows.Forms.Label
    ''' <summary>
    ''' As with clbMap, Items and the checked views of this list are separate. Code that reads them
    ''' must use CheckedItems or GetItemChecked, not Items alone.
    ''' </summary>
    Friend WithEvents chlbMusic As System.Windows.Forms.CheckedListBox
    Friend WithEvents chlbvideos As System.Windows.Forms.CheckedListBox
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents btnSaveCut As System.Windows.Forms.Button
    Friend WithEvents txtmapcut As System.Windows.Forms.TextBox
    Friend WithEvents colRemoteName As System.Windows.Forms.ColumnHeader
    Friend WithEvents clbMapcut As System.Windows.Forms.CheckedListBox
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents btnRemoteSep3 As System.Windows.Forms.ToolBarButton
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents txtrecordingpath As System.Windows.Forms.TextBox
    Friend WithEvents btnRemoteSep2 As System.Windows.Forms.ToolBarButton
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents cklang As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' With the DropDown style, Text can hold a value the user typed that is not in Items, while
    ''' SelectedItem is then Nothing. Code reading the choice should decide which of the two it
    ''' trusts.
    ''' </summary>
    Friend WithEvents cmblanguage As System.Windows.Forms.ComboBox
    Friend WithEvents btnRemoteSep1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents cmbusettfuifont As System.Windows.Forms.ComboBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents txtsubtitleencoding As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    ''' <summary>
    ''' StatusBarPanel text is visible only while the owning StatusBar has ShowPanels set to True.
    ''' Otherwise the bar shows just its own Text.
    ''' </summary>
    Friend WithEvents net_connection As System.Windows.Forms.StatusBarPanel
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Ftp_connection As System.Windows.Forms.StatusBarPanel
    Friend WithEvents general As System.Windows.Forms.StatusBarPanel
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents StatusBar2 As System.Windows.Forms.StatusBar
    Friend WithEvents cmnuDelete As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem7 As System.Windows.Forms.MenuItem
    Friend WithEvents chlbPictures As System.Windows.Forms.CheckedListBox
    Friend WithEvents cmnuNewFolder As System.Windows.Forms.MenuItem
    Friend WithEvents cmnuRename As System.Windows.Forms.MenuItem
    Friend WithEvents cmnuDisconnect As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents cmbScreen As System.Windows.Forms.ComboBox
    Friend WithEvents cmnuRecordingPath As System.Windows.Forms.MenuItem
    Friend WithEvents cmnuIMDB As System.Windows.Forms.MenuItem
    Friend WithEvents cmnuBookmarks As System.Windows.Forms.MenuItem
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents cmnuthumbs As System.Windows.Forms.MenuItem
    Friend WithEvents cmnuPlaylist As System.Windows.Forms.MenuItem
    Friend WithEvents cmnuHome As System.Windows.Forms.MenuItem
    Friend WithEvents Button4 As System.Windows.Forms.Button
    ''' <summary>
    ''' A ContextMenu opens on right-click only for controls whose ContextMenu property points at
    ''' it. SourceControl then tells a Popup or Click handler which control was clicked.
    ''' </summary>
    Friend WithEvents cmnuRemote As System.Windows.Forms.ContextMenu
    ''' <summary>
    ''' The same WithEvents rule applies to the FTP component. Replacing the instance in this field
    ''' rebinds every Handles Ftp1 handler to the new object.
    ''' </summary>
    Friend WithEvents Ftp1 As DevPower.Net.Ftp
    ''' <summary>
    ''' Items in a ListView refer to this list through ImageIndex or ImageKey. The list must be
    ''' assigned to SmallImageList or LargeImageList to match the view in use.
    ''' </summary>
    Friend WithEvents imlRemote As System.Windows.Forms.ImageList
    Friend WithEvents imlToolbar As System.Windows.Forms.ImageList
    Friend WithEvents tbApps As System.Windows.Forms.TabPage

#End Region

    '=== Declares ==================================
    ''' <summary>
    ''' An ArrayList holds its items as Object, so every read from this list and the remote list
    ''' needs a cast. A wrong cast fails at run time rather than at compile time.
    ''' </summary>
    Private m_aLocalList As ArrayList
    ''' <summary>
    ''' This list is declared without New, so it is Nothing until assigned. Calling Add or reading
    ''' Count before that throws a NullReferenceException.
    ''' </summary>
    Private m_aRemoteList As ArrayList
#Region "Config"
    'Configuration files
    Private m_XmlConfig As XmlConfig
    ''' <summary>
    ''' Like the directory fields, these paths are Nothing until something assigns them.
    ''' </summary>
    Private NetPath As String
    Private PathFix As String
#End Region

    ''' <summary>
    ''' This list is untyped in the same way as the local and remote lists, so reads from it need a
    ''' cast too.
    ''' </summary>
    Private arTheShares As ArrayList
    ''' <summary>
    ''' This string starts as Nothing. Len() returns 0 for Nothing, but calling .Length on it
    ''' throws.
    ''' </summary>
    Private CutPath As String
    ''' <summary>
    ''' An IContainer disposes every component added to it when the container itself is disposed.
    ''' Components created without being added to it are not covered by that.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

End Class
