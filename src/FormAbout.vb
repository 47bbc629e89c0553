''' <summary>
''' Shows the application's version and, on first activation, downloads a version text from a web
''' page into a link label. Its two links hand navigation to the owning main form's embedded browser
''' and then close the form. Load registers the form as owned by mainForm and Closing removes it, so
''' mainForm must be assigned before the form is shown.
''' </summary>
Public Class FormAbout

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Must be set by the caller before the form loads, because Load, both link handlers and
    ''' Closing all dereference it.
    ''' </summary>
    Friend mainForm As MainView

    Private Sub Button_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_OK.Click
        Me.Close()
    End Sub

    Private Sub FormAbout_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        mainForm.AddOwnedForm(Me)
        LabelVersion.Text = "version " + Application.ProductVersion

    End Sub


    Private Sub LinkLabelVersion_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabelVersion.LinkClicked
        ' Switches the main form to its fourth tab (index 3) before navigating its browser there.
        mainForm.TabControl1.SelectedIndex = 3
        mainForm.WebBrowserOnline.Navigate("http://www.hh-vendor.example/headhunter/install.asp")
        Me.Close()
    End Sub

    Private Sub LinkLabelEmail_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabelEmail.LinkClicked
        mainForm.WebBrowserOnline.Navigate("mailto:headhunter@hh-vendor.example")
        Me.Close()
    End Sub

    ''' <summary>
    ''' Starts True so the download below runs on the first activation only, not each time the form
    ''' regains focus.
    ''' </summary>
    Private boolTheFormNotActivated As Boolean = True
    Private Sub FormAbout_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        If boolTheFormNotActivated Then
            boolTheFormNotActivated = False
            ' Paints the form first, because the synchronous OpenRead below blocks the UI thread
            ' until the response arrives.
            Me.Refresh()
            Try
                Using aStream As System.IO.Stream = WebClientVersion.OpenRead("http://www.hh-vendor.example/headhunter/version.htm")
                    Dim aReader As New System.IO.StreamReader(aStream)
                    LinkLabelVersion.Text = aReader.ReadToEnd
                End Using
            Catch ex As Net.WebException
                ' Only web errors are caught; their message replaces the version text, while any
                ' other exception propagates.
                LinkLabelVersion.Text = "ERROR:" & ex.Message
            End Try
        End If

    End Sub

    Private Sub FormAbout_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        mainForm.RemoveOwnedForm(Me)
    End Sub
End Class
