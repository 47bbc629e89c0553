Partial Public Class MainView
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code"

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(MainView))
        Me.PanelStatus = New System.Windows.Forms.Panel()
        Me.PanelStatusAndProgress = New System.Windows.Forms.Panel()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.Label_Status = New System.Windows.Forms.Label()
        Me.WebBrowserAds = New AxSHDocVw.AxWebBrowser()
        Me.TimerProgressAnimation = New System.Windows.Forms.Timer(Me.components)
        Me.PanelTop = New System.Windows.Forms.Panel()
        Me.ToolBar_Main = New System.Windows.Forms.ToolBar()
        Me.ToolBarButtonReload = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton1 = New System.Windows.Forms.ToolBarButton()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.PanelMain = New System.Windows.Forms.Panel()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPageAgencies = New System.Windows.Forms.TabPage()
        Me.TabControl_Agency = New System.Windows.Forms.TabControl()
        Me.TabPageAgents = New System.Windows.Forms.TabPage()
        Me.PanelAgentList = New System.Windows.Forms.Panel()
        Me.ListView_Agents = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader5 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader6 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader8 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader9 = New System.Windows.Forms.ColumnHeader()
        Me.LabelAgencyName = New System.Windows.Forms.Label()
        Me.TabPageMap = New System.Windows.Forms.TabPage()
        Me.WebBrowserMap = New AxSHDocVw.AxWebBrowser()
        Me.ToolBar_Map = New System.Windows.Forms.ToolBar()
        Me.ToolBarButtonRefresh = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButtonViewInBrowser = New System.Windows.Forms.ToolBarButton()
        Me.TabPageWebPage = New System.Windows.Forms.TabPage()
        Me.WebBrowserWebPage = New AxSHDocVw.AxWebBrowser()
        Me.ToolBar_WebPage = New System.Windows.Forms.ToolBar()
        Me.ToolBarButtonRefreshWebPage = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButtonOpenWPinExternalBrowser = New System.Windows.Forms.ToolBarButton()
        Me.TabPageAddAgency = New System.Windows.Forms.TabPage()
        Me.DataGrid_EditAgency = New System.Windows.Forms.DataGrid()
        Me.ToolBar_EditAgency = New System.Windows.Forms.ToolBar()
        Me.ToolBarButton17 = New System.Windows.Forms.ToolBarButton()
        Me.TabPageAddAgent = New System.Windows.Forms.TabPage()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Splitter_Agents = New System.Windows.Forms.Splitter()
        Me.Panel_AgenciesLeft = New System.Windows.Forms.Panel()
        Me.TreeView_Agencies = New System.Windows.Forms.TreeView()
        Me.Panel_AgenciesSort = New System.Windows.Forms.Panel()
        Me.ComboBox_SortAgencies = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TabPageProfile = New System.Windows.Forms.TabPage()
        Me.PanelProfile = New System.Windows.Forms.Panel()
        Me.DataGrid_Titles = New System.Windows.Forms.DataGrid()
        Me.PanelProfileTop = New System.Windows.Forms.Panel()
        Me.PanelProfileTopRight = New System.Windows.Forms.Panel()
        Me.TextBox_ProfilePostalCode = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.ComboBox_ProfileProvince = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TextBox_ProfileCity = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TextBox_ProfileAddress = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Splitter3 = New System.Windows.Forms.Splitter()
        Me.PanelProfileTopLeft = New System.Windows.Forms.Panel()
        Me.TextBox_ProfileLastName = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TextBox_ProfileName = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.PanelProfilePassword = New System.Windows.Forms.Panel()
        Me.TextBox_ProfilePassword = New System.Windows.Forms.TextBox()
        Me.CheckBox_ProfileSavePassword = New System.Windows.Forms.CheckBox()
        Me.LabelProfile_LastName = New System.Windows.Forms.Label()
        Me.TextBox_ProfileLogin = New System.Windows.Forms.TextBox()
        Me.LabelProfile_Name = New System.Windows.Forms.Label()
        Me.ToolBar_Profile = New System.Windows.Forms.ToolBar()
        Me.ToolBarButton6 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton20 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton8 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton9 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton7 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton10 = New System.Windows.Forms.ToolBarButton()
        Me.TabPageSendResume = New System.Windows.Forms.TabPage()
        Me.TabControl_SendMessage = New System.Windows.Forms.TabControl()
        Me.TabPage_MessageContent = New System.Windows.Forms.TabPage()
        Me.ToolBar_AttachmentAdd = New System.Windows.Forms.ToolBar()
        Me.ToolBarButton1_add = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton1_remove = New System.Windows.Forms.ToolBarButton()
        Me.ListView_Attachments = New System.Windows.Forms.ListView()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.TextBox_MessageBody = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.TextBoxMessageSubject = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.DataGrid_To = New System.Windows.Forms.DataGrid()
        Me.ToolBar_SendToSelect = New System.Windows.Forms.ToolBar()
        Me.ToolBarButton_Select = New System.Windows.Forms.ToolBarButton()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.ToolBar_SendMessage = New System.Windows.Forms.ToolBar()
        Me.ToolBarButton1_send = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton18 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton_Labels = New System.Windows.Forms.ToolBarButton()
        Me.TabPageOnline = New System.Windows.Forms.TabPage()
        Me.WebBrowserOnline = New AxSHDocVw.AxWebBrowser()
        Me.ToolBar_Online = New System.Windows.Forms.ToolBar()
        Me.ToolBarButton11 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton12 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton13 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton14 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton16 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton19 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton15 = New System.Windows.Forms.ToolBarButton()
        Me.MainMenu1 = New System.Windows.Forms.MainMenu()
        Me.MenuItem_File = New System.Windows.Forms.MenuItem()
        Me.MenuItem_Print = New System.Windows.Forms.MenuItem()
        Me.MenuItem13 = New System.Windows.Forms.MenuItem()
        Me.MenuItem_Exit = New System.Windows.Forms.MenuItem()
        Me.MenuItem1 = New System.Windows.Forms.MenuItem()
        Me.MenuItem_login = New System.Windows.Forms.MenuItem()
        Me.MenuItem_register = New System.Windows.Forms.MenuItem()
        Me.MenuItem12 = New System.Windows.Forms.MenuItem()
        Me.MenuItemRefresh = New System.Windows.Forms.MenuItem()
        Me.MenuItem4 = New System.Windows.Forms.MenuItem()
        Me.MenuItem_SendSelect = New System.Windows.Forms.MenuItem()
        Me.MenuItem_SendSelectAgencies = New System.Windows.Forms.MenuItem()
        Me.MenuItem_UnsentAgencies = New System.Windows.Forms.MenuItem()
        Me.MenuItem_top10Agencies = New System.Windows.Forms.MenuItem()
        Me.MenuItem1_top50Agencies = New System.Windows.Forms.MenuItem()
        Me.MenuItem_SelectAllAgencies = New System.Windows.Forms.MenuItem()
        Me.MenuItem2 = New System.Windows.Forms.MenuItem()
        Me.MenuItem_noneAgencies = New System.Windows.Forms.MenuItem()
        Me.MenuItem3 = New System.Windows.Forms.MenuItem()
        Me.MenuItem_SendCopyOfmessage = New System.Windows.Forms.MenuItem()
        Me.MenuItem9 = New System.Windows.Forms.MenuItem()
        Me.MenuItem_SendMessage = New System.Windows.Forms.MenuItem()
        Me.MenuItem_PrintLabels = New System.Windows.Forms.MenuItem()
        Me.MenuItem7 = New System.Windows.Forms.MenuItem()
        Me.MenuItem_Online = New System.Windows.Forms.MenuItem()
        Me.MenuItem11 = New System.Windows.Forms.MenuItem()
        Me.MenuItem_Settings = New System.Windows.Forms.MenuItem()
        Me.MenuItem8 = New System.Windows.Forms.MenuItem()
        Me.MenuItem_Help = New System.Windows.Forms.MenuItem()
        Me.MenuItem5 = New System.Windows.Forms.MenuItem()
        Me.MenuItemUpdate = New System.Windows.Forms.MenuItem()
        Me.MenuItem_About = New System.Windows.Forms.MenuItem()
        Me.Splitter2 = New System.Windows.Forms.Splitter()
        Me.ToolBarButton2 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton3 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton4 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton5 = New System.Windows.Forms.ToolBarButton()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.PanelStatus.SuspendLayout()
        Me.PanelStatusAndProgress.SuspendLayout()
        CType(Me.WebBrowserAds, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelTop.SuspendLayout()
        Me.PanelMain.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPageAgencies.SuspendLayout()
        Me.TabControl_Agency.SuspendLayout()
        Me.TabPageAgents.SuspendLayout()
        Me.PanelAgentList.SuspendLayout()
        Me.TabPageMap.SuspendLayout()
        CType(Me.WebBrowserMap, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPageWebPage.SuspendLayout()
        CType(Me.WebBrowserWebPage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPageAddAgency.SuspendLayout()
        CType(Me.DataGrid_EditAgency, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPageAddAgent.SuspendLayout()
        Me.Panel_AgenciesLeft.SuspendLayout()
        Me.Panel_AgenciesSort.SuspendLayout()
        Me.TabPageProfile.SuspendLayout()
        Me.PanelProfile.SuspendLayout()
        CType(Me.DataGrid_Titles, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelProfileTop.SuspendLayout()
        Me.PanelProfileTopRight.SuspendLayout()
        Me.PanelProfileTopLeft.SuspendLayout()
        Me.PanelProfilePassword.SuspendLayout()
        Me.TabPageSendResume.SuspendLayout()
        Me.TabControl_SendMessage.SuspendLayout()
        Me.TabPage_MessageContent.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        CType(Me.DataGrid_To, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolBar_SendToSelect.SuspendLayout()
        Me.TabPageOnline.SuspendLayout()
        CType(Me.WebBrowserOnline, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PanelStatus
        '
        Me.PanelStatus.Controls.AddRange(New System.Windows.Forms.Control() {Me.PanelStatusAndProgress, Me.WebBrowserAds})
        Me.PanelStatus.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelStatus.Location = New System.Drawing.Point(0, 345)
        Me.PanelStatus.Name = "PanelStatus"
        Me.PanelStatus.Size = New System.Drawing.Size(680, 80)
        Me.PanelStatus.TabIndex = 2
        '
        'PanelStatusAndProgress
        '
        Me.PanelStatusAndProgress.Controls.AddRange(New System.Windows.Forms.Control() {Me.ProgressBar1, Me.Label_Status})
        Me.PanelStatusAndProgress.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelStatusAndProgress.Location = New System.Drawing.Point(0, 56)
        Me.PanelStatusAndProgress.Name = "PanelStatusAndProgress"
        Me.PanelStatusAndProgress.Size = New System.Drawing.Size(680, 24)
        Me.PanelStatusAndProgress.TabIndex = 0
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Dock = System.Windows.Forms.DockStyle.Top
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(680, 8)
        Me.ProgressBar1.TabIndex = 4
        '
        'Label_Status
        '
        Me.Label_Status.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_Status.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Label_Status.Location = New System.Drawing.Point(0, 8)
        Me.Label_Status.Name = "Label_Status"
        Me.Label_Status.Size = New System.Drawing.Size(680, 16)
        Me.Label_Status.TabIndex = 2
        Me.Label_Status.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'WebBrowserAds
        '
        Me.WebBrowserAds.ContainingControl = Me
        Me.WebBrowserAds.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WebBrowserAds.Enabled = True
        Me.WebBrowserAds.OcxState = CType(resources.GetObject("WebBrowserAds.OcxState"), System.Windows.Forms.AxHost.State)
        Me.WebBrowserAds.Size = New System.Drawing.Size(680, 80)
        Me.WebBrowserAds.TabIndex = 1
        '
        'PanelTop
        '
        Me.PanelTop.Controls.AddRange(New System.Windows.Forms.Control() {Me.ToolBar_Main})
        Me.PanelTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelTop.Name = "PanelTop"
        Me.PanelTop.Size = New System.Drawing.Size(680, 32)
        Me.PanelTop.TabIndex = 1
        '
        'ToolBar_Main
        '
        Me.ToolBar_Main.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.ToolBarButtonReload, Me.ToolBarButton1})
        Me.ToolBar_Main.ButtonSize = New System.Drawing.Size(72, 24)
        Me.ToolBar_Main.DropDownArrows = True
        Me.ToolBar_Main.ImageList = Me.ImageList1
        Me.ToolBar_Main.Name = "ToolBar_Main"
        Me.ToolBar_Main.ShowToolTips = True
        Me.ToolBar_Main.Size = New System.Drawing.Size(680, 27)
        Me.ToolBar_Main.TabIndex = 0
        Me.ToolBar_Main.TextAlign = System.Windows.Forms.ToolBarTextAlign.Right
        '
        'ToolBarButtonReload
        '
        Me.ToolBarButtonReload.ImageIndex = 19
        Me.ToolBarButtonReload.Tag = "reload"
        Me.ToolBarButtonReload.Text = "Reload"
        Me.ToolBarButtonReload.ToolTipText = "Reload Data from Webservice"
        '
        'ToolBarButton1
        '
        Me.ToolBarButton1.ImageIndex = 3
        Me.ToolBarButton1.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
        Me.ToolBarButton1.Tag = "login"
        Me.ToolBarButton1.Text = "LogIn"
        Me.ToolBarButton1.ToolTipText = "Login"
        '
        'ImageList1
        '
        Me.ImageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.ImageList1.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'PanelMain
        '
        Me.PanelMain.Controls.AddRange(New System.Windows.Forms.Control() {Me.TabControl1})
        Me.PanelMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelMain.Location = New System.Drawing.Point(0, 32)
        Me.PanelMain.Name = "PanelMain"
        Me.PanelMain.Size = New System.Drawing.Size(680, 313)
        Me.PanelMain.TabIndex = 0
        '
        'TabControl1
        '
        Me.TabControl1.Controls.AddRange(New System.Windows.Forms.Control() {Me.TabPageAgencies, Me.TabPageProfile, Me.TabPageSendResume, Me.TabPageOnline})
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.ItemSize = New System.Drawing.Size(56, 18)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(680, 313)
        Me.TabControl1.TabIndex = 0
        '
        'TabPageAgencies
        '
        Me.TabPageAgencies.Controls.AddRange(New System.Windows.Forms.Control() {Me.TabControl_Agency, Me.Splitter_Agents, Me.Panel_AgenciesLeft})
        Me.TabPageAgencies.Location = New System.Drawing.Point(4, 22)
        Me.TabPageAgencies.Name = "TabPageAgencies"
        Me.TabPageAgencies.Size = New System.Drawing.Size(672, 287)
        Me.TabPageAgencies.TabIndex = 0
        Me.TabPageAgencies.Text = "Agencies"
        '
        'TabControl_Agency
        '
        Me.TabControl_Agency.Controls.AddRange(New System.Windows.Forms.Control() {Me.TabPageAgents, Me.TabPageMap, Me.TabPageWebPage, Me.TabPageAddAgency, Me.TabPageAddAgent})
        Me.TabControl_Agency.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl_Agency.ItemSize = New System.Drawing.Size(45, 18)
        Me.TabControl_Agency.Location = New System.Drawing.Point(203, 0)
        Me.TabControl_Agency.Name = "TabControl_Agency"
        Me.TabControl_Agency.SelectedIndex = 0
        Me.TabControl_Agency.Size = New System.Drawing.Size(469, 287)
        Me.TabControl_Agency.TabIndex = 5
        '
        'TabPageAgents
        '
        Me.TabPageAgents.Controls.AddRange(New System.Windows.Forms.Control() {Me.PanelAgentList, Me.LabelAgencyName})
        Me.TabPageAgents.Location = New System.Drawing.Point(4, 22)
        Me.TabPageAgents.Name = "TabPageAgents"
        Me.TabPageAgents.Size = New System.Drawing.Size(461, 261)
        Me.TabPageAgents.TabIndex = 0
        Me.TabPageAgents.Text = "Agents"
        '
        'PanelAgentList
        '
        Me.PanelAgentList.Controls.AddRange(New System.Windows.Forms.Control() {Me.ListView_Agents})
        Me.PanelAgentList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelAgentList.Location = New System.Drawing.Point(0, 16)
        Me.PanelAgentList.Name = "PanelAgentList"
        Me.PanelAgentList.Size = New System.Drawing.Size(461, 245)
        Me.PanelAgentList.TabIndex = 2
        '
        'ListView_Agents
        '
        Me.ListView_Agents.AllowColumnReorder = True
        Me.ListView_Agents.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ListView_Agents.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4, Me.ColumnHeader5, Me.ColumnHeader6, Me.ColumnHeader8, Me.ColumnHeader9})
        Me.ListView_Agents.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListView_Agents.FullRowSelect = True
        Me.ListView_Agents.LabelWrap = False
        Me.ListView_Agents.MultiSelect = False
        Me.ListView_Agents.Name = "ListView_Agents"
        Me.ListView_Agents.Size = New System.Drawing.Size(461, 245)
        Me.ListView_Agents.TabIndex = 1
        Me.ListView_Agents.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Name"
        Me.ColumnHeader1.Width = 100
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Last Name"
        Me.ColumnHeader2.Width = 100
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Phone"
        Me.ColumnHeader3.Width = 100
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Cell"
        Me.ColumnHeader4.Width = 100
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "Fax"
        Me.ColumnHeader5.Width = 100
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "Phone2"
        Me.ColumnHeader6.Width = 100
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.Text = "Email"
        Me.ColumnHeader8.Width = 100
        '
        'ColumnHeader9
        '
        Me.ColumnHeader9.Text = "Description"
        Me.ColumnHeader9.Width = 300
        '
        'LabelAgencyName
        '
        Me.LabelAgencyName.Dock = System.Windows.Forms.DockStyle.Top
        Me.LabelAgencyName.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.LabelAgencyName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.LabelAgencyName.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelAgencyName.Name = "LabelAgencyName"
        Me.LabelAgencyName.Size = New System.Drawing.Size(461, 16)
        Me.LabelAgencyName.TabIndex = 1
        Me.LabelAgencyName.Text = "Agency Name"
        Me.LabelAgencyName.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'TabPageMap
        '
        Me.TabPageMap.Controls.AddRange(New System.Windows.Forms.Control() {Me.WebBrowserMap, Me.ToolBar_Map})
        Me.TabPageMap.Location = New System.Drawing.Point(4, 22)
        Me.TabPageMap.Name = "TabPageMap"
        Me.TabPageMap.Size = New System.Drawing.Size(461, 261)
        Me.TabPageMap.TabIndex = 1
        Me.TabPageMap.Text = "Map"
        Me.TabPageMap.Visible = False
        '
        'WebBrowserMap
        '
        Me.WebBrowserMap.ContainingControl = Me
        Me.WebBrowserMap.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WebBrowserMap.Enabled = True
        Me.WebBrowserMap.Location = New System.Drawing.Point(0, 25)
        Me.WebBrowserMap.OcxState = CType(resources.GetObject("WebBrowserMap.OcxState"), System.Windows.Forms.AxHost.State)
        Me.WebBrowserMap.Size = New System.Drawing.Size(461, 236)
        Me.WebBrowserMap.TabIndex = 2
        '
        'ToolBar_Map
        '
        Me.ToolBar_Map.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.ToolBarButtonRefresh, Me.ToolBarButtonViewInBrowser})
        Me.ToolBar_Map.DropDownArrows = True
        Me.ToolBar_Map.ImageList = Me.ImageList1
        Me.ToolBar_Map.Name = "ToolBar_Map"
        Me.ToolBar_Map.ShowToolTips = True
        Me.ToolBar_Map.Size = New System.Drawing.Size(461, 25)
        Me.ToolBar_Map.TabIndex = 1
        Me.ToolBar_Map.TextAlign = System.Windows.Forms.ToolBarTextAlign.Right
        '
        'ToolBarButtonRefresh
        '
        Me.ToolBarButtonRefresh.ImageIndex = 0
        Me.ToolBarButtonRefresh.Tag = "Refresh Map"
        Me.ToolBarButtonRefresh.Text = "Refresh"
        Me.ToolBarButtonRefresh.ToolTipText = "Refresh"
        '
        'ToolBarButtonViewInBrowser
        '
        Me.ToolBarButtonViewInBrowser.ImageIndex = 1
        Me.ToolBarButtonViewInBrowser.Tag = "Open Map in External Browser"
        Me.ToolBarButtonViewInBrowser.Text = "View in external browser"
        '
        'TabPageWebPage
        '
        Me.TabPageWebPage.Controls.AddRange(New System.Windows.Forms.Control() {Me.WebBrowserWebPage, Me.ToolBar_WebPage})
        Me.TabPageWebPage.Location = New System.Drawing.Point(4, 22)
        Me.TabPageWebPage.Name = "TabPageWebPage"
        Me.TabPageWebPage.Size = New System.Drawing.Size(461, 261)
        Me.TabPageWebPage.TabIndex = 2
        Me.TabPageWebPage.Text = "Web Page"
        Me.TabPageWebPage.Visible = False
        '
        'WebBrowserWebPage
        '
        Me.WebBrowserWebPage.ContainingControl = Me
        Me.WebBrowserWebPage.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WebBrowserWebPage.Enabled = True
        Me.WebBrowserWebPage.Location = New System.Drawing.Point(0, 25)
        Me.WebBrowserWebPage.OcxState = CType(resources.GetObject("WebBrowserWebPage.OcxState"), System.Windows.Forms.AxHost.State)
        Me.WebBrowserWebPage.Size = New System.Drawing.Size(461, 236)
        Me.WebBrowserWebPage.TabIndex = 3
        '
        'ToolBar_WebPage
        '
        Me.ToolBar_WebPage.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.ToolBarButtonRefreshWebPage, Me.ToolBarButtonOpenWPinExternalBrowser})
        Me.ToolBar_WebPage.DropDownArrows = True
        Me.ToolBar_WebPage.ImageList = Me.ImageList1
        Me.ToolBar_WebPage.Name = "ToolBar_WebPage"
        Me.ToolBar_WebPage.ShowToolTips = True
        Me.ToolBar_WebPage.Size = New System.Drawing.Size(461, 25)
        Me.ToolBar_WebPage.TabIndex = 2
        Me.ToolBar_WebPage.TextAlign = System.Windows.Forms.ToolBarTextAlign.Right
        '
        'ToolBarButtonRefreshWebPage
        '
        Me.ToolBarButtonRefreshWebPage.ImageIndex = 0
        Me.ToolBarButtonRefreshWebPage.Tag = "Refresh Web Page"
        Me.ToolBarButtonRefreshWebPage.Text = "Refresh"
        '
        'ToolBarButtonOpenWPinExternalBrowser
        '
        Me.ToolBarButtonOpenWPinExternalBrowser.ImageIndex = 1
        Me.ToolBarButtonOpenWPinExternalBrowser.Tag = "Open Web Page in External Browser"
        Me.ToolBarButtonOpenWPinExternalBrowser.Text = "View in external browser"
        '
        'TabPageAddAgency
        '
        Me.TabPageAddAgency.Controls.AddRange(New System.Windows.Forms.Control() {Me.DataGrid_EditAgency, Me.ToolBar_EditAgency})
        Me.TabPageAddAgency.Location = New System.Drawing.Point(4, 22)
        Me.TabPageAddAgency.Name = "TabPageAddAgency"
        Me.TabPageAddAgency.Size = New System.Drawing.Size(461, 261)
        Me.TabPageAddAgency.TabIndex = 3
        Me.TabPageAddAgency.Text = "Add/Edit Agency"
        Me.TabPageAddAgency.Visible = False
        '
        'DataGrid_EditAgency
        '
        Me.DataGrid_EditAgency.AllowNavigation = False
        Me.DataGrid_EditAgency.CaptionVisible = False
        Me.DataGrid_EditAgency.DataMember = ""
        Me.DataGrid_EditAgency.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGrid_EditAgency.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGrid_EditAgency.Location = New System.Drawing.Point(0, 25)
        Me.DataGrid_EditAgency.Name = "DataGrid_EditAgency"
        Me.DataGrid_EditAgency.ParentRowsVisible = False
        Me.DataGrid_EditAgency.Size = New System.Drawing.Size(461, 236)
        Me.DataGrid_EditAgency.TabIndex = 1
        '
        'ToolBar_EditAgency
        '
        Me.ToolBar_EditAgency.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.ToolBarButton17})
        Me.ToolBar_EditAgency.DropDownArrows = True
        Me.ToolBar_EditAgency.ImageList = Me.ImageList1
        Me.ToolBar_EditAgency.Name = "ToolBar_EditAgency"
        Me.ToolBar_EditAgency.ShowToolTips = True
        Me.ToolBar_EditAgency.Size = New System.Drawing.Size(461, 25)
        Me.ToolBar_EditAgency.TabIndex = 0
        Me.ToolBar_EditAgency.TextAlign = System.Windows.Forms.ToolBarTextAlign.Right
        '
        'ToolBarButton17
        '
        Me.ToolBarButton17.Enabled = False
        Me.ToolBarButton17.ImageIndex = 9
        Me.ToolBarButton17.Tag = "apply"
        Me.ToolBarButton17.Text = "Send changes"
        Me.ToolBarButton17.ToolTipText = "Send changes to remote database"
        '
        'TabPageAddAgent
        '
        Me.TabPageAddAgent.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label10})
        Me.TabPageAddAgent.Location = New System.Drawing.Point(4, 22)
        Me.TabPageAddAgent.Name = "TabPageAddAgent"
        Me.TabPageAddAgent.Size = New System.Drawing.Size(461, 261)
        Me.TabPageAddAgent.TabIndex = 4
        Me.TabPageAddAgent.Text = "Add/Edit Agent"
        Me.TabPageAddAgent.Visible = False
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(8, 8)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(104, 23)
        Me.Label10.TabIndex = 1
        Me.Label10.Text = "Under Construction"
        '
        'Splitter_Agents
        '
        Me.Splitter_Agents.Location = New System.Drawing.Point(200, 0)
        Me.Splitter_Agents.Name = "Splitter_Agents"
        Me.Splitter_Agents.Size = New System.Drawing.Size(3, 287)
        Me.Splitter_Agents.TabIndex = 4
        Me.Splitter_Agents.TabStop = False
        '
        'Panel_AgenciesLeft
        '
        Me.Panel_AgenciesLeft.Controls.AddRange(New System.Windows.Forms.Control() {Me.TreeView_Agencies, Me.Panel_AgenciesSort})
        Me.Panel_AgenciesLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel_AgenciesLeft.Name = "Panel_AgenciesLeft"
        Me.Panel_AgenciesLeft.Size = New System.Drawing.Size(200, 287)
        Me.Panel_AgenciesLeft.TabIndex = 3
        '
        'TreeView_Agencies
        '
        Me.TreeView_Agencies.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TreeView_Agencies.ImageIndex = -1
        Me.TreeView_Agencies.Name = "TreeView_Agencies"
        Me.TreeView_Agencies.SelectedImageIndex = -1
        Me.TreeView_Agencies.Size = New System.Drawing.Size(200, 263)
        Me.TreeView_Agencies.TabIndex = 6
        '
        'Panel_AgenciesSort
        '
        Me.Panel_AgenciesSort.Controls.AddRange(New System.Windows.Forms.Control() {Me.ComboBox_SortAgencies, Me.Label8})
        Me.Panel_AgenciesSort.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel_AgenciesSort.Location = New System.Drawing.Point(0, 263)
        Me.Panel_AgenciesSort.Name = "Panel_AgenciesSort"
        Me.Panel_AgenciesSort.Size = New System.Drawing.Size(200, 24)
        Me.Panel_AgenciesSort.TabIndex = 5
        '
        'ComboBox_SortAgencies
        '
        Me.ComboBox_SortAgencies.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ComboBox_SortAgencies.ItemHeight = 13
        Me.ComboBox_SortAgencies.Items.AddRange(New Object() {"Name", "Postal code", "City", "Type"})
        Me.ComboBox_SortAgencies.Location = New System.Drawing.Point(48, 0)
        Me.ComboBox_SortAgencies.Name = "ComboBox_SortAgencies"
        Me.ComboBox_SortAgencies.Size = New System.Drawing.Size(152, 21)
        Me.ComboBox_SortAgencies.TabIndex = 1
        Me.ComboBox_SortAgencies.Text = "Connecting..."
        '
        'Label8
        '
        Me.Label8.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(48, 24)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "Sort by:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'TabPageProfile
        '
        Me.TabPageProfile.Controls.AddRange(New System.Windows.Forms.Control() {Me.PanelProfile, Me.ToolBar_Profile})
        Me.TabPageProfile.Location = New System.Drawing.Point(4, 22)
        Me.TabPageProfile.Name = "TabPageProfile"
        Me.TabPageProfile.Size = New System.Drawing.Size(672, 287)
        Me.TabPageProfile.TabIndex = 1
        Me.TabPageProfile.Text = "Profile"
        '
        'PanelProfile
        '
        Me.PanelProfile.AutoScroll = True
        Me.PanelProfile.Controls.AddRange(New System.Windows.Forms.Control() {Me.DataGrid_Titles, Me.PanelProfileTop})
        Me.PanelProfile.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelProfile.Location = New System.Drawing.Point(0, 27)
        Me.PanelProfile.Name = "PanelProfile"
        Me.PanelProfile.Size = New System.Drawing.Size(672, 260)
        Me.PanelProfile.TabIndex = 3
        '
        'DataGrid_Titles
        '
        Me.DataGrid_Titles.CaptionBackColor = System.Drawing.SystemColors.Control
        Me.DataGrid_Titles.CaptionForeColor = System.Drawing.SystemColors.WindowText
        Me.DataGrid_Titles.CaptionText = "Desired Position Titles (0 is highest priority)"
        Me.DataGrid_Titles.DataMember = ""
        Me.DataGrid_Titles.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGrid_Titles.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGrid_Titles.Location = New System.Drawing.Point(0, 184)
        Me.DataGrid_Titles.Name = "DataGrid_Titles"
        Me.DataGrid_Titles.Size = New System.Drawing.Size(672, 76)
        Me.DataGrid_Titles.TabIndex = 36
        '
        'PanelProfileTop
        '
        Me.PanelProfileTop.Controls.AddRange(New System.Windows.Forms.Control() {Me.PanelProfileTopRight, Me.Splitter3, Me.PanelProfileTopLeft})
        Me.PanelProfileTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelProfileTop.Name = "PanelProfileTop"
        Me.PanelProfileTop.Size = New System.Drawing.Size(672, 184)
        Me.PanelProfileTop.TabIndex = 2
        '
        'PanelProfileTopRight
        '
        Me.PanelProfileTopRight.Controls.AddRange(New System.Windows.Forms.Control() {Me.TextBox_ProfilePostalCode, Me.Label5, Me.ComboBox_ProfileProvince, Me.Label4, Me.TextBox_ProfileCity, Me.Label3, Me.TextBox_ProfileAddress, Me.Label2})
        Me.PanelProfileTopRight.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelProfileTopRight.Location = New System.Drawing.Point(344, 0)
        Me.PanelProfileTopRight.Name = "PanelProfileTopRight"
        Me.PanelProfileTopRight.Size = New System.Drawing.Size(328, 184)
        Me.PanelProfileTopRight.TabIndex = 2
        '
        'TextBox_ProfilePostalCode
        '
        Me.TextBox_ProfilePostalCode.Dock = System.Windows.Forms.DockStyle.Top
        Me.TextBox_ProfilePostalCode.Location = New System.Drawing.Point(0, 157)
        Me.TextBox_ProfilePostalCode.Name = "TextBox_ProfilePostalCode"
        Me.TextBox_ProfilePostalCode.Size = New System.Drawing.Size(328, 20)
        Me.TextBox_ProfilePostalCode.TabIndex = 10
        Me.TextBox_ProfilePostalCode.Tag = "Postal Code"
        Me.TextBox_ProfilePostalCode.Text = ""
        '
        'Label5
        '
        Me.Label5.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label5.ForeColor = System.Drawing.Color.Maroon
        Me.Label5.Location = New System.Drawing.Point(0, 133)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(328, 24)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "Zip / Postal Code:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'ComboBox_ProfileProvince
        '
        Me.ComboBox_ProfileProvince.Dock = System.Windows.Forms.DockStyle.Top
        Me.ComboBox_ProfileProvince.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_ProfileProvince.DropDownWidth = 300
        Me.ComboBox_ProfileProvince.Location = New System.Drawing.Point(0, 112)
        Me.ComboBox_ProfileProvince.MaxDropDownItems = 10
        Me.ComboBox_ProfileProvince.Name = "ComboBox_ProfileProvince"
        Me.ComboBox_ProfileProvince.Size = New System.Drawing.Size(328, 21)
        Me.ComboBox_ProfileProvince.TabIndex = 8
        Me.ComboBox_ProfileProvince.Tag = "Province"
        '
        'Label4
        '
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label4.ForeColor = System.Drawing.Color.Maroon
        Me.Label4.Location = New System.Drawing.Point(0, 88)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(328, 24)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "State / Province:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'TextBox_ProfileCity
        '
        Me.TextBox_ProfileCity.Dock = System.Windows.Forms.DockStyle.Top
        Me.TextBox_ProfileCity.Location = New System.Drawing.Point(0, 68)
        Me.TextBox_ProfileCity.Name = "TextBox_ProfileCity"
        Me.TextBox_ProfileCity.Size = New System.Drawing.Size(328, 20)
        Me.TextBox_ProfileCity.TabIndex = 6
        Me.TextBox_ProfileCity.Tag = "City"
        Me.TextBox_ProfileCity.Text = ""
        '
        'Label3
        '
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label3.ForeColor = System.Drawing.Color.Maroon
        Me.Label3.Location = New System.Drawing.Point(0, 44)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(328, 24)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "City:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'TextBox_ProfileAddress
        '
        Me.TextBox_ProfileAddress.Dock = System.Windows.Forms.DockStyle.Top
        Me.TextBox_ProfileAddress.Location = New System.Drawing.Point(0, 24)
        Me.TextBox_ProfileAddress.Name = "TextBox_ProfileAddress"
        Me.TextBox_ProfileAddress.Size = New System.Drawing.Size(328, 20)
        Me.TextBox_ProfileAddress.TabIndex = 4
        Me.TextBox_ProfileAddress.Tag = "Address"
        Me.TextBox_ProfileAddress.Text = ""
        '
        'Label2
        '
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label2.ForeColor = System.Drawing.Color.Maroon
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(328, 24)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Address:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'Splitter3
        '
        Me.Splitter3.Location = New System.Drawing.Point(328, 0)
        Me.Splitter3.Name = "Splitter3"
        Me.Splitter3.Size = New System.Drawing.Size(16, 184)
        Me.Splitter3.TabIndex = 1
        Me.Splitter3.TabStop = False
        '
        'PanelProfileTopLeft
        '
        Me.PanelProfileTopLeft.Controls.AddRange(New System.Windows.Forms.Control() {Me.TextBox_ProfileLastName, Me.Label7, Me.TextBox_ProfileName, Me.Label6, Me.PanelProfilePassword, Me.TextBox_ProfileLogin, Me.LabelProfile_Name})
        Me.PanelProfileTopLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.PanelProfileTopLeft.Name = "PanelProfileTopLeft"
        Me.PanelProfileTopLeft.Size = New System.Drawing.Size(328, 184)
        Me.PanelProfileTopLeft.TabIndex = 0
        '
        'TextBox_ProfileLastName
        '
        Me.TextBox_ProfileLastName.Dock = System.Windows.Forms.DockStyle.Top
        Me.TextBox_ProfileLastName.Location = New System.Drawing.Point(0, 156)
        Me.TextBox_ProfileLastName.Name = "TextBox_ProfileLastName"
        Me.TextBox_ProfileLastName.Size = New System.Drawing.Size(328, 20)
        Me.TextBox_ProfileLastName.TabIndex = 13
        Me.TextBox_ProfileLastName.Tag = "Last Name"
        Me.TextBox_ProfileLastName.Text = ""
        '
        'Label7
        '
        Me.Label7.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label7.ForeColor = System.Drawing.Color.Maroon
        Me.Label7.Location = New System.Drawing.Point(0, 132)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(328, 24)
        Me.Label7.TabIndex = 12
        Me.Label7.Text = "Last Name:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'TextBox_ProfileName
        '
        Me.TextBox_ProfileName.Dock = System.Windows.Forms.DockStyle.Top
        Me.TextBox_ProfileName.Location = New System.Drawing.Point(0, 112)
        Me.TextBox_ProfileName.Name = "TextBox_ProfileName"
        Me.TextBox_ProfileName.Size = New System.Drawing.Size(328, 20)
        Me.TextBox_ProfileName.TabIndex = 11
        Me.TextBox_ProfileName.Tag = "First Name"
        Me.TextBox_ProfileName.Text = ""
        '
        'Label6
        '
        Me.Label6.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label6.ForeColor = System.Drawing.Color.Maroon
        Me.Label6.Location = New System.Drawing.Point(0, 88)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(328, 24)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "First Name:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'PanelProfilePassword
        '
        Me.PanelProfilePassword.Controls.AddRange(New System.Windows.Forms.Control() {Me.TextBox_ProfilePassword, Me.CheckBox_ProfileSavePassword, Me.LabelProfile_LastName})
        Me.PanelProfilePassword.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelProfilePassword.Location = New System.Drawing.Point(0, 44)
        Me.PanelProfilePassword.Name = "PanelProfilePassword"
        Me.PanelProfilePassword.Size = New System.Drawing.Size(328, 44)
        Me.PanelProfilePassword.TabIndex = 2
        '
        'TextBox_ProfilePassword
        '
        Me.TextBox_ProfilePassword.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox_ProfilePassword.Location = New System.Drawing.Point(0, 24)
        Me.TextBox_ProfilePassword.Name = "TextBox_ProfilePassword"
        Me.TextBox_ProfilePassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TextBox_ProfilePassword.Size = New System.Drawing.Size(216, 20)
        Me.TextBox_ProfilePassword.TabIndex = 11
        Me.TextBox_ProfilePassword.Tag = "Password"
        Me.TextBox_ProfilePassword.Text = ""
        '
        'CheckBox_ProfileSavePassword
        '
        Me.CheckBox_ProfileSavePassword.Dock = System.Windows.Forms.DockStyle.Right
        Me.CheckBox_ProfileSavePassword.Location = New System.Drawing.Point(216, 24)
        Me.CheckBox_ProfileSavePassword.Name = "CheckBox_ProfileSavePassword"
        Me.CheckBox_ProfileSavePassword.Size = New System.Drawing.Size(112, 20)
        Me.CheckBox_ProfileSavePassword.TabIndex = 12
        Me.CheckBox_ProfileSavePassword.Text = "Save Password?"
        '
        'LabelProfile_LastName
        '
        Me.LabelProfile_LastName.Dock = System.Windows.Forms.DockStyle.Top
        Me.LabelProfile_LastName.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LabelProfile_LastName.Name = "LabelProfile_LastName"
        Me.LabelProfile_LastName.Size = New System.Drawing.Size(328, 24)
        Me.LabelProfile_LastName.TabIndex = 9
        Me.LabelProfile_LastName.Text = "Password:"
        Me.LabelProfile_LastName.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'TextBox_ProfileLogin
        '
        Me.TextBox_ProfileLogin.Dock = System.Windows.Forms.DockStyle.Top
        Me.TextBox_ProfileLogin.Location = New System.Drawing.Point(0, 24)
        Me.TextBox_ProfileLogin.Name = "TextBox_ProfileLogin"
        Me.TextBox_ProfileLogin.Size = New System.Drawing.Size(328, 20)
        Me.TextBox_ProfileLogin.TabIndex = 1
        Me.TextBox_ProfileLogin.Tag = "Email (been used as Login)"
        Me.TextBox_ProfileLogin.Text = ""
        '
        'LabelProfile_Name
        '
        Me.LabelProfile_Name.Dock = System.Windows.Forms.DockStyle.Top
        Me.LabelProfile_Name.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LabelProfile_Name.Name = "LabelProfile_Name"
        Me.LabelProfile_Name.Size = New System.Drawing.Size(328, 24)
        Me.LabelProfile_Name.TabIndex = 0
        Me.LabelProfile_Name.Text = "EMail address:"
        Me.LabelProfile_Name.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'ToolBar_Profile
        '
        Me.ToolBar_Profile.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.ToolBarButton6, Me.ToolBarButton20, Me.ToolBarButton8, Me.ToolBarButton9, Me.ToolBarButton7, Me.ToolBarButton10})
        Me.ToolBar_Profile.ButtonSize = New System.Drawing.Size(72, 24)
        Me.ToolBar_Profile.DropDownArrows = True
        Me.ToolBar_Profile.ImageList = Me.ImageList1
        Me.ToolBar_Profile.Name = "ToolBar_Profile"
        Me.ToolBar_Profile.ShowToolTips = True
        Me.ToolBar_Profile.Size = New System.Drawing.Size(672, 27)
        Me.ToolBar_Profile.TabIndex = 0
        Me.ToolBar_Profile.TextAlign = System.Windows.Forms.ToolBarTextAlign.Right
        '
        'ToolBarButton6
        '
        Me.ToolBarButton6.ImageIndex = 3
        Me.ToolBarButton6.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
        Me.ToolBarButton6.Tag = "LogIn"
        Me.ToolBarButton6.Text = "LogIn"
        Me.ToolBarButton6.ToolTipText = "Log In"
        '
        'ToolBarButton20
        '
        Me.ToolBarButton20.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'ToolBarButton8
        '
        Me.ToolBarButton8.ImageIndex = 2
        Me.ToolBarButton8.Tag = "Update"
        Me.ToolBarButton8.Text = "Update"
        Me.ToolBarButton8.ToolTipText = "Update personal information"
        '
        'ToolBarButton9
        '
        Me.ToolBarButton9.ImageIndex = 5
        Me.ToolBarButton9.Tag = "Register"
        Me.ToolBarButton9.Text = "Register"
        Me.ToolBarButton9.ToolTipText = "Register new user"
        '
        'ToolBarButton7
        '
        Me.ToolBarButton7.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'ToolBarButton10
        '
        Me.ToolBarButton10.ImageIndex = 8
        Me.ToolBarButton10.Tag = "remind"
        Me.ToolBarButton10.Text = "Remind"
        Me.ToolBarButton10.ToolTipText = "Remind my password"
        '
        'TabPageSendResume
        '
        Me.TabPageSendResume.Controls.AddRange(New System.Windows.Forms.Control() {Me.TabControl_SendMessage, Me.ToolBar_SendMessage})
        Me.TabPageSendResume.Location = New System.Drawing.Point(4, 22)
        Me.TabPageSendResume.Name = "TabPageSendResume"
        Me.TabPageSendResume.Size = New System.Drawing.Size(672, 287)
        Me.TabPageSendResume.TabIndex = 2
        Me.TabPageSendResume.Text = "Send Message (Resume)"
        '
        'TabControl_SendMessage
        '
        Me.TabControl_SendMessage.Controls.AddRange(New System.Windows.Forms.Control() {Me.TabPage_MessageContent, Me.TabPage2})
        Me.TabControl_SendMessage.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl_SendMessage.Location = New System.Drawing.Point(0, 25)
        Me.TabControl_SendMessage.Name = "TabControl_SendMessage"
        Me.TabControl_SendMessage.SelectedIndex = 0
        Me.TabControl_SendMessage.Size = New System.Drawing.Size(672, 262)
        Me.TabControl_SendMessage.TabIndex = 1
        '
        'TabPage_MessageContent
        '
        Me.TabPage_MessageContent.AutoScroll = True
        Me.TabPage_MessageContent.Controls.AddRange(New System.Windows.Forms.Control() {Me.ToolBar_AttachmentAdd, Me.ListView_Attachments, Me.Label13, Me.TextBox_MessageBody, Me.Label12, Me.TextBoxMessageSubject, Me.Label11})
        Me.TabPage_MessageContent.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_MessageContent.Name = "TabPage_MessageContent"
        Me.TabPage_MessageContent.Size = New System.Drawing.Size(664, 236)
        Me.TabPage_MessageContent.TabIndex = 0
        Me.TabPage_MessageContent.Text = "Message Content"
        '
        'ToolBar_AttachmentAdd
        '
        Me.ToolBar_AttachmentAdd.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.ToolBarButton1_add, Me.ToolBarButton1_remove})
        Me.ToolBar_AttachmentAdd.ButtonSize = New System.Drawing.Size(72, 10)
        Me.ToolBar_AttachmentAdd.DropDownArrows = True
        Me.ToolBar_AttachmentAdd.ImageList = Me.ImageList1
        Me.ToolBar_AttachmentAdd.Location = New System.Drawing.Point(0, 308)
        Me.ToolBar_AttachmentAdd.Name = "ToolBar_AttachmentAdd"
        Me.ToolBar_AttachmentAdd.ShowToolTips = True
        Me.ToolBar_AttachmentAdd.Size = New System.Drawing.Size(664, 13)
        Me.ToolBar_AttachmentAdd.TabIndex = 6
        Me.ToolBar_AttachmentAdd.TextAlign = System.Windows.Forms.ToolBarTextAlign.Right
        '
        'ToolBarButton1_add
        '
        Me.ToolBarButton1_add.ImageIndex = 6
        Me.ToolBarButton1_add.Tag = "add"
        Me.ToolBarButton1_add.Text = "Add"
        '
        'ToolBarButton1_remove
        '
        Me.ToolBarButton1_remove.ImageIndex = 7
        Me.ToolBarButton1_remove.Tag = "remove"
        Me.ToolBarButton1_remove.Text = "Remove"
        '
        'ListView_Attachments
        '
        Me.ListView_Attachments.Dock = System.Windows.Forms.DockStyle.Top
        Me.ListView_Attachments.Font = New System.Drawing.Font("Arial", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.ListView_Attachments.LargeImageList = Me.ImageList1
        Me.ListView_Attachments.Location = New System.Drawing.Point(0, 268)
        Me.ListView_Attachments.Name = "ListView_Attachments"
        Me.ListView_Attachments.Size = New System.Drawing.Size(664, 40)
        Me.ListView_Attachments.SmallImageList = Me.ImageList1
        Me.ListView_Attachments.TabIndex = 5
        Me.ListView_Attachments.View = System.Windows.Forms.View.SmallIcon
        '
        'Label13
        '
        Me.Label13.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label13.ImageAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.Label13.Location = New System.Drawing.Point(0, 244)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(664, 24)
        Me.Label13.TabIndex = 4
        Me.Label13.Text = "Attachments"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'TextBox_MessageBody
        '
        Me.TextBox_MessageBody.Dock = System.Windows.Forms.DockStyle.Top
        Me.TextBox_MessageBody.Location = New System.Drawing.Point(0, 68)
        Me.TextBox_MessageBody.Multiline = True
        Me.TextBox_MessageBody.Name = "TextBox_MessageBody"
        Me.TextBox_MessageBody.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TextBox_MessageBody.Size = New System.Drawing.Size(664, 176)
        Me.TextBox_MessageBody.TabIndex = 3
        Me.TextBox_MessageBody.Text = ""
        '
        'Label12
        '
        Me.Label12.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label12.ImageAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.Label12.Location = New System.Drawing.Point(0, 44)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(664, 24)
        Me.Label12.TabIndex = 2
        Me.Label12.Text = "Messge Body"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'TextBoxMessageSubject
        '
        Me.TextBoxMessageSubject.Dock = System.Windows.Forms.DockStyle.Top
        Me.TextBoxMessageSubject.Location = New System.Drawing.Point(0, 24)
        Me.TextBoxMessageSubject.Name = "TextBoxMessageSubject"
        Me.TextBoxMessageSubject.Size = New System.Drawing.Size(664, 20)
        Me.TextBoxMessageSubject.TabIndex = 1
        Me.TextBoxMessageSubject.Text = ""
        '
        'Label11
        '
        Me.Label11.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label11.ImageAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(664, 24)
        Me.Label11.TabIndex = 0
        Me.Label11.Text = "Subject"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'TabPage2
        '
        Me.TabPage2.Controls.AddRange(New System.Windows.Forms.Control() {Me.DataGrid_To, Me.ToolBar_SendToSelect})
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(664, 236)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Send to"
        '
        'DataGrid_To
        '
        Me.DataGrid_To.CaptionBackColor = System.Drawing.SystemColors.Control
        Me.DataGrid_To.CaptionForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.DataGrid_To.DataMember = ""
        Me.DataGrid_To.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGrid_To.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGrid_To.Location = New System.Drawing.Point(0, 25)
        Me.DataGrid_To.Name = "DataGrid_To"
        Me.DataGrid_To.RowHeadersVisible = False
        Me.DataGrid_To.Size = New System.Drawing.Size(664, 211)
        Me.DataGrid_To.TabIndex = 1
        '
        'ToolBar_SendToSelect
        '
        Me.ToolBar_SendToSelect.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.ToolBarButton_Select})
        Me.ToolBar_SendToSelect.Controls.AddRange(New System.Windows.Forms.Control() {Me.DateTimePicker1})
        Me.ToolBar_SendToSelect.DropDownArrows = True
        Me.ToolBar_SendToSelect.ImageList = Me.ImageList1
        Me.ToolBar_SendToSelect.Name = "ToolBar_SendToSelect"
        Me.ToolBar_SendToSelect.ShowToolTips = True
        Me.ToolBar_SendToSelect.Size = New System.Drawing.Size(664, 25)
        Me.ToolBar_SendToSelect.TabIndex = 0
        Me.ToolBar_SendToSelect.TextAlign = System.Windows.Forms.ToolBarTextAlign.Right
        '
        'ToolBarButton_Select
        '
        Me.ToolBarButton_Select.Style = System.Windows.Forms.ToolBarButtonStyle.DropDownButton
        Me.ToolBarButton_Select.Tag = "select"
        Me.ToolBarButton_Select.Text = "Select"
        Me.ToolBarButton_Select.ToolTipText = "Select agencies, which you want send message to"
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.Location = New System.Drawing.Point(80, 2)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.TabIndex = 0
        '
        'ToolBar_SendMessage
        '
        Me.ToolBar_SendMessage.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.ToolBarButton1_send, Me.ToolBarButton18, Me.ToolBarButton_Labels})
        Me.ToolBar_SendMessage.DropDownArrows = True
        Me.ToolBar_SendMessage.ImageList = Me.ImageList1
        Me.ToolBar_SendMessage.Name = "ToolBar_SendMessage"
        Me.ToolBar_SendMessage.ShowToolTips = True
        Me.ToolBar_SendMessage.Size = New System.Drawing.Size(672, 25)
        Me.ToolBar_SendMessage.TabIndex = 0
        Me.ToolBar_SendMessage.TextAlign = System.Windows.Forms.ToolBarTextAlign.Right
        '
        'ToolBarButton1_send
        '
        Me.ToolBarButton1_send.ImageIndex = 9
        Me.ToolBarButton1_send.Tag = "send"
        Me.ToolBarButton1_send.Text = "Send Now"
        Me.ToolBarButton1_send.ToolTipText = "Send the mesage to selected list"
        '
        'ToolBarButton18
        '
        Me.ToolBarButton18.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'ToolBarButton_Labels
        '
        Me.ToolBarButton_Labels.ImageIndex = 18
        Me.ToolBarButton_Labels.Tag = "mail labels"
        Me.ToolBarButton_Labels.Text = "Mail Labels"
        '
        'TabPageOnline
        '
        Me.TabPageOnline.Controls.AddRange(New System.Windows.Forms.Control() {Me.WebBrowserOnline, Me.ToolBar_Online})
        Me.TabPageOnline.Location = New System.Drawing.Point(4, 22)
        Me.TabPageOnline.Name = "TabPageOnline"
        Me.TabPageOnline.Size = New System.Drawing.Size(672, 287)
        Me.TabPageOnline.TabIndex = 4
        Me.TabPageOnline.Text = "Online"
        '
        'WebBrowserOnline
        '
        Me.WebBrowserOnline.ContainingControl = Me
        Me.WebBrowserOnline.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WebBrowserOnline.Enabled = True
        Me.WebBrowserOnline.Location = New System.Drawing.Point(0, 25)
        Me.WebBrowserOnline.OcxState = CType(resources.GetObject("WebBrowserOnline.OcxState"), System.Windows.Forms.AxHost.State)
        Me.WebBrowserOnline.Size = New System.Drawing.Size(672, 262)
        Me.WebBrowserOnline.TabIndex = 1
        '
        'ToolBar_Online
        '
        Me.ToolBar_Online.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.ToolBarButton11, Me.ToolBarButton12, Me.ToolBarButton13, Me.ToolBarButton14, Me.ToolBarButton16, Me.ToolBarButton19, Me.ToolBarButton15})
        Me.ToolBar_Online.DropDownArrows = True
        Me.ToolBar_Online.ImageList = Me.ImageList1
        Me.ToolBar_Online.Name = "ToolBar_Online"
        Me.ToolBar_Online.ShowToolTips = True
        Me.ToolBar_Online.Size = New System.Drawing.Size(672, 25)
        Me.ToolBar_Online.TabIndex = 0
        Me.ToolBar_Online.TextAlign = System.Windows.Forms.ToolBarTextAlign.Right
        '
        'ToolBarButton11
        '
        Me.ToolBarButton11.ImageIndex = 14
        Me.ToolBarButton11.Tag = "back"
        Me.ToolBarButton11.Text = "Back"
        Me.ToolBarButton11.ToolTipText = "Navigate back"
        '
        'ToolBarButton12
        '
        Me.ToolBarButton12.ImageIndex = 0
        Me.ToolBarButton12.Tag = "refresh"
        Me.ToolBarButton12.Text = "Refresh"
        Me.ToolBarButton12.ToolTipText = "Refresh"
        '
        'ToolBarButton13
        '
        Me.ToolBarButton13.ImageIndex = 15
        Me.ToolBarButton13.Tag = "forward"
        Me.ToolBarButton13.Text = "Forward"
        Me.ToolBarButton13.ToolTipText = "Navigate forward"
        '
        'ToolBarButton14
        '
        Me.ToolBarButton14.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'ToolBarButton16
        '
        Me.ToolBarButton16.ImageIndex = 16
        Me.ToolBarButton16.Tag = "home"
        Me.ToolBarButton16.Text = "Home"
        Me.ToolBarButton16.ToolTipText = "Load home page"
        '
        'ToolBarButton19
        '
        Me.ToolBarButton19.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'ToolBarButton15
        '
        Me.ToolBarButton15.ImageIndex = 1
        Me.ToolBarButton15.Tag = "external"
        Me.ToolBarButton15.Text = "View in external browser"
        Me.ToolBarButton15.ToolTipText = "View in external browser"
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem_File, Me.MenuItem1, Me.MenuItem4, Me.MenuItem7, Me.MenuItem8})
        '
        'MenuItem_File
        '
        Me.MenuItem_File.Index = 0
        Me.MenuItem_File.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem_Print, Me.MenuItem13, Me.MenuItem_Exit})
        Me.MenuItem_File.Text = "File"
        '
        'MenuItem_Print
        '
        Me.MenuItem_Print.Index = 0
        Me.MenuItem_Print.Shortcut = System.Windows.Forms.Shortcut.CtrlP
        Me.MenuItem_Print.Text = "Print"
        '
        'MenuItem13
        '
        Me.MenuItem13.Index = 1
        Me.MenuItem13.Text = "-"
        '
        'MenuItem_Exit
        '
        Me.MenuItem_Exit.Index = 2
        Me.MenuItem_Exit.Text = "Exit"
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 1
        Me.MenuItem1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem_login, Me.MenuItem_register, Me.MenuItem12, Me.MenuItemRefresh})
        Me.MenuItem1.Shortcut = System.Windows.Forms.Shortcut.F5
        Me.MenuItem1.Text = "Connection"
        '
        'MenuItem_login
        '
        Me.MenuItem_login.Checked = True
        Me.MenuItem_login.Index = 0
        Me.MenuItem_login.Text = "Login"
        '
        'MenuItem_register
        '
        Me.MenuItem_register.Index = 1
        Me.MenuItem_register.Text = "Register"
        '
        'MenuItem12
        '
        Me.MenuItem12.Index = 2
        Me.MenuItem12.Text = "-"
        '
        'MenuItemRefresh
        '
        Me.MenuItemRefresh.Index = 3
        Me.MenuItemRefresh.Shortcut = System.Windows.Forms.Shortcut.F5
        Me.MenuItemRefresh.Text = "Reload"
        '
        'MenuItem4
        '
        Me.MenuItem4.Index = 2
        Me.MenuItem4.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem_SendSelect, Me.MenuItem_SendCopyOfmessage, Me.MenuItem9, Me.MenuItem_SendMessage, Me.MenuItem_PrintLabels})
        Me.MenuItem4.Text = "Tools"
        '
        'MenuItem_SendSelect
        '
        Me.MenuItem_SendSelect.Index = 0
        Me.MenuItem_SendSelect.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem_SendSelectAgencies, Me.MenuItem3})
        Me.MenuItem_SendSelect.Text = "Select"
        '
        'MenuItem_SendSelectAgencies
        '
        Me.MenuItem_SendSelectAgencies.Index = 0
        Me.MenuItem_SendSelectAgencies.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem_UnsentAgencies, Me.MenuItem_top10Agencies, Me.MenuItem1_top50Agencies, Me.MenuItem_SelectAllAgencies, Me.MenuItem2, Me.MenuItem_noneAgencies})
        Me.MenuItem_SendSelectAgencies.Text = "Agencies"
        '
        'MenuItem_UnsentAgencies
        '
        Me.MenuItem_UnsentAgencies.Index = 0
        Me.MenuItem_UnsentAgencies.Text = "All unsent Agencies"
        '
        'MenuItem_top10Agencies
        '
        Me.MenuItem_top10Agencies.Index = 1
        Me.MenuItem_top10Agencies.Text = "Top 10 unsent Agencies"
        '
        'MenuItem1_top50Agencies
        '
        Me.MenuItem1_top50Agencies.Index = 2
        Me.MenuItem1_top50Agencies.Text = "Top 50 unsent Agencies"
        '
        'MenuItem_SelectAllAgencies
        '
        Me.MenuItem_SelectAllAgencies.Index = 3
        Me.MenuItem_SelectAllAgencies.Text = "All Agencies"
        '
        'MenuItem2
        '
        Me.MenuItem2.Index = 4
        Me.MenuItem2.Text = "-"
        '
        'MenuItem_noneAgencies
        '
        Me.MenuItem_noneAgencies.Index = 5
        Me.MenuItem_noneAgencies.Text = "None"
        '
        'MenuItem3
        '
        Me.MenuItem3.Enabled = False
        Me.MenuItem3.Index = 1
        Me.MenuItem3.Text = "Agents"
        '
        'MenuItem_SendCopyOfmessage
        '
        Me.MenuItem_SendCopyOfmessage.Checked = True
        Me.MenuItem_SendCopyOfmessage.Index = 1
        Me.MenuItem_SendCopyOfmessage.Text = "Send copy of message to myself"
        '
        'MenuItem9
        '
        Me.MenuItem9.Index = 2
        Me.MenuItem9.Text = "-"
        '
        'MenuItem_SendMessage
        '
        Me.MenuItem_SendMessage.Index = 3
        Me.MenuItem_SendMessage.Text = "Send Message"
        '
        'MenuItem_PrintLabels
        '
        Me.MenuItem_PrintLabels.Index = 4
        Me.MenuItem_PrintLabels.Text = "Print Mail Labels"
        '
        'MenuItem7
        '
        Me.MenuItem7.Index = 3
        Me.MenuItem7.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem_Online, Me.MenuItem11, Me.MenuItem_Settings})
        Me.MenuItem7.Text = "View"
        '
        'MenuItem_Online
        '
        Me.MenuItem_Online.Index = 0
        Me.MenuItem_Online.Text = "Online Portion"
        '
        'MenuItem11
        '
        Me.MenuItem11.Index = 1
        Me.MenuItem11.Text = "-"
        '
        'MenuItem_Settings
        '
        Me.MenuItem_Settings.Index = 2
        Me.MenuItem_Settings.Text = "Settings"
        '
        'MenuItem8
        '
        Me.MenuItem8.Index = 4
        Me.MenuItem8.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem_Help, Me.MenuItem5, Me.MenuItemUpdate, Me.MenuItem_About})
        Me.MenuItem8.Text = "Help"
        '
        'MenuItem_Help
        '
        Me.MenuItem_Help.Index = 0
        Me.MenuItem_Help.Shortcut = System.Windows.Forms.Shortcut.F1
        Me.MenuItem_Help.Text = "Help"
        '
        'MenuItem5
        '
        Me.MenuItem5.Index = 1
        Me.MenuItem5.Text = "-"
        '
        'MenuItemUpdate
        '
        Me.MenuItemUpdate.Index = 2
        Me.MenuItemUpdate.Text = "Update"
        '
        'MenuItem_About
        '
        Me.MenuItem_About.Index = 3
        Me.MenuItem_About.Text = "About..."
        '
        'Splitter2
        '
        Me.Splitter2.Location = New System.Drawing.Point(0, 32)
        Me.Splitter2.Name = "Splitter2"
        Me.Splitter2.Size = New System.Drawing.Size(3, 313)
        Me.Splitter2.TabIndex = 3
        Me.Splitter2.TabStop = False
        '
        'ToolBarButton2
        '
        Me.ToolBarButton2.ImageIndex = 3
        Me.ToolBarButton2.ToolTipText = "LogIn"
        '
        'ToolBarButton3
        '
        Me.ToolBarButton3.ImageIndex = 4
        Me.ToolBarButton3.ToolTipText = "LogOff"
        '
        'ToolBarButton4
        '
        Me.ToolBarButton4.ImageIndex = 2
        Me.ToolBarButton4.ToolTipText = "Update Personal Information"
        '
        'ToolBarButton5
        '
        Me.ToolBarButton5.ImageIndex = 5
        Me.ToolBarButton5.ToolTipText = "Register"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.Multiselect = True
        Me.OpenFileDialog1.Title = "Add Attachments"
        '
        'MainView
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(680, 425)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.Splitter2, Me.PanelMain, Me.PanelTop, Me.PanelStatus})
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Menu = Me.MainMenu1
        Me.Name = "MainView"
        Me.Text = "HeadHunter by zalmetro.com"
        Me.PanelStatus.ResumeLayout(False)
        Me.PanelStatusAndProgress.ResumeLayout(False)
        CType(Me.WebBrowserAds, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelTop.ResumeLayout(False)
        Me.PanelMain.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPageAgencies.ResumeLayout(False)
        Me.TabControl_Agency.ResumeLayout(False)
        Me.TabPageAgents.ResumeLayout(False)
        Me.PanelAgentList.ResumeLayout(False)
        Me.TabPageMap.ResumeLayout(False)
        CType(Me.WebBrowserMap, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageWebPage.ResumeLayout(False)
        CType(Me.WebBrowserWebPage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageAddAgency.ResumeLayout(False)
        CType(Me.DataGrid_EditAgency, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageAddAgent.ResumeLayout(False)
        Me.Panel_AgenciesLeft.ResumeLayout(False)
        Me.Panel_AgenciesSort.ResumeLayout(False)
        Me.TabPageProfile.ResumeLayout(False)
        Me.PanelProfile.ResumeLayout(False)
        CType(Me.DataGrid_Titles, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelProfileTop.ResumeLayout(False)
        Me.PanelProfileTopRight.ResumeLayout(False)
        Me.PanelProfileTopLeft.ResumeLayout(False)
        Me.PanelProfilePassword.ResumeLayout(False)
        Me.TabPageSendResume.ResumeLayout(False)
        Me.TabControl_SendMessage.ResumeLayout(False)
        Me.TabPage_MessageContent.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        CType(Me.DataGrid_To, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolBar_SendToSelect.ResumeLayout(False)
        Me.TabPageOnline.ResumeLayout(False)
        CType(Me.WebBrowserOnline, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
