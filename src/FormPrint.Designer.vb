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
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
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
End Class
