Imports System.Drawing
Imports System.Drawing.Printing

Public Class PrintTests
    Private ReadOnly window As MainView = ProgramWindow.Main
    ''' <summary>
    ''' The PDF printer writes its files into the PDF folder under HOME.
    ''' </summary>
    Private Shared ReadOnly pdfFolder As String = IO.Path.Combine(Environment.GetEnvironmentVariable("HOME"), "PDF")

    ''' <summary>
    ''' The pages the document renders for its preview.
    ''' </summary>
    Private Shared Function Preview(ByVal document As ComponentPrint) As Bitmap()
        ' The preview controller keeps each page as an image instead of sending it to a printer.
        ' Print still runs the full BeginPrint and PrintPage sequence, once per call. The document
        ' keeps this controller afterwards.
        Dim controller As New PreviewPrintController
        document.PrintController = controller
        document.Print()
        Return controller.GetPreviewPageInfo().Select(Function(p) CType(p.Image, Bitmap)).ToArray()
    End Function

    ''' <summary>
    ''' Whether anything is drawn inside this part of the page.
    ''' </summary>
    Private Shared Function Inked(ByVal page As Bitmap, ByVal area As Rectangle) As Boolean
        ' The scan is clipped to the page, so an area reaching past its edge is cut short. An
        ' empty area gives False. Any pixel darker than half brightness counts as ink.
        For x As Integer = area.Left To Math.Min(area.Right, page.Width) - 1
            For y As Integer = area.Top To Math.Min(area.Bottom, page.Height) - 1
                If page.GetPixel(x, y).GetBrightness() < 0.5 Then Return True
            Next
        Next
        Return False
    End Function

    ''' <summary>
    ''' Prints through the printer picture, answering the print dialog with OK, and returns the text
    ''' of the PDF the PDF printer writes, its spaces and line ends made single spaces and its
    ''' ligatures letters.
    ''' </summary>
    Private Shared Function PrintToPdf(ByVal form As FormPrint) As String
        IO.Directory.CreateDirectory(pdfFolder)
        ' Files already in the folder are noted so only the newly written PDF is read.
        Dim before As String() = IO.Directory.GetFiles(pdfFolder)
        ' Clicking the print picture opens the print dialog, which the handler answers with OK.
        ProgramWindow.Run(Sub() ProgramWindow.Raise(form.PictureBox_Print, "OnClick", EventArgs.Empty), Sub(dialog) dialog.DialogResult = DialogResult.OK)
        For i As Integer = 1 To 100
            Dim written As String = IO.Directory.GetFiles(pdfFolder).Except(before).FirstOrDefault()
            ' Waits for the new file to be non-empty, then half a second more so the printer can
            ' finish it. It gives up after about 20 seconds.
            If written IsNot Nothing AndAlso New IO.FileInfo(written).Length > 0 Then
                Threading.Thread.Sleep(500)
                ' FormKC turns ligature characters into their letters, and the split joins the
                ' words with single spaces: "A\n\nB  C" gives "A B C".
                Dim text As String = ProgramWindow.Output("pdftotext", """" & written & """ -").Normalize(System.Text.NormalizationForm.FormKC)
                Return String.Join(" ", text.Split(New Char() {" "c, ControlChars.Lf, ControlChars.FormFeed}, StringSplitOptions.RemoveEmptyEntries))
            End If
            Threading.Thread.Sleep(200)
        Next
        Throw New TimeoutException("The PDF printer wrote nothing.")
    End Function

    <Fact>
    Public Sub FilePrintPreviewsAndPrintsTheAgencyList()
        ProgramWindow.Run(Sub() window.MenuItem_Print.PerformClick())
        Dim form As FormPrint = ProgramWindow.Find(Of FormPrint)()
        ProgramWindow.Run(Sub()
                              Dim table As DataTable = form.myPrintDocument.table
                              Assert.Equal(New String() {"Name", "Address", "City", "ZIP/Postal", "Phone"}, table.Columns.Cast(Of DataColumn).Select(Function(c) c.ColumnName))
                              ' The print table holds one row per row of vCompany.
                              Assert.Equal(ProjectData.Tables("vCompany").Rows.Count, table.Rows.Count)
                              Assert.True(form.GroupBox_List.Visible)
                              Assert.Same(form.myPrintDocument, form.PrintPreviewControl1.Document)
                              ' Zoom is a percentage, so 100 gives a preview zoom of 1.0.
                              ' Horizontal and vertical set the preview's columns and rows of
                              ' pages.
                              form.NumericUpDown_Zoom.Value = 100
                              form.NumericUpDown_Horizontal.Value = 2
                              form.NumericUpDown_Vertical.Value = 2
                              Assert.Equal(1.0, form.PrintPreviewControl1.Zoom)
                              Assert.Equal(2, form.PrintPreviewControl1.Columns)
                              Assert.Equal(2, form.PrintPreviewControl1.Rows)
                              Assert.Equal(1, Preview(form.myPrintDocument).Length)
                          End Sub)
        Dim printed As String = PrintToPdf(form)
        ' Each field is framed by spaces, so a name or city is matched whole and not only inside a
        ' longer word.
        For Each row As DataRow In form.myPrintDocument.table.Rows
            Assert.Contains(CStr(row("Name")) & " ", printed)
            Assert.Contains(" " & CStr(row("City")) & " ", printed)
            Assert.Contains(" " & CStr(row("Phone")), printed)
        Next
    End Sub

    <Fact>
    Public Sub MailLabelsPreviewAndPrint()
        ProgramWindow.Run(Sub() window.MenuItem_PrintLabels.PerformClick())
        Dim form As FormPrint = ProgramWindow.Find(Of FormPrint)()
        ProgramWindow.Run(Sub()
                              ' The labels menu opens the same print form, already in label mode
                              ' with the province "Ontario" filled in.
                              Assert.True(form.myPrintDocument.PrintLabels)
                              Assert.True(form.GroupBox_Labels.Visible)
                              Assert.Equal("Ontario", form.TextBox_Province.Text)
                              Assert.Equal("Ontario", form.myPrintDocument.Province)
                              form.NumericUpDown_perLine.Value = 1
                              Assert.Equal(1, form.myPrintDocument.LabelsPerLine)
                              ' The two radio buttons switch the document between list and labels.
                              form.RadioButton_List.Checked = True
                              Assert.False(form.myPrintDocument.PrintLabels)
                              form.RadioButton_mailingLabels.Checked = True
                              Assert.True(form.myPrintDocument.PrintLabels)
                              Assert.Equal(1, Preview(form.myPrintDocument).Length)
                          End Sub)
        Dim printed As String = PrintToPdf(form)
        ' One label a row, whichever agencies other tests left: every label after the first stands in a row of its own.
        Dim labels As DataRow() = form.myPrintDocument.table.Select("Address<>'' AND City<>'' AND [ZIP/Postal]<>''")
        Assert.True(labels.Length > 1)
        For Each row As DataRow In labels
            Assert.Contains(CStr(row("Name")) & " " & CStr(row("Address")) & ", ", printed)
            ' The label writes a city as "St. thomas": its first letter capital, the rest small.
            Dim city As String = CStr(row("City"))
            ' For example, "ST. THOMAS" becomes "St. thomas". The postal code is printed in
            ' capitals.
            Assert.Contains(UCase(Left(city, 1)) & LCase(Mid(city, 2)) & ", Ontario, " & UCase(CStr(row("ZIP/Postal"))), printed)
        Next
    End Sub

    ''' <summary>
    ''' Each row is named by the text plus its number, e.g. Table(2, "A") gives "A1" and "A2". Every
    ''' row shares one fixed postal code and phone.
    ''' </summary>
    Private Shared Function Table(ByVal rows As Integer, ByVal text As String) As DataTable
        Dim result As New DataTable("PrintTable")
        For Each column As String In New String() {"Name", "Address", "City", "ZIP/Postal", "Phone"}
            result.Columns.Add(column, GetType(String))
        Next
        For i As Integer = 1 To rows
            result.Rows.Add(New Object() {text & i, text, text, "K1A0B1", "6135550100"})
        Next
        Return result
    End Function

    <Fact>
    Public Sub LabelsSkipRowsWithoutAddressCityOrPostalCode()
        Dim document As New ComponentPrint
        document.table = Table(3, "Agency")
        ' The middle row loses its city, so only rows 1 and 3 qualify as labels.
        document.table.Rows(1)("City") = DBNull.Value
        document.PrintLabels = True
        document.LabelsPerLine = 2
        Dim page As Bitmap = Preview(document)(0)
        Dim half As Integer = page.Width \ 2
        ' Five text lines of the font at 96 dpi are taken as one label line. They are scaled to
        ' bitmap pixels by the ratio of the bitmap's height to the page's height, and the page's
        ' height, in hundredths of an inch, is converted at 96 dpi.
        Dim lineHeight As Integer = CInt(document.Font.GetHeight(96) * 5 * page.Height / (document.DefaultPageSettings.Bounds.Height * 96 / 100))
        ' Two labels, side by side on the first line; the row without a city takes no place.
        Assert.True(Inked(page, New Rectangle(0, 0, half, lineHeight)))
        Assert.True(Inked(page, New Rectangle(half, 0, half, lineHeight)))
        ' The band below the first line is empty: the third row took the second place on line one.
        Assert.False(Inked(page, New Rectangle(0, lineHeight, page.Width, lineHeight)))
    End Sub

    <Fact>
    Public Sub AListLineSpreadsOverThePagesSetForIt()
        Dim document As New ComponentPrint
        document.table = Table(3, New String("W"c, 60))
        Dim begun As Integer = 0
        ' Counts BeginPrint calls, to show one preview runs one print job.
        AddHandler document.BeginPrint, Sub() begun += 1
        Assert.Equal(1, Preview(document).Length)
        Assert.Equal(1, begun)
        document.UsePagesForLine = 2
        ' Sixty-letter fields make the line too wide for one page, so allowing two pages per line
        ' spreads it over two.
        Assert.Equal(2, Preview(document).Length)
        ' Three pages set: a landscape page fits the line, and the portrait print after it still
        ' spreads it over the two it needs.
        document.table = Table(3, New String("W"c, 30))
        document.UsePagesForLine = 3
        ' A landscape page is wide enough for the 30-letter line on one page, even with three
        ' pages allowed.
        document.DefaultPageSettings.Landscape = True
        Assert.Equal(1, Preview(document).Length)
        document.DefaultPageSettings.Landscape = False
        Assert.Equal(2, Preview(document).Length)
    End Sub

    <Fact>
    Public Sub MorePagesWhileRowsRemain()
        Dim document As New ComponentPrint
        document.table = Table(1, "Agency")
        Assert.Equal(1, Preview(document).Length)
        document.table = Table(300, "Agency")
        Dim pages As Integer = Preview(document).Length
        Assert.True(pages > 1)
        document.table = Table(600, "Agency")
        ' Twice the rows need at least twice the pages less one, since the last page may be partly
        ' filled. If 300 rows take 2 pages, 600 need at least 3.
        Assert.True(Preview(document).Length >= 2 * pages - 1)
        document.PrintLabels = True
        ' Labels of 600 rows also run past one page.
        Assert.True(Preview(document).Length > 1)
    End Sub
End Class
