' Keeps the application's settings as name/value rows in a DataTable loaded from HHSettings.xml,
' builds the Order of Setting objects from those rows, and draws one labelled editor row per
' setting. Editor changes go through Setting_Changed into SetSetting, which updates the table row
' and the matching Setting object. Every row change then fires Row_Changed, which writes the whole
' data set back to the XML file. The table must be loaded before Order is built, because each
' Setting reads its initial value from it.
Imports HeadHunterClient.Settings.Types
Imports HeadHunterClient.Settings.Types.Values

Namespace Settings
    Public Class SettingsManager

        Public strConfigFilePath As String
        Friend mainForm As MainView
        Private ConfigData As New DataSet("ConfigurationDataSet")
        Friend ConfigTable As New DataTable("Config")

        Friend theOrder As Order

        Public Sub New(ByRef hostForm As System.Windows.Forms.Form)
            MyBase.New()

            'This call is required by the Windows Form Designer.
            InitializeComponent()

            ' The host form must be a MainView, since any other form makes this cast throw.
            mainForm = CType(hostForm, MainView)
            start()
            'Add any initialization after the InitializeComponent() call

        End Sub

        Private Sub start()

            ConfigData.Tables.Add(ConfigTable)

#Region "Configuration datatable"

            With ConfigTable
                .Columns.Add("setting_name")
                .Columns.Add("setting_value")

                Try
                    ' The file is first looked for in the executable's folder, and the stored path
                    ' then has no trailing backslash.
                    .DataSet.ReadXml(Application.StartupPath & "\HHSettings.xml")
                    strConfigFilePath = Application.StartupPath
                Catch ex As IO.FileNotFoundException


                    Try
                        'It's likely the program is started from the VS.NET envirionment
                        strConfigFilePath = Mid(Application.StartupPath, 1, InStrRev(Application.StartupPath, "\", -1, CompareMethod.Text))
                        .DataSet.ReadXml(strConfigFilePath & "HHSettings.xml")
                    Catch ex_ As IO.FileNotFoundException
                        CommonFunctions.messageProcessor("ERROR: Configuration file was not found")
                    End Try

                End Try

            End With
#End Region

            ' Order is built only after the XML is read, so every Setting starts with its stored
            ' value.
            theOrder = New Order(Me)

            ' The handler is subscribed last so that loading rows at startup does not trigger a
            ' save.
            AddHandler ConfigTable.RowChanged, AddressOf Row_Changed
        End Sub

        Public Function clone() As SettingsManager
            ' The new manager loads the file and builds its own Order in its constructor. Its
            ' order, table, data set and path are then replaced with references to this
            ' instance's, so both share one settings state.
            Dim theClone As SettingsManager = New SettingsManager(mainForm)

            With theClone
                .theOrder = Nothing
                .theOrder = theOrder
                .ConfigTable = Nothing
                .ConfigTable = ConfigTable
                .ConfigData = Nothing
                .ConfigData = ConfigData
                .strConfigFilePath = Nothing
                .strConfigFilePath = strConfigFilePath
            End With

            Return theClone
        End Function
        Private Sub SettingsManager_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
            ToolBar1.ImageList = mainForm.ImageList1
            ToolBar1.Buttons(0).ImageIndex = 17

            '-Add controls-----------
            Panel1.Height = 4

            ' Panel1 starts at 4 pixels high and grows as showPanel adds each row and heading.
            Dim Panel As Order.SettingsPanel
            For Each Panel In theOrder.Panels
                showPanel(Panel)
            Next

        End Sub

        ''' <summary>
        ''' For each setting, adds an 18-pixel row holding a 190-pixel label and an editor chosen by
        ''' the setting's Type string, then adds a 16-pixel heading. Without resultPanel, the
        ''' controls go into Panel1 and its height grows; for example, Location's two settings add 2
        ''' × 18 + 16 = 52 pixels. With resultPanel, the controls go there and Panel1 is left
        ''' unchanged.
        ''' </summary>
        Friend Sub showPanel(ByVal thePanel As Order.SettingsPanel, Optional ByRef resultPanel As Panel = Nothing)

            Dim theSetting As Setting
            For Each theSetting In thePanel.properties
                Dim pan As New Panel

                With pan
                    .Dock = DockStyle.Top

                    .Height = 18
                End With

                ' A Type other than these two strings gets a row containing only its label.
                Select Case theSetting.Type
                    Case "ComboSetting"  'It's combo
                        Dim combo As New ComboBox
                        With combo
                            .Dock = DockStyle.Fill
                            ' The Tag carries the setting name so Setting_Changed can find the
                            ' setting. Registering the control with the setting lets later value
                            ' changes update it.
                            .Tag = CStr(theSetting.name)
                            .Text = CStr(theSetting.value)

                            Dim theComboSetting As Types.ComboSetting = CType(theSetting, ComboSetting)

                            Dim theValue As Value
                            For Each theValue In theComboSetting.values
                                .Items.Add(CStr(theValue.name))
                            Next 'Add values to combo

                            pan.Controls.Add(combo)

                            theSetting.theBoundedControls.Add(combo)

                            AddHandler combo.SelectedIndexChanged, AddressOf Setting_Changed

                        End With

                    Case "TextSetting" 'It's text!
                        Dim text As New TextBox

                        With text
                            .Dock = DockStyle.Fill
                            .Tag = CStr(theSetting.name)
                            .Text = CStr(theSetting.value)
                            pan.Controls.Add(text)

                            theSetting.theBoundedControls.Add(text)

                            AddHandler text.TextChanged, AddressOf Setting_Changed

                        End With
                End Select

                Dim label As New Label
                With label
                    .Width = 190
                    .Dock = DockStyle.Left
                    .TextAlign = System.Drawing.ContentAlignment.MiddleLeft
                    .BackColor = Drawing.Color.White
                    .BorderStyle = BorderStyle.Fixed3D
                    .Text = theSetting.name
                End With

                pan.Controls.Add(label)

                If resultPanel Is Nothing Then
                    Panel1.Height += pan.Height
                    Panel1.Controls.Add(pan)
                Else
                    resultPanel.Controls.Add(pan)
                End If
            Next

            ' The heading is added after its rows so that, with top docking, it appears above
            ' them.
            Dim panHead As New Panel
            With panHead
                .Height = 16
                .Dock = DockStyle.Top
            End With

            Dim labelHead As New Label
            With labelHead
                .Text = thePanel.name
                .Font = New Drawing.Font("Arial", 12, FontStyle.Bold, GraphicsUnit.Pixel)
                .Dock = DockStyle.Fill
                .BackColor = Drawing.Color.Ivory

            End With

            panHead.Controls.Add(labelHead)

            If resultPanel Is Nothing Then
                Panel1.Height += panHead.Height
                Panel1.Controls.Add(panHead)
            Else
                resultPanel.Controls.Add(panHead)
            End If

        End Sub

        ''' <summary>
        ''' Re-applies the stored values through SetSetting. Country comes before State or province
        ''' because setting Country replaces the province list, and the state name must then be
        ''' matched in the right list.
        ''' </summary>
        Friend Sub applySettingsOnLoad()
            SetSetting("Startup folder", Me("Startup folder"))
            SetSetting("Save password", Me("Save password"))
            SetSetting("Country", Me("Country"))
            SetSetting("State or province", Me("State or province"))
            SetSetting("Show `Welcome` dialog", Me("Show `Welcome` dialog"))

        End Sub

        Friend Sub applySettingsOnActivated()
            SetSetting("Sort agencies by", Me("Sort agencies by"))
            SetSetting("Login on startup", Me("Login on startup"))
            SetSetting("Expand window on startup", Me("Expand window on startup"))
        End Sub

        ''' <summary>
        ''' Writes the whole data set, and runs on every row change through Row_Changed.
        ''' </summary>
        Friend Sub unload()
            '----Saving ConfigData-----
            ConfigData.WriteXml(strConfigFilePath & "\HHSettings.xml")
        End Sub

        Private Sub Setting_Changed(ByVal sender As Object, ByVal e As System.EventArgs)
            ' This call is late-bound and relies on the sender's Tag and Text, which showPanel
            ' sets on its combo and text boxes.
            SetSetting(CStr(sender.tag), CStr(sender.text))
        End Sub

        Private Sub Row_Changed(ByVal sender As Object, ByVal e As System.Data.DataRowChangeEventArgs)
            unload()
        End Sub

        Default Public ReadOnly Property Setting(ByVal SettingName As String) As String
            Get
                ' Single quotes are doubled for the Select filter, so a name a'b becomes a''b. The
                ' property returns Nothing when no row has that name.
                Dim row As DataRow() = ConfigTable.Select("setting_name='" & Replace(SettingName, "'", "''") & "'")
                Dim value As String
                If row.Length > 0 Then
                    value = row(0).Item("setting_value").ToString
                End If

                Return value
            End Get

        End Property

        ''' <summary>
        ''' Updates or adds the table row, which raises RowChanged and saves the file. It then
        ''' pushes the value into the first Setting with that name and stops. The Setting setters
        ''' skip values they already hold, so when a bound control's change event calls back here
        ''' with the same value, it goes no further.
        ''' </summary>
        Public Sub SetSetting(ByVal SettingName As String, ByVal newValue As String)
            Dim row As DataRow() = ConfigTable.Select("setting_name='" & Replace(SettingName, "'", "''") & "'")
            If row.Length > 0 Then
                row(0).Item("setting_value") = newValue
            Else
                'Добавляем значение в таблицу
                ConfigTable.Rows.Add(New String() {SettingName, newValue})
            End If

            Dim theProperty

            Dim thePanel As Order.SettingsPanel
            For Each thePanel In theOrder.Panels
                For Each theProperty In thePanel.properties
                    If theProperty.name = SettingName Then
                        theProperty.value = newValue
                        Exit Sub
                    End If
                Next
            Next


        End Sub

        Private Sub ToolBar1_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick

            Select Case e.Button.Tag
                Case "Apply"
                    ' The Apply button asks the main form to refresh and then disables itself.
                    mainForm.MenuItemRefresh_Click(Me, EventArgs.Empty)
                    e.Button.Enabled = False
            End Select

        End Sub


    End Class
End Namespace
