Partial Class ProfileConform
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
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
    Friend WithEvents TextBox_ConfirmPassword As System.Windows.Forms.TextBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents DataGrid_Profile As System.Windows.Forms.DataGrid
    Friend WithEvents Button_Continue As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Button_Back As System.Windows.Forms.Button
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.DataGrid_Profile = New System.Windows.Forms.DataGrid
        Me.Button_Back = New System.Windows.Forms.Button
        Me.Button_Continue = New System.Windows.Forms.Button
        Me.TextBox_ConfirmPassword = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Panel1.SuspendLayout()
        CType(Me.DataGrid_Profile, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label1, Me.TextBox_ConfirmPassword, Me.Button_Continue, Me.Button_Back, Me.DataGrid_Profile})
        Me.Panel1.Location = New System.Drawing.Point(16, 16)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(384, 264)
        Me.Panel1.TabIndex = 0
        '
        'DataGrid_Profile
        '
        Me.DataGrid_Profile.AlternatingBackColor = System.Drawing.Color.FromArgb(CType(209, Byte), CType(251, Byte), CType(254, Byte))
        Me.DataGrid_Profile.BackColor = System.Drawing.Color.White
        Me.DataGrid_Profile.CaptionBackColor = System.Drawing.SystemColors.Info
        Me.DataGrid_Profile.CaptionForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.DataGrid_Profile.CaptionText = "You are about to register this information:"
        Me.DataGrid_Profile.DataMember = ""
        Me.DataGrid_Profile.Dock = System.Windows.Forms.DockStyle.Top
        Me.DataGrid_Profile.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGrid_Profile.Name = "DataGrid_Profile"
        Me.DataGrid_Profile.Size = New System.Drawing.Size(384, 180)
        Me.DataGrid_Profile.TabIndex = 0
        '
        'Button_Back
        '
        Me.Button_Back.BackColor = System.Drawing.Color.LightSalmon
        Me.Button_Back.Location = New System.Drawing.Point(128, 232)
        Me.Button_Back.Name = "Button_Back"
        Me.Button_Back.Size = New System.Drawing.Size(120, 23)
        Me.Button_Back.TabIndex = 1
        Me.Button_Back.Text = "<< Back"
        '
        'Button_Continue
        '
        Me.Button_Continue.BackColor = System.Drawing.Color.LightGreen
        Me.Button_Continue.Location = New System.Drawing.Point(264, 232)
        Me.Button_Continue.Name = "Button_Continue"
        Me.Button_Continue.Size = New System.Drawing.Size(120, 23)
        Me.Button_Continue.TabIndex = 2
        Me.Button_Continue.Text = "Continue >>"
        '
        'TextBox_ConfirmPassword
        '
        Me.TextBox_ConfirmPassword.Location = New System.Drawing.Point(112, 192)
        Me.TextBox_ConfirmPassword.Name = "TextBox_ConfirmPassword"
        Me.TextBox_ConfirmPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TextBox_ConfirmPassword.Size = New System.Drawing.Size(264, 20)
        Me.TextBox_ConfirmPassword.TabIndex = 3
        Me.TextBox_ConfirmPassword.Text = ""
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 192)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(104, 16)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Confirm Password:"
        '
        'ProfileConform
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.SystemColors.Info
        Me.ClientSize = New System.Drawing.Size(416, 288)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.Panel1})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "ProfileConform"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Profile Conformation"
        Me.Panel1.ResumeLayout(False)
        CType(Me.DataGrid_Profile, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
