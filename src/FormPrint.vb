' Previews and prints a DataTable through one shared ComponentPrint document. The table
' constructor hands the table to that document, and each option control changes a property of it.
' Most of those handlers then give the document back to PrintPreviewControl1, which makes the
' preview draw its pages again. Printing goes through a PrintDialog after initPrint, and the form
' closes only when the dialog returns OK. The Resize handler stops the form from getting narrower
' than it was at Load.
Partial Public Class FormPrint

    ' Il costruttore di default
    Private standardWidth As Single '  Define the standard width of the form
    Public Sub New()
        MyBase.New()

        ' Created before InitializeComponent, so the handlers that write to it already have a
        ' document if they fire while the designer sets control values.
        myPrintDocument = New ComponentPrint

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' Until Load runs, standardWidth is 0, so the Resize handler never narrows or widens the form
    ''' before this point.
    ''' </summary>
    Private Sub FormPrint_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Set the size of the form
        standardWidth = Me.Width
    End Sub

    Public Sub New(ByVal table As DataTable)

        ' Chaining to the default constructor first ensures myPrintDocument exists before the
        ' table is assigned to it.
        Me.New()

        myPrintDocument.table = table
        myPrintDocument.from = GetType(DataTable)

    End Sub

    Private Sub PictureBox_Print_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox_Print.Click
        Dim p As New PrintDialog

        p.AllowSelection = False
        p.AllowSomePages = True
        p.ShowNetwork = True
        p.AllowPrintToFile = True

        ' initPrint is called on every click, before the document is attached to the dialog.
        myPrintDocument.initPrint()
        p.Document = myPrintDocument

        If p.ShowDialog(Me) = DialogResult.OK Then
            ' Replaces the default controller, which shows a printing-progress dialog, so pages
            ' are sent without that status window.
            myPrintDocument.PrintController = New System.Drawing.Printing.StandardPrintController

            myPrintDocument.Print()

            ' Only a confirmed print closes the form; cancelling leaves it open, and the dialog is
            ' disposed in both cases.
            Me.Close()
        End If
        p.Dispose()
    End Sub

    ''' <summary>
    ''' Example: if the form loaded 600 wide and is dragged to 450, it snaps back to 600; widening
    ''' is never blocked.
    ''' </summary>
    Private Sub FormPrint_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ' Check to see if the form width is smaller than saved standardWidth
        If Me.Width < standardWidth Then
            ' If so, then set the width to the standard width
            Me.Width = standardWidth
        End If
    End Sub

    Private Sub RadioButton_List_CheckedChanged(ByVal sender As Object, _
    ByVal e As EventArgs) Handles RadioButton_List.CheckedChanged

        Dim printLabels As Boolean

        ' List mode uses 8 pt Arial and labels mode uses 12 pt. The font is replaced on every
        ' change, but the preview is reassigned only when the labels flag actually flips.
        If RadioButton_List.Checked Then
            printLabels = False
            GroupBox_Labels.Visible = False
            GroupBox_List.Visible = True
            myPrintDocument.Font = New Drawing.Font("Arial", 8)
        Else
            printLabels = True
            GroupBox_Labels.Visible = True
            GroupBox_List.Visible = False
            myPrintDocument.Font = New Drawing.Font("Arial", 12)
        End If

        If myPrintDocument.PrintLabels <> printLabels Then
            myPrintDocument.PrintLabels = printLabels
            ' Update : the data does not have to be updated
            PrintPreviewControl1.Document = myPrintDocument
        End If

    End Sub

    Private Sub NumericUpDown_Horizontal_ValueChanged( _
    ByVal sender As Object, ByVal e As System.EventArgs) Handles NumericUpDown_Horizontal.ValueChanged
        ' Set the PrintPreviewControl1 to display the selected number of pages across
        PrintPreviewControl1.Columns = NumericUpDown_Horizontal.Value
    End Sub

    Private Sub NumericUpDown_Vertical_ValueChanged( _
    ByVal sender As Object, ByVal e As System.EventArgs) Handles NumericUpDown_Vertical.ValueChanged
        ' Set the PrintPreviewControl1 to display the selected number of pages down
        PrintPreviewControl1.Rows = NumericUpDown_Vertical.Value
    End Sub

    Private Sub NumericUpDown_Zoom_ValueChanged( _
    ByVal sender As Object, ByVal e As System.EventArgs) Handles NumericUpDown_Zoom.ValueChanged
        ' Set the PrintPreviewControl1 to the selected zoom value
        PrintPreviewControl1.Zoom = NumericUpDown_Zoom.Value / 100
    End Sub

    Private Sub Button_Font_Click( _
    ByVal sender As Object, ByVal e As System.EventArgs) Handles Button_Font.Click

        Dim fdg As New FontDialog

        fdg.AllowSimulations = True
        fdg.AllowVectorFonts = True
        fdg.AllowVerticalFonts = False
        fdg.Color = Color.Black
        fdg.FontMustExist = True
        fdg.ShowColor = False
        fdg.ShowEffects = True
        ' Starts the dialog from the document's current font, so cancelling leaves it unchanged.
        fdg.Font = myPrintDocument.Font

        If fdg.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            myPrintDocument.Font = fdg.Font

            PrintPreviewControl1.Document = myPrintDocument
        End If

        fdg.Dispose()

        fdg = Nothing

    End Sub

    Private Sub TextBox_Province_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox_Province.Validated
        ' update province name
        If myPrintDocument.Province <> TextBox_Province.Text Then
            ' The comparison skips redrawing the preview when the text has not changed.
            myPrintDocument.Province = TextBox_Province.Text

            PrintPreviewControl1.Document = myPrintDocument
        End If
    End Sub

    Private Sub TextBox_Province_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox_Province.KeyUp
        ' update province name
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Space Then
            ' Enter or Space applies the province at once by reusing the Validated logic, which
            ' does nothing if the text is unchanged.
            TextBox_Province_Validated(Nothing, Nothing)
        End If

    End Sub

    Private Sub NumericUpDown_perLine_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumericUpDown_perLine.ValueChanged
        ' The Decimal spinner value is converted implicitly to the document property's type.
        myPrintDocument.LabelsPerLine = NumericUpDown_perLine.Value

        PrintPreviewControl1.Document = myPrintDocument
    End Sub

    Private Sub NumericUpDown_PagesForLine_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumericUpDown_PagesForLine.ValueChanged

        myPrintDocument.UsePagesForLine = NumericUpDown_PagesForLine.Value

        PrintPreviewControl1.Document = myPrintDocument

    End Sub

    Private Sub Button_PaperSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_PaperSettings.Click

        Dim page As New PageSetupDialog
        ' The dialog works on the shared document, and the preview is refreshed only when the user
        ' confirms with OK.
        page.Document = myPrintDocument
        If page.ShowDialog = DialogResult.OK Then
            PrintPreviewControl1.Document = myPrintDocument
        End If
        page.Dispose()

    End Sub
End Class
