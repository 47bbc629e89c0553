' Prints the rows of a DataTable either as postal address labels or as a column list, as a
' PrintDocument whose pages go to a preview controller by default. Each PrintPage call draws one
' page and sets HasMorePages while rows remain. The fields lastPrintedRowIndex and
' lastPrintedPageIndex carry the position between calls and are reset to zero whenever a print run
' begins. Label pages place several labels across the sheet, four text lines each, and skip rows
' without a full address. List pages size columns from text lengths. When a row needs more than
' one page across, the same block of rows is printed once per column slice before the next block.
Option Explicit On

Imports System.Drawing.Printing
Imports System.Drawing.Imaging
Imports System.ComponentModel

Public Class ComponentPrint
    Inherits System.Drawing.Printing.PrintDocument

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' Runs the parameterless setup first, then adds the component to the designer container, which
    ''' disposes it along with its other components.
    ''' </summary>
    Public Sub New(ByVal Container As System.ComponentModel.IContainer)
        MyClass.New()

        'Required for Windows.Forms Class Composition Designer support
        Container.Add(Me)
        Me.InitializePrintController()
    End Sub

    Public Sub New()
        MyBase.New()
        ' This call is required by the Component Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call
        Me.InitializePrintController()
    End Sub

    'Required by the Component Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' The designer container is released only when disposing is True; the base PrintDocument
    ''' cleanup runs in either case.
    ''' </summary>
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    ' NOTE: The following procedure is required by the Component Designer
    ' It can be modified using the Component Designer.
    ' Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
    End Sub

#End Region

    ''' <summary>
    ''' Pages are rendered to preview images unless a caller replaces PrintController. The Arial 8
    ''' default applies only when no font is set, so a font assigned earlier survives a second call.
    ''' </summary>
    Private Sub InitializePrintController()
        Me.PrintController = New System.Drawing.Printing.PreviewPrintController
        Me.DocumentName = "Grabber document"
        If myFont Is Nothing Then
            myFont = New System.Drawing.Font("Arial", 8)
        End If
    End Sub
    ''' <summary>
    ''' Source rows for both layouts; label mode reads the columns by name, list mode by position.
    ''' </summary>
    Private myTable As New DataTable
    ''' <summary>
    ''' PrintPage draws only while this holds the DataTable type; any other Type yields a single
    ''' blank page.
    ''' </summary>
    Private myFrom As Type = GetType(DataTable)
    Private myPrintLabels As Boolean = False
    Private myFont As Drawing.Font
    ''' <summary>
    ''' When not empty, this is added after the city on each label, with only its first letter
    ''' capitalised.
    ''' </summary>
    Private myProvince As String
    ' Without NoClip, Mono prints nothing of a one-line cell below the top of a printer's page.
    ' LineLimit keeps one whole line a cell.
    Private cellFormat As New StringFormat(StringFormatFlags.NoClip Or StringFormatFlags.LineLimit)
    ''' <summary>
    ''' Number of labels placed side by side; the page width is split evenly among them, so this
    ''' must be at least 1.
    ''' </summary>
    Private myLabelsPerLine As Byte = 2
    ''' <summary>
    ''' Number of pages each list row spans across; must be at least 1. The list printer uses
    ''' fewer when the columns fit on fewer pages.
    ''' </summary>
    Private myUsePagesForLine As Byte = 1

    Public Shadows Property UsePagesForLine() As Byte
        Get
            Return myUsePagesForLine
        End Get
        Set(ByVal Value As Byte)
            myUsePagesForLine = Value
        End Set
    End Property
    Public Shadows Property LabelsPerLine() As Byte
        Get
            Return myLabelsPerLine
        End Get
        Set(ByVal Value As Byte)
            myLabelsPerLine = Value
        End Set
    End Property
    Public Shadows Property Province() As String
        Get
            Return myProvince
        End Get
        Set(ByVal Value As String)
            myProvince = Value
        End Set
    End Property

    Public Shadows Property Font() As Font
        Get
            Return myFont
        End Get
        Set(ByVal Value As Font)
            myFont = Value
        End Set
    End Property
    ''' <summary>
    ''' Declared Friend, so only code in the same assembly can switch between label and list output.
    ''' </summary>
    Friend Property PrintLabels() As Boolean
        Get
            Return myPrintLabels
        End Get
        Set(ByVal Value As Boolean)
            myPrintLabels = Value
        End Set
    End Property
    Public Property table() As DataTable
        Get
            Return myTable
        End Get
        Set(ByVal Value As DataTable)
            myTable = Value
        End Set
    End Property
    Public Property from() As Type
        Get
            Return myFrom
        End Get
        Set(ByVal Value As Type)
            myFrom = Value
        End Set
    End Property

    ''' <summary>
    ''' Both layouts get a gap of four units. The labels routine accepts it but places each label by
    ''' its computed width alone.
    ''' </summary>
    Public Sub ComponentPrint_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles Me.PrintPage
        If myFrom Is GetType(DataTable) Then
            ' Mono's printer page takes a display unit (1/100 inch) for a point (1/72 inch).
            If Not Me.PrintController.IsPreview AndAlso Type.GetType("Mono.Runtime") IsNot Nothing Then e.Graphics.ScaleTransform(0.72F, 0.72F)
            If myPrintLabels Then
                Me.printLabelsFromTable(e, 4)
            Else
                Me.printListFromTable(e, 4)
            End If
        End If
    End Sub

    Private Sub printLabelsFromTable(ByVal e As System.Drawing.Printing.PrintPageEventArgs, _
                                    Optional ByVal spaceBetweanColumns As Byte = 4)
        Dim I As Byte
        Dim cRowLabelWidth As Single
        Dim cYPosition As Single
        Dim maxPageHeight As Single
        Dim curY As Single
        ' Held as Single to match the loop counter. An empty table gives -1, so the loop never
        ' runs and no further page is requested.
        Dim MaxRowNum As Single = myTable.Rows.Count - 1

        cYPosition = 0
        maxPageHeight = e.PageBounds.Height / myFont.GetHeight(e.Graphics)
        I = 1
        cRowLabelWidth = e.PageBounds.Width / myLabelsPerLine

        ' The field itself is the loop counter. After Exit For it holds the first unprinted row
        ' for the next page; after a full run it is one past the last row.
        For Me.lastPrintedRowIndex = Me.lastPrintedRowIndex To MaxRowNum Step 1

            If MaxRowNum >= Me.lastPrintedRowIndex And cYPosition < (maxPageHeight - 5) Then
                curY = e.PageBounds.Top + (cYPosition) * myFont.GetHeight(e.Graphics)
                ' A slot advances only when drawLabel printed something, so rows without a full
                ' address leave no gap.
                If Me.drawLabel(myTable.Rows(Me.lastPrintedRowIndex), e.Graphics, Me.myFont, _
                    e.PageBounds.Left + cRowLabelWidth * (I - 1), _
                     curY, _
                    cRowLabelWidth, myProvince) = True Then
                    I += 1
                End If

                ' Each label row takes five font lines: four text lines and one blank.
                If I > myLabelsPerLine Then
                    I = 1
                    cYPosition += 5
                End If

            Else
                Exit For
            End If
        Next

        If MaxRowNum >= Me.lastPrintedRowIndex Then
            e.HasMorePages = True

        End If
    End Sub

    Private Sub printListFromTable(ByVal e As System.Drawing.Printing.PrintPageEventArgs, _
                                Optional ByVal spaceBetweanColumns As Byte = 4)
        Dim cColumnWidth(myTable.Columns.Count - 1) As Single
        Dim MaxValue(myTable.Columns.Count - 1) As Single
        ' Column widths are estimated from at most the first 256 rows, indices 255 down to 0,
        ' clipped to the table size. An empty table leaves every width at zero.
        Dim i As Single = 255
        Dim Maxi As Single = myTable.Rows.Count - 1
        Dim Maxj As Single = myTable.Columns.Count - 1
        Dim curStringWidth, curColumnWidth, curLineWidth, SumColumnWidth As Single
        Dim YPosition, maxPageHeight, RowY As Single
        Dim j, jPosition, XAll As Byte
        Dim columnsCountForPage As Integer()
        Dim pagesForLine As Byte = myUsePagesForLine
        Dim LastPrintedColumnIndexInPage As Integer

        If i > Maxi Then i = Maxi

        'recalculated columnWidth for page
        For i = i To 0 Step -1
            For j = 0 To Maxj
                If myTable.Rows(CInt(i)).IsNull(j) = False Then
                    ' MaxValue ends as the largest Len of each column's sampled non-null values.
                    curStringWidth = Len(myTable.Rows(CInt(i)).Item(j))
                    If MaxValue(j) < curStringWidth Then
                        MaxValue(j) = curStringWidth
                    End If
                End If
            Next
        Next
        For Each curColumnWidth In MaxValue
            SumColumnWidth += curColumnWidth
        Next

        ' The guard prevents a division by zero when the sample is empty. The printable width
        ' times the page count is shared in proportion to MaxValue. Example: width 650, one page,
        ' MaxValue 10, 20, 35 (sum 65) gives 100, 200, 350.
        If SumColumnWidth > 0 Then
            For j = 0 To MaxValue.Length - 1
                cColumnWidth(j) = ((e.MarginBounds.Width * myUsePagesForLine) / SumColumnWidth) * MaxValue(j)
            Next
        End If

        'check is out of limits
        For j = 0 To MaxValue.Length - 1
            ' Each column is capped at its length times the font's point size, and the excess,
            ' divided by (column count - j + 1), is added to each later column. With 8 pt the caps
            ' are 80, 160, 280. Column 0 gives up 20, adding 5 to each later one (205, 355).
            ' Column 1 gives up 45, adding 15 (370). Column 2 drops to 280, ending at 80, 160,
            ' 280.
            curLineWidth = MaxValue(j) * myFont.SizeInPoints
            If cColumnWidth(j) > curLineWidth Then
                curColumnWidth = (cColumnWidth(j) - curLineWidth) / (MaxValue.Length - j + 1)
                cColumnWidth(j) = curLineWidth
                For XAll = j + 1 To MaxValue.Length - 1
                    cColumnWidth(XAll) = cColumnWidth(XAll) + curColumnWidth
                Next
            End If
        Next

        'split columns into pages
        ReDim columnsCountForPage(myUsePagesForLine - 1)
        ' Each entry is the index of the first column on that slice, and slice 0 starts at column
        ' 0. UsePagesForLine of 0 leaves this array empty, which is why it must be at least 1.
        columnsCountForPage(0) = 0
        If myUsePagesForLine > 1 Then
            For jPosition = 1 To myUsePagesForLine - 1
                SumColumnWidth = 0
                ' Widths are summed from the previous slice's first column, and the column that
                ' pushes the sum past the margin width starts the next slice. Example: widths 300,
                ' 300, 300 in a width of 650 make slice 1 start at column 2. If the remaining
                ' columns fit, the entry stays 0.
                For XAll = columnsCountForPage(jPosition - 1) To cColumnWidth.Length - 1
                    SumColumnWidth += cColumnWidth(XAll)
                    If SumColumnWidth > e.MarginBounds.Width Then
                        columnsCountForPage(jPosition) = XAll
                        Exit For
                    End If
                Next
            Next
        End If

        For jPosition = 1 To myUsePagesForLine - 1
            ' A zero start after slice 0 means no columns were left over, so the slices in use end
            ' there.
            If columnsCountForPage(jPosition) = 0 Then
                ' Fewer pages are used for this block, and the UsePagesForLine setting stays as
                ' set, so every slice and later print job splits the columns alike.
                pagesForLine = jPosition
                Exit For
            End If
        Next

        YPosition = 0
        ' List capacity uses the margin area, with one font line per row.
        maxPageHeight = e.MarginBounds.Height / myFont.GetHeight(e.Graphics)
        ' Remembers the first row of this block so the next column slice reprints the same rows.
        Dim saveIndex As Single = Me.lastPrintedRowIndex
        For Me.lastPrintedRowIndex = Me.lastPrintedRowIndex To Maxi Step 1

            If Maxi >= Me.lastPrintedRowIndex And YPosition < maxPageHeight Then
                RowY = e.MarginBounds.Top + YPosition * myFont.GetHeight(e.Graphics)
                LastPrintedColumnIndexInPage = -1
                ' Slices before the last stop just before the next slice's first column. The last
                ' slice passes -1, which drawLine reads as the final column.
                If Me.lastPrintedPageIndex < (pagesForLine - 1) Then
                    LastPrintedColumnIndexInPage = columnsCountForPage(Me.lastPrintedPageIndex + 1) - 1
                End If

                drawLine(myTable.Rows(Me.lastPrintedRowIndex), e.Graphics, Me.myFont, _
                         e.MarginBounds.Left, e.MarginBounds.Width, RowY, cColumnWidth, _
                         spaceBetweanColumns, _
                         columnsCountForPage(Me.lastPrintedPageIndex), _
                         LastPrintedColumnIndexInPage)
                YPosition += 1
            Else
                Exit For
            End If
        Next

        ' After the last slice the index wraps to 0 and the rows move on; otherwise the rows
        ' rewind to saveIndex. Example: with 100 rows, 50 per page and 2 slices, the pages are
        ' rows 0-49 slice 0, rows 0-49 slice 1, rows 50-99 slice 0, then rows 50-99 slice 1.
        Me.lastPrintedPageIndex += 1
        If Me.lastPrintedPageIndex > (pagesForLine - 1) Then
            Me.lastPrintedPageIndex = 0
        Else
            Me.lastPrintedRowIndex = saveIndex
        End If

        If Maxi >= Me.lastPrintedRowIndex Then e.HasMorePages = True


    End Sub

    ''' <summary>
    ''' Needs columns named Name, Address, City and ZIP/Postal. A row with a null or empty Address,
    ''' City or ZIP/Postal draws nothing and returns False. Otherwise four lines are drawn, one font
    ''' Height apart: the name, the address, the city with the optional province, and the
    ''' upper-cased postal code.
    ''' </summary>
    Private Function drawLabel(ByVal Row As DataRow, _
                                   ByVal graph As Graphics, _
                                   ByVal pFont As Font, _
                                   ByVal x As Single, ByVal y As Single, _
                                   ByVal LabelWidth As Single, _
                                   Optional ByVal province As String = "") As Boolean
        Dim curString As String
        Dim curRectF As RectangleF

        If Row.IsNull("Address") Or Row.IsNull("City") Or Row.IsNull("ZIP/Postal") Then
            Return False
        End If
        If Row.Item("Address") = "" Or Row.Item("City") = "" Or Row.Item("ZIP/Postal") = "" Then
            Return False
        End If


        curRectF = New RectangleF(x, y, LabelWidth, pFont.Height)
        If Row.IsNull("Name") = False Then
            curString = Row.Item("Name")
        End If
        graph.DrawString(curString, pFont, Brushes.Black, curRectF, cellFormat)

        curRectF = New RectangleF(x, y + pFont.Height, LabelWidth, pFont.Height)
        curString = Row.Item("Address") & ", "
        graph.DrawString(curString, pFont, Brushes.Black, curRectF, cellFormat)

        curRectF = New RectangleF(x, y + pFont.Height * 2, LabelWidth, pFont.Height)
        ' FCase is only reached with a non-empty city or province, since both are checked first.
        curString = FCase(Row.Item("City")) & ", "
        If province <> "" Then curString = curString & FCase(province) & ", "
        graph.DrawString(curString, pFont, Brushes.Black, curRectF, cellFormat)

        curRectF = New RectangleF(x, y + pFont.Height * 3, LabelWidth, pFont.Height)
        curString = UCase(Row.Item("ZIP/Postal"))
        graph.DrawString(curString, pFont, Brushes.Black, curRectF, cellFormat)

        Return True
    End Function


    ''' <summary>
    ''' Draws one row's cells from startColumn to finishColumn on a single line. Without widths,
    ''' each column gets an equal share of pageWidth. With widths, the offset starts at x for
    ''' startColumn, so each slice begins at the left margin. Each cell is narrowed by the gap.
    ''' Example: widths 80, 160, 280, columns 1-2, x 100 and gap 4 put column 1 at 100 (width 156)
    ''' and column 2 at 260 (width 276).
    ''' </summary>
    Private Sub drawLine(ByVal Row As DataRow, _
                                    ByVal graph As Graphics, _
                                    ByVal pFont As Font, _
                                    ByVal x As Single, _
                                    ByVal pageWidth As Single, _
                                    ByVal y As Single, _
                                    Optional ByVal columnWidths() As Single = Nothing, _
                                    Optional ByVal spaceBetweanColumns As Byte = 0, _
                                    Optional ByVal startColumn As Integer = 0, _
                                    Optional ByVal finishColumn As Integer = -1)
        Dim curString As String
        Dim curRectF As RectangleF
        Dim cColumnWidth As Single
        Dim columnIndex As Byte
        Dim xOffset As Single

        If columnWidths Is Nothing Then
            cColumnWidth = pageWidth / Row.ItemArray.Length
        End If
        If finishColumn < 0 Then finishColumn = Row.ItemArray.Length - 1

        For columnIndex = startColumn To finishColumn

            ' Null cells print as empty text.
            If Row.IsNull(columnIndex) Then
                curString = ""
            Else
                curString = Row.Item(columnIndex)
            End If

            If columnWidths Is Nothing Then
                If columnIndex > 0 Then
                    xOffset += cColumnWidth
                End If
            Else
                cColumnWidth = columnWidths(columnIndex)
                If columnIndex > startColumn Then xOffset += columnWidths(columnIndex - 1)
            End If

            curRectF = New RectangleF(x + xOffset, y, cColumnWidth - spaceBetweanColumns, pFont.Height)
            graph.DrawString(curString, pFont, Brushes.Black, curRectF, cellFormat)

        Next
    End Sub

    ''' <summary>
    ''' Resets the row and slice positions so every print or preview run starts at the first row and
    ''' first slice.
    ''' </summary>
    Protected Overrides Sub OnBeginPrint(ByVal e As System.Drawing.Printing.PrintEventArgs)
        Me.initPrint()
        MyBase.OnBeginPrint(e)
    End Sub

    ''' <summary>
    ''' Upper-cases the first character and lower-cases the rest, so "new YORK" becomes "New york".
    ''' </summary>
    Private Function FCase(ByVal str As String) As String
        FCase = UCase(Left(str, 1))
        FCase = FCase + LCase(Right(str, Len(str) - 1))
    End Function

    ''' <summary>
    ''' Also resets on the BeginPrint event, which the base OnBeginPrint raises after the reset
    ''' above.
    ''' </summary>
    Private Sub ComponentPrint_BeginPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles MyBase.BeginPrint
        Me.initPrint()
    End Sub

    ''' <summary>
    ''' Position carried between PrintPage calls: the next row to draw and, in list mode, the column
    ''' slice being printed.
    ''' </summary>
    Private lastPrintedRowIndex As Single = 0
    Private lastPrintedPageIndex As Single = 0
    ''' <summary>
    ''' Public, so callers can also rewind the document by hand.
    ''' </summary>
    Sub initPrint()
        lastPrintedRowIndex = 0
        lastPrintedPageIndex = 0

    End Sub


End Class
