Imports System.IO
Imports System.Xml

''' <summary>
''' Keeps the program's settings and saved FTP sites in one XmlDocument that lives in memory. Every
''' setter changes only the in-memory document, so nothing reaches the disk until Save is called.
''' </summary>
Public Class XmlConfig

  Private Const XmlConfigElemRoot As String = "ftpConfig"
  Private Const XmlConfigAttrLastConnection As String = "lastConnection"
  Private Const XmlConfigAttrWindowLeft As String = "windowLeft"
  Private Const XmlConfigAttrWindowTop As String = "windowTop"
  Private Const XmlConfigAttrWindowWidth As String = "windowWidth"
  Private Const XmlConfigAttrWindowHeight As String = "windowHeight"
  Private Const XmlConfigAttrWindowState As String = "windowState"
  Private Const XmlConfigAttrWarnTransfer As String = "warnTransfer"

  Private Const XmlConfigElemFtpSite As String = "ftpSite"
  Private Const XmlConfigAttrName As String = "name"
  Private Const XmlConfigAttrServer As String = "server"
  Private Const XmlConfigAttrUser As String = "user"
  Private Const XmlConfigAttrPassword As String = "password"
  Private Const XmlConfigAttrPort As String = "port"
  Private Const XmlConfigAttrPassive As String = "passive"
  Private Const XmlConfigAttrLocalDir As String = "lcd"
  Private Const XmlConfigAttrRemoteDir As String = "cd"
  Private Const XmlConfigAttrLastUsed As String = "lastUsed"

  Private Const ConfigFileName As String = "ftpinfo.xml"
  Private Const ConfigStyleSheet As String = "ftpinfo.xsl"

  Private m_XmlConfig As XmlDocument

  Public Sub New()
    m_XmlConfig = New XmlDocument()

    ' The name has no folder, so the file is looked up relative to the current working directory.
    ' A file that fails to load is deleted, and the constructor then carries on as if no file had
    ' existed.
    If File.Exists(ConfigFileName) Then
      Try
        m_XmlConfig.Load(ConfigFileName)
      Catch
        File.Delete(ConfigFileName)
      End Try
    End If
    ' When nothing was loaded, a new document is built: an xml declaration, a link to the
    ' stylesheet, and an empty root element. The other members all rely on DocumentElement being
    ' present.
    If m_XmlConfig.InnerXml.Length = 0 Then
      m_XmlConfig.AppendChild(m_XmlConfig.CreateProcessingInstruction("xml", "version=""1.0"""))
      m_XmlConfig.AppendChild(m_XmlConfig.CreateProcessingInstruction("xml-stylesheet", "type=""text/xsl"" href=""" + ConfigStyleSheet + """"))
      Dim root As XmlElement = m_XmlConfig.CreateElement(XmlConfigElemRoot)
      m_XmlConfig.AppendChild(root)
    End If
  End Sub

  Public Sub LoadWindowState(ByVal form As Form)
    Dim root As XmlElement = m_XmlConfig.DocumentElement
    ' The left position acts as the marker for saved bounds. Without it the form keeps its own
    ' start position. The top, width and height are read as well, since SaveWindowState always
    ' writes all four together.
    If Not root.HasAttribute(XmlConfigAttrWindowLeft) Then Exit Sub
    ' Manual start position is needed so the form uses the Bounds set below instead of its default
    ' placement.
    form.StartPosition = FormStartPosition.Manual
    form.Bounds = New Rectangle(Convert.ToInt32(root.GetAttribute(XmlConfigAttrWindowLeft)), Convert.ToInt32(root.GetAttribute(XmlConfigAttrWindowTop)), Convert.ToInt32(root.GetAttribute(XmlConfigAttrWindowWidth)), Convert.ToInt32(root.GetAttribute(XmlConfigAttrWindowHeight)))
    If root.HasAttribute(XmlConfigAttrWindowState) Then
      ' This parses the enum name that SaveWindowState wrote, for example "Maximized" gives
      ' FormWindowState.Maximized.
      form.WindowState = CType([Enum].Parse(GetType(FormWindowState), root.GetAttribute(XmlConfigAttrWindowState)), FormWindowState)
    End If
  End Sub

  Public Sub SaveWindowState(ByVal form As Form, ByVal includeState As Boolean)
    Dim root As XmlElement = m_XmlConfig.DocumentElement
    ' A maximized or minimized form keeps its normal place and size in RestoreBounds.
    Dim bounds As Rectangle = form.Bounds
    If form.WindowState <> FormWindowState.Normal Then bounds = form.RestoreBounds
    root.SetAttribute(XmlConfigAttrWindowLeft, bounds.Left.ToString)
    root.SetAttribute(XmlConfigAttrWindowTop, bounds.Top.ToString)
    root.SetAttribute(XmlConfigAttrWindowWidth, bounds.Width.ToString)
    root.SetAttribute(XmlConfigAttrWindowHeight, bounds.Height.ToString)
    ' When includeState is False, any windowState written earlier stays as it was.
    If includeState Then root.SetAttribute(XmlConfigAttrWindowState, form.WindowState.ToString)
  End Sub

  Public Function GetFtpSites() As XmlNodeList
    ' The path matches only ftpSite elements that are direct children of the root.
    Return m_XmlConfig.SelectNodes("/" & XmlConfigElemRoot & "/" & XmlConfigElemFtpSite)
  End Function

  ' The site is found by comparing names, so a name holding a quote needs no escaping.
  Private Function FindSite(ByVal name As String) As XmlElement
    For Each site As XmlElement In GetFtpSites()
      If site.GetAttribute(XmlConfigAttrName) = name Then Return site
    Next
    Return Nothing
  End Function

  ''' <summary>
  ''' If no site has this name, every ByRef argument is left with the value the caller passed in.
  ''' </summary>
  Public Sub ExtractFtpSite(ByVal siteName As String, ByRef server As String, ByRef user As String, ByRef password As String, ByRef port As String, ByRef passive As Boolean, ByRef localDir As String, ByRef remoteDir As String)
    Dim site As XmlElement = FindSite(siteName)
    If (site IsNot Nothing) Then
      server = site.GetAttribute(XmlConfigAttrServer)
      user = site.GetAttribute(XmlConfigAttrUser)
      password = site.GetAttribute(XmlConfigAttrPassword)
      port = site.GetAttribute(XmlConfigAttrPort)
      ' This reads the "True" or "False" text that SaveSite writes through Boolean.ToString.
      passive = Convert.ToBoolean(site.GetAttribute(XmlConfigAttrPassive))
      localDir = site.GetAttribute(XmlConfigAttrLocalDir)
      remoteDir = site.GetAttribute(XmlConfigAttrRemoteDir)
    End If
  End Sub

  Public Property LastConnection() As String
    Get
      Dim sLastConnection As String
      Try
        ' When the attribute is missing, SelectSingleNode returns Nothing and reading InnerText
        ' throws. The Catch turns that into an empty string.
        sLastConnection = m_XmlConfig.SelectSingleNode("/" & XmlConfigElemRoot & "/@" & XmlConfigAttrLastConnection).InnerText
      Catch
        sLastConnection = ""
      End Try
      Return sLastConnection
    End Get
    Set(ByVal value As String)
      ' The name is stored even if no site matches it. Only a matching site gets its lastUsed
      ' stamp.
      m_XmlConfig.DocumentElement.SetAttribute(XmlConfigAttrLastConnection, value)
      Dim site As XmlElement = FindSite(value)
      ' The stamp has the form date, then "T", then a 24-hour time, such as yyyy-MM-ddTHH:mm:ss.
      If site IsNot Nothing Then site.SetAttribute(XmlConfigAttrLastUsed, DateTime.Now.ToString("yyyy-MM-dd") + "T" + DateTime.Now.ToString("HH:mm:ss"))
    End Set
  End Property

  Public Property WarnTransfer() As Boolean
    Get
      Dim sWarnTransfer As String
      Try
        sWarnTransfer = m_XmlConfig.SelectSingleNode("/" & XmlConfigElemRoot & "/@" & XmlConfigAttrWarnTransfer).InnerText
      Catch
        ' A missing attribute makes the warning default to on.
        sWarnTransfer = "True"
      End Try
      Return Convert.ToBoolean(sWarnTransfer)
    End Get
    Set(ByVal value As Boolean)
      m_XmlConfig.DocumentElement.SetAttribute(XmlConfigAttrWarnTransfer, value.ToString)
    End Set
  End Property

  Public Sub SaveSite(ByVal name As String, ByVal hostName As String, ByVal user As String, ByVal password As String, ByVal port As Integer, ByVal passive As Boolean, ByVal localDir As String, ByVal remoteDir As String)
    Dim nodeNew As Boolean = False
    ' A site with the same name is updated in place, so it keeps its position among the sites.
    Dim site As XmlElement = FindSite(name)
    If site Is Nothing Then
      site = m_XmlConfig.CreateElement(XmlConfigElemFtpSite)
      nodeNew = True
    End If
    site.SetAttribute(XmlConfigAttrName, name)
    site.SetAttribute(XmlConfigAttrServer, hostName)
    site.SetAttribute(XmlConfigAttrUser, user)
    site.SetAttribute(XmlConfigAttrPassword, password)
    site.SetAttribute(XmlConfigAttrPort, port.ToString)
    site.SetAttribute(XmlConfigAttrPassive, passive.ToString)
    site.SetAttribute(XmlConfigAttrLocalDir, localDir)
    site.SetAttribute(XmlConfigAttrRemoteDir, remoteDir)
    ' A new element is appended only after all its attributes are set, and it becomes the last
    ' ftpSite under the root.
    If nodeNew Then m_XmlConfig.DocumentElement.AppendChild(site)
  End Sub

  Public Sub Save()
    ' This writes the whole document, including the declaration and the stylesheet link, over the
    ' file in the working directory.
    m_XmlConfig.Save(ConfigFileName)
  End Sub

End Class
