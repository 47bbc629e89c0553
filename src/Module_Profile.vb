Option Explicit On

Module Module_Profile
    ''' <summary>
    ''' Main form whose profile text boxes, toolbar buttons and tab pages this module reads and
    ''' toggles; set once by initProfileModule, so every other member needs that call to have run
    ''' first.
    ''' </summary>
    Private mainForm As MainView
    Private TitlesGrid As DataGrid

    ''' <summary>
    ''' In-memory profile with two tables: Titles (Title as primary key, Priority) and Info
    ''' (Property as primary key, Value). Both tables take the default String column type, and both
    ''' are built by initProfileModule.
    ''' </summary>
    Friend UserData As New DataSet("UserData")
    ''' <summary>
    ''' Set only through User_doLogInView, except in UserLogOff; the status text after a login
    ''' attempt is chosen from this flag.
    ''' </summary>
    Friend UserLoggedIn As Boolean = False
    ''' <summary>
    ''' When True, a successful login writes the profile to userInfo.xml and puts the server's
    ''' password back into the password box.
    ''' </summary>
    Friend UserInfo_AllowSave As Boolean = False

    ''' <summary>
    ''' Must run exactly once: a second call would try to add a Titles table to UserData again, and
    ''' DataSet rejects duplicate table names.
    ''' </summary>
    Friend Sub initProfileModule(ByRef theMainViewForm As MainView, ByRef theTitlesGrid As DataGrid)
        mainForm = theMainViewForm
        TitlesGrid = theTitlesGrid

        UserData.Tables.Add("Titles")
        UserData.Tables("Titles").Columns.Add("Title")
        ' The primary key makes Titles reject two rows with the same title and lets Rows.Find look
        ' rows up by title.
        UserData.Tables("Titles").PrimaryKey = New DataColumn() {UserData.Tables("Titles").Columns("Title")}
        UserData.Tables("Titles").Columns.Add("Priority")

        UserData.Tables.Add("Info")
        UserData.Tables("Info").Columns.Add("Property")
        ' Keying Info on Property lets the save step in User_LogIn reach the password row with
        ' Rows.Find("Password").
        UserData.Tables("Info").PrimaryKey = New DataColumn() {UserData.Tables("Info").Columns("Property")}
        UserData.Tables("Info").Columns.Add("Value")

        ' The grid shows the Titles table of UserData, so edits in the grid go straight into
        ' UserData.Tables("Titles").
        TitlesGrid.SetDataBinding(UserData, "Titles")
        AddCustomDataTableStyle()
    End Sub

    ''' <summary>
    ''' Builds the grid's look for the Titles table: a wide title column with a prompt and a narrow
    ''' priority column, on alternating gray rows.
    ''' </summary>
    Private Sub AddCustomDataTableStyle()
        Dim ts1 As New DataGridTableStyle()
        ' The style applies only because this mapping name equals the bound table's name "Titles".
        ts1.MappingName = "Titles"
        ts1.AlternatingBackColor = Color.LightGray

        ' Create two text column styles and assign them 
        ' the mapping names of  columns to map to in the DataTable.
        ' MappingName must be exact and case sensitive.
        ' Ensure that the column names and their mapping names 
        ' in the DataGridTableStyle arre the same.
        Dim TextTitle As New DataGridTextBoxColumn()
        TextTitle.MappingName = "Title"
        TextTitle.HeaderText = "Position Title"
        TextTitle.Width = 400
        ' Shown in the empty new-row cell, so the user sees where to type a new title.
        TextTitle.NullText = "Enter a title here..."
        ts1.GridColumnStyles.Add(TextTitle)

        Dim TextPriority As New DataGridTextBoxColumn()
        TextPriority.MappingName = "Priority"
        TextPriority.HeaderText = "Priority"
        TextPriority.Width = 50
        TextPriority.Format = ("d")
        ' An empty NullText leaves the priority cell blank on the new row instead of showing a
        ' placeholder.
        TextPriority.NullText = ""
        ts1.GridColumnStyles.Add(TextPriority)
        TitlesGrid.TableStyles.Add(ts1)
    End Sub

    ''' <summary>
    ''' Validates the login boxes, asks the web service for the user's profile, fills Info, Titles
    ''' and the Sent flags in ProjectData from the reply, and then switches the UI to logged-in. On
    ''' any error reply it calls User_doLogInView(False) and stops.
    ''' </summary>
    Friend Sub User_LogIn()
        Dim SendingMessage As New SendingMessage
        mainForm.AddOwnedForm(SendingMessage)
        SendingMessage.Label1.Text = "Logging in..."
        SendingMessage.Show()
        ' The thread blocks on the web call below, so the message window is painted now or it
        ' would stay blank.
        SendingMessage.Refresh()

        Dim password As String
        Dim sourceArrayData As Object()
        Dim ucCount As Long
        Dim tmpAnswer As Object

        Try
            If Not checkEmail(mainForm.TextBox_ProfileLogin.Text) Then
                errorProfileNotComplete(mainForm.TextBox_ProfileLogin)
                User_doLogInView(False)
                mainForm.RemoveOwnedForm(SendingMessage)
                SendingMessage.Close()
                Exit Sub
            End If
            ' Passwords shorter than five characters are refused before any network call;
            ' UserRegister applies the same limit.
            If Len(mainForm.TextBox_ProfilePassword.Text) < 5 Then
                errorProfileNotComplete(mainForm.TextBox_ProfilePassword)
                User_doLogInView(False)
                mainForm.RemoveOwnedForm(SendingMessage)
                SendingMessage.Close()
                Exit Sub
            End If

            With mainForm
                Dim WS As com.zalmetro.www.HeadHunter
                Try
                    .setStatus("Connecting www.zalmetro.com Webservice...")
                    .TimerProgressAnimation.Enabled = True

                    WS = New com.zalmetro.www.HeadHunter
                    ' The request is newline-separated key=value lines, and "="c below tells the
                    ' service which separator splits them. from_date is the picker's Date turned
                    ' into text by implicit string conversion.
                    Dim strData As String = "email=" & .TextBox_ProfileLogin.Text
                    strData &= Chr(10) & "password=" & .TextBox_ProfilePassword.Text
                    strData &= Chr(10) & "version=" & Application.CompanyName & ":" & Application.ProductVersion
                    strData &= Chr(10) & "from_date=" & .DateTimePicker1.Value

                    Dim AsyncResult As System.IAsyncResult
                    ' Beginning the call and then waiting on its handle makes it block just like a
                    ' synchronous call, holding the UI thread until the reply arrives.
                    AsyncResult = WS.BeginUserInfo("info", strData, "="c, Nothing, Nothing)
                    AsyncResult.AsyncWaitHandle.WaitOne()
                    sourceArrayData = WS.EndUserInfo(AsyncResult)

                    If Not (IsArray(sourceArrayData)) Then
                        Try
                            messageProcessor(sourceArrayData(0))
                        Catch
                        End Try
                        User_doLogInView(False)
                        mainForm.RemoveOwnedForm(SendingMessage)
                        SendingMessage.Close()
                        Exit Sub
                    End If

                    ' Every message in the reply is shown before the code stops, so several ERROR
                    ' lines are all reported and not only the first.
                    Dim IsError As Boolean = False
                    For Each sdo As Object In sourceArrayData
                        ' Takes the text up to and including the first colon: "TIP: Save often"
                        ' gives "TIP:". Without a colon, InStr returns 0 and Left gives "", which
                        ' matches no prefix, so that element is skipped here.
                        Dim tmpAgencyField As String = Left(sdo.ToString, InStr(sdo.ToString, ":", CompareMethod.Text))
                        If tmpAgencyField = "ERROR:" Then
                            messageProcessor(sdo)
                            IsError = True
                        ElseIf tmpAgencyField = "ACTION:" OrElse tmpAgencyField = "TIP:" Then
                            messageProcessor(sdo)
                        End If
                    Next

                    If IsError Then
                        User_doLogInView(False)
                        mainForm.RemoveOwnedForm(SendingMessage)
                        SendingMessage.Close()
                        Exit Sub
                    End If

                    '<==> Start: UserData filling region
                    UserData.Tables("Info").Rows.Clear()
                    ' Element positions in sourceArrayData(0) are fixed: 1 email, 2 password, 3
                    ' first name, 4 last name, 5 address, 6 city, 7 province, 8 postal code. Any
                    ' element past the eighth is ignored.
                    ucCount = 1
                    For Each tmpAnswer In sourceArrayData(0) 'UserInfo Array
                        tmpAnswer = tmpAnswer.ToString
                        If InStr(tmpAnswer, "ERROR:", CompareMethod.Text) > 0 Then
                            messageProcessor(tmpAnswer)
                            User_doLogInView(False)
                            mainForm.RemoveOwnedForm(SendingMessage)
                            SendingMessage.Close()
                            Exit Sub
                        End If
                        Select Case ucCount
                            Case 1
                                UserData.Tables("Info").Rows.Add(New String() {"Email", tmpAnswer})
                                .TextBox_ProfileLogin.Text = tmpAnswer
                            Case 2
                                ' The password is kept out of Info until the whole reply has been
                                ' processed; it is added later, after the switch to logged-in.
                                password = CStr(tmpAnswer)
                            Case 3
                                UserData.Tables("Info").Rows.Add(New String() {"First Name", tmpAnswer})
                                .TextBox_ProfileName.Text = tmpAnswer
                            Case 4
                                UserData.Tables("Info").Rows.Add(New String() {"Last Name", tmpAnswer})
                                .TextBox_ProfileLastName.Text = tmpAnswer
                            Case 5
                                UserData.Tables("Info").Rows.Add(New String() {"Address", tmpAnswer})
                                .TextBox_ProfileAddress.Text = tmpAnswer
                            Case 6
                                UserData.Tables("Info").Rows.Add(New String() {"City", tmpAnswer})
                                .TextBox_ProfileCity.Text = tmpAnswer
                            Case 7
                                UserData.Tables("Info").Rows.Add(New String() {"Province", tmpAnswer})
                                ' The server sends the short province form; Info keeps that form
                                ' while the combo box shows the long one, which UserRegister
                                ' converts back.
                                .ComboBox_ProfileProvince.Text = convertShortProvinceToLong(CStr(tmpAnswer))
                            Case 8
                                UserData.Tables("Info").Rows.Add(New String() {"Postal Code", tmpAnswer})
                                .TextBox_ProfilePostalCode.Text = tmpAnswer
                        End Select
                        ucCount += 1
                    Next

                    'TITLES
                    If sourceArrayData.Length > 1 Then 'titles
                        TitlesGrid.DataBindings.Clear()
                        ' Mono's grid, still bound, writes its last edit into the reloaded titles.
                        TitlesGrid.SetDataBinding(Nothing, "")
                        UserData.Tables("Titles").Rows.Clear()
                        ' Priority is the 0-based position in the server's list, so the first
                        ' title gets "0", the next "1", and so on.
                        ucCount = 0
                        ' While loading, the primary key is checked only at EndLoadData, so a
                        ' repeated title raises an exception there, which the outer Catch reports.
                        UserData.Tables("Titles").BeginLoadData()
                        For Each tmpTitle As Object In sourceArrayData(1) 'Titles Array
                            tmpTitle = tmpTitle.ToString
                            If InStr(tmpTitle, "ERROR:", CompareMethod.Text) > 0 Then
                                messageProcessor(sourceArrayData(1))
                                User_doLogInView(False)
                                mainForm.RemoveOwnedForm(SendingMessage)
                                SendingMessage.Close()
                                UserData.Tables("Titles").EndLoadData()
                                Exit Sub
                            End If
                            UserData.Tables("Titles").Rows.Add(New String() {tmpTitle, CStr(ucCount)})
                            ucCount += 1
                        Next
                        UserData.Tables("Titles").EndLoadData()
                        ' Rebinding after the reload makes the grid show the new rows.
                        TitlesGrid.SetDataBinding(UserData, "Titles")

                    End If
                    '<==> End: UserData filling region

                    '<==> Start: Sent Field in the vSent filling region
                    If sourceArrayData.Length > 2 Then 'Sent Flag
                        ' Each element of sourceArrayData(2) is a CompanyID. Every matching vSent
                        ' row gets Sent = True, and an ID with no matching row changes nothing.
                        ucCount = 0
                        ProjectData.Tables("vSent").BeginLoadData()
                        For Each tmpSent As Object In sourceArrayData(2) 'Sent Array
                            tmpSent = tmpSent.ToString
                            If InStr(tmpSent, "ERROR:", CompareMethod.Text) > 0 Then
                                messageProcessor(sourceArrayData(2))
                                User_doLogInView(False)
                                mainForm.RemoveOwnedForm(SendingMessage)
                                SendingMessage.Close()
                                ProjectData.Tables("vSent").EndLoadData()
                                Exit Sub
                            End If
                            ' Doubling single quotes keeps the ID a valid literal in the filter:
                            ' O'Brien becomes CompanyID='O''Brien'.
                            Dim matchingRows As DataRow() = ProjectData.Tables("vSent").Select("CompanyID='" & Replace(CStr(tmpSent), "'", "''") & "'")
                            For Each row As DataRow In matchingRows
                                row("Sent") = True
                            Next
                            ucCount += 1
                        Next
                        ProjectData.Tables("vSent").EndLoadData()
                    End If
                    '<==> End: Sent Field in the vSent filling region

                    User_doLogInView(True)

                    ' Added after the loops, so Info holds Password only when the whole reply was
                    ' accepted; UserRegister reads this row when updating.
                    UserData.Tables("Info").Rows.Add(New String() {"Password", password})
                    If UserInfo_AllowSave Then
                        .TextBox_ProfilePassword.Text = password
                        ' The file keeps the password encrypted for the current user.
                        Dim savedData As DataSet = UserData.Copy()
                        ' Column 1 is Value. With CurrentUser scope, only the same Windows account
                        ' can unprotect the bytes, and Base64 makes them storable as XML text.
                        savedData.Tables("Info").Rows.Find("Password")(1) = Convert.ToBase64String(Security.Cryptography.ProtectedData.Protect(Text.Encoding.UTF8.GetBytes(password), Nothing, Security.Cryptography.DataProtectionScope.CurrentUser))
                        savedData.WriteXml(mainForm.mySettings.strConfigFilePath & "\userInfo.xml")
                    End If

                Finally
                    .TimerProgressAnimation.Enabled = False
                    .ProgressBar1.Visible = False
                    ' Runs on every exit, including the early Exit Sub paths, and shows "Logged
                    ' In" only if User_doLogInView(True) was reached.
                    .setStatus(If(UserLoggedIn, "Logged In", ""))
                End Try
            End With

        Catch tmpError As Exception
            ' Exceptions are given the same "ERROR: " prefix as server errors, so messageProcessor
            ' treats them alike.
            messageProcessor("ERROR: " & tmpError.Message)
        Finally
            ' Early exits have already closed the message window and this Finally still runs, so a
            ' second close may fail; the empty Catch absorbs that.
            Try
                mainForm.RemoveOwnedForm(SendingMessage)
                SendingMessage.Close()
            Catch
            End Try
        End Try
    End Sub

    ''' <summary>
    ''' Validates every profile box, rebuilds Info from the form and shows ProfileConform modally,
    ''' returning its result. A failed check exits without assigning a result, so the function
    ''' returns DialogResult.None (0).
    ''' </summary>
    Friend Function UserRegister(Optional ByVal isUpdate As Boolean = False) As System.Windows.Forms.DialogResult
        Dim oldEmail, oldPassword As String

        With mainForm
            If Not (checkEmail(.TextBox_ProfileLogin.Text)) Then
                errorProfileNotComplete(.TextBox_ProfileLogin)
                Exit Function
            End If
            ' Minimum lengths are 5 for password and address, 3 for city and 2 for first name,
            ' last name and province text.
            If Len(.TextBox_ProfilePassword.Text) < 5 Then
                errorProfileNotComplete(.TextBox_ProfilePassword)
                Exit Function
            End If
            If Len(.TextBox_ProfileName.Text) < 2 Then
                errorProfileNotComplete(.TextBox_ProfileName)
                Exit Function
            End If
            If Len(.TextBox_ProfileLastName.Text) < 2 Then
                errorProfileNotComplete(.TextBox_ProfileLastName)
                Exit Function
            End If
            If Len(.TextBox_ProfileAddress.Text) < 5 Then
                errorProfileNotComplete(.TextBox_ProfileAddress)
                Exit Function
            End If
            If Len(.TextBox_ProfileCity.Text) < 3 Then
                errorProfileNotComplete(.TextBox_ProfileCity)
                Exit Function
            End If
            If Len(.ComboBox_ProfileProvince.Text) < 2 Then
                errorProfileNotComplete(.ComboBox_ProfileProvince)
                Exit Function
            End If
            If Not (checkPostal(.TextBox_ProfilePostalCode.Text, True)) Then
                errorProfileNotComplete(.TextBox_ProfilePostalCode)
                Exit Function
            End If

            ' For an update, the old email and password must be read before Info is cleared below.
            ' Select(...)(0) needs those rows present, as a completed login leaves them.
            If isUpdate Then
                oldEmail = CType(UserData.Tables("Info").Select("Property='Email'")(0)(1), String)
                oldPassword = CType(UserData.Tables("Info").Select("Property='Password'")(0)(1), String)
            End If

            UserData.Tables("Info").Rows.Clear()
            UserData.Tables("Info").Rows.Add(New String() {"Email", .TextBox_ProfileLogin.Text})
            UserData.Tables("Info").Rows.Add(New String() {"Password", .TextBox_ProfilePassword.Text})
            UserData.Tables("Info").Rows.Add(New String() {"First Name", .TextBox_ProfileName.Text})
            UserData.Tables("Info").Rows.Add(New String() {"Last Name", .TextBox_ProfileLastName.Text})
            UserData.Tables("Info").Rows.Add(New String() {"Address", .TextBox_ProfileAddress.Text})
            UserData.Tables("Info").Rows.Add(New String() {"City", .TextBox_ProfileCity.Text})
            ' Province is stored in its short form, the same form the login reply supplies.
            UserData.Tables("Info").Rows.Add(New String() {"Province", convertLongProvinceToShort(.ComboBox_ProfileProvince.Text)})
            UserData.Tables("Info").Rows.Add(New String() {"Postal Code", .TextBox_ProfilePostalCode.Text})

            Dim ProfileConform As New ProfileConform
            .AddOwnedForm(ProfileConform)
            ProfileConform.password = .TextBox_ProfilePassword.Text
            ProfileConform.isUpdate = isUpdate
            If isUpdate Then
                ProfileConform.oldEmail = oldEmail
                ProfileConform.oldPassword = oldPassword
            End If
            ' Forms shown with ShowDialog are not disposed when closed, so Dispose is called
            ' explicitly once the result has been taken.
            UserRegister = ProfileConform.ShowDialog()
            ProfileConform.Dispose()
        End With
    End Function

    ''' <summary>
    ''' Sends the form's profile to the web service as "registration", or as "update" with the old
    ''' credentials identifying the account, and passes the whole reply to messageProcessor.
    ''' </summary>
    Friend Sub UserRegister_Finish(Optional ByVal isUpdate As Boolean = False, Optional ByVal oldEmail As String = "", Optional ByVal oldPassword As String = "")
        With mainForm
            Try
                .setStatus("Connecting www.zalmetro.com Webservice...")
                .TimerProgressAnimation.Enabled = True

                Dim sEmailData As String
                If isUpdate Then
                    sEmailData = "email=" & oldEmail
                    sEmailData &= Chr(10) & "password=" & oldPassword
                    ' An update sends the old credentials as email/password and the values now in
                    ' the form as new_email/new_password.
                    sEmailData &= Chr(10) & "new_email=" & .TextBox_ProfileLogin.Text
                    sEmailData &= Chr(10) & "new_password=" & .TextBox_ProfilePassword.Text
                Else
                    sEmailData = "email=" & .TextBox_ProfileLogin.Text
                    sEmailData &= Chr(10) & "password=" & .TextBox_ProfilePassword.Text
                End If
                sEmailData &= Chr(10) & "name=" & .TextBox_ProfileName.Text
                sEmailData &= Chr(10) & "lastname=" & .TextBox_ProfileLastName.Text
                sEmailData &= Chr(10) & "address=" & .TextBox_ProfileAddress.Text
                sEmailData &= Chr(10) & "city=" & .TextBox_ProfileCity.Text
                sEmailData &= Chr(10) & "province=" & convertLongProvinceToShort(.ComboBox_ProfileProvince.Text)
                ' Spaces are stripped from the postal code, so "A1B 2C3" is sent as "A1B2C3".
                sEmailData &= Chr(10) & "postalcode=" & Replace(.TextBox_ProfilePostalCode.Text, " ", "")

                Dim ucCount As Byte = 1
                Dim r, changeRows() As DataRow
                ' An empty filter keeps every row, and the second argument sorts by Priority
                ' before the titles are numbered.
                changeRows = UserData.Tables("Titles").Select("", "Priority")
                For Each r In changeRows
                    ' Titles become numbered keys starting at 1: three rows give title1, title2
                    ' and title3 lines.
                    sEmailData &= Chr(10) & "title" & ucCount & "=" & r.Item("Title")
                    ucCount += 1
                Next

                Dim WS As com.zalmetro.www.HeadHunter = New com.zalmetro.www.HeadHunter
                Dim functionAPI As String
                If isUpdate Then
                    functionAPI = "update"
                Else
                    functionAPI = "registration"
                End If

                Dim AsyncResult As System.IAsyncResult
                AsyncResult = WS.BeginUserInfo(functionAPI, sEmailData, "="c, Nothing, Nothing)
                AsyncResult.AsyncWaitHandle.WaitOne()
                Dim sourceArrayData As Object() = WS.EndUserInfo(AsyncResult)
                ' The whole reply array goes to messageProcessor, unlike User_LogIn, which splits
                ' it by element.
                messageProcessor(sourceArrayData)

            Finally
                ' No Catch here, so an exception passes to the caller after the progress animation
                ' has been stopped.
                .TimerProgressAnimation.Enabled = False
                .ProgressBar1.Visible = False
            End Try
        End With
    End Sub

    ''' <summary>
    ''' The control's Tag supplies the field name in the message, so each validated control needs a
    ''' readable Tag.
    ''' </summary>
    Private Sub errorProfileNotComplete(ByRef el As System.Windows.Forms.Control)
        messageProcessor("ERROR: " & "You can not leave " & el.Tag & " empty.")
        el.Focus()
        ' Focus and Select move the user to the failing control so it can be corrected at once.
        el.Select()
    End Sub

    ''' <summary>
    ''' Records the login state and mirrors it in the menu check, the toolbar buttons and the tab
    ''' pages that are usable only while logged in.
    ''' </summary>
    Friend Sub User_doLogInView(ByVal isUserLogged As Boolean)
        UserLoggedIn = isUserLogged

        With mainForm
            If UserLoggedIn Then
                .MenuItem_login.Checked = True
                ' These toolbar buttons are addressed by index, so reordering the buttons would
                ' toggle the wrong ones.
                .ToolBar_Main.Buttons(1).Pushed = True
                .ToolBar_Profile.Buttons(0).Pushed = True

                .TabPageAddAgency.Enabled = True
                .TabPageAddAgent.Enabled = True
                .TabPageSendResume.Enabled = True
                .ToolBar_Profile.Buttons(1).Enabled = True
            Else
                .MenuItem_login.Checked = False
                .ToolBar_Main.Buttons(1).Pushed = False
                .ToolBar_Profile.Buttons(0).Pushed = False

                .TabPageAddAgency.Enabled = False
                .TabPageAddAgent.Enabled = False
                .TabPageSendResume.Enabled = False
                .ToolBar_Profile.Buttons(1).Enabled = False
            End If
        End With
    End Sub

    ''' <summary>
    ''' Clears the local profile and the Sent flags set at login. No web service call is made, and
    ''' errors are reported through messageProcessor.
    ''' </summary>
    Friend Sub UserLogOff()
        Dim SendingMessage As New SendingMessage
        mainForm.AddOwnedForm(SendingMessage)
        SendingMessage.Label1.Text = "Logging off..."
        SendingMessage.Show()
        SendingMessage.Refresh()

        Dim r As DataRow

        Try
            UserData.Tables("Titles").Clear()
            UserData.Tables("Info").Clear()

            ProjectData.Tables("vSent").BeginLoadData()
            ' Only rows flagged at login are reset, which puts vSent back to how it was before any
            ' user logged in.
            For Each r In ProjectData.Tables("vSent").Select("Sent=true")
                r("Sent") = False
            Next
            ProjectData.Tables("vSent").EndLoadData()

            ' User_doLogInView assigns the same flag and also updates the UI controls.
            UserLoggedIn = False
            User_doLogInView(False)

        Catch tmpError As Exception
            messageProcessor("ERROR: " & tmpError.Message)
        Finally
            ' The message window is removed and closed in Finally, so it goes away whether or not
            ' the clearing threw.
            Try
                mainForm.RemoveOwnedForm(SendingMessage)
                SendingMessage.Close()
            Catch
            End Try
        End Try
    End Sub

End Module
