''' <summary>
''' Sets up the agency edit grid over the shared vCompany table and sends the user's edits to the
''' web service. initEditAgencyModule binds the grid and applies a column style that hides the ID
''' column and blanks nulls. sendChanges receives tables of added, modified and deleted rows, strips
''' extra characters from postal codes, phones and faxes in the added and modified ones, and turns
''' each row into one string joined by "¦". On a web error it rejects the pending vCompany changes;
''' on success it accepts them.
''' </summary>
Module Module_EditAgency
    'shared variables
    Private mainForm As MainView
    Friend Sub initEditAgencyModule(ByRef theMainViewForm As MainView)
        mainForm = theMainViewForm
        ' Binds to the same ProjectData instance filled by the data processing module, so grid
        ' edits change the rows that the tree view reads.
        mainForm.DataGrid_EditAgency.SetDataBinding(ProjectData, "vCompany")
        ' Turning navigation off keeps the grid on the vCompany rows without links to related
        ' tables.
        mainForm.DataGrid_EditAgency.AllowNavigation = False
        mainForm.DataGrid_EditAgency.CaptionVisible = False

        ' The style only applies because its MappingName equals the bound table name "vCompany".
        AddCustomDataTableStyle()
    End Sub
    Private Sub AddCustomDataTableStyle()
        Dim ts1 As DataGridTableStyle = New DataGridTableStyle
        ts1.MappingName = "vCompany"

        ' Set alternating back color.
        ts1.AlternatingBackColor = Color.LightGray

        ' Enable sorting.
        ts1.AllowSorting = True

        ' Once a table style has column styles, the grid shows only the columns listed here,
        ' matched by column name.
        Dim colStyle As DataGridTextBoxColumn

        ' Define the ID column.
        colStyle = New DataGridTextBoxColumn
        colStyle.MappingName = "ID"
        colStyle.HeaderText = "ID"
        ' A width of zero hides the ID while keeping it in the bound row, and ReadOnly stops it
        ' being edited.
        colStyle.Width = 0 'its ID should not be visible
        colStyle.ReadOnly = True
        ' An empty NullText shows database nulls as blank cells instead of the grid's default null
        ' text.
        colStyle.NullText = ""
        ' Add this column to the table.
        ts1.GridColumnStyles.Add(colStyle)

        'define the companyname column
        colStyle = New DataGridTextBoxColumn
        colStyle.MappingName = "CompanyName"
        colStyle.HeaderText = "Agency"
        colStyle.Width = 200
        colStyle.NullText = ""
        ts1.GridColumnStyles.Add(colStyle)

        'define type column
        colStyle = New DataGridTextBoxColumn
        colStyle.MappingName = "Type"
        colStyle.HeaderText = "Type"
        colStyle.Width = 80
        colStyle.NullText = ""
        ts1.GridColumnStyles.Add(colStyle)

        colStyle = New DataGridTextBoxColumn
        colStyle.MappingName = "Address"
        colStyle.HeaderText = "Address"
        colStyle.Width = 200
        colStyle.NullText = ""
        ts1.GridColumnStyles.Add(colStyle)

        colStyle = New DataGridTextBoxColumn
        colStyle.MappingName = "City"
        colStyle.HeaderText = "City"
        colStyle.Width = 80
        colStyle.NullText = ""
        ts1.GridColumnStyles.Add(colStyle)

        colStyle = New DataGridTextBoxColumn
        colStyle.MappingName = "PostalCode"
        colStyle.HeaderText = "ZIP/Postal Code"
        colStyle.Width = 60
        colStyle.NullText = ""
        ts1.GridColumnStyles.Add(colStyle)

        colStyle = New DataGridTextBoxColumn
        colStyle.MappingName = "Suite"
        colStyle.HeaderText = "Suite"
        colStyle.Width = 40
        colStyle.NullText = ""
        ts1.GridColumnStyles.Add(colStyle)

        colStyle = New DataGridTextBoxColumn
        colStyle.MappingName = "Phone"
        colStyle.HeaderText = "Phone"
        colStyle.Width = 80
        colStyle.NullText = ""
        ts1.GridColumnStyles.Add(colStyle)

        colStyle = New DataGridTextBoxColumn
        colStyle.MappingName = "Fax"
        colStyle.HeaderText = "Fax"
        colStyle.Width = 80
        colStyle.NullText = ""
        ts1.GridColumnStyles.Add(colStyle)

        colStyle = New DataGridTextBoxColumn
        colStyle.MappingName = "Email"
        colStyle.HeaderText = "Email"
        colStyle.Width = 90
        colStyle.NullText = ""
        ts1.GridColumnStyles.Add(colStyle)

        colStyle = New DataGridTextBoxColumn
        colStyle.MappingName = "WebPage"
        colStyle.HeaderText = "Web Page"
        colStyle.Width = 200
        colStyle.NullText = ""
        ts1.GridColumnStyles.Add(colStyle)

        ' Add this tablestyle to the editboxDataGrid tablestyles.
        mainForm.DataGrid_EditAgency.TableStyles.Add(ts1)
    End Sub
    Friend Sub sendChanges(ByRef addedDT As DataTable, ByRef modifiedDT As DataTable, _
    ByRef deletedDT As DataTable)
        ' Deleted rows are not cleaned, so only added and modified rows have their postal code,
        ' phone and fax values rewritten in place.
        formatDT(addedDT) 'delete extra chars from phones and ZIP codes
        formatDT(modifiedDT) 'delete extra chars from phones and ZIP codes

        With mainForm
            ' The same "¦" delimiter is passed to the service call below so both sides split rows
            ' the same way.
            Dim addedArray() As Object = tableToArray(addedDT, "¦"c)
            Dim modifiedArray() As Object = tableToArray(modifiedDT, "¦"c)
            Dim deletedArray() As Object = tableToArray(deletedDT, "¦"c)
            Try
                .setStatus("Connecting www.zalmetro.com Webservice...")
                .TimerProgressAnimation.Enabled = True
                Dim ws As New HeadHunterClient.com.zalmetro.www.HeadHunter
                Dim iAsyncRes As IAsyncResult = ws.BeginEditAgencies(addedArray, modifiedArray, deletedArray, "¦"c, Nothing, Nothing)
                ' Waits on the handle, so the UI thread is blocked until the service answers.
                iAsyncRes.AsyncWaitHandle.WaitOne()
                Dim myResult As Object() = ws.EndEditAgencies(iAsyncRes)
                messageProcessor(myResult)
                ' Accepting only after the reply has been handled turns the edits into the new
                ' baseline for later change tracking.
                ProjectData.Tables("vCompany").AcceptChanges()
                .setStatus("Remote Data obtained")
            Catch ex As Net.WebException
                .setStatus("ERROR:" & ex.Message)
                ' On a web error every pending vCompany edit is rolled back to the last accepted
                ' state, so the grid again shows the data as last loaded or sent.
                ProjectData.Tables("vCompany").RejectChanges()
            Finally
                .TimerProgressAnimation.Enabled = False
                .ProgressBar1.Value = 0
                .ProgressBar1.Refresh()
                .ProgressBar1.Visible = False
            End Try
        End With
    End Sub
    Private Sub formatDT(ByRef dt As DataTable)
        If dt Is Nothing Then Exit Sub
        For Each dr As DataRow In dt.Rows
            ' Null values are skipped so no null is passed to deleteExtraChars.
            If Not dr.IsNull("PostalCode") Then dr("PostalCode") = deleteExtraChars(dr("PostalCode"))
            If Not dr.IsNull("Phone") Then dr("Phone") = deleteExtraChars(dr("Phone"))
            If Not dr.IsNull("Fax") Then dr("Fax") = deleteExtraChars(dr("Fax"))
        Next
    End Sub
    Private Function tableToArray(ByRef aTable As DataTable, ByVal chDelimeter As Char) As Object()
        ' A missing table gives an empty array, so the service still receives all three lists.
        If aTable Is Nothing Then Return New Object() {}
        Dim myAL As New ArrayList()
        Dim myString As String
        For Each myDataRow As DataRow In aTable.Rows
            myString = ""
            For Each myDataColumn As DataColumn In aTable.Columns
                ' Type values are sent through convertLongCompanyTypeToShort; every other column
                ' is sent as its text value, in the table's column order.
                If myDataColumn.ColumnName = "Type" Then
                    myString &= convertLongCompanyTypeToShort(myDataRow(myDataColumn)) & chDelimeter
                Else
                    myString &= myDataRow(myDataColumn) & chDelimeter
                End If
            Next
            ' Each column adds a trailing delimiter, and Left drops the last one; values 5, "Acme"
            ' give "5¦Acme¦" cut to "5¦Acme".
            myAL.Add(Left(myString, Len(myString) - 1))
        Next
        Return myAL.ToArray()
    End Function
End Module
