<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormWelcome
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    Friend WithEvents CheckBox_ShowAtStartup As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ButtonEnter As System.Windows.Forms.Button

    'NOTE: The following procedure is required by the Windows Form Designer
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.CheckBox_ShowAtStartup = New System.Windows.Forms.CheckBox
        Me.ButtonEnter = New System.Windows.Forms.Button
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PictureBox1
        '
        Me.PictureBox1.Location = New System.Drawing.Point(12, 12)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(48, 48)
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(72, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(392, 48)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Welcome to HeadHunter. Choose your country and your state or province: the recruiting agencies listed are those of your location."
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Location = New System.Drawing.Point(12, 72)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(452, 60)
        Me.Panel1.TabIndex = 2
        '
        'CheckBox_ShowAtStartup
        '
        Me.CheckBox_ShowAtStartup.Checked = True
        Me.CheckBox_ShowAtStartup.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_ShowAtStartup.Location = New System.Drawing.Point(12, 144)
        Me.CheckBox_ShowAtStartup.Name = "CheckBox_ShowAtStartup"
        Me.CheckBox_ShowAtStartup.Size = New System.Drawing.Size(300, 24)
        Me.CheckBox_ShowAtStartup.TabIndex = 3
        Me.CheckBox_ShowAtStartup.Text = "Show this dialog at startup"
        '
        'ButtonEnter
        '
        Me.ButtonEnter.Location = New System.Drawing.Point(376, 144)
        Me.ButtonEnter.Name = "ButtonEnter"
        Me.ButtonEnter.Size = New System.Drawing.Size(88, 24)
        Me.ButtonEnter.TabIndex = 4
        Me.ButtonEnter.Text = "Enter"
        '
        'FormWelcome
        '
        Me.AcceptButton = Me.ButtonEnter
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(476, 180)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.ButtonEnter, Me.CheckBox_ShowAtStartup, Me.Panel1, Me.Label1, Me.PictureBox1})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormWelcome"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Welcome"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
