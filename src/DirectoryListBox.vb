Imports System.Windows.Forms.Design.FolderNameEditor

Public Class DirectoryListBox
    Inherits System.Windows.Forms.Design.FolderNameEditor

#Region "Members"

    Private mstrDirectoryPath As String
    Private mfb As New System.Windows.Forms.FolderBrowserDialog
    Public Description As String
    ''' <summary>
    ''' Kept for callers; FolderBrowserDialog has no root for every folder listed here (such as
    ''' NetworkNeighborhood), so the dialog does not use it, nor Style.
    ''' </summary>
    Public StartLocation As FolderBrowserFolder
    Public Style As FolderBrowserStyles

#End Region


#Region "Enums"

    Public Enum FolderBrowserFolder As Integer
        Desktop = 0
        Favorites = 6
        MyComputer = 17
        MyDocuments = 5
        MyPictures = 39
        NetAndDialUpConnections = 49
        NetworkNeighborhood = 18
        Printers = 4
        Recent = 8
        SendTo = 9
        StartMenu = 11
        Templates = 21
    End Enum

    ''' <summary>
    ''' Each value is a single bit, so styles can be combined with Or.
    ''' </summary>
    Public Enum FolderBrowserStyles As Integer
        BrowseForComputer = 4096
        BrowseForEverything = 16384
        BrowseForPrinter = 8192
        RestrictToDomain = 2
        RestrictToFilesystem = 1
        RestrictToSubfolders = 8
        ShowTextBox = 16
    End Enum

#End Region


#Region "Properties"

    Public ReadOnly Property DirectoryPath() As String
        Get
            Return mstrDirectoryPath
        End Get
    End Property

#End Region


#Region "Methods"

    ''' <summary>
    ''' Shows the dialog.
    ''' </summary>
    Public Overloads Function ShowDialog() As System.Windows.Forms.DialogResult
        ' Settings are copied just before showing, so changes to the public fields between calls
        ' take effect on the shared browser.
        Me.InitializeDialog(mfb)

        Dim ret As DialogResult = mfb.ShowDialog()
        ' This is read after every close, cancelled or not, so callers should check the returned
        ' result before trusting DirectoryPath.
        mstrDirectoryPath = mfb.SelectedPath
        Return ret

    End Function

    ''' <summary>
    ''' Initializes the dialog.
    ''' </summary>
    ''' <param name="fb">The FB.</param>
    Protected Overloads Sub InitializeDialog(ByVal fb As System.Windows.Forms.FolderBrowserDialog)
        fb.Description = Me.Description
    End Sub

#End Region

End Class
