Imports System.Reflection
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The program's main window, started once for all tests by MainView.Main on a thread of its own.
''' Tests run their steps on that thread through Run, which answers the dialogs that open
''' meanwhile: message boxes are read and confirmed, the Welcome dialog is entered, and any other
''' modal form goes to the test's own answer.
''' </summary>
Public Class ProgramWindow
    Public Shared ReadOnly StartupDialogs As New List(Of String)
    Private Shared ReadOnly answered As New HashSet(Of Form)
    Public Shared ReadOnly Main As MainView = Start()

    Private Shared Function Start() As MainView
        ' The program reads its files from its own folder, which under the test host is the host's:
        ' the shipped files are put there afresh, as on a first run.
        Dim output As String = AppDomain.CurrentDomain.BaseDirectory
        For Each name As String In New String() {"HHSettings.xml", "provinces.xml", "CompanyTypes.xml", "countries.xml"}
            IO.File.Copy(IO.Path.Combine(output, name), IO.Path.Combine(Application.StartupPath, name), True)
        Next
        IO.File.Delete(IO.Path.Combine(Application.StartupPath, "userInfo.xml"))
        Dim ui As New Thread(AddressOf MainView.Main)
        ui.SetApartmentState(ApartmentState.STA)
        ui.IsBackground = True
        ui.Start()
        Dim window As MainView = Nothing
        Dim deadline As Date = Now.AddSeconds(60)
        Do
            Thread.Sleep(100)
            For Each f As Form In OpenForms()
                If TypeOf f Is MainView AndAlso f.IsHandleCreated Then window = CType(f, MainView)
            Next
            Try
                window.Invoke(New Action(Sub() AnswerDialogs(StartupDialogs, Nothing)))
                If CBool(window.Invoke(New Func(Of Boolean)(Function() Not window.boolTheFormNotActivated))) Then Return window
            Catch ex As Exception When TypeOf ex Is InvalidOperationException OrElse TypeOf ex Is NullReferenceException
                ' The handle is not there yet, or is being made again.
            End Try
        Loop While Now < deadline
        Throw New TimeoutException("The main window did not start.")
    End Function

    Private Shared Function OpenForms() As Form()
        Return Application.OpenForms.Cast(Of Form)().ToArray()
    End Function

    ''' <summary>
    ''' Runs action on the window's thread and returns the texts of the message boxes it showed
    ''' (and the names of other dialogs answered). answer gets every other modal form.
    ''' </summary>
    Public Shared Function Run(ByVal action As Action, Optional ByVal answer As Action(Of Form) = Nothing) As List(Of String)
        Dim seen As New List(Of String)
        Dim done As IAsyncResult = Main.BeginInvoke(action)
        While Not done.IsCompleted
            Thread.Sleep(50)
            Main.Invoke(New Action(Sub() AnswerDialogs(seen, answer)))
        End While
        Main.EndInvoke(done)
        Return seen
    End Function

    ''' <summary>
    ''' Takes the steps with the network down: web requests go to a closed port of this machine.
    ''' </summary>
    Public Shared Sub Offline(ByVal steps As Action)
        Dim proxy As Net.IWebProxy = Net.WebRequest.DefaultWebProxy
        Net.WebRequest.DefaultWebProxy = New Net.WebProxy("http://127.0.0.1:9")
        Try
            steps()
        Finally
            Net.WebRequest.DefaultWebProxy = proxy
        End Try
    End Sub

    ''' <summary>
    ''' Presses the toolbar button with this tag, as a click on it does.
    ''' </summary>
    Public Shared Sub Press(ByVal bar As ToolBar, ByVal tag As String)
        For Each button As ToolBarButton In bar.Buttons
            If CStr(button.Tag) = tag Then
                Raise(bar, "OnButtonClick", New ToolBarButtonClickEventArgs(button))
                Return
            End If
        Next
        Throw New ArgumentException("No button " & tag)
    End Sub

    ''' <summary>
    ''' Raises a control's event through its protected On... method, as the control does.
    ''' </summary>
    Public Shared Sub Raise(ByVal target As Control, ByVal method As String, ByVal e As EventArgs)
        target.GetType().GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, {e.GetType()}, Nothing).Invoke(target, {e})
    End Sub

    ''' <summary>
    ''' What the program of that name prints for these arguments.
    ''' </summary>
    Public Shared Function Output(ByVal program As String, ByVal arguments As String) As String
        Dim run As New ProcessStartInfo(program, arguments)
        run.UseShellExecute = False
        run.RedirectStandardOutput = True
        Using tool As Process = Process.Start(run)
            Dim text As String = tool.StandardOutput.ReadToEnd()
            tool.WaitForExit()
            Return text
        End Using
    End Function

    ''' <summary>
    ''' The agency's node in the tree, or Nothing.
    ''' </summary>
    Public Shared Function AgencyNode(ByVal name As String) As TreeNode
        Return Main.TreeView_Agencies.Nodes.Cast(Of TreeNode).FirstOrDefault(Function(n) n.Text = name)
    End Function

    ''' <summary>
    ''' The open form of type T, waiting for it to show.
    ''' </summary>
    Public Shared Function Find(Of T As Form)() As T
        For i As Integer = 1 To 100
            Dim found As Form = Nothing
            Main.Invoke(New Action(Sub() found = OpenForms().FirstOrDefault(Function(f) TypeOf f Is T AndAlso f.Visible)))
            If Not found Is Nothing Then Return CType(found, T)
            Thread.Sleep(100)
        Next
        Throw New TimeoutException("No " & GetType(T).Name & " showed.")
    End Function

    Private Shared Sub AnswerDialogs(ByVal seen As List(Of String), ByVal answer As Action(Of Form))
        For Each f As Form In OpenForms()
            If Not f.Visible Then Continue For
            If f.GetType().Name = "MessageBoxForm" Then
                Dim flags As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance
                seen.Add(CStr(f.GetType().GetField("msgbox_text", flags).GetValue(f)))
                Dim buttons As MessageBoxButtons = CType(f.GetType().GetField("msgbox_buttons", flags).GetValue(f), MessageBoxButtons)
                f.DialogResult = If(buttons = MessageBoxButtons.YesNo, DialogResult.Yes, DialogResult.OK)
            ElseIf answered.Contains(f) Then
                Continue For
            ElseIf TypeOf f Is FormWelcome Then
                seen.Add(f.Name)
                answered.Add(f)
                f.BeginInvoke(New Action(AddressOf CType(f, FormWelcome).ButtonEnter.PerformClick))
            ElseIf f.Modal AndAlso Not answer Is Nothing Then
                ' Answered later on, so that a dialog the answer opens is answered in turn.
                seen.Add(f.Name)
                answered.Add(f)
                f.BeginInvoke(New Action(Sub() answer(f)))
            End If
        Next
    End Sub
End Class
