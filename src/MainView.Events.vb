' Event handlers for the main window: a web-service check and data load on first activation, login
' and registration, the agency tree and its map and web-page tabs, attachments, choosing
' recipients, and progress display. MainView_Load builds the lookup tables and settings. The first
' Activated event checks the web service, then fetches remote data and applies the stored login
' view. Two flags are shared across handlers: boolTheFormNotActivated makes the startup sequence
' run once. boolNotInCheckingInternetConnection is False during that sequence, so settings
' handlers do not save values while startup applies them. Recipient menus set the "Send" column of
' localTable and always finish with countMessagesToSend so the count stays current.
Imports HeadHunterClient.com.zalmetro.www
Imports System.DirectoryServices
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.IO
Partial Public Class MainView
    Inherits System.Windows.Forms.Form

    Private Sub MainView_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        '' when the form is shown for the first time this part gets executed
        If Me.boolTheFormNotActivated And Me.boolNotInCheckingInternetConnection Then

            ' The flag is cleared before the check so that activation events raised while the
            ' error box or startup work is on screen do not start the sequence again. It also
            ' stops the sort-order and save-password handlers from saving values that
            ' applySettingsOnActivated sets during doTheWork.
            Me.boolNotInCheckingInternetConnection = False
            ' On failure the function shows an error and asks the application to exit, and
            ' boolTheFormNotActivated stays True.
            If checkInternetConnection() Then
                Me.boolTheFormNotActivated = False

                Me.Refresh()

                setStatus("Populating Controls...")

                ' The order matters: the send-message module is set up before remote objects are
                ' fetched, and LoadFirstData runs on the fetched data before doTheWork applies
                ' settings and the login view.
                initSendMessageModule(Me)

                getRemoteObjectsFromWebservice()

                Call LoadFirstData()
                setStatus("")

                Call Me.doTheWork()
            End If
            Me.boolNotInCheckingInternetConnection = True
        End If

    End Sub

    Friend Sub setStatus(ByVal statusText As String)
        Me.Label_Status.Text = statusText
        ' The work that follows runs on the UI thread and blocks painting, so Update repaints the
        ' label at once rather than after the work ends.
        Me.Label_Status.Update()
    End Sub

    Private Sub doTheWork()

        mySettings.applySettingsOnActivated()

        ' UserLoggedIn decides whether the controls are shown in their logged-in or logged-out
        ' state.
        User_doLogInView(UserLoggedIn)
    End Sub
    Private Sub TimerProgressAnimation_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TimerProgressAnimation.Tick
        Me.ProgressBar1.Visible = True
        ' With a maximum of 100 the bar reads 15, 30 … 90, then stops at 100 and is reset to 0 on
        ' that same tick.
        Me.ProgressBar1.Increment(15)
        ' Increment stops at the maximum, so a full bar starts again.
        If Me.ProgressBar1.Value >= 100 Then
            Me.ProgressBar1.Value = 0
        End If
        Me.ProgressBar1.Update()
    End Sub

    Sub MenuItemRefresh_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItemRefresh.Click

        Call setStatus("Populating Controls...")

        ' This reloads the same data as the first activation. A logged-in user is then logged off
        ' and back in, so user-specific views are rebuilt over the new data.
        Call getRemoteObjectsFromWebservice()

        Call LoadFirstData()

        If UserLoggedIn Then
            UserLogOff()
            User_LogIn()
        End If
        Call setStatus("")
    End Sub
    Private Sub ToolBar_Main_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar_Main.ButtonClick
        ' Every button switches the main tab control to page 1 before it acts.
        Me.TabControl1.SelectedIndex = 1
        Select Case e.Button.Tag
            Case "reload"
                MenuItemRefresh_Click(Nothing, Nothing)
            Case "login"
                ' The login button is a toggle, and its pushed state after the click decides
                ' between logging in and logging off.
                If e.Button.Pushed = True Then
                    User_LogIn()
                Else
                    UserLogOff()
                End If
        End Select
    End Sub

    Private Sub navigateWebPage()
        Try
            Dim myTreeNode As TreeNode
            ' Nodes with no Tag are detail lines under an agency node, so the agency node above
            ' them is used instead.
            If TreeView_Agencies.SelectedNode.Tag Is Nothing Then
                myTreeNode = TreeView_Agencies.SelectedNode.Parent
            Else
                myTreeNode = TreeView_Agencies.SelectedNode
            End If

            With myTreeNode
                Dim subNode As TreeNode
                Dim path As String = ""
                ' Every child line is checked, case-insensitively, for "webpage", and the last
                ' match wins.
                For Each subNode In .Nodes
                    If InStr(subNode.Text, "webpage", CompareMethod.Text) > 0 Then
                        path = subNode.Text
                    End If
                Next

                If path <> "" Then
                    Dim webpage As String = Replace(path, "webpage: ", "", 1, -1, CompareMethod.Text)
                    If InStr(webpage, "http", CompareMethod.Text) <= 0 Then
                        webpage = "http://" & webpage
                    End If
                    ' The current address is compared first so that clicking again does not reload
                    ' a page already shown.
                    If WebBrowserWebPage.LocationURL <> webpage Then
                        WebBrowserWebPage.Navigate(webpage)
                    End If
                ElseIf WebBrowserWebPage.LocationURL <> "about:blank" Then
                    WebBrowserWebPage.Navigate("about:blank")

                End If
            End With

        Catch myException As Exception
        End Try
    End Sub

    Private Sub navigateMap()
        Try
            Dim myTreeNode As TreeNode
            If TreeView_Agencies.SelectedNode.Tag Is Nothing Then
                myTreeNode = TreeView_Agencies.SelectedNode.Parent
            Else
                myTreeNode = TreeView_Agencies.SelectedNode
            End If
            With myTreeNode
                Dim node As TreeNode
                Dim address, city, zipCode, countryCode, provinceCode, webpageAddress As String
                ' Each field is the first child line with its label, and the label is stripped off
                ' the text.
                For Each node In .Nodes
                    If InStr(node.Text, "address: ", CompareMethod.Text) > 0 Then address = Replace(node.Text, "address: ", "") : Exit For
                Next
                For Each node In .Nodes
                    If InStr(node.Text, "city: ", CompareMethod.Text) > 0 Then city = Replace(node.Text, "city: ", "") : Exit For
                Next
                For Each node In .Nodes
                    ' Spaces are removed from the postal code, so "zip/postal: M5V 2T6" becomes
                    ' "M5V2T6".
                    If InStr(node.Text, "zip/postal: ", CompareMethod.Text) > 0 Then zipCode = Replace(node.Text, "zip/postal: ", "") : zipCode = Replace(zipCode, " ", "") : Exit For
                Next

                ' Country and province come from the user's settings, not the agency node, and are
                ' converted to short codes.
                countryCode = CommonFunctions.convertLongCountryToShort(mySettings("country"))
                provinceCode = CommonFunctions.convertLongProvinceToShort(mySettings("State or province"))

                ' A map is requested when at least one of address, city or postal code was found,
                ' and only those three values are URL-escaped.
                If address <> "" Or city <> "" Or zipCode <> "" Then
                    webpageAddress = "http://www.mapquest.com/maps/map.adp?country=" & countryCode & "&address=" & Uri.EscapeDataString(address) & "&city=" & Uri.EscapeDataString(city) & "&state=" & provinceCode & "&zipcode=" & Uri.EscapeDataString(zipCode) & "&addtohistory=&submit.x=35&submit.y=8&size=big"
                    If WebBrowserMap.LocationURL <> webpageAddress Then
                        WebBrowserMap.Navigate(webpageAddress)
                    End If
                ElseIf WebBrowserMap.LocationURL <> "about:blank" Then
                    WebBrowserMap.Navigate("about:blank")
                End If
            End With

        Catch myException As Exception
        End Try
    End Sub


    Private Sub MainView_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim myRow As DataRow
        Dim myRows() As DataRow
        ' Both browsers start loading here while the rest of the form is set up.
        WebBrowserAds.Navigate("http://www.zalmetro.com/HeadHunter/ads.htm")
        WebBrowserOnline.Navigate("http://www.zalmetro.com/HeadHunter/")

        ' The settings manager is created before the module setup and the XML reads, since the
        ' file paths below come from its strConfigFilePath.
        Me.mySettings = New Settings.SettingsManager(Me)
        Me.mySettings.Dock = DockStyle.Fill

        ' Initialize modules
        initRemoteFunctionsModule(Me)
        initDataProcessingModule(Me)
        initProfileModule(Me, DataGrid_Titles)
        initEditAgencyModule(Me)
        CommonFunctions.InitCommonFunctions(Me)

        '' Provinces: read XML file and process data
        '' add to provinces table
        ProjectData.Tables.Add("vProvinces")
        ' Each lookup table is declared with its columns and primary key before ReadXml, so the
        ' XML rows are loaded into these tables. Two rows with the same "short" value would break
        ' the key constraint.
        ProjectData.Tables("vProvinces").Columns.Add("short")
        ProjectData.Tables("vProvinces").Columns.Add("long")
        ProjectData.Tables("vProvinces").Columns.Add("original")
        ProjectData.Tables("vProvinces").Columns.Add("country")

        ProjectData.Tables("vProvinces").PrimaryKey = New DataColumn() {ProjectData.Tables("vProvinces").Columns.Item("short")}
        '' reading data from XML file
        ProjectData.ReadXml(Me.mySettings.strConfigFilePath & "\provinces.xml")

        ' The Select call has no filter, so it returns every province row sorted by country and
        ' then by the original name. The combo box gets column 1, the "long" name.
        myRows = ProjectData.Tables("vProvinces").Select("", "country, original")
        For Each myRow In myRows
            ComboBox_ProfileProvince.Items.Add(myRow(1))
        Next

        '' Company types: read XML file and process data
        '' add to company types table
        ProjectData.Tables.Add("vCompanyTypes")
        ProjectData.Tables("vCompanyTypes").Columns.Add("short")
        ProjectData.Tables("vCompanyTypes").Columns.Add("long")
        ProjectData.Tables("vCompanyTypes").PrimaryKey = New DataColumn() {ProjectData.Tables("vCompanyTypes").Columns.Item("short")}

        '' reading data from XML file
        ProjectData.ReadXml(Me.mySettings.strConfigFilePath & "\CompanyTypes.xml")

        '' Countries: read XML file and process data
        '' add to countries table
        ProjectData.Tables.Add("vCountries")
        ProjectData.Tables("vCountries").Columns.Add("short")
        ProjectData.Tables("vCountries").Columns.Add("long")
        ProjectData.Tables("vCountries").PrimaryKey = New DataColumn() {ProjectData.Tables("vCountries").Columns.Item("short")}

        '' reading data from XML file
        ProjectData.ReadXml(Me.mySettings.strConfigFilePath & "\countries.xml")

        '' load settings
        Me.mySettings.applySettingsOnLoad()

    End Sub

    Private Sub PanelProfileTop_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PanelProfileTop.Resize
        ' The left panel takes half the width less 8 pixels. At 600 pixels it gets 292, and at 601
        ' the value 292.5 rounds to 292 when it is stored as an integer.
        Me.PanelProfileTopLeft.Width = (Me.PanelProfileTop.Width / 2) - 8
    End Sub

    Private Sub ToolBar_Profile_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar_Profile.ButtonClick
        Try
            ' Errors from any button go to messageProcessor, and the Finally block returns focus
            ' to the form either way.
            Select Case e.Button.Tag
                Case "LogIn"
                    If e.Button.Pushed = True Then
                        User_LogIn()
                    Else
                        UserLogOff()
                    End If
                Case "Update"
                    ' UserRegister(True) updates the current profile, and UserRegister(False)
                    ' registers a new one. Only a new registration closed with OK logs the user
                    ' in.
                    UserRegister(True)
                Case "Register"
                    If UserRegister(False) = DialogResult.OK Then
                        User_LogIn()
                    End If
                Case "remind"
                    ' Page 3 of the main tab control holds WebBrowserOnline, the same page used by
                    ' MenuItem_Online.
                    Me.TabControl1.SelectedIndex = 3
                    WebBrowserOnline.Navigate("http://www.zalmetro.com/obvania/headhunter/password_remainder.asp")
            End Select
        Catch ex As Exception
            messageProcessor("ERROR: " & ex.Message)
        Finally
            Me.Focus()

        End Try
    End Sub

    Private Sub MenuItem_register_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem_register.Click
        Me.TabControl1.SelectedIndex = 1
        UserRegister(False)
    End Sub

    ''' <summary>
    ''' This is Friend so it can be called directly with e as Nothing. In that case the first root
    ''' node is used.
    ''' </summary>
    Friend Sub TreeView_Agencies_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView_Agencies.AfterSelect

        Dim myTreeNode As TreeNode
        If e Is Nothing Then
            myTreeNode = TreeView_Agencies.Nodes(0)
        Else
            myTreeNode = e.Node
        End If

        Dim AgencyID As Integer
        With myTreeNode
            Try
                ' Detail nodes have no Tag, so the agency ID comes from the parent node. If the
                ' tag cannot be read as an integer or there is no parent, AgencyID becomes -1 and
                ' is still passed on.
                If .Tag = Nothing Then
                    AgencyID = .Parent.Tag
                Else
                    AgencyID = .Tag
                End If
            Catch ex As Exception
                AgencyID = -1
            End Try

            ' Agents are fetched for every selection, whichever agency tab is visible.
            getAgentsFromWebservice(AgencyID)

            ' Only the visible tab is refreshed. The other tabs refresh when TabControl_Agency changes
            ' selection.
            Select Case Me.TabControl_Agency.SelectedIndex
                Case 0
                    LabelAgencyName.Text = .Text
                Case 1
                    navigateMap()
                Case 2
                    navigateWebPage()
            End Select
        End With
    End Sub

    Private Sub ComboBox_SortAgencies_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox_SortAgencies.SelectedIndexChanged
        If Me.boolNotInCheckingInternetConnection Then
            ' Changes are saved only outside the startup sequence, so the value set from stored
            ' settings is not written back.
            Me.mySettings.SetSetting("Sort agencies by", Me.ComboBox_SortAgencies.Text)
        End If
    End Sub


    Private Sub WebBrowserMap_ProgressChange(ByVal sender As Object, ByVal e As AxSHDocVw.DWebBrowserEvents2_ProgressChangeEvent) Handles WebBrowserMap.ProgressChange

        ' The cursor shows waiting while the page reports progress and returns to an arrow when
        ' progress ends.
        If e.progress > 0 Then
            Me.WebBrowserMap.Cursor = Cursors.WaitCursor
        Else
            Me.WebBrowserMap.Cursor = Cursors.Arrow
        End If
        ' ProgressBar1 is shared by both browsers and the animation timer, so the last event to
        ' arrive sets its value.
        Me.ProgressBar1.Visible = True

        ' The browser reports -1 when done, and may report past 100.
        Me.ProgressBar1.Value = Math.Max(0, Math.Min(100, e.progress))
        Me.ProgressBar1.Update()
    End Sub

    Private Sub WebBrowserWebPage_ProgressChange(ByVal sender As Object, ByVal e As AxSHDocVw.DWebBrowserEvents2_ProgressChangeEvent) Handles WebBrowserWebPage.ProgressChange

        If e.progress > 0 Then
            Me.WebBrowserWebPage.Cursor = Cursors.WaitCursor
        Else
            Me.WebBrowserWebPage.Cursor = Cursors.Arrow
        End If
        Me.ProgressBar1.Visible = True

        ' The browser reports -1 when done, and may report past 100.
        Me.ProgressBar1.Value = Math.Max(0, Math.Min(100, e.progress))
        Me.ProgressBar1.Update()
    End Sub

    Private Sub TabControl_Agency_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl_Agency.SelectedIndexChanged
        ' Disabled pages are left without navigating, and the user gets a message. Page 0 needs no
        ' work here, because AfterSelect sets its label on every selection.
        If Not TabControl_Agency.TabPages(TabControl_Agency.SelectedIndex).Enabled Then
            messageProcessor("You must log in first.")
            Return
        End If

        Select Case Me.TabControl_Agency.SelectedIndex
            Case 1
                navigateMap()
            Case 2
                navigateWebPage()
        End Select
    End Sub

    Private Sub MainView_MenuComplete(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MenuComplete
        ' Menu items may have changed the login state, so the login-dependent controls are synced
        ' again when a menu closes.
        User_doLogInView(UserLoggedIn)
    End Sub

    Private Sub MenuItem_login_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem_login.Click
        ' A checked item means the user is logged in, so clicking it logs off.
        If Me.MenuItem_login.Checked Then
            UserLogOff()
        Else
            User_LogIn()
        End If
    End Sub

    Private Sub ToolBar_AttachmentAdd_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar_AttachmentAdd.ButtonClick
        Select Case e.Button.Tag
            Case "add"
                Dim newitem As New ListViewItem
                Dim fname As String
                Me.OpenFileDialog1.Multiselect = True
                Me.OpenFileDialog1.ShowDialog()
                ' The same ListViewItem is filled for each file and a clone is added, so each list
                ' entry is its own copy with its own path and icon.
                For Each fname In Me.OpenFileDialog1.FileNames()
                    ' Mid from Len - 3 gives the last four characters. Only all-lower or all-upper
                    ' forms match, so "cv.doc" gets icon 10 and a mixed-case extension gets the
                    ' generic icon 11.
                    If Mid(fname, Len(fname) - 3) = ".doc" Or Mid(fname, Len(fname) - 3) = ".DOC" Then
                        newitem.ImageIndex = 10
                    ElseIf Mid(fname, Len(fname) - 3) = ".gif" Or Mid(fname, Len(fname) - 3) = ".jpg" Or Mid(fname, Len(fname) - 3) = ".bmp" Or Mid(fname, Len(fname) - 3) = ".GIF" Or Mid(fname, Len(fname) - 3) = ".JPG" Or Mid(fname, Len(fname) - 3) = ".BMP" Then
                        newitem.ImageIndex = 12
                    Else
                        newitem.ImageIndex = 11
                    End If
                    newitem.Tag = fname
                    ' The list shows the name after the last path separator. The full path is kept
                    ' in Tag.
                    newitem.Text = Mid(fname, InStrRev(fname, Path.DirectorySeparatorChar, , CompareMethod.Text) + 1)
                    Me.ListView_Attachments.Items.Add(newitem.Clone)
                Next
                ' Reset clears the chosen files and options, so the next use of the dialog starts
                ' fresh.
                Me.OpenFileDialog1.Reset()
            Case "remove"
                If Me.ListView_Attachments.SelectedItems.Count > 0 Then
                    Dim litem As ListViewItem
                    Dim collitem As System.Collections.IEnumerator

                    collitem = Me.ListView_Attachments.SelectedItems.GetEnumerator()

                    While collitem.MoveNext
                        litem = collitem.Current
                        litem.Remove()
                    End While
                End If
        End Select
    End Sub

    Private Sub MenuItem_SendMessage_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem_SendMessage.Click
        Me.TabControl1.SelectedIndex = 2
    End Sub
    Private Sub MenuItem_UnsentAgencies_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem_UnsentAgencies.Click
        Dim myRow As DataRow
        ' Every row not yet sent is marked for sending, and rows already marked stay marked.
        For Each myRow In localTable.Select("Sent=false")
            myRow("Send") = True
        Next
        countMessagesToSend()
    End Sub

    Private Sub MenuItem_top10Agencies_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem_top10Agencies.Click
        Dim myRow As DataRow
        Dim rowCount As Byte = 1
        ' rowCount starts at 1 and rises after each row is marked. After the tenth row it is 11,
        ' so the loop stops with ten unsent rows marked.
        For Each myRow In localTable.Select("Sent=false")
            myRow("Send") = True
            rowCount += 1
            If rowCount > 10 Then
                Exit For
            End If
        Next
        countMessagesToSend()
    End Sub

    Private Sub MenuItem1_top50Agencies_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem1_top50Agencies.Click
        Dim myRow As DataRow
        Dim rowCount As Byte = 1
        ' Same counting as the top-ten item: after the fiftieth marked row rowCount is 51 and the
        ' loop stops.
        For Each myRow In localTable.Select("Sent=false")
            myRow("Send") = True
            rowCount += 1
            If rowCount > 50 Then
                Exit For
            End If
        Next
        countMessagesToSend()
    End Sub

    Private Sub MenuItem_noneAgencies_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem_noneAgencies.Click
        Dim myRow As DataRow
        ' Every row is unmarked, whether it was sent or not.
        For Each myRow In localTable.Rows
            myRow("Send") = False
        Next
        countMessagesToSend()
    End Sub

    Private Sub DataGrid_To_DataSourceChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGrid_To.DataSourceChanged
        ' A new data source or a move to another cell can mean the Send marks changed, so the
        ' count of messages to send is worked out again.
        Call countMessagesToSend()
    End Sub

    Private Sub DataGrid_To_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGrid_To.CurrentCellChanged
        Call countMessagesToSend()
    End Sub

    Private Sub ToolBar_SendToSelect_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar_SendToSelect.ButtonClick
        Select Case e.Button.Tag
            Case "select"
                ' The toolbar's select button marks the same ten unsent agencies as the top-ten
                ' menu item.
                MenuItem_top10Agencies_Click(Nothing, Nothing)
        End Select
    End Sub

    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        ' The selection is not undone here. The user only gets a message that the page needs a
        ' login.
        If Not TabControl1.TabPages(TabControl1.SelectedIndex).Enabled Then
            messageProcessor("You must log in first.")
        End If
    End Sub

    Private Sub ToolBar_SendMessage_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar_SendMessage.ButtonClick
        Select Case e.Button.Tag
            Case "send"
                sendMessage()
            Case "mail labels"
                ' The toolbar's sender and event arguments are passed on as they are to the
                ' print-labels menu handler.
                Me.MenuItem_PrintLabels_Click(sender, e)
        End Select
    End Sub

    Private Sub CheckBox_ProfileSavePassword_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox_ProfileSavePassword.CheckedChanged
        If boolNotInCheckingInternetConnection Then
            ' CStr of a Boolean gives "True" or "False", which the two Replace calls turn into the
            ' stored "Yes" or "No".
            mySettings.SetSetting("Save password", Replace(Replace(CStr(CheckBox_ProfileSavePassword.Checked), "True", "Yes"), "False", "No"))
        End If
    End Sub

    Private Sub MenuItem_SendCopyOfmessage_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem_SendCopyOfmessage.Click
        ' Only the check mark is toggled here, and the choice is kept in the menu item's Checked
        ' state.
        Me.MenuItem_SendCopyOfmessage.Checked = Not (Me.MenuItem_SendCopyOfmessage.Checked)
    End Sub

    Private Sub MenuItem_SelectAllAgencies_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem_SelectAllAgencies.Click
        Dim myRow As DataRow
        For Each myRow In localTable.Rows
            myRow("Send") = True
        Next
        countMessagesToSend()
    End Sub

    Private Sub MenuItem_Online_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem_Online.Click
        Me.TabControl1.SelectedIndex = 3
        Me.WebBrowserOnline.Navigate("http://www.zalmetro.com/obvania/headhunter/")
    End Sub

    Private Sub MenuItem_About_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem_About.Click
        Dim aboutForm As FormAbout = New FormAbout
        ' The about form gets a reference back to this window and is shown without blocking it.
        aboutForm.mainForm = Me
        aboutForm.Show()
    End Sub

    Function checkInternetConnection() As Boolean
        Dim webService As New com.zalmetro.www.HeadHunter
        Try
            ' Discover makes a request to the web service, and any exception is treated as having
            ' no connection.
            webService.Discover()
            Return True
        Catch ex As Exception
            ' On failure the function returns the Boolean default False after the exit request, so
            ' the Activated handler skips the startup sequence.
            MsgBox("ERROR: The online portion of software is not available. You may not have connection to the Internet.", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Internet connection error")
            Try
                Application.Exit()
            Catch ex1 As Exception
            End Try
        End Try
    End Function
End Class
