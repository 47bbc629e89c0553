Imports System.Reflection

''' <summary>
''' The main window's remaining jobs: settings, browsers, the message's selection, the copy ban,
''' the tabs that need a login and File > Exit.
''' </summary>
Public Class MainWindowJobTests
    Private ReadOnly window As MainView = ProgramWindow.Main

    ''' <summary>
    ''' Flattens the control tree depth-first, with each control followed by all of its descendants.
    ''' A panel holding a label and a combo box yields panel, label, combo box. A control with no
    ''' children adds only itself, so the recursion stops at the leaves.
    ''' </summary>
    Private Shared Function Controls(ByVal parent As Control) As IEnumerable(Of Control)
        Return parent.Controls.Cast(Of Control).SelectMany(Function(c) {c}.Concat(Controls(c)))
    End Function

    ''' <summary>
    ''' Settings rows are found by the Tag on their combo box, not by control name. First throws
    ''' when no combo box carries that tag, so a renamed setting fails the test here.
    ''' </summary>
    Private Shared Function SettingBox(ByVal parent As Control, ByVal name As String) As ComboBox
        Return Controls(parent).OfType(Of ComboBox).First(Function(c) CStr(c.Tag) = name)
    End Function

    ''' <summary>
    ''' Reads the saved settings file next to the executable as raw text. This shows that a change
    ''' was written to disk at once, not merely held in memory.
    ''' </summary>
    Private Shared Function SavedSettings() As String
        Return IO.File.ReadAllText(IO.Path.Combine(Application.StartupPath, "HHSettings.xml"))
    End Function

    ''' <summary>
    ''' The addresses the EXPLORER stand-in on PATH was given.
    ''' </summary>
    Private Shared Function ExplorerLog() As String
        ' Walks the PATH folders in order, and the first one holding a file named EXPLORER decides
        ' the log. An empty string means no such folder, or nothing has been logged there yet.
        For Each folder As String In Environment.GetEnvironmentVariable("PATH").Split(IO.Path.PathSeparator)
            If IO.File.Exists(IO.Path.Combine(folder, "EXPLORER")) Then
                Dim log As String = IO.Path.Combine(folder, "explorer.log")
                Return If(IO.File.Exists(log), IO.File.ReadAllText(log), "")
            End If
        Next
        Return ""
    End Function

    Private Shared Sub AssertExplorerShows(ByVal address As String)
        ' The external program is started without waiting for it, so the log is polled for up to
        ' about five seconds (50 × 100 ms). The final Assert.Contains then fails with the log text
        ' in its message.
        For i As Integer = 1 To 50
            If ExplorerLog().Contains(address) Then Return
            Threading.Thread.Sleep(100)
        Next
        Assert.Contains(address, ExplorerLog())
    End Sub

    <Fact>
    Public Sub SettingsWindowSavesAtOnceSwitchesToStatesAndApplies()
        ' The settings window is opened through the menu as a user would, then picked up from the
        ' open forms.
        ProgramWindow.Run(Sub() window.MenuItem_Settings.PerformClick())
        Dim form As Form_Settings = ProgramWindow.Find(Of Form_Settings)()
        ProgramWindow.Run(Sub()
                              ' The settings panel is drawn 312 high; the form adds its frame.
                              Assert.Equal(312 + 40, form.Height)
                              ' A setting changed elsewhere shows in the open window.
                              window.CheckBox_ProfileSavePassword.Checked = True
                              ' The main window's checkbox and the settings row show the same
                              ' setting, in both directions: checked gives "Yes", unchecked gives
                              ' "No".
                              Assert.Equal("Yes", SettingBox(form, "Save password").Text)
                              window.CheckBox_ProfileSavePassword.Checked = False
                              Assert.Equal("No", SettingBox(form, "Save password").Text)
                              ' The group headings are read from every label nested anywhere in
                              ' the left panel of the settings splitter.
                              Dim headings As String() = Controls(form.settings.Panel1).OfType(Of Label).Select(Function(l) l.Text).ToArray()
                              Assert.Contains("Location", headings)
                              Assert.Contains("Application", headings)
                              Assert.Contains("Profile", headings)
                              ' Picking a country writes it to the settings file straight away,
                              ' before any Apply.
                              SettingBox(form, "Country").SelectedItem = "USA"
                              Assert.Contains("<setting_value>USA</setting_value>", SavedSettings())
                              ' The province list is refilled from the chosen country: after USA
                              ' it holds US states and no Canadian province.
                              Dim province As ComboBox = SettingBox(form, "State or province")
                              Assert.Contains("New York", province.Items.Cast(Of String))
                              Assert.DoesNotContain("Ontario", province.Items.Cast(Of String))
                              province.SelectedItem = "New York"
                              Assert.True(form.settings.ToolBarButton1.Enabled)
                              ' Apply reloads the agency tree for the chosen location, so an
                              ' agency from New York must now have a node.
                              ProgramWindow.Press(form.settings.ToolBar1, "Apply")
                              Assert.NotNull(ProgramWindow.AgencyNode("Empire Search Associates"))

                              ' Canada and Ontario are set back because other tests depend on
                              ' them. The map test selects an Ontario agency, and the label test
                              ' expects the province "Ontario".
                              SettingBox(form, "Country").SelectedItem = "Canada"
                              SettingBox(form, "State or province").SelectedItem = "Ontario"
                              ProgramWindow.Press(form.settings.ToolBar1, "Apply")
                              Assert.NotNull(ProgramWindow.AgencyNode("Northern Staffing Partners"))
                              form.Close()
                          End Sub)
    End Sub

    <Fact>
    Public Sub SettingsAppliedAtStart()
        ProgramWindow.Run(Sub()
                              ' "Profile" as startup folder makes applySettingsOnLoad select the
                              ' second main tab (index 1).
                              window.mySettings.SetSetting("Startup folder", "Profile")
                              window.mySettings.applySettingsOnLoad()
                              Assert.Equal(1, window.TabControl1.SelectedIndex)
                              window.mySettings.SetSetting("Startup folder", "Agencies")
                              window.mySettings.SetSetting("Expand window on startup", "Yes")
                              ' Window expansion is applied in applySettingsOnActivated, not in
                              ' applySettingsOnLoad.
                              window.mySettings.applySettingsOnActivated()
                          End Sub)
        ' The window manager maximizes it; Mono's WindowState does not read that back.
        Dim width As Integer
        ' Polls for up to about five seconds until the window is at least as wide as the primary
        ' screen.
        For i As Integer = 1 To 50
            ProgramWindow.Run(Sub() width = window.Width)
            If width >= Screen.PrimaryScreen.Bounds.Width Then Exit For
            Threading.Thread.Sleep(100)
        Next
        Assert.True(width >= Screen.PrimaryScreen.Bounds.Width)
        ProgramWindow.Run(Sub()
                              window.mySettings.SetSetting("Expand window on startup", "No")
                              ' The normal state is restored so later tests that click at screen
                              ' points see the usual layout.
                              window.WindowState = FormWindowState.Normal
                              window.CheckBox_ProfileSavePassword.Checked = True
                              Assert.Equal("Yes", window.mySettings("Save password"))
                          End Sub)
        Session.Start()
        ' With saving of the password switched on, the stored user info must not contain the
        ' password as plain text.
        Assert.DoesNotContain(Session.Password, IO.File.ReadAllText(IO.Path.Combine(Application.StartupPath, "userInfo.xml")))
        ProgramWindow.Run(Sub()
                              ' With the login fields emptied, "Login on startup" makes
                              ' applySettingsOnLoad fill them back from the saved user info.
                              UserLogOff()
                              window.TextBox_ProfileLogin.Text = ""
                              window.TextBox_ProfilePassword.Text = ""
                              window.mySettings.SetSetting("Login on startup", "Yes")
                              window.mySettings.applySettingsOnLoad()
                              Assert.Equal(Session.Email, window.TextBox_ProfileLogin.Text)
                              Assert.Equal(Session.Password, window.TextBox_ProfilePassword.Text)
                              ' The login itself happens in applySettingsOnActivated, after the
                              ' fields were filled on load.
                              window.mySettings.applySettingsOnActivated()
                              Assert.True(UserLoggedIn)
                              window.mySettings.SetSetting("Login on startup", "No")
                              window.CheckBox_ProfileSavePassword.Checked = False
                              Assert.Equal("No", window.mySettings("Save password"))

                              ' The Welcome dialog shares the main window's settings object, so
                              ' its checkbox and the settings agree. It writes the file at once
                              ' too.
                              Dim welcome As New FormWelcome(window.mySettings)
                              welcome.Show()
                              welcome.CheckBox_ShowAtStartup.Checked = False
                              Assert.Contains("<setting_value>No</setting_value>", SavedSettings())
                              Assert.Equal("No", window.mySettings("Show `Welcome` dialog"))
                              welcome.CheckBox_ShowAtStartup.Checked = True
                              Assert.Equal("Yes", window.mySettings("Show `Welcome` dialog"))
                              welcome.ButtonEnter.PerformClick()
                          End Sub)
    End Sub

    <Fact>
    Public Sub MapAndWebPageTabsFollowTheSelectedAgency()
        ProgramWindow.Run(Sub()
                              ' The agency tree is on the first main tab, and the first agency
                              ' sub-tab is shown before the node changes.
                              window.TabControl1.SelectedIndex = 0
                              window.TabControl_Agency.SelectedIndex = 0
                              window.TreeView_Agencies.SelectedNode = ProgramWindow.AgencyNode("Northern Staffing Partners")
                              window.TabControl_Agency.SelectedIndex = 1
                              ' The map address carries the country and province as two-letter
                              ' codes and the street with its spaces encoded as %20.
                              Dim map As String = window.WebBrowserMap.LocationURL
                              Assert.StartsWith("http://www.mapquest.com/maps/map.adp?country=CA&address=100%20King%20Street%20West&city=Toronto&state=ON&zipcode=M5X1A9", map)
                              ProgramWindow.Press(window.ToolBar_Map, "Refresh Map")
                              ' After Refresh Map the browser's Text holds the same address as its
                              ' location.
                              Assert.Equal(map, window.WebBrowserMap.Text)
                              ' Its address reaching the external program is checked after the UI
                              ' work, at the end of the test.
                              ProgramWindow.Press(window.ToolBar_Map, "Open Map in External Browser")

                              window.TabControl_Agency.SelectedIndex = 2
                              Assert.Equal("http://www.northernstaffing.example", window.WebBrowserWebPage.LocationURL)
                              ProgramWindow.Press(window.ToolBar_WebPage, "Open Web Page in External Browser")
                              window.TreeView_Agencies.SelectedNode = ProgramWindow.AgencyNode("Northern Staffing Partners Ottawa")
                              ' An agency without a web page address leaves the browser on a blank
                              ' page instead of showing the last agency's site.
                              Assert.Equal("about:blank", window.WebBrowserWebPage.LocationURL)
                              window.TabControl_Agency.SelectedIndex = 0
                          End Sub)
        ' Checked outside Run, because the external program writes its log on its own time.
        AssertExplorerShows("zipcode=M5X1A9")
        AssertExplorerShows("http://www.northernstaffing.example")
    End Sub

    <Fact>
    Public Sub OnlineTabBrowsesAndOpensTheProgramsPages()
        ProgramWindow.Run(Sub()
                              Dim online As AxSHDocVw.AxWebBrowser = window.WebBrowserOnline
                              ' The Online menu item switches to the fourth main tab (index 3) and
                              ' loads the program's home page there.
                              window.MenuItem_Online.PerformClick()
                              Assert.Equal(3, window.TabControl1.SelectedIndex)
                              Assert.Equal("http://www.zalmetro.com/obvania/headhunter/", online.LocationURL)
                              window.MenuItem_Help.PerformClick()
                              Assert.Equal("http://www.vendor.example/headhunter/help", online.LocationURL)
                              ' Back and forward move through the browser's own history: the
                              ' Online page, then the Help page.
                              ProgramWindow.Press(window.ToolBar_Online, "back")
                              Assert.Equal("http://www.zalmetro.com/obvania/headhunter/", online.LocationURL)
                              ProgramWindow.Press(window.ToolBar_Online, "forward")
                              Assert.Equal("http://www.vendor.example/headhunter/help", online.LocationURL)
                              ProgramWindow.Press(window.ToolBar_Online, "refresh")
                              ' Home lands on a different root page from the one the Online menu
                              ' opened.
                              ProgramWindow.Press(window.ToolBar_Online, "home")
                              Assert.Equal("http://www.vendor.example/headhunter/", online.LocationURL)
                              ProgramWindow.Press(window.ToolBar_Online, "external")
                              window.MenuItemUpdate.PerformClick()
                              Assert.Equal("http://www.vendor.example/headhunter/install.asp", online.LocationURL)
                              ' The Profile toolbar's remind button also drives the online
                              ' browser, to the password reminder page.
                              ProgramWindow.Press(window.ToolBar_Profile, "remind")
                              Assert.Equal("http://www.zalmetro.com/obvania/headhunter/password_remainder.asp", online.LocationURL)
                              window.TabControl1.SelectedIndex = 0
                          End Sub)
        AssertExplorerShows("http://www.vendor.example/headhunter/")
    End Sub

    <Fact>
    Public Sub SendMessageSelectionAttachmentsAndSentFlagsDate()
        Session.Start()
        ' Counts checked rows. Unsent counts distinct addresses among unsent rows, since one
        ' address can be checked on one row only. For example, three unsent rows sharing two
        ' addresses give 2.
        Dim checkedRows As Func(Of Integer) = Function() localTable.Select("Send=true").Length
        Dim unsent As Func(Of Integer) = Function() localTable.Select("Sent=false").Select(Function(r) CStr(r("Email"))).Distinct().Count()
        ' An address picked in the Send to grid before the reload below.
        ProgramWindow.Run(Sub()
                              window.TabControl1.SelectedIndex = 2
                              window.TabControl_SendMessage.SelectedIndex = 1
                          End Sub)
        ' A real mouse click, so the grid keeps a picked cell across the reload.
        ClickCell(window.DataGrid_To, 0, 1)
        ProgramWindow.Run(Sub()
                              window.MenuItemRefresh.PerformClick()
                              window.MenuItem_SelectAllAgencies.PerformClick()
                              ' Two agencies share one address: it can be checked on one row only.
                              Assert.Equal(localTable.Select().Select(Function(r) CStr(r("Email"))).Distinct().Count(), checkedRows())
                              ' The caption tracks the checked count, e.g. 12 checked rows give
                              ' "12 destinations to send".
                              Assert.Equal(checkedRows() & " destinations to send", window.DataGrid_To.CaptionText)
                              ' At least one address appears on more than one row, so some rows
                              ' stay unchecked after Select all.
                              Assert.True(localTable.Rows.Count > checkedRows())
                              window.MenuItem_noneAgencies.PerformClick()
                              Assert.Equal(0, checkedRows())
                              Assert.Equal("0 destinations to send", window.DataGrid_To.CaptionText)
                              window.MenuItem_UnsentAgencies.PerformClick()
                              Assert.Equal(unsent(), checkedRows())
                              window.MenuItem_noneAgencies.PerformClick()
                              ' Top 10 and top 50 are capped by the unsent addresses: with 7
                              ' unsent, top 10 checks 7.
                              window.MenuItem_top10Agencies.PerformClick()
                              Assert.Equal(Math.Min(10, unsent()), checkedRows())
                              window.MenuItem_noneAgencies.PerformClick()
                              window.MenuItem1_top50Agencies.PerformClick()
                              Assert.Equal(Math.Min(50, unsent()), checkedRows())
                              Dim dropDown As Menu = window.ToolBar_SendToSelect.Buttons(0).DropDownMenu
                              ' The toolbar's drop-down has its own None entry under its first
                              ' item, with the same effect as the menu.
                              dropDown.MenuItems(0).MenuItems.Cast(Of MenuItem).First(Function(m) m.Text = "None").PerformClick()
                              Assert.Equal(0, checkedRows())
                              ' Pressing the select button itself checks as many rows as top 10.
                              ProgramWindow.Press(window.ToolBar_SendToSelect, "select")
                              Assert.Equal(Math.Min(10, unsent()), checkedRows())
                              window.MenuItem_noneAgencies.PerformClick()

                              Dim copy As Boolean = window.MenuItem_SendCopyOfmessage.Checked
                              ' Clicking toggles the check. The second click restores it so later
                              ' tests find the state they began with.
                              window.MenuItem_SendCopyOfmessage.PerformClick()
                              Assert.Equal(Not copy, window.MenuItem_SendCopyOfmessage.Checked)
                              window.MenuItem_SendCopyOfmessage.PerformClick()
                              window.TabControl1.SelectedIndex = 2
                              window.TabControl_SendMessage.SelectedIndex = 1
                          End Sub)
        ' A Send Now box clicked once to pick its cell and once to check it, then left, is checked.
        ClickCell(window.DataGrid_To, 0, 3)
        ClickCell(window.DataGrid_To, 0, 3)
        ' Clicking a cell on another row ends the edit, which is what commits the check.
        ClickCell(window.DataGrid_To, 1, 0)
        ProgramWindow.Run(Sub()
                              Assert.Equal(1, checkedRows())
                              window.MenuItem_noneAgencies.PerformClick()
                          End Sub)

        ' A real file is written so the open dialog can accept its name.
        Dim attachment As String = IO.Path.Combine(IO.Path.GetTempPath(), "resume.doc")
        IO.File.WriteAllText(attachment, "My resume")
        ProgramWindow.Run(Sub()
                              window.ListView_Attachments.Items.Clear()
                              ProgramWindow.Press(window.ToolBar_AttachmentAdd, "add")
                          End Sub, Sub(dialog)
                                       ' The dialog is filled through the runtime FileDialog's
                                       ' non-public name box and open button. GetField returns
                                       ' Nothing when a field is absent, and the cast then throws.
                                       Dim fields As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance
                                       CType(GetType(FileDialog).GetField("fileNameComboBox", fields).GetValue(window.OpenFileDialog1), ComboBox).Text = attachment
                                       CType(GetType(FileDialog).GetField("openSaveButton", fields).GetValue(window.OpenFileDialog1), Button).PerformClick()
                                   End Sub)
        ProgramWindow.Run(Sub()
                              Assert.Equal("resume.doc", window.ListView_Attachments.Items(0).Text)
                              Assert.Equal(10, window.ListView_Attachments.Items(0).ImageIndex)
                              ' The list is picked from as the user sees it: Mono's shows no selection before it is on screen.
                              window.TabControl1.SelectedIndex = 2
                              window.TabControl_SendMessage.SelectedIndex = 0
                              window.ListView_Attachments.Items(0).Selected = True
                              ' Remove deletes the selected item, leaving the list empty.
                              ProgramWindow.Press(window.ToolBar_AttachmentAdd, "remove")
                              Assert.Equal(0, window.ListView_Attachments.Items.Count)
                              window.TabControl1.SelectedIndex = 0

                              window.TextBoxMessageSubject.Text = "Hello"
                              ' Exactly one unsent row is checked, the first by CompanyID, so the
                              ' send goes to one address.
                              localTable.Select("Sent=false", "CompanyID")(0)("Send") = True
                          End Sub)
        ProgramWindow.Run(Sub() ProgramWindow.Press(window.ToolBar_SendMessage, "send"))
        ' Rows flagged sent are counted after the send, as the base for the date checks.
        Dim sentBefore As Integer = localTable.Select("Sent=true").Length
        ProgramWindow.Run(Sub()
                              ' The picker's date decides which rows show as sent. A date after
                              ' today leaves none, and a date 30 days back brings back the count
                              ' seen after sending. The user stays logged in throughout.
                              window.DateTimePicker1.Value = Today.AddDays(1)
                              ProgramWindow.Raise(window.DateTimePicker1, "OnCloseUp", EventArgs.Empty)
                              Assert.True(UserLoggedIn)
                              Assert.Equal(0, localTable.Select("Sent=true").Length)
                              window.DateTimePicker1.Value = Today.AddDays(-30)
                              ProgramWindow.Raise(window.DateTimePicker1, "OnCloseUp", EventArgs.Empty)
                              Assert.Equal(sentBefore, localTable.Select("Sent=true").Length)
                          End Sub)
    End Sub

    ''' <summary>
    ''' Clicks a cell of the grid and presses Ctrl+C, as a user does, and returns the messages shown.
    ''' </summary>
    Private Shared Function CtrlCOnACell(ByVal grid As DataGrid) As List(Of String)
        ' The key press comes from xdotool, so it reaches the grid as a real keystroke after the
        ' cell is picked.
        ClickCell(grid, 0, 1)
        Xdotool("key ctrl+c")
        ' Events are pumped for about one second (20 × 50 ms) so the message raised by the key
        ' handler is shown while Run records it.
        Return ProgramWindow.Run(Sub()
                                     For i As Integer = 1 To 20
                                         Application.DoEvents()
                                         Threading.Thread.Sleep(50)
                                     Next
                                 End Sub)
    End Function

    <Fact>
    Public Sub CtrlCOnACellOfTheAgencyGridsPutsTheMessageOnTheClipboard()
        Session.Start()
        ProgramWindow.Run(Sub()
                              window.TabControl1.SelectedIndex = 0
                              ' The fourth agency sub-tab (index 3) holds the editable agency
                              ' grid.
                              window.TabControl_Agency.SelectedIndex = 3
                          End Sub)
        Assert.Equal({"Copying is not allowed."}, CtrlCOnACell(window.DataGrid_EditAgency))
        ' The clipboard, read back through xclip, holds the message text instead of the cell's
        ' value.
        Assert.Equal("Copying is not allowed.", ProgramWindow.Output("xclip", "-o -selection clipboard"))
        ' The tabs are walked back to the defaults other tests start from.
        ProgramWindow.Run(Sub()
                              window.TabControl_Agency.SelectedIndex = 0
                              window.TabControl1.SelectedIndex = 2
                              window.TabControl_SendMessage.SelectedIndex = 1
                          End Sub)
        Assert.Equal({"Copying is not allowed."}, CtrlCOnACell(window.DataGrid_To))
        Assert.Equal("Copying is not allowed.", ProgramWindow.Output("xclip", "-o -selection clipboard"))
        ProgramWindow.Run(Sub()
                              window.TabControl_SendMessage.SelectedIndex = 0
                              window.TabControl1.SelectedIndex = 0
                          End Sub)
    End Sub

    ''' <summary>
    ''' Clicks a cell of the grid as a user does.
    ''' </summary>
    Private Shared Sub ClickCell(ByVal grid As DataGrid, ByVal row As Integer, ByVal column As Integer)
        Dim cell As Drawing.Point
        ' The screen point sits 5 pixels right and down from the cell's top-left corner. It is
        ' computed on the UI thread, since the grid's bounds belong to it.
        ProgramWindow.Run(Sub() cell = grid.PointToScreen(grid.GetCellBounds(row, column).Location + New Drawing.Size(5, 5)))
        Xdotool("mousemove " & cell.X & " " & cell.Y & " click 1")
        ' One second lets the window handle the click before the next step.
        Threading.Thread.Sleep(1000)
    End Sub

    <Fact>
    Public Sub TitlesTypedIntoTheEmptyTitlesGridAreRegisteredInOrder()
        Dim titles As String() = {"Java Developer", "Business Analyst"}
        ProgramWindow.Run(Sub()
                              ' Titles are typed while logged off, so they are stored with the
                              ' registration below.
                              If UserLoggedIn Then UserLogOff()
                              window.TabControl1.SelectedIndex = 1
                          End Sub)
        For i As Integer = 0 To titles.Length - 1
            ' Each pass fills row i: its first row is the grid's empty new row, and each Return
            ' adds the next.
            ClickCell(window.DataGrid_Titles, i, 0)
            ' Mono's cell may show its null text with the caret in it instead of selected.
            Xdotool("key ctrl+a")
            Xdotool("type """ & titles(i) & """")
            ' Tab moves to the second column, which takes the row number as priority: 0 for the
            ' first title, 1 for the second.
            Xdotool("key Tab")
            Xdotool("type " & i)
            Xdotool("key Return")
            Threading.Thread.Sleep(500)
        Next
        Session.Register("typist@mail.example", "secret2", True)
        Dim store As New DataSet
        ' The service keeps its data in store.xml, in the folder named by HH_SERVICE_DATA.
        store.ReadXml(IO.Path.Combine(Environment.GetEnvironmentVariable("HH_SERVICE_DATA"), "store.xml"))
        ' Sorting by Priority must give the titles back in the order they were typed.
        Assert.Equal(titles, store.Tables("Titles").Select("Email='typist@mail.example'", "Priority").Select(Function(r) CStr(r("Title"))))
        ' Leaving the grid ends its edit on the titles loaded again at the login.
        ProgramWindow.Run(Sub() window.TabControl1.SelectedIndex = 0)
    End Sub

    <Fact>
    Public Sub TabsThatNeedALoginSayWhileLoggedOff()
        ProgramWindow.Run(Sub() UserLogOff())
        ' Run returns the messages shown during its action: exactly one for the locked Send
        ' Message tab.
        Assert.Equal({"You must log in first."}, ProgramWindow.Run(Sub() window.TabControl1.SelectedIndex = 2))
        Assert.Equal({"You must log in first."}, ProgramWindow.Run(Sub()
                                                                      window.TabControl1.SelectedIndex = 0
                                                                      ' The fourth agency sub-tab is locked as well, even
                                                                      ' with the agency tab itself open.
                                                                      window.TabControl_Agency.SelectedIndex = 3
                                                                  End Sub))
        ProgramWindow.Run(Sub() window.TabControl_Agency.SelectedIndex = 0)
    End Sub

    Private Shared Function Xdotool(ByVal arguments As String) As String()
        ' Output lines are split on LF with empty lines dropped, so "12\n34\n" gives {"12", "34"}.
        Return ProgramWindow.Output("xdotool", arguments).Split({ControlChars.Lf}, StringSplitOptions.RemoveEmptyEntries)
    End Function

    Private Shared Function WaitForWindow(ByVal name As String, ByVal known As String()) As String
        ' Searches for up to about 30 seconds (150 × 200 ms). Windows listed in known are skipped,
        ' so a window with the same title that already existed is not mistaken for the new one.
        For i As Integer = 1 To 150
            Dim found As String = Xdotool("search --name """ & name & """").Except(known).FirstOrDefault()
            If found IsNot Nothing Then Return found
            Threading.Thread.Sleep(200)
        Next
        Throw New TimeoutException("No window " & name)
    End Function

    <Fact>
    Public Sub FileExitEndsTheProgram()
        ' The in-process main window already has this title. Its ids are noted so the new
        ' process's window can be told apart.
        Dim ours As String() = Xdotool("search --name ""HeadHunter by zalmetro.com""")
        ' A separate copy of the program is run under mono, so exiting it does not end the test
        ' host.
        Dim start As New ProcessStartInfo("mono", """" & IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "HeadHunterClient.exe") & """")
        start.UseShellExecute = False
        Using program As Process = Process.Start(start)
            ' The Welcome dialog comes before the main window, and Return dismisses it.
            WaitForWindow("^Welcome$", {})
            Xdotool("key Return")
            Dim main As String = WaitForWindow("HeadHunter by zalmetro.com", ours)
            ' Three seconds let the new main window draw its menu before it is clicked.
            Threading.Thread.Sleep(3000)
            ' The first click, in window coordinates, opens the File menu. The second picks the
            ' Exit item below it.
            Xdotool("mousemove --window " & main & " 15 10 click 1")
            Threading.Thread.Sleep(1000)
            Xdotool("mousemove --window " & main & " 28 55 click 1")
            ' The process must end within 20 seconds. Using disposes the Process object either
            ' way.
            Assert.True(program.WaitForExit(20000))
        End Using
    End Sub
End Class
