' A confirmation dialog that shows the profile from UserData's "Info" table as property and value
' rows and asks the user to retype the password. Before showing it, the caller must set Owner and
' password, and for an update also isUpdate, oldEmail and oldPassword. Continue checks the
' password, calls UserRegister_Finish and returns OK; Back returns Cancel.
Imports HeadHunterClient.MainView
Imports HeadHunterClient.Module_Profile

Public Class ProfileConform

    ''' <summary>
    ''' The value the retyped password must match exactly.
    ''' </summary>
    Friend password As String

    ''' <summary>
    ''' When True, Continue passes oldEmail and oldPassword to UserRegister_Finish; otherwise it
    ''' passes empty strings.
    ''' </summary>
    Friend isUpdate As Boolean = False
    Friend oldEmail As String
    Friend oldPassword As String

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub ProfileConform_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Centred over the owner.
        Me.Top = Me.Owner.Top + Me.Owner.Height / 2 - Me.Height / 2
        Me.Left = Me.Owner.Left + Me.Owner.Width / 2 - Me.Width / 2

        Call AddCustomDataTableStyle()

        DataGrid_Profile.SetDataBinding(UserData, "Info")

        TextBox_ConfirmPassword.Focus()
        ' None leaves the dialog open until a button sets OK or Cancel.
        DialogResult = DialogResult.None

    End Sub

    Private Sub AddCustomDataTableStyle()
        Dim ts1 As New DataGridTableStyle
        ts1.MappingName = "Info"
        ts1.ColumnHeadersVisible = False
        ts1.RowHeadersVisible = False
        ts1.AllowSorting = False
        ts1.ReadOnly = True

        'Add defined or default column styles
        Dim cs1 As New DataGridTextBoxColumn
        cs1.MappingName = "Property"
        cs1.HeaderText = "Property"
        ' The two columns split the grid's width. For example, a 300-pixel grid gives 145 for
        ' Property and 150 for Value.
        cs1.Width = DataGrid_Profile.Width / 2 - 5
        cs1.NullText = ""
        ts1.GridColumnStyles.Add(cs1)
        Dim cs2 As New DataGridTextBoxColumn
        cs2.MappingName = "Value"
        cs2.HeaderText = "Value"
        cs2.Width = DataGrid_Profile.Width / 2
        cs2.NullText = ""
        ts1.GridColumnStyles.Add(cs2)

        DataGrid_Profile.TableStyles.Add(ts1)

    End Sub

    Private Sub Button_Back_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Back.Click

        Me.Owner.RemoveOwnedForm(Me)
        DialogResult = DialogResult.Cancel
        Me.Close()

    End Sub

    Private Sub Button_Continue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Continue.Click

        ' On a mismatch, DialogResult stays None and the dialog stays open for another try.
        If Not TextBox_ConfirmPassword.Text = Me.password Then
            MessageProcessor("ERROR: Password doesn't match.") : Exit Sub
        End If

        If isUpdate Then
            UserRegister_Finish(True, oldEmail, oldPassword)
        Else
            UserRegister_Finish(False, "", "")
        End If

        Me.Owner.RemoveOwnedForm(Me)
        DialogResult = DialogResult.OK

        Me.Close()

    End Sub

End Class
