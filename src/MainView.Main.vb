Imports Microsoft.Win32
Imports System.Security.Cryptography
Partial Public Class MainView
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Windows Forms and the ActiveX browser controls need a single-threaded apartment, so the
    ''' AxWebBrowser fields fail to work without STAThread.
    ''' </summary>
    <STAThread()> _
    Public Shared Sub Main()
        ' Under Mono the web requests post their continuations here, where the calls' WaitOne
        ' blocks them; without this context they run on the thread pool as on Windows.
        WindowsFormsSynchronizationContext.AutoInstall = False
        ' Run starts the message loop and blocks until this form closes, so closing the main view
        ' ends the application.
        System.Windows.Forms.Application.Run(New MainView)
    End Sub

    ''' <summary>
    ''' Unlike the other controls this field is Public, so code outside the assembly can reach it,
    ''' and renaming or removing it can break such callers.
    ''' </summary>
    Public WithEvents ImageList1 As System.Windows.Forms.ImageList
End Class
