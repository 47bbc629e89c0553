<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormPrint
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents PrintPreviewControl1 As System.Windows.Forms.PrintPreviewControl
    Friend WithEvents myPrintDocument As HeadHunterClient.ComponentPrint
    Friend WithEvents GroupBox_What As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox_PrintToPrinter As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents RadioButton_List As System.Windows.Forms.RadioButton
    Friend WithEvents NumericUpDown_Zoom As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_Horizontal As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown_Vertical As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Button_Font As System.Windows.Forms.Button
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents PictureBox_Print As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox_Labels As System.Windows.Forms.GroupBox
    Friend WithEvents NumericUpDown_perLine As System.Windows.Forms.NumericUpDown
    Friend WithEvents TextBox_Province As System.Windows.Forms.TextBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ComboBox_LabelType As System.Windows.Forms.ComboBox
    Friend WithEvents RadioButton_mailingLabels As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox_List As System.Windows.Forms.GroupBox
    Friend WithEvents NumericUpDown_PagesForLine As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Button_PaperSettings As System.Windows.Forms.Button

    'NOTE: The following procedure is required by the Windows Form Designer
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.PrintPreviewControl1 = New System.Windows.Forms.PrintPreviewControl
        Me.GroupBox_What = New System.Windows.Forms.GroupBox
        Me.RadioButton_List = New System.Windows.Forms.RadioButton
        Me.RadioButton_mailingLabels = New System.Windows.Forms.RadioButton
        Me.GroupBox_List = New System.Windows.Forms.GroupBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.NumericUpDown_PagesForLine = New System.Windows.Forms.NumericUpDown
        Me.GroupBox_Labels = New System.Windows.Forms.GroupBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.NumericUpDown_perLine = New System.Windows.Forms.NumericUpDown
        Me.TextBox_Province = New System.Windows.Forms.TextBox
        Me.ComboBox_LabelType = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.NumericUpDown_Zoom = New System.Windows.Forms.NumericUpDown
        Me.Label2 = New System.Windows.Forms.Label
        Me.NumericUpDown_Horizontal = New System.Windows.Forms.NumericUpDown
        Me.Label3 = New System.Windows.Forms.Label
        Me.NumericUpDown_Vertical = New System.Windows.Forms.NumericUpDown
        Me.Label4 = New System.Windows.Forms.Label
        Me.Button_Font = New System.Windows.Forms.Button
        Me.Button_PaperSettings = New System.Windows.Forms.Button
        Me.GroupBox_PrintToPrinter = New System.Windows.Forms.GroupBox
        Me.PictureBox_Print = New System.Windows.Forms.PictureBox
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.GroupBox_What.SuspendLayout()
        Me.GroupBox_List.SuspendLayout()
        Me.GroupBox_Labels.SuspendLayout()
        Me.GroupBox_PrintToPrinter.SuspendLayout()
        CType(Me.NumericUpDown_PagesForLine, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_perLine, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_Zoom, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_Horizontal, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_Vertical, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_Print, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.AddRange(New System.Windows.Forms.Control() {Me.Panel2, Me.GroupBox_PrintToPrinter})
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(184, 473)
        Me.Panel1.TabIndex = 0
        '
        'Panel2
        '
        Me.Panel2.Controls.AddRange(New System.Windows.Forms.Control() {Me.Button_PaperSettings, Me.Button_Font, Me.Label4, Me.NumericUpDown_Vertical, Me.Label3, Me.NumericUpDown_Horizontal, Me.Label2, Me.NumericUpDown_Zoom, Me.Label1, Me.GroupBox_Labels, Me.GroupBox_List, Me.GroupBox_What})
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(184, 393)
        Me.Panel2.TabIndex = 0
        '
        'GroupBox_What
        '
        Me.GroupBox_What.Controls.AddRange(New System.Windows.Forms.Control() {Me.RadioButton_mailingLabels, Me.RadioButton_List})
        Me.GroupBox_What.Location = New System.Drawing.Point(8, 4)
        Me.GroupBox_What.Name = "GroupBox_What"
        Me.GroupBox_What.Size = New System.Drawing.Size(168, 64)
        Me.GroupBox_What.TabIndex = 0
        Me.GroupBox_What.TabStop = False
        Me.GroupBox_What.Text = "Print"
        '
        'RadioButton_List
        '
        Me.RadioButton_List.Checked = True
        Me.RadioButton_List.Location = New System.Drawing.Point(8, 16)
        Me.RadioButton_List.Name = "RadioButton_List"
        Me.RadioButton_List.Size = New System.Drawing.Size(152, 20)
        Me.RadioButton_List.TabIndex = 0
        Me.RadioButton_List.TabStop = True
        Me.RadioButton_List.Text = "Agency list"
        '
        'RadioButton_mailingLabels
        '
        Me.RadioButton_mailingLabels.Location = New System.Drawing.Point(8, 38)
        Me.RadioButton_mailingLabels.Name = "RadioButton_mailingLabels"
        Me.RadioButton_mailingLabels.Size = New System.Drawing.Size(152, 20)
        Me.RadioButton_mailingLabels.TabIndex = 1
        Me.RadioButton_mailingLabels.Text = "Mail labels"
        '
        'GroupBox_List
        '
        Me.GroupBox_List.Controls.AddRange(New System.Windows.Forms.Control() {Me.NumericUpDown_PagesForLine, Me.Label6})
        Me.GroupBox_List.Location = New System.Drawing.Point(8, 72)
        Me.GroupBox_List.Name = "GroupBox_List"
        Me.GroupBox_List.Size = New System.Drawing.Size(168, 100)
        Me.GroupBox_List.TabIndex = 1
        Me.GroupBox_List.TabStop = False
        Me.GroupBox_List.Text = "List"
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(8, 20)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(96, 20)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "Pages per line:"
        '
        'NumericUpDown_PagesForLine
        '
        Me.NumericUpDown_PagesForLine.Location = New System.Drawing.Point(108, 18)
        Me.NumericUpDown_PagesForLine.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NumericUpDown_PagesForLine.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown_PagesForLine.Name = "NumericUpDown_PagesForLine"
        Me.NumericUpDown_PagesForLine.Size = New System.Drawing.Size(52, 20)
        Me.NumericUpDown_PagesForLine.TabIndex = 1
        Me.NumericUpDown_PagesForLine.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'GroupBox_Labels
        '
        Me.GroupBox_Labels.Controls.AddRange(New System.Windows.Forms.Control() {Me.ComboBox_LabelType, Me.TextBox_Province, Me.NumericUpDown_perLine, Me.Label5})
        Me.GroupBox_Labels.Location = New System.Drawing.Point(8, 72)
        Me.GroupBox_Labels.Name = "GroupBox_Labels"
        Me.GroupBox_Labels.Size = New System.Drawing.Size(168, 100)
        Me.GroupBox_Labels.TabIndex = 2
        Me.GroupBox_Labels.TabStop = False
        Me.GroupBox_Labels.Text = "Labels"
        Me.GroupBox_Labels.Visible = False
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(8, 20)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(96, 20)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Labels per line:"
        '
        'NumericUpDown_perLine
        '
        Me.NumericUpDown_perLine.Location = New System.Drawing.Point(108, 18)
        Me.NumericUpDown_perLine.Maximum = New Decimal(New Integer() {6, 0, 0, 0})
        Me.NumericUpDown_perLine.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown_perLine.Name = "NumericUpDown_perLine"
        Me.NumericUpDown_perLine.Size = New System.Drawing.Size(52, 20)
        Me.NumericUpDown_perLine.TabIndex = 1
        Me.NumericUpDown_perLine.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'TextBox_Province
        '
        Me.TextBox_Province.Location = New System.Drawing.Point(8, 44)
        Me.TextBox_Province.Name = "TextBox_Province"
        Me.TextBox_Province.Size = New System.Drawing.Size(152, 20)
        Me.TextBox_Province.TabIndex = 2
        '
        'ComboBox_LabelType
        '
        Me.ComboBox_LabelType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_LabelType.Location = New System.Drawing.Point(8, 70)
        Me.ComboBox_LabelType.Name = "ComboBox_LabelType"
        Me.ComboBox_LabelType.Size = New System.Drawing.Size(152, 21)
        Me.ComboBox_LabelType.TabIndex = 3
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 180)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(100, 20)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Zoom (%):"
        '
        'NumericUpDown_Zoom
        '
        Me.NumericUpDown_Zoom.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NumericUpDown_Zoom.Location = New System.Drawing.Point(116, 178)
        Me.NumericUpDown_Zoom.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.NumericUpDown_Zoom.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NumericUpDown_Zoom.Name = "NumericUpDown_Zoom"
        Me.NumericUpDown_Zoom.Size = New System.Drawing.Size(60, 20)
        Me.NumericUpDown_Zoom.TabIndex = 4
        Me.NumericUpDown_Zoom.Value = New Decimal(New Integer() {50, 0, 0, 0})
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 206)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(100, 20)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Pages across:"
        '
        'NumericUpDown_Horizontal
        '
        Me.NumericUpDown_Horizontal.Location = New System.Drawing.Point(116, 204)
        Me.NumericUpDown_Horizontal.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NumericUpDown_Horizontal.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown_Horizontal.Name = "NumericUpDown_Horizontal"
        Me.NumericUpDown_Horizontal.Size = New System.Drawing.Size(60, 20)
        Me.NumericUpDown_Horizontal.TabIndex = 6
        Me.NumericUpDown_Horizontal.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(8, 232)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(100, 20)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "Pages down:"
        '
        'NumericUpDown_Vertical
        '
        Me.NumericUpDown_Vertical.Location = New System.Drawing.Point(116, 230)
        Me.NumericUpDown_Vertical.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NumericUpDown_Vertical.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown_Vertical.Name = "NumericUpDown_Vertical"
        Me.NumericUpDown_Vertical.Size = New System.Drawing.Size(60, 20)
        Me.NumericUpDown_Vertical.TabIndex = 8
        Me.NumericUpDown_Vertical.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(8, 258)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(168, 20)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "Font and paper:"
        '
        'Button_Font
        '
        Me.Button_Font.Location = New System.Drawing.Point(8, 280)
        Me.Button_Font.Name = "Button_Font"
        Me.Button_Font.Size = New System.Drawing.Size(80, 24)
        Me.Button_Font.TabIndex = 10
        Me.Button_Font.Text = "Font..."
        '
        'Button_PaperSettings
        '
        Me.Button_PaperSettings.Location = New System.Drawing.Point(96, 280)
        Me.Button_PaperSettings.Name = "Button_PaperSettings"
        Me.Button_PaperSettings.Size = New System.Drawing.Size(80, 24)
        Me.Button_PaperSettings.TabIndex = 11
        Me.Button_PaperSettings.Text = "Paper..."
        '
        'GroupBox_PrintToPrinter
        '
        Me.GroupBox_PrintToPrinter.Controls.AddRange(New System.Windows.Forms.Control() {Me.PictureBox_Print})
        Me.GroupBox_PrintToPrinter.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.GroupBox_PrintToPrinter.Location = New System.Drawing.Point(0, 393)
        Me.GroupBox_PrintToPrinter.Name = "GroupBox_PrintToPrinter"
        Me.GroupBox_PrintToPrinter.Size = New System.Drawing.Size(184, 80)
        Me.GroupBox_PrintToPrinter.TabIndex = 1
        Me.GroupBox_PrintToPrinter.TabStop = False
        Me.GroupBox_PrintToPrinter.Text = "Print to printer"
        '
        'PictureBox_Print
        '
        Me.PictureBox_Print.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureBox_Print.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox_Print.Location = New System.Drawing.Point(68, 20)
        Me.PictureBox_Print.Name = "PictureBox_Print"
        Me.PictureBox_Print.Size = New System.Drawing.Size(48, 48)
        Me.PictureBox_Print.TabIndex = 0
        Me.PictureBox_Print.TabStop = False
        '
        'ImageList1
        '
        Me.ImageList1.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'Panel3
        '
        Me.Panel3.Controls.AddRange(New System.Windows.Forms.Control() {Me.PrintPreviewControl1})
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(184, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(536, 473)
        Me.Panel3.TabIndex = 1
        '
        'PrintPreviewControl1
        '
        Me.PrintPreviewControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PrintPreviewControl1.Document = Me.myPrintDocument
        Me.PrintPreviewControl1.Name = "PrintPreviewControl1"
        Me.PrintPreviewControl1.Size = New System.Drawing.Size(536, 473)
        Me.PrintPreviewControl1.TabIndex = 0
        Me.PrintPreviewControl1.Zoom = 0.5R
        '
        'FormPrint
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(720, 473)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.Panel3, Me.Panel1})
        Me.Name = "FormPrint"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Print"
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.GroupBox_What.ResumeLayout(False)
        Me.GroupBox_List.ResumeLayout(False)
        Me.GroupBox_Labels.ResumeLayout(False)
        Me.GroupBox_PrintToPrinter.ResumeLayout(False)
        CType(Me.NumericUpDown_PagesForLine, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_perLine, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_Zoom, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_Horizontal, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_Vertical, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_Print, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
