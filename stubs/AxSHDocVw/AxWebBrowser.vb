''' <summary>
''' Stand-in for the interop wrapper of the COM web browser control, which can't be had here. It
''' renders nothing: it shows the address it was sent to, keeps the history for back and forward,
''' and raises ProgressChange as a page "loads".
''' </summary>
Public Class AxWebBrowser
    Inherits Label
    Implements System.ComponentModel.ISupportInitialize

    Public Event ProgressChange(ByVal sender As Object, ByVal e As DWebBrowserEvents2_ProgressChangeEvent)

    Public OcxState As AxHost.State
    Public ContainingControl As ContainerControl
    Private history As New ArrayList
    Private position As Integer = -1

    Public ReadOnly Property LocationURL() As String
        Get
            If position < 0 Then Return ""
            Return CStr(history(position))
        End Get
    End Property

    Public ReadOnly Property Document() As Object
        Get
            If position < 0 Then Return Nothing
            Return New HTMLDocument(LocationURL)
        End Get
    End Property

    Public Sub Navigate(ByVal URL As String)
        history.RemoveRange(position + 1, history.Count - position - 1)
        history.Add(URL)
        position = history.Count - 1
        Load()
    End Sub

    Public Sub GoBack()
        If position <= 0 Then Throw New InvalidOperationException("No page to go back to.")
        position -= 1
        Load()
    End Sub

    Public Sub GoForward()
        If position >= history.Count - 1 Then Throw New InvalidOperationException("No page to go forward to.")
        position += 1
        Load()
    End Sub

    Public Overrides Sub Refresh()
        Load()
        MyBase.Refresh()
    End Sub

    Private Sub Load()
        RaiseEvent ProgressChange(Me, New DWebBrowserEvents2_ProgressChangeEvent(100, 100))
        ' The address is shown as it was sent, "&" included.
        UseMnemonic = False
        Text = LocationURL
        RaiseEvent ProgressChange(Me, New DWebBrowserEvents2_ProgressChangeEvent(0, 100))
    End Sub

    Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
    End Sub

    Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
    End Sub
End Class

Public Class DWebBrowserEvents2_ProgressChangeEvent
    Public progress As Integer
    Public progressMax As Integer

    Public Sub New(ByVal progress As Integer, ByVal progressMax As Integer)
        Me.progress = progress
        Me.progressMax = progressMax
    End Sub
End Class

''' <summary>
''' The loaded page, as far as the program reads it: its location.
''' </summary>
Public Class HTMLDocument
    Public location As HTMLLocation

    Public Sub New(ByVal href As String)
        location = New HTMLLocation
        location.href = href
    End Sub
End Class

Public Class HTMLLocation
    Public href As String
End Class
