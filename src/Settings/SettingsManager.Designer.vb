Namespace Settings
    Partial Class SettingsManager
        Inherits System.Windows.Forms.UserControl

        'UserControl overrides dispose to clean up the component list.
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
        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
            ToolBar1 = New System.Windows.Forms.ToolBar()
            ToolBarButton1 = New System.Windows.Forms.ToolBarButton()
            Panel1 = New System.Windows.Forms.Panel()
            SuspendLayout()
            '
            'ToolBar1
            '
            ToolBar1.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {ToolBarButton1})
            ToolBar1.DropDownArrows = True
            ToolBar1.Name = "ToolBar1"
            ToolBar1.ShowToolTips = True
            ToolBar1.Size = New System.Drawing.Size(488, 25)
            ToolBar1.TabIndex = 0
            ToolBar1.TextAlign = System.Windows.Forms.ToolBarTextAlign.Right
            '
            'ToolBarButton1
            '
            ToolBarButton1.Enabled = False
            ToolBarButton1.ImageIndex = 0
            ToolBarButton1.Tag = "Apply"
            ToolBarButton1.Text = "Apply"
            ToolBarButton1.ToolTipText = "Refresh properties "
            '
            'Panel1
            '
            Panel1.AutoScroll = True
            Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            Panel1.Dock = System.Windows.Forms.DockStyle.Fill
            Panel1.Location = New System.Drawing.Point(0, 25)
            Panel1.Name = "Panel1"
            Panel1.Size = New System.Drawing.Size(488, 287)
            Panel1.TabIndex = 1
            '
            'SettingsManager
            '
            Controls.AddRange(New System.Windows.Forms.Control() {Panel1, ToolBar1})
            Name = "SettingsManager"
            Size = New System.Drawing.Size(488, 312)
            ResumeLayout(False)

        End Sub

        Public WithEvents ToolBar1 As System.Windows.Forms.ToolBar
        Friend WithEvents Panel1 As System.Windows.Forms.Panel
        Friend WithEvents ToolBarButton1 As System.Windows.Forms.ToolBarButton

    End Class
End Namespace
