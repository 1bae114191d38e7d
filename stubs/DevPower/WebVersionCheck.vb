' Stand-in for the DevPower web version check component, an outside product that can't be had
' here. It keeps only the members that Form1 calls. The version file it reads is plain XML:
'   <version number="1.2.0.0">
'     <download>http://host/file.zip</download>
'     <abstract>What the new version brings</abstract>
'     <custom>Any further text</custom>
'   </version>
Imports System.Net
Imports System.Xml

Public Class WebVersionCheck

    Public Event ExceptionOccurredEvent(ByVal e As Exception)
    Public Event UpdateAvailableEvent(ByVal newVersion As String, ByVal downloadURL As String, ByVal abstractText As String, ByVal customText As String)
    Public Event UpdateUnavailableEvent()

    ''' <summary>
    ''' Downloads the version file at url and compares its version with currentVersion: newer
    ''' raises UpdateAvailableEvent, otherwise UpdateUnavailableEvent. A failed download or a bad
    ''' file raises ExceptionOccurredEvent.
    ''' </summary>
    Public Sub Check(ByVal url As String, ByVal currentVersion As String)
        Dim root As XmlElement
        Dim newer As Boolean
        Try
            Dim doc As New XmlDocument
            Using client As New WebClient
                doc.LoadXml(client.DownloadString(url))
            End Using
            root = doc.DocumentElement
            newer = New Version(root.GetAttribute("number")) > New Version(currentVersion)
        Catch ex As Exception
            RaiseEvent ExceptionOccurredEvent(ex)
            Return
        End Try
        If newer Then
            RaiseEvent UpdateAvailableEvent(root.GetAttribute("number"), Text(root, "download"), Text(root, "abstract"), Text(root, "custom"))
        Else
            RaiseEvent UpdateUnavailableEvent()
        End If
    End Sub

    Private Shared Function Text(ByVal root As XmlElement, ByVal name As String) As String
        Dim node As XmlNode = root.SelectSingleNode(name)
        Return If(node Is Nothing, "", node.InnerText)
    End Function

End Class
