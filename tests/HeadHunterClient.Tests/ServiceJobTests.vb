''' <summary>
''' The jobs that run through the web service stand-in.
''' </summary>
Public Class ServiceJobTests
    ''' <summary>
    ''' Every test class uses the one window that ProgramWindow.Start made. Data, login state and
    ''' tab choices left by one test are what the next test finds. The assembly attribute turns off
    ''' parallel runs, so steps from different tests never interleave.
    ''' </summary>
    Private ReadOnly window As MainView = ProgramWindow.Main

    <Fact>
    Public Sub AgenciesLoadWithDetailsAndAgentsOfTheSelectedOne()
        ' The asserts sit inside Run because the controls may only be read on the window's thread.
        ' A failing Assert there is rethrown to the test thread by Main.EndInvoke.
        ProgramWindow.Run(Sub()
                              window.MenuItemRefresh.PerformClick()
                              Assert.Equal(5, window.TreeView_Agencies.Nodes.Count)
                              ' AgencyNode matches a top-level node's text exactly and returns
                              ' Nothing otherwise, so an agency that is missing fails on the next
                              ' line.
                              Dim agency As TreeNode = ProgramWindow.AgencyNode("Northern Staffing Partners")
                              Assert.Contains("city: Toronto", agency.Nodes.Cast(Of TreeNode).Select(Function(n) n.Text))
                              Assert.Contains("zip/postal: M5X 1A9", agency.Nodes.Cast(Of TreeNode).Select(Function(n) n.Text))
                              ' The first agency tab is chosen before a detail node is selected,
                              ' so that the selection fills the agent list checked below.
                              window.TabControl_Agency.SelectedIndex = 0
                              window.TreeView_Agencies.SelectedNode = agency.Nodes(0)
                              Assert.Equal(2, window.ListView_Agents.Items.Count)
                              Assert.Equal("Anna", window.ListView_Agents.Items(0).Text)
                              ' SubItems(2) is the third column of the agent's row.
                              Assert.Equal("(416) 555-0111 ext.12", window.ListView_Agents.Items(0).SubItems(2).Text)
                          End Sub)
    End Sub

    <Fact>
    Public Sub RegisterLogInWrongPasswordAndUpdate()
        ' Register answers the ProfileConform dialog through Session.Confirm. It returns the texts
        ' of the message boxes that were shown, so the greeting can be checked among them.
        Dim messages As List(Of String) = Session.Register("newuser@mail.example", "pass123")
        Assert.Contains("Thank you for registering, Jane.", messages)
        Assert.True(UserLoggedIn)
        Assert.Equal("Doe", window.TextBox_ProfileLastName.Text)

        ' LogIn logs off first when someone is logged in, so a failed attempt leaves nobody logged
        ' in.
        messages = Session.LogIn("newuser@mail.example", "wrong99")
        Assert.Contains("ERROR: The password is wrong.", messages)
        Assert.False(UserLoggedIn)

        Session.LogIn("newuser@mail.example", "pass123")
        ProgramWindow.Run(Sub()
                              Assert.Equal("Jane", window.TextBox_ProfileName.Text)
                              ' Rows sorted by Priority put first the title that Register gave
                              ' priority 1.
                              Assert.Equal("Accountant", UserData.Tables("Titles").Select("", "Priority")(0)("Title"))
                              window.TextBox_ProfileCity.Text = "Hamilton"
                          End Sub)
        ' Update opens ProfileConform as a modal dialog. Confirm copies the dialog's own password
        ' into the confirm box and presses Continue.
        messages = ProgramWindow.Run(Sub() ProgramWindow.Press(window.ToolBar_Profile, "Update"), AddressOf Session.Confirm)
        Assert.Contains("Your profile has been updated.", messages)
        ' Logging in again reloads the profile from the service, so the city reading Hamilton
        ' shows the change was stored and not just left in the text box.
        Session.LogIn("newuser@mail.example", "pass123")
        Assert.Equal("Hamilton", window.TextBox_ProfileCity.Text)
    End Sub

    <Fact>
    Public Sub AgencyEditsAreSentAndReloaded()
        Session.Start()
        ' The rows are changed inside Run below because this table is edited on the window's
        ' thread.
        Dim agencies As DataTable = ProjectData.Tables("vCompany")
        Dim shown As List(Of String) = ProgramWindow.Run(Sub()
                              ' One row added, one changed and one deleted give the counts in the
                              ' message awaited after Continue.
                              Dim added As DataRow = agencies.NewRow()
                              added("CompanyName") = "Hamilton Harbour Jobs"
                              added("Type") = "A"
                              added("City") = "Hamilton"
                              added("PostalCode") = "L8P4R5"
                              added("Email") = "jobs@harbour.example"
                              agencies.Rows.Add(added)
                              agencies.Select("CompanyName='Forest City Careers'")(0)("City") = "St. Thomas"
                              agencies.Select("CompanyName='Lakeshore Temps'")(0).Delete()
                              ' No answer is passed, so Run leaves the changes form alone. The
                              ' empty list shows that no message box came before it.
                              ProgramWindow.Press(window.ToolBar_EditAgency, "apply")
                          End Sub)
        Assert.Empty(shown)
        ' Find polls up to 100 times, 100 ms apart, so it waits about ten seconds for the form.
        Dim changes As Form_ShowChanges = ProgramWindow.Find(Of Form_ShowChanges)()
        Dim messages As List(Of String) = ProgramWindow.Run(Sub() changes.Button_Continue.PerformClick())
        Assert.Contains("Agency list updated: 1 added, 1 changed, 1 deleted.", messages)
        ProgramWindow.Run(Sub()
                              ' Refresh reads the agencies back from the service, so the three
                              ' asserts below check what the service stored.
                              window.MenuItemRefresh.PerformClick()
                              Assert.NotNull(ProgramWindow.AgencyNode("Hamilton Harbour Jobs"))
                              Assert.Null(ProgramWindow.AgencyNode("Lakeshore Temps"))
                              Assert.Contains("city: St. Thomas", ProgramWindow.AgencyNode("Forest City Careers").Nodes.Cast(Of TreeNode).Select(Function(n) n.Text))
                              agencies.Select("CompanyName='Forest City Careers'")(0)("City") = "London"
                              ProgramWindow.Press(window.ToolBar_EditAgency, "apply")
                          End Sub)
        changes = ProgramWindow.Find(Of Form_ShowChanges)()
        ' Offline points the default proxy at a closed local port, so this Continue fails to reach
        ' the service.
        ProgramWindow.Offline(Sub() ProgramWindow.Run(Sub() changes.Button_Continue.PerformClick()))
        ProgramWindow.Run(Sub()
                              Assert.StartsWith("ERROR:", window.Label_Status.Text)
                              ' After the failed send the row reads St. Thomas, the last value the
                              ' service accepted, not the London edit.
                              Assert.Equal("St. Thomas", agencies.Select("CompanyName='Forest City Careers'")(0)("City"))
                          End Sub)
    End Sub

    <Fact>
    Public Sub AddEditAgencyGridShowsEveryAgencyLoadedWhileHidden()
        Session.Start()
        ProgramWindow.Run(Sub()
                              window.TabControl1.SelectedIndex = 0
                              window.TabControl_Agency.SelectedIndex = 0
                              window.MenuItemRefresh.PerformClick()
                              ' The edit grid's tab is opened only after the refresh, so the
                              ' agencies were loaded while the grid was hidden.
                              window.TabControl_Agency.SelectedIndex = 3
                              Dim grid As DataGrid = window.DataGrid_EditAgency
                              ' The last agency's row and the new-row line below it.
                              Dim newRow As Integer = ProjectData.Tables("vCompany").Rows.Count
                              ' With five agencies, rows 4 and 5 are checked, the last agency and
                              ' the new-row line. Both cells' top-left corners must lie inside the
                              ' grid's visible area.
                              Assert.True(grid.ClientRectangle.Contains(grid.GetCellBounds(newRow - 1, 1).Location))
                              Assert.True(grid.ClientRectangle.Contains(grid.GetCellBounds(newRow, 1).Location))
                              ' Returning to the first tab leaves the window as the next test
                              ' expects it.
                              window.TabControl_Agency.SelectedIndex = 0
                          End Sub)
    End Sub

    <Fact>
    Public Sub BadPostalCodeOrEmailKeepsContinueDisabledAndResetUndoes()
        Session.Start()
        Dim agencies As DataTable = ProjectData.Tables("vCompany")
        Dim agency As DataRow = agencies.Rows(0)
        ' The city is kept so the test can check that Reset restores it.
        Dim city As String = CStr(agency("City"))
        Dim messages As List(Of String) = ProgramWindow.Run(Sub()
                                                                ' A dot before the @ is allowed, but one after it is needed.
                                                                agency("Email") = "jane.doe@mail.example"
                                                                ' An empty column error means the address was
                                                                ' accepted.
                                                                Assert.Equal("", agency.GetColumnError("Email"))
                                                                ' A two-character postal code and an address with no
                                                                ' dot after the @ should each get a column error.
                                                                ' The city change is a valid edit for Reset to undo.
                                                                agency("PostalCode") = "12"
                                                                agency("Email") = "jane.doe@mailexample"
                                                                agency("City") = "Elsewhere"
                                                                ProgramWindow.Press(window.ToolBar_EditAgency, "apply")
                                                            End Sub)
        Assert.Contains("You are trying to submit data wit errors. Please go back and correct them first.", messages)
        Dim changes As Form_ShowChanges = ProgramWindow.Find(Of Form_ShowChanges)()
        ProgramWindow.Run(Sub()
                              ' Continue stays disabled while any row has errors.
                              Assert.False(changes.Button_Continue.Enabled)
                              Assert.Equal("ERROR: Postal code must have 6 characters", agency.GetColumnError("PostalCode"))
                              Assert.Equal("ERROR: Invalid Email address", agency.GetColumnError("Email"))
                              changes.Button_Reset.PerformClick()
                              Assert.Equal(city, agency("City"))
                              ' This passes unless the table still has errors and the row is still
                              ' changed at the same time.
                              Assert.False(agencies.HasErrors AndAlso agency.RowState <> DataRowState.Unchanged)
                          End Sub)
    End Sub

    <Fact>
    Public Sub MessageGoesToTwoAgenciesAndStaysMarkedSent()
        Session.Start()
        ' HH_SERVICE_DATA names the service's data folder, and outbox holds one file per message
        ' sent. The count before sending is the baseline.
        Dim outbox As String = IO.Path.Combine(Environment.GetEnvironmentVariable("HH_SERVICE_DATA"), "outbox")
        Dim before As Integer = IO.Directory.GetFiles(outbox).Length
        Dim attachment As String = IO.Path.GetTempFileName()
        IO.File.WriteAllText(attachment, "My resume")
        Dim chosen As New List(Of Object)
        Dim messages As List(Of String) = ProgramWindow.Run(Sub()
                                                                window.TextBoxMessageSubject.Text = "Application"
                                                                window.TextBox_MessageBody.Text = "Please find my resume attached."
                                                                ' The list is cleared so only this file is attached.
                                                                ' The item shows the file name and its Tag holds the
                                                                ' full path.
                                                                window.ListView_Attachments.Items.Clear()
                                                                Dim item As New ListViewItem(IO.Path.GetFileName(attachment))
                                                                item.Tag = attachment
                                                                window.ListView_Attachments.Items.Add(item)
                                                                ' Rows.Find needs the IDs, so the first two unsent
                                                                ' agencies by CompanyID are recorded as they are
                                                                ' marked.
                                                                For Each row As DataRow In localTable.Select("Sent=false", "CompanyID").Take(2)
                                                                    row("Send") = True
                                                                    chosen.Add(row("CompanyID"))
                                                                Next
                                                            End Sub)
        ' This first send goes out with the network down. Afterwards Send must still be set and
        ' Sent still false, so the retry goes to the same two agencies.
        ProgramWindow.Offline(Sub() ProgramWindow.Run(Sub() ProgramWindow.Press(window.ToolBar_SendMessage, "send")))
        ProgramWindow.Run(Sub()
                              Assert.StartsWith("ERROR:", window.Label_Status.Text)
                              For Each id As Object In chosen
                                  Assert.True(CBool(localTable.Rows.Find(id)("Send")))
                                  Assert.False(CBool(localTable.Rows.Find(id)("Sent")))
                              Next
                          End Sub)
        ' The attachment is sent while another program has it open for reading.
        Using reader As New IO.FileStream(attachment, IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.Read)
            ' The open stream shares the file for reading only, so this send succeeds only if it
            ' opens the attachment without write access.
            messages = ProgramWindow.Run(Sub() ProgramWindow.Press(window.ToolBar_SendMessage, "send"))
        End Using
        Assert.Contains("Your message has been sent to 2 agencies.", messages)
        ' One message to each agency, and the copy to the user that the menu checks at first.
        Assert.Equal(before + 3, IO.Directory.GetFiles(outbox).Length)
        ' The outbox file with the greatest path is read and must name the attachment.
        Assert.Contains(IO.Path.GetFileName(attachment), IO.File.ReadAllText(IO.Directory.GetFiles(outbox).Max()))

        ' Logging in again reloads the local table from the service, so Sent being true shows the
        ' service recorded the sends.
        Session.LogIn(Session.Email, Session.Password)
        ProgramWindow.Run(Sub()
                              For Each id As Object In chosen
                                  Assert.True(CBool(localTable.Rows.Find(id)("Sent")))
                              Next
                          End Sub)

        messages = ProgramWindow.Run(Sub()
                                         window.TextBoxMessageSubject.Text = ""
                                         window.TextBox_MessageBody.Text = ""
                                         window.ListView_Attachments.Items.Clear()
                                         ProgramWindow.Press(window.ToolBar_SendMessage, "send")
                                     End Sub)
        ' Empty subject, body and attachments must give exactly this one message box and nothing
        ' else.
        Assert.Equal(New String() {"ERROR: You are trying to send an empty message."}, messages)
    End Sub

    ''' <summary>
    ''' Opens Help > About and returns the version text it shows once its check has ended.
    ''' </summary>
    Private Function AboutVersion() As String
        ProgramWindow.Run(Sub() window.MenuItem_About.PerformClick())
        Dim about As FormAbout = ProgramWindow.Find(Of FormAbout)()
        Dim text As String = ""
        ' The link text is polled up to 50 times, 100 ms apart, until it stops reading
        ' checking..., about five seconds in all.
        For i As Integer = 1 To 50
            ProgramWindow.Run(Sub() text = about.LinkLabelVersion.Text)
            If text <> "checking..." Then Exit For
            Threading.Thread.Sleep(100)
        Next
        ' The About form is closed so the next call's Find does not return this form while it is
        ' still visible.
        ProgramWindow.Run(Sub() about.Close())
        Return text
    End Function

    <Fact>
    Public Sub AboutShowsTheVersionPage()
        Assert.Contains("HeadHunter 1.0.0.0 is the latest version", AboutVersion())
        Dim offline As String = ""
        ' Offline makes the version check fail, so the text shown after polling must begin with
        ' ERROR:.
        ProgramWindow.Offline(Sub() offline = AboutVersion())
        Assert.StartsWith("ERROR:", offline)
    End Sub
End Class
