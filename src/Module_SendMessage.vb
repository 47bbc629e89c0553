' Keeps a table of companies that have an email address, shows it through a filtered view in the
' main form's destination grid where the user ticks the companies to send to, and sends the
' message through the HeadHunter web service proxy. initSendMessageModule must run first: it
' stores the form and builds the columns, and the other methods depend on both. refreshLocalTable
' fills the table from ProjectData, and the ColumnChanging handler stops the same email from being
' ticked twice. sendMessage packs the fields, attachments and chosen company IDs, then waits for
' the reply. When the service accepts the message, those rows are marked Sent, and the
' ColumnChanged handler copies that flag back into ProjectData's vSent table.
Imports HeadHunterClient.com.zalmetro.www
Imports HeadHunterClient.CommonFunctions
Imports HeadHunterClient.MainView
Imports HeadHunterClient.Module_DataProcessing

Module Module_SendMessage

    ''' <summary>
    ''' Set by initSendMessageModule; the send, refresh and count methods all use it.
    ''' </summary>
    Private mainForm As MainView

    ''' <summary>
    ''' Declared WithEvents so that the ColumnChanged and ColumnChanging handlers below are
    ''' attached. The name "localTable" is the MappingName the grid style uses to match this table.
    ''' </summary>
    Friend WithEvents localTable As DataTable = New DataTable("localTable")
    ''' <summary>
    ''' Stops the table style from being added to the grid a second time.
    ''' </summary>
    Private DatagridHasNoStyle As Boolean = True

    Friend Sub initSendMessageModule(ByRef theMainViewForm As MainView)


        mainForm = theMainViewForm

        ' Column order matters: refreshLocalTable adds rows as positional arrays of ID, name,
        ' email, Sent and Send.
        localTable.Columns.Add("CompanyID", GetType(System.Int32))
        localTable.Columns.Add("CompanyName", GetType(System.String))
        localTable.Columns.Add("Email", GetType(System.String))
        localTable.Columns.Add("Sent", GetType(System.Boolean))
        localTable.Columns.Add("Send", GetType(System.Boolean))

        With localTable
            ' With CompanyID as the primary key, adding a second row with the same ID raises a
            ' ConstraintException.
            Dim PK(0) As DataColumn
            PK(0) = localTable.Columns("CompanyID")
            .PrimaryKey = PK
        End With

        With mainForm

            Dim sendToView As New DataView
            With sendToView
                .Table = localTable
                .AllowDelete = False
                .AllowEdit = True
                .AllowNew = False
                .RowFilter = "Email like '%@%'"
                .Sort = "CompanyID ASC"
            End With
            .DataGrid_To.SetDataBinding(sendToView, "")

            If DatagridHasNoStyle Then
                Call AddCustomDataTableStyle()
                DatagridHasNoStyle = False
            End If

            ' Cloning each item lets the toolbar drop-down offer the same choices while
            ' MenuItem_SendSelect keeps its own items.
            .ToolBar_SendToSelect.Buttons(0).DropDownMenu = New ContextMenu

            .ToolBar_SendToSelect.Buttons(0).Text = "Select"
            .ToolBar_SendToSelect.Buttons(0).ImageIndex = 13

            For Each objmenuitem As MenuItem In .MenuItem_SendSelect.MenuItems
                If Not objmenuitem Is Nothing Then
                    .ToolBar_SendToSelect.Buttons(0).DropDownMenu.MenuItems.Add(objmenuitem.CloneMenu)
                End If
            Next

        End With

    End Sub

    ''' <summary>
    ''' The style lists only four columns, so CompanyID stays in the table but is not shown in the
    ''' grid.
    ''' </summary>
    Private Sub AddCustomDataTableStyle()
        Dim ts1 As New DataGridTableStyle
        ts1.MappingName = "localTable"
        ts1.AlternatingBackColor = Color.LightGray
        ts1.ReadOnly = False

        'Add defined or default column styles
        Dim cs1 As New DataGridTextBoxColumn
        cs1.MappingName = "CompanyName"
        cs1.HeaderText = "Agency"
        cs1.Width = 350
        cs1.NullText = ""
        cs1.ReadOnly = True
        ts1.GridColumnStyles.Add(cs1)

        Dim cs1a As New DataGridTextBoxColumn
        cs1a.MappingName = "Email"
        cs1a.HeaderText = "Email"
        cs1a.Width = 200
        cs1a.NullText = ""
        cs1a.ReadOnly = True
        ts1.GridColumnStyles.Add(cs1a)


        Dim cs2 As New DataGridBoolColumn
        cs2.MappingName = "Sent"
        cs2.HeaderText = "Sent"
        cs2.Width = 30
        cs2.AllowNull = False
        ' NullValue stays DBNull, as on Windows: Mono takes a value equal to NullValue for null and
        ' writes it back as DBNull, so with False an unchecked box shows grey and saves DBNull.
        cs2.NullValue = DBNull.Value
        ' Sent is display-only and is changed only by a successful send.
        cs2.ReadOnly = True
        ts1.GridColumnStyles.Add(cs2)

        ' Send Now is the only column the user can edit; it marks a row for the next send.
        Dim cs3 As New DataGridBoolColumn
        cs3.MappingName = "Send"
        cs3.HeaderText = "Send Now"
        cs3.Width = 70
        cs3.NullValue = DBNull.Value
        cs3.AllowNull = False
        ts1.GridColumnStyles.Add(cs3)

        mainForm.DataGrid_To.TableStyles.Add(ts1)

    End Sub

    Friend Sub countMessagesToSend()
        ' Counts rows with Send checked, e.g. three checked rows give "3 destinations to send".
        ' Mono binds DataGrid_To when the window first shows, before initSendMessageModule.
        If mainForm Is Nothing Then Exit Sub
        mainForm.DataGrid_To.CaptionText = localTable.Compute("count(Send)", "Send=true").ToString & " destinations to send"
    End Sub

    Friend Sub sendMessage()

        With mainForm

            ' The message counts as empty only when all three tests hold. For example, subject
            ' "A", an empty body and no attachments is rejected, but subject "Hi" alone is
            ' accepted.
            If .TextBoxMessageSubject.Text.Length < 2 And .TextBox_MessageBody.TextLength < 2 And .ListView_Attachments.Items.Count = 0 Then
                Call messageProcessor("ERROR: You are trying to send an empty message.") : Exit Sub
            End If

        End With

        Dim sendingForm As New SendingMessage

        mainForm.AddOwnedForm(sendingForm)
        ' Refresh paints the dialog at once, because the thread blocks at WaitOne below and cannot
        ' repaint it.
        sendingForm.Show()
        sendingForm.Refresh()

        With mainForm

            ' The payload is lines separated by LF, each a key, "+" and a value, for example
            ' "subject+Hello". The same "+" is passed as the separator to BeginSendMessage.
            Dim dataToSend As String = "email+" & .TextBox_ProfileLogin.Text
            dataToSend &= vbLf & "password+" & .TextBox_ProfilePassword.Text
            dataToSend &= vbLf & "subject+" & .TextBoxMessageSubject.Text
            dataToSend &= vbLf & "message+" & .TextBox_MessageBody.Text
            dataToSend &= vbLf & "version+" & Application.CompanyName & ":" & Application.ProductVersion

            If .MenuItem_SendCopyOfmessage.Checked Then
                dataToSend &= vbLf & "sendtomyself+true"
            End If

            ' Holds pairs in order: display name, then bytes, then the next name and its bytes.
            ' Each item's Tag holds the file path.
            Dim attachmentCollection As New ArrayList

            With .ListView_Attachments

                Dim attachmentItem As ListViewItem

                For Each attachmentItem In .Items
                    Dim myFile As New System.IO.FileStream(attachmentItem.Tag, System.IO.FileMode.Open, System.IO.FileAccess.Read)
                    If myFile.CanRead Then
                        Dim fileLength As Integer = myFile.Length
                        Dim fileData(fileLength - 1) As Byte
                        myFile.Read(fileData, 0, fileLength)
                        attachmentCollection.Add(attachmentItem.Text)
                        attachmentCollection.Add(fileData)
                    End If
                    myFile.Close()
                Next

            End With

            ' Holds the CompanyID of each ticked row. chosenRows is kept so that the same rows can
            ' be marked after the reply.
            Dim destCollection As New ArrayList
            Dim drowA As DataRow
            Dim chosenRows As DataRow() = localTable.Select("Send=true")

            For Each drowA In chosenRows
                destCollection.Add(drowA.Item("CompanyID"))
            Next

            attachmentCollection.TrimToSize()
            destCollection.TrimToSize()

            With mainForm

                Try

                    .setStatus("Connecting www.zalmetro.com Webservice...")

                    .TimerProgressAnimation.Enabled = True

                    Dim webService As New HeadHunter  'this web service proxy is defined in com\zalmetro\www\HeadHunter.vb
                    ' Starting the call and then waiting on its handle blocks this thread until
                    ' the service replies, so the send works as one synchronous call.
                    Dim result As IAsyncResult = webService.BeginSendMessage(dataToSend, "+"c, attachmentCollection.ToArray, destCollection.ToArray, Nothing, Nothing)
                    result.AsyncWaitHandle.WaitOne()

                    Dim reply As Object() = webService.EndSendMessage(result)

                    Call messageProcessor(reply)
                    .setStatus("Remote Data obtained")

                    ' Sent is set and Send cleared only once the service has taken the message.
                    If InStr(reply(0).ToString, "ERROR:", CompareMethod.Text) = 0 Then
                        For Each drowA In chosenRows
                            ' Each assignment raises ColumnChanged, which copies the new Sent
                            ' value into vSent.
                            drowA.Item("Sent") = True
                            drowA.Item("Send") = False
                        Next
                    End If

                    Call messageProcessor("DONATE:")

                Catch exc As Net.WebException
                    .setStatus("ERROR:" & exc.Message())

                Finally

                    ' Runs on both success and failure, so the progress display is reset and the
                    ' sending dialog is always closed.
                    .TimerProgressAnimation.Enabled = False
                    .ProgressBar1.Value = 0
                    .ProgressBar1.Refresh()
                    .ProgressBar1.Visible = False

                    mainForm.RemoveOwnedForm(sendingForm)
                    sendingForm.Close()
                    sendingForm.Dispose()
                End Try

            End With

        End With

    End Sub

    ''' <summary>
    ''' Mirrors a Sent change into every vSent row with the same CompanyID, writing only where the
    ''' value differs. BeginLoadData and EndLoadData suspend notifications and constraints while
    ''' those rows are updated.
    ''' </summary>
    Public Sub localTable_ColumnChanged(ByVal sender As Object, ByVal e As System.Data.DataColumnChangeEventArgs) Handles localTable.ColumnChanged

        Select Case e.Column.ColumnName
            Case "Sent"
                Dim drowA As DataRow

                ProjectData.Tables("vSent").BeginLoadData()

                For Each drowA In ProjectData.Tables("vSent").Select("CompanyID=" & e.Row("CompanyID"))
                    If Not drowA("Sent") = e.ProposedValue Then
                        drowA("Sent") = e.ProposedValue
                    End If
                Next

                ProjectData.Tables("vSent").EndLoadData()

        End Select

    End Sub

    Friend Sub refreshLocalTable()

        ' Mono's grid, still editing a cell, fails on the rows added below and then takes no more
        ' clicks, so it is unbound meanwhile.
        Dim view As Object = mainForm.DataGrid_To.DataSource
        mainForm.DataGrid_To.SetDataBinding(Nothing, "")

        localTable.Clear()

        'From List of companies generate list of email destinations.

        Dim ArrayOfRows() As DataRow = ProjectData.Tables("vCompany").Select("Email like '%@%'")

        Dim drowCompany As DataRow

        For Each drowCompany In ArrayOfRows
            ' Each company needs at least one child row through SentTableRelation, because the
            ' Sent value is read from child row 0. Send always starts unticked.
            localTable.Rows.Add(New Object() {drowCompany("ID"), drowCompany("CompanyName"), drowCompany("Email") _
                                                 , drowCompany.GetChildRows("SentTableRelation")(0)("Sent"), False})
        Next

        ' Rebinds to the view that was saved before the rows were cleared, so the filter and sort
        ' set up in init still apply.
        mainForm.DataGrid_To.SetDataBinding(view, "")
    End Sub

    Public Sub localTable_ColumnChanging(ByVal sender As Object, ByVal e As System.Data.DataColumnChangeEventArgs) Handles localTable.ColumnChanging

        Select Case e.Column.ColumnName
            Case "Send"
                If e.ProposedValue = True Then
                    If localTable.Select("Email='" & Replace(e.Row("Email").ToString(), "'", "''") & "' AND Send = true").Length > 0 Then
                        e.ProposedValue = False
                        e.Row.SetColumnError("Send", "This Email has already been selected.")
                    End If
                Else
                    e.Row.SetColumnError("Send", "")
                End If
        End Select

    End Sub

End Module
