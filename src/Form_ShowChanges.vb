' Lets the user review the pending added, modified and deleted rows of the shared vCompany table,
' then send them or discard them. The field initializers capture the changes with GetChanges when
' the form is constructed, so later edits are not shown. Load copies the deleted rows into a plain
' table, binds the three grids, hides empty ones, shares the height among the rest and blocks
' Continue if rows carry errors. Continue confirms and passes the three tables to sendChanges;
' Reset rejects every change in the source table.
Option Strict On
Public Class Form_ShowChanges

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Friend mainForm As MainView
    ''' <summary>
    ''' GetChanges returns Nothing when no row is in that state, so each of these snapshot tables
    ''' may be Nothing.
    ''' </summary>
    Private addedTBL As DataTable = ProjectData.Tables("vCompany").GetChanges(DataRowState.Added)
    Private modifiedTBL As DataTable = ProjectData.Tables("vCompany").GetChanges(DataRowState.Modified)
    Private deletedTBLoriginal As DataTable = ProjectData.Tables("vCompany").GetChanges(DataRowState.Deleted)
    ''' <summary>
    ''' Named vCompany so that the MappingName of CustomDataTableStyle matches it. It holds readable
    ''' copies of the deleted rows, whose current values cannot be accessed.
    ''' </summary>
    Private deletedTBL As New DataTable("vCompany")

    Private Sub Form_ShowChanges_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        mainForm.AddOwnedForm(Me)
        If Not deletedTBLoriginal Is Nothing Then
            ' Deleted rows are left out of a default Select, so the Deleted row state filter is
            ' needed to get them.
            Dim deletedRows() As DataRow = deletedTBLoriginal.Select(Nothing, Nothing, DataViewRowState.Deleted)
            Dim column As DataColumn
            For Each column In deletedTBLoriginal.Columns
                ' Adding a column by name alone creates a String column, so the copied values are
                ' stored as text.
                Me.deletedTBL.Columns.Add(column.ColumnName)
            Next
            For Each deletedRow As DataRow In deletedRows
                ' Appends an empty row, then fills it column by column from the Original version,
                ' the only version a deleted row still has.
                Me.deletedTBL.Rows.Add(New Object() {})
                For Each column In deletedTBLoriginal.Columns
                    Me.deletedTBL.Rows(Me.deletedTBL.Rows.Count - 1)(column.ColumnName) = deletedRow(column, DataRowVersion.Original)
                Next
            Next
            DataGrid_Deleted.SetDataBinding(Me.deletedTBL, "")
            DataGrid_Deleted.TableStyles.Add(CustomDataTableStyle)
        End If

        DataGrid_Added.SetDataBinding(addedTBL, "")
        DataGrid_Modified.SetDataBinding(modifiedTBL, "")
        DataGrid_Added.TableStyles.Add(CustomDataTableStyle)
        DataGrid_Modified.TableStyles.Add(CustomDataTableStyle)
        ' Counts the visible grids: it starts at 3 and drops by one for each empty grid.
        Dim dgCounter As Byte = 3
        'Set visibility and size
        If DataGrid_Added.VisibleRowCount = 0 Then
            DataGrid_Added.Visible = False
            dgCounter -= CType(1, Byte)
        Else
            checkErrors(addedTBL)
        End If

        If DataGrid_Modified.VisibleRowCount = 0 Then
            DataGrid_Modified.Visible = False
            dgCounter -= CType(1, Byte)
        Else
            checkErrors(modifiedTBL)
        End If

        ' An unbound grid also reports zero rows, so this hides the deleted grid when there were
        ' no deletions.
        If DataGrid_Deleted.VisibleRowCount = 0 Then
            DataGrid_Deleted.Visible = False
            dgCounter -= CType(1, Byte)
        End If

        ' Divides 360 pixels among the visible grids, for example 120 each for three or 180 each
        ' for two. When all three are hidden the heights are left unchanged, which also avoids
        ' dividing by zero.
        If dgCounter > 0 Then
            DataGrid_Added.Height = CType(360 / dgCounter, Integer)
            DataGrid_Modified.Height = DataGrid_Added.Height
            DataGrid_Deleted.Height = DataGrid_Added.Height
        End If

    End Sub

    ''' <summary>
    ''' If any row carries an error, shows the message and disables Continue, so the only ways out
    ''' are Back and Reset.
    ''' </summary>
    Private Sub checkErrors(ByRef aTable As DataTable)
        If aTable.HasErrors Then
            messageProcessor("You are trying to submit data wit errors. Please go back and correct them first.")
            Button_Continue.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Builds a new read-only style for the vCompany table on each call. It applies only to a bound
    ''' table whose name is vCompany.
    ''' </summary>
    Friend Function CustomDataTableStyle() As DataGridTableStyle
        'function for custom DataGrid Table Style
        Dim datagridTableStyle1 As New DataGridTableStyle
        datagridTableStyle1.MappingName = "vCompany"
        datagridTableStyle1.AlternatingBackColor = Color.LightGray
        datagridTableStyle1.AllowSorting = True
        datagridTableStyle1.ReadOnly = True
        'Declare columns
        Dim columnHiden As New DataGridTextBoxColumn
        columnHiden.MappingName = "ID"
        columnHiden.HeaderText = "ID"
        ' A width of 0 keeps the ID column bound but hides it from view.
        columnHiden.Width = 0
        columnHiden.ReadOnly = True
        columnHiden.NullText = "Enter a new name here..."
        datagridTableStyle1.GridColumnStyles.Add(columnHiden)

        Dim columnCompanyName As New DataGridTextBoxColumn
        columnCompanyName.MappingName = "CompanyName"
        columnCompanyName.HeaderText = "Agency"
        columnCompanyName.Width = 200
        columnCompanyName.NullText = "Enter a new name here..."
        datagridTableStyle1.GridColumnStyles.Add(columnCompanyName)

        Dim columnType As New DataGridTextBoxColumn
        columnType.MappingName = "Type"
        columnType.HeaderText = "Type"
        columnType.Width = 80
        columnType.NullText = ""
        datagridTableStyle1.GridColumnStyles.Add(columnType)

        Dim columnAddress As New DataGridTextBoxColumn
        columnAddress.MappingName = "Address"
        columnAddress.HeaderText = "Address"
        columnAddress.Width = 200
        columnAddress.NullText = ""
        datagridTableStyle1.GridColumnStyles.Add(columnAddress)

        Dim columnCity As New DataGridTextBoxColumn
        columnCity.MappingName = "City"
        columnCity.HeaderText = "City"
        columnCity.Width = 80
        columnCity.NullText = ""
        datagridTableStyle1.GridColumnStyles.Add(columnCity)

        Dim columnPostalCode As New DataGridTextBoxColumn
        columnPostalCode.MappingName = "PostalCode"
        columnPostalCode.HeaderText = "Postal Code"
        columnPostalCode.Width = 60
        columnPostalCode.NullText = ""
        datagridTableStyle1.GridColumnStyles.Add(columnPostalCode)

        Dim columnSuite As New DataGridTextBoxColumn
        columnSuite.MappingName = "Suite"
        columnSuite.HeaderText = "Suite"
        columnSuite.Width = 40
        columnSuite.NullText = ""
        datagridTableStyle1.GridColumnStyles.Add(columnSuite)

        Dim columnPhone As New DataGridTextBoxColumn
        columnPhone.MappingName = "Phone"
        columnPhone.HeaderText = "Phone"
        columnPhone.Width = 80
        columnPhone.NullText = ""
        datagridTableStyle1.GridColumnStyles.Add(columnPhone)

        Dim columnFax As New DataGridTextBoxColumn
        columnFax.MappingName = "Fax"
        columnFax.HeaderText = "Fax"
        columnFax.Width = 80
        columnFax.NullText = ""
        datagridTableStyle1.GridColumnStyles.Add(columnFax)

        Dim columnEmail As New DataGridTextBoxColumn
        columnEmail.MappingName = "Email"
        columnEmail.HeaderText = "Email"
        columnEmail.Width = 90
        columnEmail.NullText = ""
        datagridTableStyle1.GridColumnStyles.Add(columnEmail)

        Dim columnWebPage As New DataGridTextBoxColumn
        columnWebPage.MappingName = "WebPage"
        columnWebPage.HeaderText = "Web Page"
        columnWebPage.Width = 200
        columnWebPage.NullText = ""
        datagridTableStyle1.GridColumnStyles.Add(columnWebPage)

        Return datagridTableStyle1
    End Function

    ''' <summary>
    ''' Drops the owner link before closing; Reset and Continue also close through this handler.
    ''' </summary>
    Private Sub Button_Back_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Back.Click
        mainForm.RemoveOwnedForm(Me)
        Me.Close()
    End Sub

    Private Sub Button_Reset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Reset.Click
        ' Undoes every pending change in the shared table, not only the rows listed here, then
        ' disables the first button of the main form's agency toolbar.
        ProjectData.Tables("vCompany").RejectChanges()
        mainForm.ToolBar_EditAgency.Buttons(0).Enabled = False
        Button_Back_Click(Nothing, Nothing)
    End Sub

    Private Sub Button_Continue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Continue.Click
        ' Chr(10) splits the prompt into two lines. On Yes it sends the snapshot tables, with the
        ' rebuilt deletedTBL carrying the original values, and then closes the form. On No the
        ' form stays open.
        If MsgBox("This changes will be visible to all the HeadHunter users." + Microsoft.VisualBasic.Chr(10) + "Do you want to proceed?", MsgBoxStyle.YesNo, "?") = MsgBoxResult.Yes Then
            sendChanges(addedTBL, modifiedTBL, deletedTBL)
            Button_Back_Click(Nothing, Nothing)
        End If
    End Sub
End Class
