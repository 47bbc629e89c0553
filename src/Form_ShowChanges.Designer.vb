Partial Class Form_ShowChanges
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
    Friend WithEvents Button_Reset As System.Windows.Forms.Button
    Friend WithEvents DataGrid_Deleted As System.Windows.Forms.DataGrid
    Friend WithEvents DataGrid_Modified As System.Windows.Forms.DataGrid
    Friend WithEvents Button_Back As System.Windows.Forms.Button
    Friend WithEvents Button_Continue As System.Windows.Forms.Button
    Friend WithEvents DataGrid_Added As System.Windows.Forms.DataGrid
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Button_Reset = New System.Windows.Forms.Button
        Me.DataGrid_Deleted = New System.Windows.Forms.DataGrid
        Me.DataGrid_Modified = New System.Windows.Forms.DataGrid
        Me.Button_Continue = New System.Windows.Forms.Button
        Me.Button_Back = New System.Windows.Forms.Button
        Me.DataGrid_Added = New System.Windows.Forms.DataGrid
        Me.Panel1.SuspendLayout()
        CType(Me.DataGrid_Deleted, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGrid_Modified, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGrid_Added, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        'Panel1
        Me.Panel1.Controls.AddRange(New System.Windows.Forms.Control() {Me.Button_Reset, Me.DataGrid_Deleted, Me.DataGrid_Modified, Me.Button_Continue, Me.Button_Back, Me.DataGrid_Added})
        Me.Panel1.Location = New System.Drawing.Point(8, 8)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(496, 392)
        Me.Panel1.TabIndex = 0
        'Button_Reset
        Me.Button_Reset.BackColor = System.Drawing.Color.Yellow
        Me.Button_Reset.Location = New System.Drawing.Point(232, 368)
        Me.Button_Reset.Name = "Button_Reset"
        Me.Button_Reset.Size = New System.Drawing.Size(120, 23)
        Me.Button_Reset.TabIndex = 7
        Me.Button_Reset.Text = "Recet"
        'DataGrid_Deleted
        Me.DataGrid_Deleted.CaptionText = "Deleted"
        Me.DataGrid_Deleted.DataMember = ""
        Me.DataGrid_Deleted.Dock = System.Windows.Forms.DockStyle.Top
        Me.DataGrid_Deleted.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGrid_Deleted.Location = New System.Drawing.Point(0, 240)
        Me.DataGrid_Deleted.Name = "DataGrid_Deleted"
        Me.DataGrid_Deleted.Size = New System.Drawing.Size(496, 120)
        Me.DataGrid_Deleted.TabIndex = 6
        'DataGrid_Modified
        Me.DataGrid_Modified.CaptionText = "Modified"
        Me.DataGrid_Modified.DataMember = ""
        Me.DataGrid_Modified.Dock = System.Windows.Forms.DockStyle.Top
        Me.DataGrid_Modified.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGrid_Modified.Location = New System.Drawing.Point(0, 120)
        Me.DataGrid_Modified.Name = "DataGrid_Modified"
        Me.DataGrid_Modified.Size = New System.Drawing.Size(496, 120)
        Me.DataGrid_Modified.TabIndex = 5
        'Button_Continue
        Me.Button_Continue.BackColor = System.Drawing.Color.LightGreen
        Me.Button_Continue.Location = New System.Drawing.Point(368, 368)
        Me.Button_Continue.Name = "Button_Continue"
        Me.Button_Continue.Size = New System.Drawing.Size(120, 23)
        Me.Button_Continue.TabIndex = 4
        Me.Button_Continue.Text = "Continue >>"
        'Button_Back
        Me.Button_Back.BackColor = System.Drawing.Color.LightSalmon
        Me.Button_Back.Location = New System.Drawing.Point(96, 368)
        Me.Button_Back.Name = "Button_Back"
        Me.Button_Back.Size = New System.Drawing.Size(120, 23)
        Me.Button_Back.TabIndex = 3
        Me.Button_Back.Text = "<< Back"
        'DataGrid_Added
        Me.DataGrid_Added.CaptionText = "Added"
        Me.DataGrid_Added.DataMember = ""
        Me.DataGrid_Added.Dock = System.Windows.Forms.DockStyle.Top
        Me.DataGrid_Added.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGrid_Added.Name = "DataGrid_Added"
        Me.DataGrid_Added.Size = New System.Drawing.Size(496, 120)
        Me.DataGrid_Added.TabIndex = 0
        'Form_ShowChanges
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.SystemColors.Info
        Me.ClientSize = New System.Drawing.Size(512, 408)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.Panel1})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "Form_ShowChanges"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Form_ShowChanges"
        Me.Panel1.ResumeLayout(False)
        CType(Me.DataGrid_Deleted, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGrid_Modified, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGrid_Added, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
