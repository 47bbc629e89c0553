' Shows a welcome panel taken from the settings manager and keeps the "Show `Welcome` dialog"
' setting in step with a checkbox. The settings object must come in through the second
' constructor, because Load uses it directly.
Partial Public Class FormWelcome

    Public mySettings As Settings.SettingsManager

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Public Sub New(ByVal aSettings As Settings.SettingsManager)
        Me.New()

        Me.mySettings = aSettings
    End Sub

    Private Sub FormWelcome_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Puts the panel at index 2 of theOrder.Panels into Panel1.
        mySettings.showPanel(mySettings.theOrder.Panels(2), Panel1)
        Me.Refresh()
    End Sub

    Private Sub ButtonEnter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonEnter.Click
        Me.Close()
    End Sub

    Private Sub CheckBox_ShowAtStartup_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_ShowAtStartup.CheckedChanged
        ' CheckedChanged can fire inside InitializeComponent, before the constructor has assigned
        ' mySettings, so a Nothing manager is skipped.
        If Not mySettings Is Nothing Then
            If CheckBox_ShowAtStartup.Checked Then
                ' The check ignores case. Checking writes "Yes" only when the value is not already
                ' some casing of YES, while unchecking always writes "No".
                If Not (UCase(mySettings("Show `Welcome` dialog")) = "YES") Then
                    mySettings.SetSetting("Show `Welcome` dialog", "Yes")
                End If
            Else
                mySettings.SetSetting("Show `Welcome` dialog", "No")
            End If
        End If
    End Sub
End Class
