<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EmailSettingsForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EmailSettingsForm))
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.TitleLabel = New System.Windows.Forms.Label()
        Me.SaveButton = New System.Windows.Forms.Button()
        Me.ToAddressBox = New System.Windows.Forms.TextBox()
        Me.ToLabel = New System.Windows.Forms.Label()
        Me.SendButton = New System.Windows.Forms.Button()
        Me.SeparatorLabel = New System.Windows.Forms.Label()
        Me.SubtitleLabel = New System.Windows.Forms.Label()
        Me.FromNameLabel = New System.Windows.Forms.Label()
        Me.FromNameBox = New System.Windows.Forms.TextBox()
        Me.FromAddressLabel = New System.Windows.Forms.Label()
        Me.FromAddressBox = New System.Windows.Forms.TextBox()
        Me.ServerLabel = New System.Windows.Forms.Label()
        Me.ServerBox = New System.Windows.Forms.TextBox()
        Me.UsernameLabel = New System.Windows.Forms.Label()
        Me.UsernameBox = New System.Windows.Forms.TextBox()
        Me.PasswordLabel = New System.Windows.Forms.Label()
        Me.PortLabel = New System.Windows.Forms.Label()
        Me.PortBox = New System.Windows.Forms.TextBox()
        Me.ConnectionTypeBox = New System.Windows.Forms.ComboBox()
        Me.ConnectionTypeLabel = New System.Windows.Forms.Label()
        Me.PasswordDisplay = New System.Windows.Forms.Label()
        Me.NoteLabel = New System.Windows.Forms.Label()
        Me.DelayTimer = New System.Windows.Forms.Timer(Me.components)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(387, 4)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(83, 70)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 122
        Me.PictureBox1.TabStop = False
        '
        'TitleLabel
        '
        Me.TitleLabel.AutoSize = True
        Me.TitleLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TitleLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(152, Byte), Integer))
        Me.TitleLabel.Location = New System.Drawing.Point(108, 10)
        Me.TitleLabel.Name = "TitleLabel"
        Me.TitleLabel.Size = New System.Drawing.Size(199, 48)
        Me.TitleLabel.TabIndex = 12
        Me.TitleLabel.Text = "E-Mail Settings"
        Me.TitleLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'SaveButton
        '
        Me.SaveButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SaveButton.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(152, Byte), Integer))
        Me.SaveButton.Location = New System.Drawing.Point(237, 369)
        Me.SaveButton.Name = "SaveButton"
        Me.SaveButton.Size = New System.Drawing.Size(160, 50)
        Me.SaveButton.TabIndex = 10
        Me.SaveButton.Text = "Save"
        Me.SaveButton.UseVisualStyleBackColor = True
        '
        'ToAddressBox
        '
        Me.ToAddressBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToAddressBox.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(152, Byte), Integer))
        Me.ToAddressBox.Location = New System.Drawing.Point(52, 82)
        Me.ToAddressBox.Name = "ToAddressBox"
        Me.ToAddressBox.Size = New System.Drawing.Size(361, 22)
        Me.ToAddressBox.TabIndex = 0
        '
        'ToLabel
        '
        Me.ToLabel.AutoSize = True
        Me.ToLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(152, Byte), Integer))
        Me.ToLabel.Location = New System.Drawing.Point(49, 64)
        Me.ToLabel.Name = "ToLabel"
        Me.ToLabel.Size = New System.Drawing.Size(105, 15)
        Me.ToLabel.TabIndex = 14
        Me.ToLabel.Text = "Send Alerts To:"
        '
        'SendButton
        '
        Me.SendButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SendButton.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(152, Byte), Integer))
        Me.SendButton.Location = New System.Drawing.Point(51, 370)
        Me.SendButton.Name = "SendButton"
        Me.SendButton.Size = New System.Drawing.Size(157, 51)
        Me.SendButton.TabIndex = 8
        Me.SendButton.Text = "Send Test E-mail"
        Me.SendButton.UseVisualStyleBackColor = True
        '
        'SeparatorLabel
        '
        Me.SeparatorLabel.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.SeparatorLabel.Location = New System.Drawing.Point(21, 115)
        Me.SeparatorLabel.Name = "SeparatorLabel"
        Me.SeparatorLabel.Size = New System.Drawing.Size(427, 3)
        Me.SeparatorLabel.TabIndex = 15
        '
        'SubtitleLabel
        '
        Me.SubtitleLabel.AutoSize = True
        Me.SubtitleLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SubtitleLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(152, Byte), Integer))
        Me.SubtitleLabel.Location = New System.Drawing.Point(131, 123)
        Me.SubtitleLabel.Name = "SubtitleLabel"
        Me.SubtitleLabel.Size = New System.Drawing.Size(177, 18)
        Me.SubtitleLabel.TabIndex = 16
        Me.SubtitleLabel.Text = "From E-mail Account:"
        '
        'FromNameLabel
        '
        Me.FromNameLabel.AutoSize = True
        Me.FromNameLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FromNameLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(152, Byte), Integer))
        Me.FromNameLabel.Location = New System.Drawing.Point(49, 144)
        Me.FromNameLabel.Name = "FromNameLabel"
        Me.FromNameLabel.Size = New System.Drawing.Size(106, 15)
        Me.FromNameLabel.TabIndex = 17
        Me.FromNameLabel.Text = "From Name:"
        '
        'FromNameBox
        '
        Me.FromNameBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FromNameBox.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(152, Byte), Integer))
        Me.FromNameBox.Location = New System.Drawing.Point(52, 162)
        Me.FromNameBox.Name = "FromNameBox"
        Me.FromNameBox.Size = New System.Drawing.Size(156, 22)
        Me.FromNameBox.TabIndex = 1
        '
        'FromAddressLabel
        '
        Me.FromAddressLabel.AutoSize = True
        Me.FromAddressLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FromAddressLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(152, Byte), Integer))
        Me.FromAddressLabel.Location = New System.Drawing.Point(49, 197)
        Me.FromAddressLabel.Name = "FromAddressLabel"
        Me.FromAddressLabel.Size = New System.Drawing.Size(121, 15)
        Me.FromAddressLabel.TabIndex = 18
        Me.FromAddressLabel.Text = "From E-mail Address:"
        '
        'FromAddressBox
        '
        Me.FromAddressBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FromAddressBox.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(152, Byte), Integer))
        Me.FromAddressBox.Location = New System.Drawing.Point(52, 215)
        Me.FromAddressBox.Name = "FromAddressBox"
        Me.FromAddressBox.Size = New System.Drawing.Size(156, 22)
        Me.FromAddressBox.TabIndex = 2
        '
        'ServerLabel
        '
        Me.ServerLabel.AutoSize = True
        Me.ServerLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ServerLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(152, Byte), Integer))
        Me.ServerLabel.Location = New System.Drawing.Point(49, 249)
        Me.ServerLabel.Name = "ServerLabel"
        Me.ServerLabel.Size = New System.Drawing.Size(96, 15)
        Me.ServerLabel.TabIndex = 19
        Me.ServerLabel.Text = "SMTP Server:"
        '
        'ServerBox
        '
        Me.ServerBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ServerBox.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(152, Byte), Integer))
        Me.ServerBox.Location = New System.Drawing.Point(52, 267)
        Me.ServerBox.Name = "ServerBox"
        Me.ServerBox.Size = New System.Drawing.Size(156, 22)
        Me.ServerBox.TabIndex = 3
        '
        'UsernameLabel
        '
        Me.UsernameLabel.AutoSize = True
        Me.UsernameLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UsernameLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(152, Byte), Integer))
        Me.UsernameLabel.Location = New System.Drawing.Point(254, 197)
        Me.UsernameLabel.Name = "UsernameLabel"
        Me.UsernameLabel.Size = New System.Drawing.Size(66, 15)
        Me.UsernameLabel.TabIndex = 20
        Me.UsernameLabel.Text = "Username:"
        '
        'UsernameBox
        '
        Me.UsernameBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UsernameBox.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(152, Byte), Integer))
        Me.UsernameBox.Location = New System.Drawing.Point(257, 215)
        Me.UsernameBox.Name = "UsernameBox"
        Me.UsernameBox.Size = New System.Drawing.Size(156, 22)
        Me.UsernameBox.TabIndex = 5
        '
        'PasswordLabel
        '
        Me.PasswordLabel.AutoSize = True
        Me.PasswordLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PasswordLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(152, Byte), Integer))
        Me.PasswordLabel.Location = New System.Drawing.Point(255, 249)
        Me.PasswordLabel.Name = "PasswordLabel"
        Me.PasswordLabel.Size = New System.Drawing.Size(152, 15)
        Me.PasswordLabel.TabIndex = 21
        Me.PasswordLabel.Text = "Password:"
        '
        'PortLabel
        '
        Me.PortLabel.AutoSize = True
        Me.PortLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PortLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(152, Byte), Integer))
        Me.PortLabel.Location = New System.Drawing.Point(254, 144)
        Me.PortLabel.Name = "PortLabel"
        Me.PortLabel.Size = New System.Drawing.Size(31, 15)
        Me.PortLabel.TabIndex = 22
        Me.PortLabel.Text = "Port:"
        '
        'PortBox
        '
        Me.PortBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PortBox.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(152, Byte), Integer))
        Me.PortBox.Location = New System.Drawing.Point(257, 162)
        Me.PortBox.Name = "PortBox"
        Me.PortBox.Size = New System.Drawing.Size(156, 22)
        Me.PortBox.TabIndex = 4
        '
        'ConnectionTypeBox
        '
        Me.ConnectionTypeBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ConnectionTypeBox.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(152, Byte), Integer))
        Me.ConnectionTypeBox.FormattingEnabled = True
        Me.ConnectionTypeBox.Location = New System.Drawing.Point(127, 324)
        Me.ConnectionTypeBox.Name = "ConnectionTypeBox"
        Me.ConnectionTypeBox.Size = New System.Drawing.Size(213, 24)
        Me.ConnectionTypeBox.TabIndex = 7
        '
        'ConnectionTypeLabel
        '
        Me.ConnectionTypeLabel.AutoSize = True
        Me.ConnectionTypeLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ConnectionTypeLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(152, Byte), Integer))
        Me.ConnectionTypeLabel.Location = New System.Drawing.Point(189, 306)
        Me.ConnectionTypeLabel.Name = "ConnectionTypeLabel"
        Me.ConnectionTypeLabel.Size = New System.Drawing.Size(100, 15)
        Me.ConnectionTypeLabel.TabIndex = 23
        Me.ConnectionTypeLabel.Text = "Connection Type:"
        Me.ConnectionTypeLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PasswordDisplay
        '
        Me.PasswordDisplay.BackColor = System.Drawing.Color.White
        Me.PasswordDisplay.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PasswordDisplay.CausesValidation = False
        Me.PasswordDisplay.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PasswordDisplay.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(152, Byte), Integer))
        Me.PasswordDisplay.Location = New System.Drawing.Point(258, 267)
        Me.PasswordDisplay.Name = "PasswordDisplay"
        Me.PasswordDisplay.Size = New System.Drawing.Size(156, 22)
        Me.PasswordDisplay.TabIndex = 124
        Me.PasswordDisplay.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'NoteLabel
        '
        Me.NoteLabel.AutoSize = True
        Me.NoteLabel.BackColor = System.Drawing.Color.Transparent
        Me.NoteLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NoteLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(152, Byte), Integer))
        Me.NoteLabel.Location = New System.Drawing.Point(110, 435)
        Me.NoteLabel.Name = "NoteLabel"
        Me.NoteLabel.Size = New System.Drawing.Size(210, 32)
        Me.NoteLabel.TabIndex = 133
        Me.NoteLabel.Text = "Gmail.com Note: Make sure to enable the " + _
            "Less Secure App setting via the following URL: " + _
            "https://www.google.com/settings/security/lesssecureapps"
        Me.NoteLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DelayTimer
        '
        Me.DelayTimer.Interval = 500
        '
        'EmailSettingsForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(477, 481)
        Me.Controls.Add(Me.NoteLabel)
        Me.Controls.Add(Me.PasswordDisplay)
        Me.Controls.Add(Me.ConnectionTypeLabel)
        Me.Controls.Add(Me.ConnectionTypeBox)
        Me.Controls.Add(Me.PortBox)
        Me.Controls.Add(Me.PortLabel)
        Me.Controls.Add(Me.PasswordLabel)
        Me.Controls.Add(Me.UsernameBox)
        Me.Controls.Add(Me.UsernameLabel)
        Me.Controls.Add(Me.ServerBox)
        Me.Controls.Add(Me.ServerLabel)
        Me.Controls.Add(Me.FromAddressBox)
        Me.Controls.Add(Me.FromAddressLabel)
        Me.Controls.Add(Me.FromNameBox)
        Me.Controls.Add(Me.FromNameLabel)
        Me.Controls.Add(Me.SubtitleLabel)
        Me.Controls.Add(Me.SeparatorLabel)
        Me.Controls.Add(Me.SendButton)
        Me.Controls.Add(Me.ToLabel)
        Me.Controls.Add(Me.ToAddressBox)
        Me.Controls.Add(Me.SaveButton)
        Me.Controls.Add(Me.TitleLabel)
        Me.Controls.Add(Me.PictureBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "EmailSettingsForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "E-Mail Settings - IP Monitor"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Private WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents TitleLabel As System.Windows.Forms.Label
    Friend WithEvents SaveButton As System.Windows.Forms.Button
    Friend WithEvents ToAddressBox As System.Windows.Forms.TextBox
    Friend WithEvents ToLabel As System.Windows.Forms.Label
    Friend WithEvents SendButton As System.Windows.Forms.Button
    Friend WithEvents SeparatorLabel As System.Windows.Forms.Label
    Friend WithEvents SubtitleLabel As System.Windows.Forms.Label
    Friend WithEvents FromNameLabel As System.Windows.Forms.Label
    Friend WithEvents FromNameBox As System.Windows.Forms.TextBox
    Friend WithEvents FromAddressLabel As System.Windows.Forms.Label
    Friend WithEvents FromAddressBox As System.Windows.Forms.TextBox
    Friend WithEvents ServerLabel As System.Windows.Forms.Label
    Friend WithEvents ServerBox As System.Windows.Forms.TextBox
    Friend WithEvents UsernameLabel As System.Windows.Forms.Label
    Friend WithEvents UsernameBox As System.Windows.Forms.TextBox
    Friend WithEvents PasswordLabel As System.Windows.Forms.Label
    Friend WithEvents PortLabel As System.Windows.Forms.Label
    Friend WithEvents PortBox As System.Windows.Forms.TextBox
    Friend WithEvents ConnectionTypeBox As System.Windows.Forms.ComboBox
    Friend WithEvents ConnectionTypeLabel As System.Windows.Forms.Label
    Friend WithEvents PasswordDisplay As System.Windows.Forms.Label
    Private WithEvents NoteLabel As System.Windows.Forms.Label
    Friend WithEvents DelayTimer As System.Windows.Forms.Timer
End Class
