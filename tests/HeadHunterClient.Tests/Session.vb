''' <summary>
''' A user of the service stand-in, registered through the Profile tab on first use.
''' </summary>
Public Class Session
    Public Const Email As String = "janedoe@mail.example"
    Public Const Password As String = "secret1"
    Private Shared registered As Boolean

    ''' <summary>
    ''' Fills the profile as a new user types it; ProfileConform is answered with the password.
    ''' The titles are set here, with the grid unbound as the program loads them, unless the test
    ''' has typed them into the grid.
    ''' </summary>
    Public Shared Function Register(ByVal email As String, ByVal password As String, Optional ByVal titlesTyped As Boolean = False) As List(Of String)
        Dim window As MainView = ProgramWindow.Main
        Return ProgramWindow.Run(Sub()
                                     If UserLoggedIn Then UserLogOff()
                                     window.TextBox_ProfileLogin.Text = email
                                     window.TextBox_ProfilePassword.Text = password
                                     window.TextBox_ProfileName.Text = "Jane"
                                     window.TextBox_ProfileLastName.Text = "Doe"
                                     window.TextBox_ProfileAddress.Text = "12 Elm Street"
                                     window.TextBox_ProfileCity.Text = "Toronto"
                                     window.ComboBox_ProfileProvince.Text = "Ontario: Canada"
                                     window.TextBox_ProfilePostalCode.Text = "m4b1b3"
                                     If Not titlesTyped Then
                                         window.DataGrid_Titles.SetDataBinding(Nothing, "")
                                         UserData.Tables("Titles").Rows.Clear()
                                         UserData.Tables("Titles").Rows.Add(New String() {"Accountant", "1"})
                                         UserData.Tables("Titles").Rows.Add(New String() {"Bookkeeper", "2"})
                                         window.DataGrid_Titles.SetDataBinding(UserData, "Titles")
                                     End If
                                     ProgramWindow.Press(window.ToolBar_Profile, "Register")
                                 End Sub, AddressOf Confirm)
    End Function

    Public Shared Sub Confirm(ByVal dialog As Form)
        Dim confirmation As ProfileConform = CType(dialog, ProfileConform)
        confirmation.TextBox_ConfirmPassword.Text = confirmation.password
        confirmation.Button_Continue.PerformClick()
    End Sub

    Public Shared Function LogIn(ByVal email As String, ByVal password As String) As List(Of String)
        Dim window As MainView = ProgramWindow.Main
        Return ProgramWindow.Run(Sub()
                                     If UserLoggedIn Then UserLogOff()
                                     window.TextBox_ProfileLogin.Text = email
                                     window.TextBox_ProfilePassword.Text = password
                                     window.MenuItem_login.PerformClick()
                                 End Sub)
    End Function

    ''' <summary>
    ''' Logs the test user in, registering it first when no test has yet.
    ''' </summary>
    Public Shared Sub Start()
        If Not registered Then
            Register(Email, Password)
            registered = True
        End If
        LogIn(Email, Password)
        Assert.True(UserLoggedIn)
    End Sub
End Class
