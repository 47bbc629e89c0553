' Event handlers for the main form's toolbars, menus and a few controls. The browser toolbars
' step, reload or pass the current page to an external Explorer process, and the menu items open
' fixed pages, the settings, the print form or exit. When the date picker's date changes, it logs
' the user off and on again. Two grids replace a Ctrl+C copy with a fixed clipboard text and a
' message box, fed by their own key up and by key down in the edit controls they add.
Imports System.Runtime.InteropServices
Imports System.Windows.Forms.AxHost
Imports System.Windows.Forms
Partial Public Class MainView
    Inherits System.Windows.Forms.Form
#Region " Windows Form Designer generated code "
    ''' <summary>
    ''' Declared WithEvents so the Handles clauses of the DateTimePicker1 handlers can bind to it.
    ''' </summary>
    Public WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
#End Region
    ''' <summary>
    ''' Each button's Tag string picks the action; an unlisted tag does nothing, and the empty Catch
    ''' discards any exception from the browser or Shell call.
    ''' </summary>
    Private Sub ToolBar_Online_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar_Online.ButtonClick
        Try
            Select Case e.Button.Tag
                Case "back"
                    WebBrowserOnline.GoBack()
                Case "forward"
                    WebBrowserOnline.GoForward()
                Case "refresh"
                    WebBrowserOnline.Refresh()
                Case "home"
                    WebBrowserOnline.Navigate("http://www.vendor.example/headhunter/")
                Case "external"
                    If Not WebBrowserOnline.Document Is Nothing Then
                        ' The URL goes to Explorer inside quotes, with each embedded quote
                        ' replaced by %22 so the address stays one argument.
                        Shell("EXPLORER """ & Replace(WebBrowserOnline.Document.location.href, """", "%22") & """")
                    End If

            End Select

        Catch ex1 As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Apply opens a modeless Form_ShowChanges and gives it this form through its mainForm field.
    ''' </summary>
    Private Sub ToolBar_EditAgency_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar_EditAgency.ButtonClick
        Dim frm As Form_ShowChanges
        Select Case e.Button.Tag
            Case "apply"
                frm = New Form_ShowChanges
                frm.mainForm = Me
                frm.Show()
        End Select
    End Sub

    ''' <summary>
    ''' Friend so messageProcessor's UPDATE action can call it, passing Nothing for both arguments,
    ''' which this body never reads.
    ''' </summary>
    Friend Sub MenuItemUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemUpdate.Click
        Me.TabControl1.SelectedIndex = 3
        WebBrowserOnline.Navigate("http://www.vendor.example/headhunter/install.asp")
    End Sub

    Private Sub MenuItem_Help_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem_Help.Click
        Me.TabControl1.SelectedIndex = 3
        Me.WebBrowserOnline.Navigate("http://www.vendor.example/headhunter/help")
    End Sub

    ''' <summary>
    ''' The form built on mySettings.clone() is owned, so it stays in front of this form and is
    ''' minimized and closed with it.
    ''' </summary>
    Private Sub MenuItem_Settings_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem_Settings.Click
        Dim frm As Form_Settings
        Dim set_man As Settings.SettingsManager = mySettings.clone()
        frm = New Form_Settings(set_man)
        Me.AddOwnedForm(frm)
        frm.Show()
    End Sub

    Private Sub DateTimePicker1_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles DateTimePicker1.CloseUp
        ' Runs only when the picked date differs from the stored one; a logged-in user is logged
        ' off and on before sentFlagsFromDate takes the new value, otherwise only the value is
        ' stored.
        If Me.sentFlagsFromDate <> Me.DateTimePicker1.Value Then
            If UserLoggedIn Then
                UserLogOff()
                User_LogIn()
            End If
            Me.sentFlagsFromDate = Me.DateTimePicker1.Value
        End If
    End Sub

    Private Sub DateTimePicker1_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles DateTimePicker1.MouseEnter
        ' Shows the hint only while this form owns no other form, so there is one hint at a time
        ' and none over an open owned dialog.
        If Me.OwnedForms.Length = 0 Then
            Dim frm As New SendingMessage()
            Me.AddOwnedForm(frm)
            frm.Label1.Text = "The date, from which sent flags are selected"
            frm.Show()
            ' Placed after Show, 10 pixels below and 20 right of the pointer in screen
            ' coordinates; Refresh paints it at once.
            frm.Top = MousePosition.Y + 10
            frm.Left = MousePosition.X + 20
            frm.Refresh()
        End If

    End Sub


    Private Sub DateTimePicker1_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles DateTimePicker1.MouseLeave
        Dim frm As Form
        ' Closes each owned SendingMessage and leaves other owned forms open; OwnedForms returns
        ' an array, so removing forms inside the loop does not disturb it.
        For Each frm In Me.OwnedForms
            If TypeOf frm Is SendingMessage Then
                Me.RemoveOwnedForm(frm)
                frm.Close()
            End If
        Next

    End Sub

    Private Sub ComboBox_ProfileProvince_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox_ProfileProvince.Resize
        Me.ComboBox_ProfileProvince.DropDownWidth = Me.ComboBox_ProfileProvince.Width
    End Sub


    Private Sub WebBrowserOnline_ProgressChange(ByVal sender As Object, ByVal e As AxSHDocVw.DWebBrowserEvents2_ProgressChangeEvent) Handles WebBrowserOnline.ProgressChange
        ' Wait cursor while progress is positive; zero or a negative value brings the arrow back.
        If e.progress > 0 Then
            Me.WebBrowserOnline.Cursor = Cursors.WaitCursor
        Else
            Me.WebBrowserOnline.Cursor = Cursors.Arrow
        End If
    End Sub

    ''' <summary>
    ''' This runs on key up, after the grid has handled Ctrl+C. Overwriting the clipboard here
    ''' replaces whatever the grid copied. KeyCode, as Mono's KeyValue keeps the modifier bits.
    ''' </summary>
    Private Sub DataGrid_EditAgency_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGrid_EditAgency.KeyUp
        ' = binds tighter than And, so this tests Control held and key C, evaluating both sides.
        If e.Control And e.KeyCode = Keys.C Then
            Dim errMsg As String = "Copying is not allowed."
            ' With copy set to True the text stays on the clipboard after the program exits.
            Clipboard.SetDataObject(errMsg, True)
            Clipboard.SetDataObject(errMsg, True)
            Clipboard.SetDataObject(errMsg, True)
            Clipboard.SetDataObject(errMsg, True)
            Clipboard.SetDataObject(errMsg, True)
            Clipboard.SetDataObject(errMsg, True)
            Clipboard.SetDataObject(errMsg, True)
            Clipboard.SetDataObject(errMsg, True)
            Clipboard.SetDataObject(errMsg, True)
            Clipboard.SetDataObject(errMsg, True)
            MsgBox(errMsg, MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "")
        End If

    End Sub

    ''' <summary>
    ''' Under Mono a clicked cell is edited in a text box of the grid's own, which takes the keys and
    ''' raises no key up: its key down, after its own copy, goes to the grid's handler.
    ''' </summary>
    Private Sub DataGrid_EditAgency_ControlAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.ControlEventArgs) Handles DataGrid_EditAgency.ControlAdded
        ' KeyDown carries the same KeyEventArgs as KeyUp, so the key up handler is attached to
        ' each control the grid adds.
        AddHandler e.Control.KeyDown, AddressOf DataGrid_EditAgency_KeyUp
    End Sub

    Private Sub DataGrid_To_ControlAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.ControlEventArgs) Handles DataGrid_To.ControlAdded
        ' Same hook for DataGrid_To, whose edit controls feed DataGrid_To_KeyUp.
        AddHandler e.Control.KeyDown, AddressOf DataGrid_To_KeyUp
    End Sub

    ''' <summary>
    ''' Visibility changes both ways; only the change to shown refreshes the currency manager of
    ''' ProjectData's vCompany.
    ''' </summary>
    Private Sub DataGrid_EditAgency_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGrid_EditAgency.VisibleChanged
        ' Mono's DataView tells no change after EndLoadData, and its grid takes none while hidden:
        ' the shown grid counts the loaded agencies here.
        If DataGrid_EditAgency.Visible Then CType(BindingContext(ProjectData, "vCompany"), CurrencyManager).Refresh()
    End Sub

    Private Sub DataGrid_Titles_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGrid_Titles.Enter
        ' Mono's grid, entered on its new-row line, edits it with no row added, and the first value
        ' typed there is lost: setting the cell again adds the row, as a move onto that line does.
        ' Only there: on a loaded row it would write the grid's last edit into that row.
        If DataGrid_Titles.CurrentRowIndex = CType(BindingContext(UserData, "Titles"), CurrencyManager).Count Then DataGrid_Titles.CurrentCell = DataGrid_Titles.CurrentCell
    End Sub

    ''' <summary>
    ''' Same Ctrl+C handling and message as DataGrid_EditAgency, for DataGrid_To.
    ''' </summary>
    Private Sub DataGrid_To_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGrid_To.KeyUp
        If e.Control And e.KeyCode = Keys.C Then
            Dim errMsg As String = "Copying is not allowed."
            Clipboard.SetDataObject(errMsg, True)
            Clipboard.SetDataObject(errMsg, True)
            Clipboard.SetDataObject(errMsg, True)
            Clipboard.SetDataObject(errMsg, True)
            Clipboard.SetDataObject(errMsg, True)
            Clipboard.SetDataObject(errMsg, True)
            Clipboard.SetDataObject(errMsg, True)
            Clipboard.SetDataObject(errMsg, True)
            Clipboard.SetDataObject(errMsg, True)
            Clipboard.SetDataObject(errMsg, True)
            MsgBox(errMsg, MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "")
        End If
    End Sub

    ''' <summary>
    ''' End stops the process at once, without closing the forms in the usual way, so no closing
    ''' events run.
    ''' </summary>
    Private Sub MenuItem_Exit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem_Exit.Click
        End
    End Sub

    Private Sub MenuItem_Print_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem_Print.Click
        ' Every row of the vCompany table is copied in table order, whatever any view filters or
        ' sorts, into five string columns named for print.
        Dim vRows As DataRowCollection = ProjectData.Tables("vCompany").Rows()
        Dim vRow As DataRow

        Dim printTable As DataTable = New DataTable("PrintTable")
        printTable.Columns.Add("Name", GetType(String))
        printTable.Columns.Add("Address", GetType(String))
        printTable.Columns.Add("City", GetType(String))
        printTable.Columns.Add("ZIP/Postal", GetType(String))
        printTable.Columns.Add("Phone", GetType(String))

        For Each vRow In vRows
            printTable.Rows.Add(New Object() {vRow.Item("CompanyName"), vRow.Item("Address"), vRow.Item("City"), vRow.Item("PostalCode"), vRow.Item("Phone")})
        Next

        Dim xFrmPrint As FormPrint = New FormPrint(printTable)
        ' The province box and the print document both get the State or province setting, so the
        ' document has it before any edit.
        xFrmPrint.TextBox_Province.Text = mySettings("State or province")
        xFrmPrint.myPrintDocument.Province = xFrmPrint.TextBox_Province.Text
        Me.AddOwnedForm(xFrmPrint)
        xFrmPrint.Show()
    End Sub
    ''' <summary>
    ''' Same table as printing, then the mailing-labels option is checked before the form is shown.
    ''' </summary>
    Private Sub MenuItem_PrintLabels_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem_PrintLabels.Click
        Dim vRows As DataRowCollection = ProjectData.Tables("vCompany").Rows()
        Dim vRow As DataRow

        Dim printTable As DataTable = New DataTable("PrintTable")
        printTable.Columns.Add("Name", GetType(String))
        printTable.Columns.Add("Address", GetType(String))
        printTable.Columns.Add("City", GetType(String))
        printTable.Columns.Add("ZIP/Postal", GetType(String))
        printTable.Columns.Add("Phone", GetType(String))

        For Each vRow In vRows
            printTable.Rows.Add(New Object() {vRow.Item("CompanyName"), vRow.Item("Address"), vRow.Item("City"), vRow.Item("PostalCode"), vRow.Item("Phone")})
        Next

        Dim xFrmPrint As FormPrint = New FormPrint(printTable)
        xFrmPrint.TextBox_Province.Text = mySettings("State or province")
        xFrmPrint.myPrintDocument.Province = xFrmPrint.TextBox_Province.Text
        xFrmPrint.RadioButton_mailingLabels.Checked = True
        Me.AddOwnedForm(xFrmPrint)
        xFrmPrint.Show()
    End Sub

    ''' <summary>
    ''' Same Tag dispatch and quoted hand-off to Explorer as the online toolbar, for the web page
    ''' browser.
    ''' </summary>
    Private Sub ToolBar_WebPage_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar_WebPage.ButtonClick
        Select Case e.Button.Tag
            Case "Refresh Web Page"
                WebBrowserWebPage.Refresh()
            Case "Open Web Page in External Browser"
                If Not WebBrowserWebPage.Document Is Nothing Then
                    Shell("EXPLORER """ & Replace(WebBrowserWebPage.Document.location.href, """", "%22") & """")
                End If
        End Select
    End Sub

    Private Sub ToolBar_Map_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar_Map.ButtonClick
        Select Case e.Button.Tag
            Case "Refresh Map"
                WebBrowserMap.Refresh()
            Case "Open Map in External Browser"
                If Not WebBrowserMap.Document Is Nothing Then
                    Shell("EXPLORER """ & Replace(WebBrowserMap.Document.location.href, """", "%22") & """")
                End If
        End Select
    End Sub


End Class
