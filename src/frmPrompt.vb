''' <summary>
''' Asks for one line of text: the title as the caption, the prompt above a box holding the default
''' value. OK closes with DialogResult.OK and Value holds the text typed; Cancel closes with
''' DialogResult.Cancel.
''' </summary>
Public Class frmPrompt
    Inherits System.Windows.Forms.Form

    Public Sub New(ByVal title As String, ByVal prompt As String, ByVal defaultValue As String)
        MyBase.New()

        InitializeComponent()

        ' These are set after InitializeComponent because that call creates the label and the box;
        ' before it they are Nothing.
        Me.Text = title
        lblPrompt.Text = prompt
        txtValue.Text = defaultValue
    End Sub

    ''' <summary>
    ''' This reads the box live, so it also holds text after Cancel; callers must check DialogResult
    ''' first.
    ''' </summary>
    Public ReadOnly Property Value() As String
        Get
            Return txtValue.Text
        End Get
    End Property

    Friend WithEvents lblPrompt As System.Windows.Forms.Label
    Friend WithEvents txtValue As System.Windows.Forms.TextBox
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.lblPrompt = New System.Windows.Forms.Label
        Me.txtValue = New System.Windows.Forms.TextBox
        Me.cmdOK = New System.Windows.Forms.Button
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lblPrompt
        '
        Me.lblPrompt.Location = New System.Drawing.Point(8, 8)
        Me.lblPrompt.Name = "lblPrompt"
        Me.lblPrompt.Size = New System.Drawing.Size(352, 32)
        Me.lblPrompt.TabIndex = 0
        '
        'txtValue
        '
        Me.txtValue.Location = New System.Drawing.Point(8, 44)
        Me.txtValue.Name = "txtValue"
        Me.txtValue.Size = New System.Drawing.Size(352, 20)
        Me.txtValue.TabIndex = 1
        '
        'cmdOK
        '
        Me.cmdOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.cmdOK.Location = New System.Drawing.Point(204, 76)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(75, 23)
        Me.cmdOK.TabIndex = 2
        Me.cmdOK.Text = "OK"
        '
        'cmdCancel
        '
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(285, 76)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(75, 23)
        Me.cmdCancel.TabIndex = 3
        Me.cmdCancel.Text = "Cancel"
        '
        'frmPrompt
        '
        Me.AcceptButton = Me.cmdOK
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(368, 108)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.lblPrompt, Me.txtValue, Me.cmdOK, Me.cmdCancel})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPrompt"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.ResumeLayout(False)

    End Sub

End Class
