Public Class SendingMessage

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub SendingMessage_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Centers on the owner, e.g. owner Top 100, height 600, form height 112 gives Top 344.
        Me.Top = Me.Owner.Top + ((Me.Owner.Height - Me.Height) / 2)
        Me.Left = Me.Owner.Left + ((Me.Owner.Width - Me.Width) / 2)
    End Sub
End Class
