''' <summary>
''' Holds the shared ProjectData dataset and turns its cached tables into the main form's agency
''' tree and agent list. initDataProcessingModule must run first, because every other routine
''' reaches the form through the stored mainForm. LoadFirstData builds one tree node per vCompany
''' row, with detail children, and tags each company node with its ID. getAgentsFromWebservice asks
''' the web service for a company's agents only when the vAgents cache holds none for it, appends
''' the new rows, and calls loadAgents only if that company is still selected in the tree.
''' loadAgents fills the list view from the cache alone.
''' </summary>
Module Module_DataProcessing
    'shared variables
    Private mainForm As MainView
    ''' <summary>
    ''' Shared by both modules; code here reads its vCompany and vAgents tables by column position,
    ''' so the column order of those tables is part of the contract.
    ''' </summary>
    Friend ProjectData As DataSet = New DataSet("ProjectData")
    '/////////////////////////////////////////////////////////////////////////////////
    'fill and show data
    '/////////////////////////////////////////////////////////////////////////////////
    Friend Sub initDataProcessingModule(ByRef theMainViewForm As MainView)
        ' Without this call mainForm stays Nothing and every other routine here fails on first use
        ' of the form.
        mainForm = theMainViewForm
    End Sub
    '/////////////////////////////////////////////////////////////////////////////////
    'treeview with agencies processing
    '/////////////////////////////////////////////////////////////////////////////////
    Friend Sub LoadFirstData()
        ' The owned notice window is shown and repainted by hand because the loop below runs on
        ' the UI thread and gives it no other chance to paint.
        Dim child As SendingMessage = New SendingMessage
        mainForm.AddOwnedForm(child)
        child.Label1.Text = "Analysing remote data..."
        child.Show()
        child.Refresh()
        With mainForm
            Dim nodeCounter As Integer = 0
            '1. prepare treeview
            .TreeView_Agencies.Nodes.Clear()
            ' Clearing the nodes and leaving sorting off keeps each new company node at index
            ' nodeCounter, which the lines below rely on to reach the node they just added.
            .TreeView_Agencies.Sorted = False
            '2. read records from vCompany data and write company info inside Treeview
            For Each myDataRow As DataRow In ProjectData.Tables("vCompany").Rows
                '2.1 add company info to treeview
                .TreeView_Agencies.Nodes.Add(myDataRow(1))
                ' Only company nodes get a Tag (column 0, the ID); detail nodes keep an empty Tag,
                ' which is how getAgentsFromWebservice tells a detail from a company.
                .TreeView_Agencies.Nodes.Item(nodeCounter).Tag = myDataRow(0)

                '2.2 add company details inside every company item in treeview
                If myDataRow(2) <> "" Then
                    .TreeView_Agencies.Nodes(nodeCounter).Nodes.Add("type: " & myDataRow(2))
                End If
                If myDataRow(3) <> "" Then
                    .TreeView_Agencies.Nodes(nodeCounter).Nodes.Add("address: " & myDataRow(3))
                End If
                If myDataRow(4) <> "" Then
                    .TreeView_Agencies.Nodes(nodeCounter).Nodes.Add("city: " & myDataRow(4))
                End If
                If myDataRow(5) <> "" Then
                    .TreeView_Agencies.Nodes(nodeCounter).Nodes.Add("zip/postal: " & myDataRow(5))
                End If
                If myDataRow(6) <> "" Then
                    .TreeView_Agencies.Nodes(nodeCounter).Nodes.Add("suite: " & myDataRow(6))
                End If
                If myDataRow(7) <> "" Then
                    .TreeView_Agencies.Nodes(nodeCounter).Nodes.Add("phone: " & myDataRow(7))
                End If
                If myDataRow(8) <> "" Then
                    .TreeView_Agencies.Nodes(nodeCounter).Nodes.Add("fax: " & myDataRow(8))
                End If
                If myDataRow(9) <> "" Then
                    .TreeView_Agencies.Nodes(nodeCounter).Nodes.Add("email: " & myDataRow(9))
                End If
                If myDataRow(10) <> "" Then
                    .TreeView_Agencies.Nodes(nodeCounter).Nodes.Add("webpage: " & myDataRow(10))
                End If

                nodeCounter += 1
            Next

            ' Marks every loaded row unchanged so that later change tracking on the dataset sees
            ' only edits made after loading.
            ProjectData.AcceptChanges()

            mainForm.ToolBar_EditAgency.Buttons(0).Enabled = False
            ' Calls the selection handler directly with no sender or args to refresh the edit tab;
            ' if it throws, for example with no node selected, the agency label is cleared.
            Try
                'initiate update in AgencyEdit Tab
                .TreeView_Agencies_AfterSelect(Nothing, Nothing)
            Catch ex As Exception
                .LabelAgencyName.Text = ""
            End Try

        End With
        mainForm.RemoveOwnedForm(child)
        child.Close()
    End Sub

    '/////////////////////////////////////////////////////////////////////////////////
    'listview with agents processing
    '/////////////////////////////////////////////////////////////////////////////////
    Friend Sub getAgentsFromWebservice(ByVal agencyID As Integer)
        ' Zero or a negative ID only clears the agent list and never calls the service.
        If agencyID <= 0 Then
            loadAgents(-1)
            Exit Sub
        End If

        With mainForm
            ' The cache is checked first, so the service is called once per company; a company
            ' whose query returned no agents is queried again on each call.
            If ProjectData.Tables("vAgents").Select("Company_ID='" & agencyID & "'").Length = 0 Then
                Try
                    .ProgressBar1.Visible = True
                    .setStatus("Connecting www.zalmetro.com Webservice...")
                    If .TabControl_Agency.SelectedIndex = 0 Then
                        .TimerProgressAnimation.Enabled = True
                    End If
                    Dim ws As New HeadHunterClient.com.zalmetro.www.HeadHunter
                    ' Starts the async call and then blocks on its wait handle, so the UI thread
                    ' waits here until the result arrives.
                    Dim iAsyncRes As IAsyncResult = ws.BeginListOfAgents(agencyID, Nothing, Nothing)
                    iAsyncRes.AsyncWaitHandle.WaitOne()
                    ' Each element is itself an object array in vAgents column order; element 1 is
                    ' the agent ID used to skip agents already cached.
                    Dim MyAgents As Object() = ws.EndListOfAgents(iAsyncRes)
                    Dim AgentsEnum As IEnumerator = MyAgents.GetEnumerator
                    With ProjectData.Tables("vAgents")
                        While AgentsEnum.MoveNext
                            If .Select("Agent_ID='" & AgentsEnum.Current(1) & "'").Length = 0 Then
                                .Rows.Add(CType(AgentsEnum.Current, Object()))
                            End If
                        End While 'loop will proced all items in myResult
                    End With
                    .setStatus("Remote Data obtained")
                Catch ex As Net.WebException
                    .setStatus("ERROR:" & ex.Message)
                Finally
                    .TimerProgressAnimation.Enabled = False
                    If .TabControl_Agency.SelectedIndex = 0 Then
                        .ProgressBar1.Value = 0
                        .ProgressBar1.Visible = False
                    End If
                End Try
                ' Accepting changes keeps downloaded agents from being counted as new local rows.
                ProjectData.Tables("vAgents").AcceptChanges()
            End If

            'check whether user next agency while we are uploading data from webservice
            Dim tempInt As Integer
            ' The user may have picked another node while the service call ran, so the current
            ' selection is read again; a detail node yields its parent's ID, and no selection
            ' throws and yields -1.
            Try
                With .TreeView_Agencies.SelectedNode
                    If .Tag = Nothing Then
                        tempInt = .Parent.Tag 'selected is detail
                    Else
                        tempInt = .Tag 'selected is company
                    End If
                End With
            Catch ex As Exception
                tempInt = -1
            End Try
            ' Agents are shown only when the selection still matches the requested company, so a
            ' late reply cannot overwrite another company's list.
            If tempInt = agencyID Then loadAgents(agencyID) 'current company is the same, let's load
        End With
    End Sub
    ''' <summary>
    ''' Fills ListView_Agents from cached vAgents rows. An ID of zero or less just clears the list.
    ''' </summary>
    Private Sub loadAgents(ByVal agencyID As Integer)
        With mainForm
            If agencyID > 0 Then
                Dim myDT As DataTable = ProjectData.Tables("vAgents")
                Dim phoneTempText As String
                .ListView_Agents.Items.Clear()
                Dim nodeCounter As Integer = 0
                ' The list is cleared first, so nodeCounter equals the index of the item just
                ' added for each matching row.
                For Each myDataRow As DataRow In myDT.Select("Company_ID='" & agencyID & "'")
                    .ListView_Agents.Items.Add(myDataRow(2))
                    ' The Tag keeps columns 0 and 1 as a two-integer array for later use by the
                    ' selected item.
                    .ListView_Agents.Items(nodeCounter).Tag = New Integer() {myDataRow(0), myDataRow(1)}
                    .ListView_Agents.Items(nodeCounter).SubItems.Add(myDataRow(3))
                    ' Columns 4 and 8 are phones with extensions in 5 and 9; a phone with
                    ' extension "12" shows as the formatted number followed by " ext.12".
                    phoneTempText = formatPhone(myDataRow(4))
                    If myDataRow(5) <> "" Then
                        phoneTempText = phoneTempText & " ext." & myDataRow(5)
                    End If
                    .ListView_Agents.Items(nodeCounter).SubItems.Add(phoneTempText)
                    .ListView_Agents.Items(nodeCounter).SubItems.Add(formatPhone(myDataRow(6)))
                    .ListView_Agents.Items(nodeCounter).SubItems.Add(formatPhone(myDataRow(7)))
                    phoneTempText = formatPhone(myDataRow(8))
                    If myDataRow(9) <> "" Then
                        phoneTempText = phoneTempText & " ext." & myDataRow(9)
                    End If
                    .ListView_Agents.Items(nodeCounter).SubItems.Add(phoneTempText)
                    .ListView_Agents.Items(nodeCounter).SubItems.Add(myDataRow(10))
                    .ListView_Agents.Items(nodeCounter).SubItems.Add(myDataRow(11))
                    nodeCounter += 1
                Next
                .ListView_Agents.Update()
            Else
                .ListView_Agents.Items.Clear()
            End If
        End With
    End Sub

End Module
