' A dialog for picking, editing and saving FTP connection settings kept in an XmlConfig. The
' constructor fills the combo with each stored site's name attribute, selects an entry and loads
' connection details into the text boxes; later selection changes reload them through
' GetConnectionDetails. Every edit to server, port, user or password re-checks whether OK and Save
' may be used. Save either overwrites the site whose name matches the combo text or asks for a new
' name, then writes through SaveSite; OK can run Save first for "(New)" before closing.
Imports System.Xml
Imports System.Reflection
Imports System.IO

Public Class frmConnect

    Public Sub New(ByVal config As XmlConfig)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        m_Config = config

        Dim site As XmlElement
        For Each site In m_Config.GetFtpSites()
            cmbConnection.Items.Add(site.GetAttribute(SITENAME))
        Next

        ' A lone site is selected whatever LastConnection holds; otherwise IndexOf gives -1 when
        ' LastConnection is not listed, leaving nothing selected.
        If cmbConnection.Items.Count = 1 Then
            cmbConnection.SelectedIndex = 0
        Else
            cmbConnection.SelectedIndex = cmbConnection.Items.IndexOf(config.LastConnection)
        End If

        ' Runs after any load fired by the selection above, so the fields end up showing what
        ' ExtractFtpSite yields for LastConnection.
        GetConnectionDetails(config.LastConnection)
    End Sub

    Private Const SITENAME As String = "name"

    Private m_Config As XmlConfig

    Private Sub cmdSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Dim overwrite As Boolean = False

        Dim siteName As String = ""

        ' A name already saved is overwritten without prompting. The class name is needed because
        ' the local siteName hides the SITENAME constant (names ignore case).
        For Each site As XmlElement In m_Config.GetFtpSites()
            If site.GetAttribute(frmConnect.SITENAME) = cmbConnection.Text Then
                overwrite = True

                Exit For
            End If
        Next

        If overwrite Then
            siteName = cmbConnection.Text
        Else
            Dim ofrmPrompt As frmPrompt = New frmPrompt("Enter a name", "Enter a name to save this Ftp connection.", txtServer.Text)
            ' Cancelling the name prompt abandons the save; the prompt is disposed on both paths.
            If ofrmPrompt.ShowDialog(Me) <> DialogResult.OK Then
                ofrmPrompt.Dispose()
                Exit Sub
            End If
            siteName = ofrmPrompt.Value
            ofrmPrompt.Dispose()
        End If

        ' The port text parses here because Save is only enabled when it converts to a positive
        ' integer. Passive is always saved as False, the local folder as the executable's
        ' directory and the remote folder as "/".
        m_Config.SaveSite(siteName, txtServer.Text, txtUser.Text, txtPassword.Text, Convert.ToInt32(txtPort.Text), False, GetLocalDir(), "/")

        MessageBox.Show(siteName & " settings saved.", "Settings Saved", MessageBoxButtons.OK, MessageBoxIcon.Information)

        ' Only a newly named site is added to the list; an overwritten one is already there.
        If overwrite = False Then
            cmbConnection.Items.Add(siteName)
            cmbConnection.Text = siteName
        End If
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        ' Save's arguments go unused, so Nothing is passed. The dialog returns OK even if the user
        ' declines or cancels the save.
        If cmbConnection.Text = "(New)" AndAlso MessageBox.Show("Would you like to save this site?", "Save Settings", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            cmdSave_Click(Nothing, Nothing)
        End If
        DialogResult = DialogResult.OK
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        DialogResult = DialogResult.Cancel
    End Sub

    Private Function GetLocalDir() As String
        Return Path.GetDirectoryName(Assembly.GetExecutingAssembly.Location)
    End Function

    ''' <summary>
    ''' Starting values (port "21", remote "/", not passive, the executable's folder) go to
    ''' ExtractFtpSite; only server, user, password and port reach the form.
    ''' </summary>
    Private Sub GetConnectionDetails(ByVal name As String)
        Dim pass, remoteDir As String
        Dim local As String = GetLocalDir()
        Dim passive As Boolean = False
        Dim port As String = "21"
        remoteDir = "/"

        Dim server, user As String
        m_Config.ExtractFtpSite(name, server, user, pass, port, passive, local, remoteDir)
        txtServer.Text = server
        txtUser.Text = user
        txtPassword.Text = pass
        txtPort.Text = port
    End Sub

    Private Sub cmbConnection_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbConnection.SelectedIndexChanged
        GetConnectionDetails(cmbConnection.Text)
    End Sub

    Private Sub txtServer_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtServer.TextChanged
        SetOKEnabled()
    End Sub

    Private Sub txtPort_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPort.TextChanged
        SetOKEnabled()
    End Sub

    Private Sub txtUser_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtUser.TextChanged
        SetOKEnabled()
    End Sub

    Private Sub txtPassword_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPassword.TextChanged
        SetOKEnabled()
    End Sub

    Private Sub SetOKEnabled()
        Try
            ' And evaluates every operand, so Convert.ToInt32 runs even on an empty port; a port
            ' of "abc" or "" throws and lands in Catch, while "0" fails the > 0 test, and both
            ' disable OK.
            cmdOK.Enabled = txtServer.Text.Length > 0 And txtPort.Text.Length > 0 And Convert.ToInt32(txtPort.Text) > 0 And txtUser.Text.Length > 0 And txtPassword.Text.Length > 0
        Catch
            cmdOK.Enabled = False
        End Try

        cmdSave.Enabled = cmdOK.Enabled
    End Sub

End Class
