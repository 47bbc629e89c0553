Option Explicit On  

Namespace Settings.Available
    'Settings available for Setting class
''' <summary>
''' This setting is used inside "Ofline: Sent Messages" tree view. It shows only messages
''' from last N days, and moves rest (i.e. the older ones) to "Older messages".
''' </summary>
Friend Class Date_from
    Inherits HeadHunterClient.Settings.Types.TextSetting
    ''' <summary>
    ''' Display name for this setting, copied into the base theName by both constructors. The stored
    ''' value is a day count kept as text.
    ''' </summary>
    Public Const theName = "Show sent flags for the last ___ days"
    ''' <summary>
    ''' The default of 30 goes through the overridden value setter, so building this setting already
    ''' moves the managed object's DateTimePicker1 and sets its sentFlagsFromDate; that object must
    ''' expose both members when this constructor runs.
    ''' </summary>
    Public Sub New(ByRef ObjectToManage As Object)
        MyBase.New(ObjectToManage)
        MyBase.theName = theName
        ' The integer 30 is converted to the String "30" before the setter sees it.
        value = 30
    End Sub
    ''' <summary>
    ''' Same as the one-argument constructor, but the caller supplies the day count. A non-numeric
    ''' default only shows the message box and leaves the stored value as the base class left it.
    ''' </summary>
    Public Sub New(ByRef ObjectToManage As Object, ByVal defaultValue As String)
        MyBase.New(ObjectToManage)
        MyBase.theName = theName
        value = defaultValue
    End Sub
    Public Overrides Property value() As String
        Get
            Return MyBase.theValue
        End Get
        Set(ByVal NewValue As String)
            ' Only numeric text is accepted. For anything else the base value, the picker and
            ' sentFlagsFromDate all stay as they were, and the user sees the message below.
            If IsNumeric(NewValue) Then
                MyBase.value = NewValue
                With theObjectToManage
                    ' The cut-off date is today minus N days. CInt rounds a fractional entry such
                    ' as "2.5", so the date always falls on a whole day offset.
                    Dim lastShownDate As Date = DateAdd(DateInterval.Day, -1 * CInt(NewValue), Today())
                    ' A positive difference means the picker shows a later day than the cut-off,
                    ' and a negative one an earlier day; only the size is used after the next
                    ' line.
                    Dim difference As Integer = DateDiff(DateInterval.Day, lastShownDate, .DateTimePicker1.value)
                    If difference < 0 Then difference = -1 * difference
                    ' A gap of up to one day is tolerated, so a picker already near the cut-off is
                    ' left alone. Example with N = 30: a picker showing 29 days ago gives
                    ' difference 1 and stays; one showing 35 days ago gives 5 and is moved to the
                    ' cut-off.
                    If difference > 1 Then
                        .DateTimePicker1.value = lastShownDate
                    End If
                    ' sentFlagsFromDate is read back from the picker rather than from
                    ' lastShownDate, so within the one-day tolerance it keeps the picker's own
                    ' day.
                    .sentFlagsFromDate = .DateTimePicker1.value
                End With
            Else
                MsgBox("The new value has to be number of days from now to the past.")
            End If
        End Set
    End Property
End Class
''' <summary>
''' This setting is used to select province of a user
''' </summary>
Friend Class Province
    Inherits HeadHunterClient.Settings.Types.ComboSetting
    ''' <summary>
    ''' Display name for the region setting. The choice list starts as the provinces array and
    ''' switches to states when the default is found only there.
    ''' </summary>
    Public Const theName = "State or province"
    ''' <summary>
    ''' US state choices. They become the active list only in the two-argument constructor, when the
    ''' default is not among the provinces.
    ''' </summary>
    Public states() As HeadHunterClient.Settings.Types.Values.Value = _
    {New HeadHunterClient.Settings.Types.Values.Value("Alabama"), New HeadHunterClient.Settings.Types.Values.Value("Alaska"), _
    New HeadHunterClient.Settings.Types.Values.Value("Arizona"), New HeadHunterClient.Settings.Types.Values.Value("Arkansas"), _
    New HeadHunterClient.Settings.Types.Values.Value("California"), New HeadHunterClient.Settings.Types.Values.Value("Colorado"), _
    New HeadHunterClient.Settings.Types.Values.Value("Connecticut"), New HeadHunterClient.Settings.Types.Values.Value("Delaware"), _
    New HeadHunterClient.Settings.Types.Values.Value("District of Columbia"), New HeadHunterClient.Settings.Types.Values.Value("Florida"), _
    New HeadHunterClient.Settings.Types.Values.Value("Georgia"), New HeadHunterClient.Settings.Types.Values.Value("Hawaii"), _
    New HeadHunterClient.Settings.Types.Values.Value("Idaho"), New HeadHunterClient.Settings.Types.Values.Value("Illinois"), _
    New HeadHunterClient.Settings.Types.Values.Value("Indiana"), New HeadHunterClient.Settings.Types.Values.Value("Iowa"), _
    New HeadHunterClient.Settings.Types.Values.Value("Kansas"), New HeadHunterClient.Settings.Types.Values.Value("Kentucky"), _
    New HeadHunterClient.Settings.Types.Values.Value("Louisiana"), New HeadHunterClient.Settings.Types.Values.Value("Maine"), _
    New HeadHunterClient.Settings.Types.Values.Value("Maryland"), New HeadHunterClient.Settings.Types.Values.Value("Massachusetts"), _
    New HeadHunterClient.Settings.Types.Values.Value("Michigan"), New HeadHunterClient.Settings.Types.Values.Value("Minnesota"), _
    New HeadHunterClient.Settings.Types.Values.Value("Mississippi"), New HeadHunterClient.Settings.Types.Values.Value("Missouri"), _
    New HeadHunterClient.Settings.Types.Values.Value("Montana"), New HeadHunterClient.Settings.Types.Values.Value("Nebraska"), _
    New HeadHunterClient.Settings.Types.Values.Value("Nevada"), New HeadHunterClient.Settings.Types.Values.Value("New Hampshire"), _
    New HeadHunterClient.Settings.Types.Values.Value("New Jersey"), New HeadHunterClient.Settings.Types.Values.Value("New Mexico"), _
    New HeadHunterClient.Settings.Types.Values.Value("New York"), New HeadHunterClient.Settings.Types.Values.Value("North Carolina"), _
    New HeadHunterClient.Settings.Types.Values.Value("North Dakota"), New HeadHunterClient.Settings.Types.Values.Value("Ohio"), _
    New HeadHunterClient.Settings.Types.Values.Value("Oklahoma"), New HeadHunterClient.Settings.Types.Values.Value("Oregon"), _
    New HeadHunterClient.Settings.Types.Values.Value("Pennsylvania"), New HeadHunterClient.Settings.Types.Values.Value("Rhode Island"), _
    New HeadHunterClient.Settings.Types.Values.Value("South Carolina"), New HeadHunterClient.Settings.Types.Values.Value("South Dakota"), _
    New HeadHunterClient.Settings.Types.Values.Value("Tennessee"), New HeadHunterClient.Settings.Types.Values.Value("Texas"), _
    New HeadHunterClient.Settings.Types.Values.Value("Utah"), New HeadHunterClient.Settings.Types.Values.Value("Vermont"), _
    New HeadHunterClient.Settings.Types.Values.Value("Virginia"), New HeadHunterClient.Settings.Types.Values.Value("Washington"), _
    New HeadHunterClient.Settings.Types.Values.Value("West Virginia"), New HeadHunterClient.Settings.Types.Values.Value("Wisconsin"), _
    New HeadHunterClient.Settings.Types.Values.Value("Wyoming")}
    ''' <summary>
    ''' Province and territory choices, installed as the active list by the one-argument
    ''' constructor.
    ''' </summary>
    Public provinces() As HeadHunterClient.Settings.Types.Values.Value = _
    {New HeadHunterClient.Settings.Types.Values.Value("Alberta"), New HeadHunterClient.Settings.Types.Values.Value("British Columbia"), _
    New HeadHunterClient.Settings.Types.Values.Value("Manitoba"), New HeadHunterClient.Settings.Types.Values.Value("New Brunswick"), _
    New HeadHunterClient.Settings.Types.Values.Value("Newfoundland"), New HeadHunterClient.Settings.Types.Values.Value("Northwest Territories"), _
    New HeadHunterClient.Settings.Types.Values.Value("Nova Scotia"), New HeadHunterClient.Settings.Types.Values.Value("Nunavut"), _
    New HeadHunterClient.Settings.Types.Values.Value("Ontario"), New HeadHunterClient.Settings.Types.Values.Value("Prince Edward Island"), _
    New HeadHunterClient.Settings.Types.Values.Value("Quebec"), New HeadHunterClient.Settings.Types.Values.Value("Saskatchewan"), _
    New HeadHunterClient.Settings.Types.Values.Value("Yukon Territory")}
    Public Sub New(ByRef ObjectToManage As Object)
        MyBase.New(ObjectToManage)
        MyBase.theName = theName
        MyBase.values = provinces
    End Sub
    ''' <summary>
    ''' Selection is tried against the provinces first. If the value is still empty afterwards, the
    ''' list is replaced by states and the same text is tried again. If neither list matches, the
    ''' states list stays installed.
    ''' </summary>
    Public Sub New(ByRef ObjectToManage As Object, ByVal defaultValue As String)
        Me.New(ObjectToManage)
        MyBase.selectValue(defaultValue)
        If value = "" Then
            'At this point defaultValue is a state
            MyBase.values = states
            MyBase.selectValue(defaultValue)
        End If
    End Sub
    Public Overrides Property value() As String
        Get
            Return MyBase.theValue
        End Get
        Set(ByVal NewValue As String)
            ' After the base stores the value, it is mirrored into
            ' Module_RemoteFunctions.Province, so that module sees every change made through this
            ' setter.
            MyBase.value = NewValue
            Module_RemoteFunctions.Province = NewValue
            ' For Each casts every bound control to ComboBox, so binding any other control type
            ' raises an InvalidCastException here.
            For Each bind As ComboBox In MyBase.theBoundedControls
                ' FindForm returns the containing form, and the members below are reached
                ' late-bound through Object.
                Dim tbf As Object = bind.FindForm
                Try
                    ' Enables the first button of the form's settings toolbar after the region
                    ' changes. Any failure is swallowed, for example when FindForm returns Nothing
                    ' or the form has no such member.
                    tbf.settings.ToolBar1.buttons(0).enabled = True
                Catch
                End Try
            Next
        End Set
    End Property
End Class
    ''' <summary>
    ''' This setting is used to enable or disable autologin upon program's start
    ''' </summary>
    Friend Class Login_on_startup
        Inherits HeadHunterClient.Settings.Types.ComboSetting
        ''' <summary>
        ''' Display name of the Yes/No setting that can log in as soon as the value is set.
        ''' </summary>
        Public Const theName = "Login on startup"
        Public Sub New(ByRef ObjectToManage As Object)
            MyBase.New(ObjectToManage)
            MyBase.theName = theName
            ' Builds a fresh two-entry choice array for each instance. Each entry gets the text
            ' and a Boolean flag that the base Value type receives.
            MyBase.values = CType(Array.CreateInstance(GetType(Types.Values.Value), 2), Types.Values.Value())
            MyBase.values(0) = New HeadHunterClient.Settings.Types.Values.Value("Yes", False)
            MyBase.values(1) = New HeadHunterClient.Settings.Types.Values.Value("No", True)
        End Sub
        ''' <summary>
        ''' Choosing the default runs through selectValue rather than the setter's own assignment
        ''' path.
        ''' </summary>
        Public Sub New(ByRef ObjectToManage As Object, ByVal defaultValue As String)
            Me.New(ObjectToManage)
            MyBase.selectValue(defaultValue)
        End Sub
        Public Overrides Property value() As String
            Get
                Return MyBase.theValue
            End Get
            Set(ByVal NewValue As String)
                MyBase.value = NewValue
                With theObjectToManage
                    ' Login fires only when the text is "YES" in any case and UserInfo_AllowSave
                    ' is already True. Save_password sets that flag, so autologin depends on
                    ' Save_password having been set to Yes before this value is applied.
                    If UCase(NewValue) = "YES" And UserInfo_AllowSave Then User_LogIn()
                End With
            End Set
        End Property
    End Class
    ''' <summary>
    ''' This setting is responsible for automatic saving of username/password to
    ''' XML file from where they can be read in the contructor of FormInvites
    ''' </summary>
    Friend Class Save_password
        Inherits HeadHunterClient.Settings.Types.ComboSetting
        ''' <summary>
        ''' Display name of the Yes/No setting that controls whether login details are kept and
        ''' reloaded.
        ''' </summary>
        Public Const theName = "Save password"
        Public Sub New(ByRef ObjectToManage As Object)
            MyBase.New(ObjectToManage)
            MyBase.theName = theName
            MyBase.values = CType(Array.CreateInstance(GetType(Types.Values.Value), 2), Types.Values.Value())
            MyBase.values(0) = New HeadHunterClient.Settings.Types.Values.Value("Yes", False)
            MyBase.values(1) = New HeadHunterClient.Settings.Types.Values.Value("No", True)
        End Sub
        Public Sub New(ByRef ObjectToManage As Object, ByVal defaultValue As String)
            Me.New(ObjectToManage)
            MyBase.selectValue(defaultValue)
        End Sub
        Public Overrides Property value() As String
            Get
                Return MyBase.theValue
            End Get
            Set(ByVal NewValue As String)
                ' The base value is stored first. Text other than YES or NO matches neither case
                ' below, so it changes nothing on the form.
                MyBase.value = NewValue
                With theObjectToManage
                    Select Case UCase(NewValue)
                        Case "YES"
                            ' The checkbox is written only when it disagrees, so an already
                            ' matching box is not set again.
                            If Not .CheckBox_ProfileSavePassword.Checked Then _
                            .CheckBox_ProfileSavePassword.Checked = True
                            UserInfo_AllowSave = True
                            ' Loads userInfo.xml from the configuration folder into the shared
                            ' UserData DataSet. Any read error, such as a missing file, is
                            ' ignored, and the table check below then decides whether anything is
                            ' filled in.
                            Try : UserData.ReadXml(.mysettings.strConfigFilePath & "\userInfo.xml") : Catch ex As Exception : End Try
                            If UserData.Tables.Contains("Info") Then
                                ' Each row is treated as a key/value pair, with column 0 as the
                                ' name and column 1 as the value. A null value leaves its text box
                                ' unchanged.
                                For Each tmpRow As DataRow In UserData.Tables("Info").Rows
                                    If tmpRow(0) = "Email" AndAlso Not tmpRow.IsNull(1) Then .TextBox_ProfileLogin.Text = tmpRow(1)
                                    If tmpRow(0) = "Password" AndAlso Not tmpRow.IsNull(1) Then
                                        ' Saved encrypted for the current user; a file saved before that holds it as typed.
                                        Try
                                            ' Decodes Base64 and then unprotects with DPAPI under
                                            ' the current user's scope with no extra entropy; the
                                            ' resulting bytes are read as UTF-8.
                                            .TextBox_ProfilePassword.Text = Text.Encoding.UTF8.GetString(Security.Cryptography.ProtectedData.Unprotect(Convert.FromBase64String(tmpRow(1)), Nothing, Security.Cryptography.DataProtectionScope.CurrentUser))
                                        Catch ex As Exception
                                            ' If the text is not Base64 or cannot be unprotected,
                                            ' the stored text is placed in the box unchanged.
                                            .TextBox_ProfilePassword.Text = tmpRow(1)
                                        End Try
                                    End If
                                Next
                            End If
                            ' After the login fields are filled, any loaded Titles table is
                            ' emptied.
                            If UserData.Tables.Contains("Titles") Then _
                            UserData.Tables("Titles").Clear()
                        Case "NO"
                            If .CheckBox_ProfileSavePassword.Checked Then _
                            .CheckBox_ProfileSavePassword.Checked = False
                            ' Choosing NO only clears the checkbox and the save flag; the text
                            ' boxes and the XML file are not touched here.
                            UserInfo_AllowSave = False
                    End Select
            End With
            End Set
        End Property
    End Class
    ''' <summary>
    ''' Available SortOrders
    ''' </summary>
    ''' <remarks>Name, Postal code, City, and Type</remarks>
    Friend Class Sort_agencies_by
        Inherits HeadHunterClient.Settings.Types.ComboSetting
        ''' <summary>
        ''' Display name of the agency sort setting. Its four choices are sort keys for
        ''' TreeView_Agencies.
        ''' </summary>
        Public Const theName = "Sort agencies by"
        Public Sub New(ByRef ObjectToManage As Object)
            MyBase.New(ObjectToManage)
            MyBase.theName = theName
            ' The choice texts must match the cases in the setter: "Name" uses built-in sorting,
            ' and the other three are passed on as the child key.
            MyBase.values = CType(Array.CreateInstance(GetType(Types.Values.Value), 4), Types.Values.Value())
            MyBase.values(0) = New HeadHunterClient.Settings.Types.Values.Value("Name", True)
            MyBase.values(1) = New HeadHunterClient.Settings.Types.Values.Value("Postal code", False)
            MyBase.values(2) = New HeadHunterClient.Settings.Types.Values.Value("City", False)
            MyBase.values(3) = New HeadHunterClient.Settings.Types.Values.Value("Type", False)
        End Sub
        Public Sub New(ByRef ObjectToManage As Object, ByVal defaultValue As String)
            Me.New(ObjectToManage)
            MyBase.selectValue(defaultValue)
        End Sub
        Public Overrides Property value() As String
            Get
                Return MyBase.theValue
            End Get
            Set(ByVal NewValue As String)
                ' Matching is case-insensitive, but sortTreeViewByChild receives NewValue with its
                ' original casing.
                MyBase.value = NewValue
                With theObjectToManage
                    Select Case UCase(NewValue)
                        Case "NAME"
                            .TreeView_Agencies.Sorted = True
                        Case Else
                            ' Built-in sorting is turned off first so it does not re-sort the
                            ' nodes alphabetically after the custom order is applied.
                            .TreeView_Agencies.Sorted = False
                            sortTreeViewByChild(.TreeView_Agencies, NewValue)
                    End Select
                    ' The combo is updated only when its text differs, so a change that came from
                    ' this combo is not written back to it.
                    If .ComboBox_SortAgencies.text <> NewValue Then .ComboBox_SortAgencies.text = NewValue
                End With
            End Set
        End Property
    End Class
    ''' <summary>
    ''' Indecates window's tab selection upon startup
    ''' </summary>
    ''' <remarks>Agencies, Profile, Send Message, or Online</remarks>
    Friend Class Startup_folder
        Inherits HeadHunterClient.Settings.Types.ComboSetting
        ''' <summary>
        ''' Display name of the setting that picks the tab shown at startup.
        ''' </summary>
        Public Const theName = "Startup folder"
        Public Sub New(ByRef ObjectToManage As Object)
            MyBase.New(ObjectToManage)
            MyBase.theName = theName
            ' The order of the four choices follows the tab indexes used in the setter, 0 through
            ' 3.
            MyBase.values = CType(Array.CreateInstance(GetType(Types.Values.Value), 4), Types.Values.Value())
            MyBase.values(0) = New HeadHunterClient.Settings.Types.Values.Value("Agencies", True)
            MyBase.values(1) = New HeadHunterClient.Settings.Types.Values.Value("Profile", False)
            MyBase.values(2) = New HeadHunterClient.Settings.Types.Values.Value("Send Message", False)
            MyBase.values(3) = New HeadHunterClient.Settings.Types.Values.Value("Online", False)
        End Sub
        Public Sub New(ByRef ObjectToManage As Object, ByVal defaultValue As String)
            Me.New(ObjectToManage)
            MyBase.selectValue(defaultValue)
        End Sub
        Public Overrides Property value() As String
            Get
                Return MyBase.theValue
            End Get
            Set(ByVal NewValue As String)
                MyBase.value = NewValue
                With theObjectToManage
                    ' Matching is case-insensitive. A value matching no case leaves the current
                    ' tab selected. The indexes assume TabControl1 holds the tabs in this order.
                    Select Case LCase(NewValue)
                        Case "agencies" : .TabControl1.SelectedIndex = 0
                        Case "profile" : .TabControl1.SelectedIndex = 1
                        Case "send message" : .TabControl1.SelectedIndex = 2
                        Case "online" : .TabControl1.SelectedIndex = 3
                    End Select
                End With
            End Set
        End Property
    End Class
    ''' <summary>
    ''' Indicates window maximization state upon each startup
    ''' </summary>
    ''' <remarks>Yes or No</remarks>
    Friend Class Expand_window_on_startup
        Inherits HeadHunterClient.Settings.Types.ComboSetting
        ''' <summary>
        ''' Display name of the Yes/No setting that maximizes the managed form.
        ''' </summary>
        Public Const theName = "Expand window on startup"
        Public Sub New(ByRef ObjectToManage As Object)
            MyBase.New(ObjectToManage)
            MyBase.theName = theName
            MyBase.values = CType(Array.CreateInstance(GetType(Types.Values.Value), 2), Types.Values.Value())
            MyBase.values(0) = New HeadHunterClient.Settings.Types.Values.Value("Yes", True)
            MyBase.values(1) = New HeadHunterClient.Settings.Types.Values.Value("No", False)
        End Sub
        Public Sub New(ByRef ObjectToManage As Object, ByVal defaultValue As String)
            Me.New(ObjectToManage)
            MyBase.selectValue(defaultValue)
        End Sub
        Public Overrides Property value() As String
            Get
                Return MyBase.theValue
            End Get
            Set(ByVal NewValue As String)
                MyBase.value = NewValue
                With theObjectToManage
                    ' Only "YES" acts. "NO" does not restore a window that is already maximized.
                    If UCase(NewValue) = "YES" Then
                        .WindowState = FormWindowState.Maximized
                        ' Repaints right after maximizing, so the form is drawn at its new size
                        ' before the setter returns.
                        .Refresh()
                    End If
                End With
            End Set
        End Property
    End Class
    ''' <summary>
    ''' Launches the "Welcome" dialog upon startup
    ''' </summary>
    ''' <remarks>Yes or No</remarks>
    Friend Class Show_Welcome_Dialog
        Inherits HeadHunterClient.Settings.Types.ComboSetting
        ''' <summary>
        ''' Holds the welcome form for this setting instance. It is created on first use and the
        ''' same form object is shown again on later Yes assignments.
        ''' </summary>
        Dim welcomeForm As FormWelcome
        ''' <summary>
        ''' Display name of the Yes/No setting that opens the welcome dialog.
        ''' </summary>
        Public Const theName = "Show `Welcome` dialog"
        Public Sub New(ByRef ObjectToManage As Object)
            MyBase.New(ObjectToManage)
            MyBase.theName = theName
            MyBase.values = CType(Array.CreateInstance(GetType(Types.Values.Value), 2), Types.Values.Value())
            MyBase.values(0) = New HeadHunterClient.Settings.Types.Values.Value("Yes", True)
            MyBase.values(1) = New HeadHunterClient.Settings.Types.Values.Value("No", False)
        End Sub
        Public Sub New(ByRef ObjectToManage As Object, ByVal defaultValue As String)
            Me.New(ObjectToManage)
            MyBase.selectValue(defaultValue)
        End Sub
        Public Overrides Property value() As String
            Get
                Return MyBase.theValue
            End Get
            Set(ByVal NewValue As String)
                MyBase.value = NewValue
                With theObjectToManage
                    Try
                        ' The dialog opens only while the managed form's boolTheFormNotActivated
                        ' flag is true. Any error in this block, including a missing member on the
                        ' managed object, is swallowed by the empty Catch.
                        If .boolTheFormNotActivated Then
                            If UCase(NewValue) = "YES" Then
                                If welcomeForm Is Nothing Then welcomeForm = New FormWelcome
                                ' The welcome form receives the managed object's settings manager
                                ' before it is shown, so it can read and change the same settings.
                                welcomeForm.mySettings = CType(.mySettings, SettingsManager)
                                ' ShowDialog is modal, so this setter, and whatever code assigned
                                ' the value, waits until the dialog is closed.
                                welcomeForm.ShowDialog()
                            End If
                        End If
                    Catch : End Try
                End With
            End Set
        End Property
    End Class
End Namespace
