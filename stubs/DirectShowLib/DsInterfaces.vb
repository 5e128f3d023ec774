' Stand-in for Windows DirectShow and its DirectShowLib wrapper: the interfaces, values and helpers
' that the player calls, under the wrapper's names. Every call answers an HRESULT.

Public Enum OABool
    [False] = 0
    [True] = -1
End Enum

<Flags()> _
Public Enum WindowStyle
    Child = &H40000000
    ClipSiblings = &H4000000
    ClipChildren = &H2000000
End Enum

Public Interface IGraphBuilder
    Function RenderFile(ByVal file As String, ByVal playList As String) As Integer
End Interface

Public Interface IMediaControl
    Function Run() As Integer
    Function Pause() As Integer
    Function [Stop]() As Integer
End Interface

Public Interface IMediaEventEx
    Function SetNotifyWindow(ByVal hwnd As IntPtr, ByVal msg As Integer, ByVal instanceData As IntPtr) As Integer
End Interface

Public Interface IVideoWindow
    Function get_Visible(ByRef visible As OABool) As Integer
    Function put_Visible(ByVal visible As OABool) As Integer
    Function put_Owner(ByVal owner As IntPtr) As Integer
    Function put_WindowStyle(ByVal style As WindowStyle) As Integer
    Function SetWindowPosition(ByVal left As Integer, ByVal top As Integer, ByVal width As Integer, ByVal height As Integer) As Integer
    Function get_MessageDrain(ByRef drain As IntPtr) As Integer
    Function put_MessageDrain(ByVal drain As IntPtr) As Integer
    Function put_FullScreenMode(ByVal fullScreenMode As OABool) As Integer
End Interface

Public Interface IBasicAudio
    Function put_Volume(ByVal volume As Integer) As Integer
End Interface

Public Interface IBasicVideo
    Function GetVideoSize(ByRef width As Integer, ByRef height As Integer) As Integer
End Interface

Public Interface IMediaPosition
    Function get_Duration(ByRef length As Double) As Integer
    Function get_CurrentPosition(ByRef time As Double) As Integer
    Function put_CurrentPosition(ByVal time As Double) As Integer
    Function put_Rate(ByVal rate As Double) As Integer
End Interface

Public Interface IMediaSeeking
End Interface

Public Interface IVideoFrameStep
End Interface

'<summary>Turns a failed HRESULT into an exception</summary>
Public NotInheritable Class DsError
    Public Shared Sub ThrowExceptionForHR(ByVal hr As Integer)
        If hr < 0 Then
            Throw New COMException("HRESULT 0x" + hr.ToString("X8"), hr)
        End If
    End Sub
End Class

'<summary>Entry of a graph in the Running Object Table; this machine has none, so it only holds the graph</summary>
Public Class DsROTEntry
    Implements IDisposable

    Private graph As IGraphBuilder

    Public Sub New(ByVal graph As IGraphBuilder)
        Me.graph = graph
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        graph = Nothing
    End Sub
End Class
