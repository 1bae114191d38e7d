' Stand-in for the DevPower FTP component, an outside product that can't be had here. It keeps only
' the members that Form1 calls and hands the FTP work on to the FluentFTP package. It is not the
' paid component: IsFullVersion is always False.
Imports System.ComponentModel
Imports System.Drawing
Imports System.IO
Imports System.Net.Sockets
Imports FluentFTP
Imports FluentFTP.Exceptions

Public Class Ftp
    Inherits Component

    Public Enum ConnectionStatus
        LoggedOn
        LoggedOff
        ConnectionDropped
    End Enum

    Public Enum ListItemType
        File
        Directory
        Link
    End Enum

    Public Enum ListSortOrder
        Ascending
    End Enum

    Public Class ConnectionStateEventArgs
        Inherits EventArgs
        Public ReadOnly State As ConnectionStatus
        Public Sub New(ByVal state As ConnectionStatus)
            Me.State = state
        End Sub
    End Class

    Public Class DirectoryChangedEventArgs
        Inherits EventArgs
        Public ReadOnly Path As String
        Public Sub New(ByVal path As String)
            Me.Path = path
        End Sub
    End Class

    ''' <summary>
    ''' One entry of a remote folder listing.
    ''' </summary>
    Public Class ListItem
        Public Name As String
        Public ItemType As ListItemType
        Public Size As Long
        Public Description As String
        Public DateTime As DateTime

        ''' <summary>
        ''' The entry's icon: a blank placeholder, large (32x32) or small (16x16).
        ''' </summary>
        Public Function GetIcon(ByVal large As Boolean) As Image
            Dim side As Integer = If(large, 32, 16)
            Return New Bitmap(side, side)
        End Function
    End Class

    Public Event ConnectionState(ByVal sender As Object, ByVal e As ConnectionStateEventArgs)
    Public Event RemoteDirectoryChanged(ByVal sender As Object, ByVal e As DirectoryChangedEventArgs)

    Private m_Client As FtpClient
    Private m_User As String
    Private m_Password As String
    Private m_Port As Integer

    Public Sub New(ByVal container As IContainer)
        container.Add(Me)
    End Sub

    Public Property Passive As Boolean
    Public Property Server As String = ""
    Public Property InternalMessages As Boolean = True
    ''' <summary>The local folder.</summary>
    Public Property LCD As String = Directory.GetCurrentDirectory()
    Public Property ConnectTimeOutMS As Integer = 15000

    ''' <summary>
    ''' The component's licence state. This stand-in is not the paid component.
    ''' </summary>
    Public ReadOnly Property IsFullVersion As Boolean
        Get
            Return False
        End Get
    End Property

    ''' <summary>
    ''' Logged on. A connection that the server dropped is noticed at the next operation.
    ''' </summary>
    Public ReadOnly Property IsConnected As Boolean
        Get
            Return m_Client IsNot Nothing
        End Get
    End Property

    ''' <summary>
    ''' Read: the remote folder, ending with "/". Set: changes to that folder ("..": the parent).
    ''' </summary>
    Public Property CD As String
        Get
            If Not IsConnected Then Return ""
            Dim dir As String = m_Client.GetWorkingDirectory()
            If Not dir.EndsWith("/") Then dir &= "/"
            Return dir
        End Get
        Set(ByVal value As String)
            Run(Sub() m_Client.SetWorkingDirectory(value), True)
            If IsConnected Then RaiseEvent RemoteDirectoryChanged(Me, New DirectoryChangedEventArgs(CD))
        End Set
    End Property

    ''' <summary>
    ''' Logs on, raises RemoteDirectoryChanged with the remote folder, then LoggedOn.
    ''' </summary>
    Public Sub Connect(ByVal server As String, ByVal user As String, ByVal password As String, ByVal port As Integer, ByVal passive As Boolean)
        Me.Server = server
        Me.Passive = passive
        m_User = user
        m_Password = password
        m_Port = port
        Dim client As New FtpClient(server, user, password, port)
        client.Config.SanitizeTraversal = False
        client.Config.ConnectTimeout = ConnectTimeOutMS
        client.Config.DataConnectionType = If(passive, FtpDataConnectionType.PASV, FtpDataConnectionType.PORT)
        client.Connect()
        m_Client = client
        RaiseEvent RemoteDirectoryChanged(Me, New DirectoryChangedEventArgs(CD))
        RaiseEvent ConnectionState(Me, New ConnectionStateEventArgs(ConnectionStatus.LoggedOn))
    End Sub

    ''' <summary>
    ''' Logs on again with the last server, user, password and port.
    ''' </summary>
    Public Sub Reconnect()
        Connect(Server, m_User, m_Password, m_Port, Passive)
    End Sub

    Public Sub Disconnect()
        If m_Client Is Nothing Then Return
        Try
            m_Client.Disconnect()
        Catch
        End Try
        m_Client.Dispose()
        m_Client = Nothing
        RaiseEvent ConnectionState(Me, New ConnectionStateEventArgs(ConnectionStatus.LoggedOff))
    End Sub

    ''' <summary>
    ''' The remote folder's entries, as an ArrayList of ListItem.
    ''' </summary>
    Public Function List() As ArrayList
        Dim items As New ArrayList
        Dim listing As FtpListItem() = Nothing
        Run(Sub() listing = m_Client.GetListing(), True)
        If listing Is Nothing Then Return items
        For Each entry As FtpListItem In listing
            Dim item As New ListItem
            item.Name = entry.Name
            item.ItemType = CType(entry.Type, ListItemType)
            item.Size = entry.Size
            item.Description = item.ItemType.ToString()
            item.DateTime = entry.Modified
            items.Add(item)
        Next
        Return items
    End Function

    ''' <summary>
    ''' Folders first, then files, each by name (the one order callers ask for).
    ''' </summary>
    Public Function SortList(ByVal list As ArrayList, ByVal order As ListSortOrder) As ArrayList
        Dim sorted As New List(Of ListItem)(list.Cast(Of ListItem)())
        sorted.Sort(Function(a, b)
                        Dim folderA As Boolean = a.ItemType <> ListItemType.File, folderB As Boolean = b.ItemType <> ListItemType.File
                        If folderA <> folderB Then Return If(folderA, -1, 1)
                        Return String.Compare(a.Name, b.Name, StringComparison.OrdinalIgnoreCase)
                    End Function)
        Return New ArrayList(sorted)
    End Function

    Public Sub MkDir(ByVal name As String)
        Run(Sub() m_Client.CreateDirectory(name))
    End Sub

    ''' <summary>
    ''' Removes an empty remote folder.
    ''' </summary>
    Public Sub RmDir(ByVal name As String)
        Run(Sub()
                Dim reply As FtpReply = m_Client.Execute("RMD " & name)
                If Not reply.Success Then Throw New FtpCommandException(reply)
            End Sub)
    End Sub

    Public Sub Delete(ByVal name As String)
        Run(Sub() m_Client.DeleteFile(name))
    End Sub

    Public Sub Rename(ByVal oldName As String, ByVal newName As String)
        Run(Sub() m_Client.Rename(oldName, newName))
    End Sub

    ''' <summary>
    ''' Runs one operation on the server. When the connection is gone under it, ConnectionDropped
    ''' is raised; once the handler has reconnected, the operation runs again on the new
    ''' connection; when it is not, a quiet operation (a listing, a folder change) does nothing and
    ''' any other fails with the error.
    ''' </summary>
    Private Sub Run(ByVal operation As Action, Optional ByVal quiet As Boolean = False)
        If m_Client Is Nothing Then Throw New InvalidOperationException("Not connected.")
        Try
            operation()
        Catch ex As Exception When TypeOf ex Is IOException OrElse TypeOf ex Is SocketException OrElse TypeOf ex Is TimeoutException OrElse Not m_Client.IsConnected
            m_Client.Dispose()
            m_Client = Nothing
            RaiseEvent ConnectionState(Me, New ConnectionStateEventArgs(ConnectionStatus.ConnectionDropped))
            If IsConnected Then
                operation()
            ElseIf Not quiet Then
                Throw
            End If
        End Try
    End Sub

End Class
