' Keeps local copies of agency, agent and per-agency "sent" data for a region, loaded from the
' remote HeadHunter web service, and keeps them consistent through DataTable events.
' initRemoteFunctionsModule must run once first: it builds the three tables, adds them to
' ProjectData and links agencies to sent flags by ID. getRemoteObjectsFromWebservice then refills
' the tables. The event handlers validate and reformat agency edits and mirror email and sent
' state into localTable. They also enable the main form's edit toolbar button.
Imports System.Net
Imports System.Web.Services
Imports HeadHunterClient.com.zalmetro.www

Module Module_RemoteFunctions

    'global variables
    Friend Country, Province As String
    ''' <summary>
    ''' Set by initRemoteFunctionsModule; every handler that touches the toolbar dereferences it.
    ''' </summary>
    Private mainForm As MainView

    ''' <summary>
    ''' Not declared WithEvents, so no handler in this module reacts to agent rows.
    ''' </summary>
    Private AgentsTable As DataTable = New DataTable("vAgents")

    ''' <summary>
    ''' WithEvents lets the Handles clauses below attach to these two tables' events.
    ''' </summary>
    Private WithEvents SentTable As DataTable = New DataTable("vSent")
    Private WithEvents AgencyTable As DataTable = New DataTable("vCompany")


    'initialize all global variables
    Friend Sub initRemoteFunctionsModule(ByRef theMainViewForm As MainView)

        mainForm = theMainViewForm

        AgencyTable.Columns.Add("ID", Type.GetType("System.Int32"))
        AgencyTable.Columns("ID").AutoIncrement = True

        AgencyTable.Columns.Add("CompanyName", Type.GetType("System.String"))
        AgencyTable.Columns.Add("Type", Type.GetType("System.String"))
        AgencyTable.Columns.Add("Address", Type.GetType("System.String"))
        AgencyTable.Columns.Add("City", Type.GetType("System.String"))
        AgencyTable.Columns.Add("PostalCode", Type.GetType("System.String"))
        AgencyTable.Columns.Add("Suite", Type.GetType("System.String"))
        AgencyTable.Columns.Add("Phone", Type.GetType("System.String"))
        AgencyTable.Columns.Add("Fax", Type.GetType("System.String"))
        AgencyTable.Columns.Add("Email", Type.GetType("System.String"))
        AgencyTable.Columns.Add("WebPage", Type.GetType("System.String"))


        ' AutoIncrement only fills ID when a row arrives without one; loaded rows supply their own
        ' IDs.
        AgencyTable.PrimaryKey = New DataColumn() {AgencyTable.Columns("ID")}

        ProjectData.Tables.Add(AgencyTable)


        SentTable.Columns.Add("CompanyID", Type.GetType("System.Int32"))
        SentTable.Columns.Add("Sent", Type.GetType("System.Boolean"))
        SentTable.Columns("Sent").DefaultValue = False

        SentTable.PrimaryKey = New DataColumn() {SentTable.Columns("CompanyID")}
        ProjectData.Tables.Add(SentTable)

        Dim ParentColumn As DataColumn = AgencyTable.Columns("ID")
        Dim ChildColumn As DataColumn = SentTable.Columns("CompanyID")

        ' Each vSent row's CompanyID must match an existing vCompany ID, and
        ' GetChildRows("SentTableRelation") resolves an agency's sent flag through this relation.
        Dim sent_relation As DataRelation = New DataRelation("SentTableRelation", ParentColumn, ChildColumn)

        ProjectData.Relations.Add(sent_relation)

        ' No type is given, so these columns default to String, and Agent_ID must be unique per
        ' row.
        AgentsTable.Columns.Add("Company_ID")
        AgentsTable.Columns.Add("Agent_ID")
        AgentsTable.Columns.Add("FirstName")
        AgentsTable.Columns.Add("LastName")
        AgentsTable.Columns.Add("Phone")
        AgentsTable.Columns.Add("Ext")
        AgentsTable.Columns.Add("Cell")
        AgentsTable.Columns.Add("Fax")
        AgentsTable.Columns.Add("Phone2")
        AgentsTable.Columns.Add("Ext2")
        AgentsTable.Columns.Add("Email")
        AgentsTable.Columns.Add("Description")

        AgentsTable.PrimaryKey = New DataColumn() {AgentsTable.Columns("Agent_ID")}

        ProjectData.Tables.Add(AgentsTable)

    End Sub

    Friend Sub getRemoteObjectsFromWebservice()

        ' Validation is detached while bulk rows are added and is reattached in the Finally block.
        RemoveHandler AgencyTable.ColumnChanging, AddressOf AgencyTable_ColumnChanging

        Dim sendMessageForm As SendingMessage = New SendingMessage

        mainForm.AddOwnedForm(sendMessageForm)

        sendMessageForm.Label1.Text = "Loading remote data..." & vbCrLf & vbCrLf & "(it can take a few minutes on dial-up connection)"
        sendMessageForm.Show()

        ' Forces the notice to paint before the blocking service calls below hold the thread.
        sendMessageForm.Refresh()



        With mainForm

            Try


                ' The child table is cleared before its parent, so no agency row is removed while
                ' sent rows still refer to it.
                SentTable.Clear()
                AgentsTable.Clear()
                AgencyTable.Clear()

            Catch exp As Exception

                MsgBox(exp)

            End Try

            Dim enumObjects As System.Collections.IEnumerator
            Dim objList As Object()


            Try
                .setStatus("Connecting www.zalmetro.com Webservice...")
                .TimerProgressAnimation.Enabled = True

                Dim webService As com.zalmetro.www.HeadHunter = New com.zalmetro.www.HeadHunter
                ' The call is started asynchronously, but WaitOne blocks until it finishes, so the
                ' load behaves as a synchronous call.
                Dim asyncResult As System.IAsyncResult = webService.BeginListOfAgencies1(Country, Province, Nothing, Nothing)
                asyncResult.AsyncWaitHandle.WaitOne()
                objList = webService.EndListOfAgencies1(asyncResult)

                enumObjects = objList.GetEnumerator

                AgencyTable.BeginLoadData()

                While enumObjects.MoveNext
                    ' Each element must be an Object array whose positions follow AgencyTable's
                    ' column order, for example ID, CompanyName, Type, and so on.
                    AgencyTable.Rows.Add(CType(enumObjects.Current, Object()))
                End While

                AgencyTable.EndLoadData()

                refreshLocalTable()

                objList = Nothing


                If ProjectData.Tables("vCompany").Rows.Count > 0 Then

                    ' Agents are fetched only for the first agency. Rows(0)(0) is its ID column;
                    ' if that row's ID is 42, only agency 42's agents are loaded.
                    asyncResult = webService.BeginListOfAgents(CInt(ProjectData.Tables("vCompany").Rows(0)(0)), Nothing, Nothing)
                    asyncResult.AsyncWaitHandle.WaitOne()
                    objList = webService.EndListOfAgents(asyncResult)



                    enumObjects = objList.GetEnumerator()

                    AgentsTable.BeginLoadData()

                    While enumObjects.MoveNext
                        AgentsTable.Rows.Add(CType(enumObjects.Current, Object()))
                    End While

                    AgentsTable.EndLoadData()

                    objList = Nothing

                Else

                    CommonFunctions.messageProcessor("No agencies for " & Province & ", " & Country & " found.")

                End If
                .setStatus("Remote Data obtained")


            Catch e As WebException

                .setStatus("ERROR:" & e.Message)

            Finally

                ' Runs whether or not the download failed, so the progress display is always
                ' reset, the notice closed and validation attached again.
                .TimerProgressAnimation.Enabled = False
                .ProgressBar1.Value = 0
                .ProgressBar1.Refresh()
                .ProgressBar1.Visible = False

                mainForm.RemoveOwnedForm(sendMessageForm)
                sendMessageForm.Close()

                AddHandler AgencyTable.ColumnChanging, AddressOf AgencyTable_ColumnChanging

            End Try

        End With

    End Sub

    ''' <summary>
    ''' Validates or normalises a proposed agency value before it is stored. Errors are recorded
    ''' with SetColumnError rather than by rejecting the value, so a flagged value is still written
    ''' to the row.
    ''' </summary>
    Sub AgencyTable_ColumnChanging(ByVal sender As System.Object, ByVal e As System.Data.DataColumnChangeEventArgs) Handles AgencyTable.ColumnChanging

        Dim errorTxt As String

        Select Case e.Column.ColumnName

            Case "PostalCode"

                Try

                    ' The True argument is passed through to checkPostal, which decides both
                    ' validity and the 6-character rule named in the message.
                    If Not (checkPostal(e.ProposedValue, True)) Then

                        errorTxt = "ERROR: Postal code must have 6 characters"
                        e.Row.SetColumnError(e.Column, errorTxt)

                    Else

                        e.Row.SetColumnError(e.Column, "")

                    End If

                Catch exp As Exception

                    e.Row.SetColumnError(e.Column, "")

                End Try

            Case "Phone", "Fax"

                Try

                    ' Replacing ProposedValue means the formatted number, not the typed one, is
                    ' what gets stored.
                    e.ProposedValue = formatPhone(e.ProposedValue)


                Catch exp As Exception

                    e.Row.SetColumnError(e.Column, "")

                End Try

            Case "Email"

                Try

                    ' An invalid address removes the agency from both the sent table and
                    ' localTable, so no mail target remains for it.
                    If Not (checkEmail(e.ProposedValue)) Then
                        errorTxt = "ERROR: Invalid Email address"
                        e.Row.SetColumnError(e.Column, errorTxt)

                        Dim deleteRow As DataRow
                        For Each deleteRow In e.Row.GetChildRows("SentTableRelation")
                            deleteRow.Delete()
                        Next

                        For Each deleteRow In localTable.Select("CompanyID=" & e.Row("ID"))
                            deleteRow.Delete()
                        Next


                    Else
                        e.Row.SetColumnError(e.Column, "")

                        ' A sent row is created only when none exists, because CompanyID is the
                        ' primary key of vSent.
                        If e.Row.GetChildRows("SentTableRelation").Length <= 0 Then

                            SentTable.Rows.Add(New Object() {e.Row("ID"), False})

                        End If

                        If localTable.Select("CompanyID=" & e.Row("ID")).Length > 0 Then
                            ' Exit Select skips only the localTable insert. The toolbar update
                            ' after End Select still runs.
                            Exit Select
                        End If

                        ' The new localTable row holds the agency ID, its name, the new email, the
                        ' current sent flag (read from the child row just ensured above) and
                        ' False.
                        localTable.Rows.Add(New Object() {e.Row("ID"), e.Row("CompanyName"), e.ProposedValue, e.Row.GetChildRows("SentTableRelation")(0)("Sent"), False})


                    End If

                Catch exp As Exception


                    ' On any failure the error mark is cleared, and the agency's sent and
                    ' localTable rows are removed as if the email were invalid.
                    e.Row.SetColumnError(e.Column, "")

                    Dim Row As DataRow
                    For Each Row In e.Row.GetChildRows("SentTableRelation")
                        Row.Delete()
                    Next
                    For Each Row In localTable.Select("CompanyID=" & e.Row("ID"))
                        Row.Delete()
                    Next

                End Try

            Case "Type"

                ' A one-character value is treated as a short type code and expanded in place. A
                ' longer value must map back to a known short code, or the column is flagged.
                If Len(e.ProposedValue) = 1 Then
                    e.ProposedValue = convertShortCompanyTypeToLong(e.ProposedValue)
                    e.Row.SetColumnError(e.Column, "")
                Else
                    If convertLongCompanyTypeToShort(e.ProposedValue) Is Nothing Then
                        e.Row.SetColumnError(e.Column, "Unknown company type")
                    Else
                        e.Row.SetColumnError(e.Column, "")
                    End If
                End If

        End Select

        ' Any accepted edit enables the first button of ToolBar_EditAgency.
        If Not mainForm.ToolBar_EditAgency.Buttons(0).Enabled Then
            mainForm.ToolBar_EditAgency.Buttons(0).Enabled = True

        End If

    End Sub

    Sub AgencyTable_RowChanged(ByVal sender As System.Object, ByVal e As System.Data.DataRowChangeEventArgs) Handles AgencyTable.RowChanged
        Select Case e.Action

            Case DataRowAction.Add

                ' Writing to the row here raises a Change action, not Add, so these assignments do
                ' not run this branch again.
                ' Formatted as checkPostal does, so a code the grid already formatted stays whole.
                Dim postal As String = ""
                If Not e.Row.IsNull("PostalCode") Then postal = e.Row("PostalCode")
                If postal <> "" AndAlso checkPostal(postal, True) Then e.Row("PostalCode") = postal

                If Not e.Row.IsNull("Phone") AndAlso Not e.Row("Phone") = "" Then
                    e.Row("Phone") = formatPhone(e.Row("Phone"))
                End If


                If Not e.Row.IsNull("Fax") AndAlso Not e.Row("Fax") = "" Then
                    e.Row("Fax") = formatPhone(e.Row("Fax"))
                End If

                ' InStr returns the position of "@", so any nonzero position counts as true. Only
                ' addresses containing "@" get a sent row.
                If Not e.Row.IsNull("Email") AndAlso InStr(1, CStr(e.Row("Email")), "@", CompareMethod.Text) Then
                    SentTable.Rows.Add(New Object() {e.Row("ID"), False})
                End If

        End Select

    End Sub
    ''' <summary>
    ''' Copies a changed sent flag onto every localTable row for the same company, so the two tables
    ''' agree.
    ''' </summary>
    Sub SentTable_ColumnChanged(ByVal sender As System.Object, ByVal e As System.Data.DataColumnChangeEventArgs) Handles SentTable.ColumnChanged

        Select Case e.Column.ColumnName

            Case "Sent"

                ' The copy is skipped when localTable has no Sent column.
                If localTable.Columns.Contains("Sent") Then

                    localTable.BeginLoadData()


                    For Each Row As DataRow In localTable.Select("CompanyID=" & e.Row("CompanyID"))

                        ' Rows that already hold the proposed value are left untouched.
                        If Not Row("Sent") = e.ProposedValue Then
                            Row("Sent") = e.ProposedValue
                        End If
                    Next

                    localTable.EndLoadData()

                End If

        End Select

    End Sub

    ''' <summary>
    ''' Removes a deleted sent row's company from localTable.
    ''' </summary>
    Sub SentTable_RowDeleted(ByVal sender As System.Object, ByVal e As System.Data.DataRowChangeEventArgs) Handles SentTable.RowDeleted
        If localTable.Columns.Contains("CompanyID") Then
            ' The Original version is read because a deleted row's current values can no longer be
            ' accessed.
            For Each row As DataRow In localTable.Select("CompanyID=" & e.Row("CompanyID", DataRowVersion.Original))
                row.Delete()
            Next
        End If
    End Sub

    ''' <summary>
    ''' Fires after an agency row is deleted, including through the grid.
    ''' </summary>
    Sub AgencyTable_RowDeleted(ByVal sender As Object, ByVal e As System.Data.DataRowChangeEventArgs) Handles AgencyTable.RowDeleted

        ' Deleting an agency also enables the first button of ToolBar_EditAgency.
        If Not mainForm.ToolBar_EditAgency.Buttons(0).Enabled Then
            mainForm.ToolBar_EditAgency.Buttons(0).Enabled = True

        End If

    End Sub

End Module
