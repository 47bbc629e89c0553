Public Class Form_Settings
    Inherits System.Windows.Forms.Form
    Public settings As Settings.SettingsManager

    Public Sub New(ByRef theSettings As Settings.SettingsManager)
        MyBase.New()

        'Required by Win Form Designer
        InitializeComponent()

        'Add any initialization code after InitializeComponent() call
        settings = theSettings
        ' Panel fills the form; Height includes border and title bar, hence the extra 40. It is
        ' read before the panel is docked, which sizes it to the form.
        Me.Height = settings.Height + 40
        settings.Dock = DockStyle.Fill
        Me.Controls.Add(settings)
    End Sub 'New

    Private Sub Form_Settings_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        ' Owner must be set when showing this form, or closing throws.
        Me.Owner.RemoveOwnedForm(Me)
    End Sub

End Class
