' Declares the fields and lifetime code of a Windows Forms main window: tab pages, toolbars,
' menus, grids, list views, four embedded browser controls, a progress timer and a few pieces of
' class-wide state. The constructor builds the controls through InitializeComponent first and only
' then sets two Boolean flags to True, so anything that runs during control setup still sees them
' as False. Dispose releases the component container before handing off to the base Form. The
' flags, the settings manager and the date field are left for other parts of the partial class to
' read and change.
Imports System
Imports System.Threading
Imports System.Data.OleDb
Imports System.Drawing
Imports System.Drawing.Printing
Partial Public Class MainView
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "
    ''' <summary>
    ''' Holds non-control components that need disposing with the form; it stays Nothing unless
    ''' something assigns it, which is why Dispose checks it first.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Order matters here: MyBase.New sets up the Form, then InitializeComponent creates the
    ''' WithEvents controls. Only after that are the flags set.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        boolTheFormNotActivated = True
        ' Boolean fields default to False, so without these two assignments both flags would start
        ' False; a Handles event that fires while InitializeComponent sets control properties
        ' still sees that default.
        boolNotInCheckingInternetConnection = True
    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' disposing is True for an explicit Dispose call and False when the finalizer runs;
        ' managed objects such as the container are touched only in the first case, since during
        ' finalization they may already be collected.
        If disposing Then
            ' Guards against a form whose container was never created, where calling Dispose would
            ' throw NullReferenceException.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' Called last and on both paths, so the base Form still releases its window handle and
        ' child controls after this class has cleaned up its own container.
        MyBase.Dispose(disposing)
    End Sub
    ''' <summary>
    ''' WithEvents lets methods in this class attach to a control's events with Handles clauses;
    ''' assigning a new object to one of these fields moves those handlers to the new object and
    ''' detaches them from the old one.
    ''' </summary>
    Friend WithEvents TabPageSendResume As System.Windows.Forms.TabPage
    Friend WithEvents TabPage_MessageContent As System.Windows.Forms.TabPage
    Friend WithEvents ToolBarButton10 As System.Windows.Forms.ToolBarButton
    ''' <summary>
    ''' A ToolBar reports clicks through its own ButtonClick event, with e.Button identifying which
    ''' ToolBarButton was pressed, so per-button logic must branch on that argument rather than on a
    ''' button event.
    ''' </summary>
    Friend WithEvents ToolBar_AttachmentAdd As System.Windows.Forms.ToolBar
    Friend WithEvents ToolBarButton1_add As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton1_remove As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton7 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ListView_Attachments As System.Windows.Forms.ListView
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents TextBox_MessageBody As System.Windows.Forms.TextBox
    Friend WithEvents ToolBarButton9 As System.Windows.Forms.ToolBarButton
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents TextBoxMessageSubject As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents ToolBarButton8 As System.Windows.Forms.ToolBarButton
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    ''' <summary>
    ''' DataGrid shows whatever is assigned to its DataSource, such as a DataTable or DataSet, and
    ''' edits made in the grid write back to that source.
    ''' </summary>
    Friend WithEvents DataGrid_To As System.Windows.Forms.DataGrid
    Friend WithEvents ToolBar_SendToSelect As System.Windows.Forms.ToolBar
    Friend WithEvents ToolBarButton6 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton_Select As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBar_SendMessage As System.Windows.Forms.ToolBar
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ToolBar_Profile As System.Windows.Forms.ToolBar
    Friend WithEvents ToolBarButton1_send As System.Windows.Forms.ToolBarButton
    Friend WithEvents TabPageOnline As System.Windows.Forms.TabPage
    ''' <summary>
    ''' AxWebBrowser is the ActiveX wrapper around Internet Explorer's WebBrowser control; it needs
    ''' the COM control registered and must be used from the STA UI thread. The same type is used
    ''' for WebBrowserAds, WebBrowserWebPage and WebBrowserMap.
    ''' </summary>
    Friend WithEvents WebBrowserOnline As AxSHDocVw.AxWebBrowser
    Friend WithEvents LabelProfile_Name As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ToolBar_Online As System.Windows.Forms.ToolBar
    Friend WithEvents ToolBarButton11 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton12 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton13 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton14 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton16 As System.Windows.Forms.ToolBarButton
    Friend WithEvents LabelProfile_LastName As System.Windows.Forms.Label
    Friend WithEvents ToolBarButton15 As System.Windows.Forms.ToolBarButton
    Friend WithEvents MenuItem_PrintLabels As System.Windows.Forms.MenuItem
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents MenuItem_File As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem_Print As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem13 As System.Windows.Forms.MenuItem
    Friend WithEvents PanelProfilePassword As System.Windows.Forms.Panel
    Friend WithEvents MenuItem_Exit As System.Windows.Forms.MenuItem
    Friend WithEvents ToolBarButton_Labels As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton18 As System.Windows.Forms.ToolBarButton
    Friend WithEvents TextBox_ProfileName As System.Windows.Forms.TextBox
    Friend WithEvents ToolBarButton19 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton20 As System.Windows.Forms.ToolBarButton
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TextBox_ProfileLastName As System.Windows.Forms.TextBox
    Friend WithEvents PanelProfileTopLeft As System.Windows.Forms.Panel
    Friend WithEvents Splitter3 As System.Windows.Forms.Splitter
    Friend WithEvents PanelStatus As System.Windows.Forms.Panel
    Friend WithEvents TextBox_ProfileAddress As System.Windows.Forms.TextBox
    Friend WithEvents Label_Status As System.Windows.Forms.Label
    ''' <summary>
    ''' A Forms Timer raises Tick on the UI thread through the message loop, so its handler can
    ''' update ProgressBar1 or Label_Status directly, but it stops ticking while the UI thread is
    ''' busy.
    ''' </summary>
    Friend WithEvents TimerProgressAnimation As System.Windows.Forms.Timer
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextBox_ProfileCity As System.Windows.Forms.TextBox
    Friend WithEvents ToolBar_Main As System.Windows.Forms.ToolBar
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents PanelTop As System.Windows.Forms.Panel
    Friend WithEvents ComboBox_ProfileProvince As System.Windows.Forms.ComboBox
    Friend WithEvents PanelMain As System.Windows.Forms.Panel
    ''' <summary>
    ''' A MainMenu takes effect only when assigned to the form's Menu property; each MenuItem
    ''' reports selection through its Click event.
    ''' </summary>
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents TextBox_ProfilePostalCode As System.Windows.Forms.TextBox
    Friend WithEvents MenuItemRefresh As System.Windows.Forms.MenuItem
    Friend WithEvents ToolBarButtonReload As System.Windows.Forms.ToolBarButton
    Friend WithEvents PanelStatusAndProgress As System.Windows.Forms.Panel
    Friend WithEvents PanelProfileTopRight As System.Windows.Forms.Panel
    Friend WithEvents WebBrowserAds As AxSHDocVw.AxWebBrowser
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents Splitter2 As System.Windows.Forms.Splitter
    Friend WithEvents PanelProfileTop As System.Windows.Forms.Panel
    Friend WithEvents DataGrid_Titles As System.Windows.Forms.DataGrid
    Friend WithEvents ToolBarButton1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents PanelProfile As System.Windows.Forms.Panel
    Friend WithEvents ToolBarButton2 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton3 As System.Windows.Forms.ToolBarButton
    Friend WithEvents TabPageProfile As System.Windows.Forms.TabPage
    Friend WithEvents ToolBarButton4 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton5 As System.Windows.Forms.ToolBarButton
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents MenuItem7 As System.Windows.Forms.MenuItem
    Friend WithEvents Panel_AgenciesSort As System.Windows.Forms.Panel
    Friend WithEvents MenuItem_login As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem_register As System.Windows.Forms.MenuItem
    Friend WithEvents Panel_AgenciesLeft As System.Windows.Forms.Panel
    ''' <summary>
    ''' ShowDialog returns DialogResult.OK only when the user confirms a choice, and FileName or
    ''' FileNames are meaningful only in that case.
    ''' </summary>
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem8 As System.Windows.Forms.MenuItem
    Friend WithEvents Splitter_Agents As System.Windows.Forms.Splitter
    Friend WithEvents MenuItem9 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem_SendMessage As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem12 As System.Windows.Forms.MenuItem
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents MenuItem_SendSelect As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem_SendSelectAgencies As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents TabPageAddAgent As System.Windows.Forms.TabPage
    Friend WithEvents MenuItem_UnsentAgencies As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem_top10Agencies As System.Windows.Forms.MenuItem
    Friend WithEvents ToolBarButton17 As System.Windows.Forms.ToolBarButton
    Friend WithEvents MenuItem1_top50Agencies As System.Windows.Forms.MenuItem
    Friend WithEvents ToolBar_EditAgency As System.Windows.Forms.ToolBar
    Friend WithEvents MenuItem_noneAgencies As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem_SendCopyOfmessage As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem_SelectAllAgencies As System.Windows.Forms.MenuItem
    Friend WithEvents DataGrid_EditAgency As System.Windows.Forms.DataGrid
    Friend WithEvents MenuItem_Online As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem_About As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem5 As System.Windows.Forms.MenuItem
    Friend WithEvents TabPageAddAgency As System.Windows.Forms.TabPage
    Friend WithEvents MenuItemUpdate As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem_Help As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem11 As System.Windows.Forms.MenuItem
    Friend WithEvents ToolBarButtonOpenWPinExternalBrowser As System.Windows.Forms.ToolBarButton
    Friend WithEvents MenuItem_Settings As System.Windows.Forms.MenuItem
    Friend WithEvents TabPageAgencies As System.Windows.Forms.TabPage
    ''' <summary>
    ''' A TabControl raises SelectedIndexChanged when the visible page changes, and each TabPage's
    ''' controls are laid out within that page.
    ''' </summary>
    Friend WithEvents TabControl_Agency As System.Windows.Forms.TabControl
    Friend WithEvents ToolBarButtonRefreshWebPage As System.Windows.Forms.ToolBarButton
    Friend WithEvents TabPageAgents As System.Windows.Forms.TabPage
    Friend WithEvents PanelAgentList As System.Windows.Forms.Panel
    Friend WithEvents ListView_Agents As System.Windows.Forms.ListView
    Friend WithEvents ToolBar_WebPage As System.Windows.Forms.ToolBar
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents WebBrowserWebPage As AxSHDocVw.AxWebBrowser
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents TabPageWebPage As System.Windows.Forms.TabPage
    Friend WithEvents ColumnHeader8 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader9 As System.Windows.Forms.ColumnHeader
    Friend WithEvents LabelAgencyName As System.Windows.Forms.Label
    Friend WithEvents ToolBarButtonViewInBrowser As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButtonRefresh As System.Windows.Forms.ToolBarButton
    Friend WithEvents TabPageMap As System.Windows.Forms.TabPage
    Friend WithEvents ToolBar_Map As System.Windows.Forms.ToolBar
    Friend WithEvents WebBrowserMap As AxSHDocVw.AxWebBrowser
    ''' <summary>
    ''' Separate from TabControl_Agency, so each control keeps its own selected page.
    ''' </summary>
    Friend WithEvents TabControl_SendMessage As System.Windows.Forms.TabControl
#End Region 'Windows Form Designer generated code

#Region " Module-level (Class Global) Variables/Constants Declarations "

    ''' <summary>
    ''' Public and set to True in the constructor, so code outside this class can read or reset it;
    ''' nothing shown here clears it.
    ''' </summary>
    Public boolTheFormNotActivated As Boolean
    ''' <summary>
    ''' Dim at class level makes this field Private to the class, unlike the Public flag above; it
    ''' also starts True from the constructor.
    ''' </summary>
    Dim boolNotInCheckingInternetConnection As Boolean

    ''' <summary>
    ''' Remains Nothing until assigned; the constructor does not create it, so code that reads
    ''' settings must run after something sets this field.
    ''' </summary>
    Public mySettings As HeadHunterClient.Settings.SettingsManager
    ''' <summary>
    ''' A Date field that has not been assigned holds Date.MinValue, midnight on 1 January of year
    ''' 1, so it compares earlier than any real date until it is set.
    ''' </summary>
    Public sentFlagsFromDate As Date
#End Region ' Module-level Variables/Constants Declarations 

End Class
