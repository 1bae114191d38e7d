Partial Public Class frmConnect
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents lblServer As System.Windows.Forms.Label
    Friend WithEvents lblUser As System.Windows.Forms.Label
    Friend WithEvents lblPassword As System.Windows.Forms.Label
    Public WithEvents txtServer As System.Windows.Forms.TextBox
    Public WithEvents txtPort As System.Windows.Forms.TextBox
    Public WithEvents txtUser As System.Windows.Forms.TextBox
    Friend WithEvents lblNote As System.Windows.Forms.Label
    Public WithEvents txtPassword As System.Windows.Forms.TextBox
    Public WithEvents cmbConnection As System.Windows.Forms.ComboBox
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents lblConnection As System.Windows.Forms.Label
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmConnect))
        Me.cmdSave = New System.Windows.Forms.Button
        Me.cmbConnection = New System.Windows.Forms.ComboBox
        Me.lblConnection = New System.Windows.Forms.Label
        Me.cmdOK = New System.Windows.Forms.Button
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.lblNote = New System.Windows.Forms.Label
        Me.txtPort = New System.Windows.Forms.TextBox
        Me.lblPassword = New System.Windows.Forms.Label
        Me.txtPassword = New System.Windows.Forms.TextBox
        Me.lblUser = New System.Windows.Forms.Label
        Me.txtUser = New System.Windows.Forms.TextBox
        Me.txtServer = New System.Windows.Forms.TextBox
        Me.lblServer = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'cmdSave
        '
        Me.cmdSave.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdSave.Location = New System.Drawing.Point(300, 28)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(64, 20)
        Me.cmdSave.TabIndex = 22
        Me.cmdSave.Text = "Sav&e"
        '
        'cmbConnection
        '
        Me.cmbConnection.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.cmbConnection.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbConnection.DropDownWidth = 184
        Me.cmbConnection.Items.AddRange(New Object() {"(New)"})
        Me.cmbConnection.Location = New System.Drawing.Point(108, 28)
        Me.cmbConnection.Name = "cmbConnection"
        Me.cmbConnection.Size = New System.Drawing.Size(184, 24)
        Me.cmbConnection.TabIndex = 20
        '
        'lblConnection
        '
        Me.lblConnection.Location = New System.Drawing.Point(20, 28)
        Me.lblConnection.Name = "lblConnection"
        Me.lblConnection.Size = New System.Drawing.Size(72, 16)
        Me.lblConnection.TabIndex = 19
        Me.lblConnection.Text = "&Connection:"
        Me.lblConnection.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmdOK
        '
        Me.cmdOK.Anchor = (System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right)
        Me.cmdOK.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdOK.Location = New System.Drawing.Point(104, 152)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.TabIndex = 38
        Me.cmdOK.Text = "OK"
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = (System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right)
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdCancel.Location = New System.Drawing.Point(192, 152)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.TabIndex = 39
        Me.cmdCancel.Text = "Cancel"
        '
        'lblNote
        '
        Me.lblNote.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNote.Location = New System.Drawing.Point(4, 4)
        Me.lblNote.Name = "lblNote"
        Me.lblNote.Size = New System.Drawing.Size(360, 16)
        Me.lblNote.TabIndex = 28
        Me.lblNote.Text = "Please enter a server, port, userid and password to connect with:"
        Me.lblNote.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtPort
        '
        Me.txtPort.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtPort.Location = New System.Drawing.Point(260, 60)
        Me.txtPort.MaxLength = 5
        Me.txtPort.Name = "txtPort"
        Me.txtPort.Size = New System.Drawing.Size(32, 20)
        Me.txtPort.TabIndex = 25
        Me.txtPort.Text = "21"
        '
        'lblPassword
        '
        Me.lblPassword.Location = New System.Drawing.Point(36, 124)
        Me.lblPassword.Name = "lblPassword"
        Me.lblPassword.Size = New System.Drawing.Size(56, 16)
        Me.lblPassword.TabIndex = 30
        Me.lblPassword.Text = "&Password:"
        Me.lblPassword.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtPassword
        '
        Me.txtPassword.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtPassword.Location = New System.Drawing.Point(108, 124)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPassword.Size = New System.Drawing.Size(184, 20)
        Me.txtPassword.TabIndex = 31
        Me.txtPassword.Text = "xbox"
        '
        'lblUser
        '
        Me.lblUser.Location = New System.Drawing.Point(44, 92)
        Me.lblUser.Name = "lblUser"
        Me.lblUser.Size = New System.Drawing.Size(48, 16)
        Me.lblUser.TabIndex = 27
        Me.lblUser.Text = "&User:"
        Me.lblUser.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtUser
        '
        Me.txtUser.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtUser.Location = New System.Drawing.Point(108, 92)
        Me.txtUser.Name = "txtUser"
        Me.txtUser.Size = New System.Drawing.Size(184, 20)
        Me.txtUser.TabIndex = 29
        Me.txtUser.Text = "xbox"
        '
        'txtServer
        '
        Me.txtServer.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtServer.Location = New System.Drawing.Point(108, 60)
        Me.txtServer.Name = "txtServer"
        Me.txtServer.Size = New System.Drawing.Size(144, 20)
        Me.txtServer.TabIndex = 24
        Me.txtServer.Text = "192.168.1.0"
        '
        'lblServer
        '
        Me.lblServer.Location = New System.Drawing.Point(36, 60)
        Me.lblServer.Name = "lblServer"
        Me.lblServer.Size = New System.Drawing.Size(56, 16)
        Me.lblServer.TabIndex = 23
        Me.lblServer.Text = "&Server:"
        Me.lblServer.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'frmConnect
        '
        Me.AcceptButton = Me.cmdOK
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(368, 178)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.cmdSave, Me.cmbConnection, Me.lblConnection, Me.cmdOK, Me.cmdCancel, Me.lblNote, Me.txtPort, Me.lblPassword, Me.txtPassword, Me.lblUser, Me.txtUser, Me.txtServer, Me.lblServer})
        Me.Font = New System.Drawing.Font("Trebuchet MS", 8.25!)
        Me.ForeColor = System.Drawing.Color.Black
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmConnect"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Connect"
        Me.ResumeLayout(False)

    End Sub

End Class
