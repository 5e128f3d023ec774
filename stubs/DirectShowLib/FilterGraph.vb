' Stand-in for Windows DirectShow and its DirectShowLib wrapper: the filter graph. It reads the RIFF
' headers of a WAVE or AVI file for the clip's length and frame size and keeps time with a clock.
' Nothing is played or drawn; the video window only keeps what it is given.

Public Class FilterGraph
    Implements IGraphBuilder, IMediaControl, IMediaEventEx, IVideoWindow, IBasicAudio, IBasicVideo, IMediaPosition, IMediaSeeking, IVideoFrameStep

    Private Const S_OK As Integer = 0
    Private Const E_INVALIDARG As Integer = &H80070057
    Private Const VFW_E_NO_INTERFACE As Integer = &H80040215
    Private Const VFW_E_UNSUPPORTED_STREAM As Integer = &H80040265

    Private hasVideo As Boolean = False
    Private videoWidth As Integer
    Private videoHeight As Integer
    Private length As Double

    '<summary>position in seconds from which the clock counts, at the current rate</summary>
    Private position As Double
    Private rate As Double = 1.0
    Private clock As New System.Diagnostics.Stopwatch

    Private volume As Integer = 0
    Private notifyWindow As IntPtr
    Private notifyMessage As Integer
    Private owner As IntPtr
    Private style As WindowStyle
    Private visible As OABool = OABool.True
    Private windowPosition As Integer() = {0, 0, 0, 0}
    Private messageDrain As IntPtr = IntPtr.Zero
    Private fullScreenMode As OABool = OABool.False

#Region " Graph and clock"

    '<summary>Reads the clip's RIFF headers: WAVE is audio only, AVI has video</summary>
    Public Function RenderFile(ByVal file As String, ByVal playList As String) As Integer Implements IGraphBuilder.RenderFile
        ' Only RIFF files of form WAVE or AVI are read here, so any other clip that DirectShow
        ' could render gives VFW_E_UNSUPPORTED_STREAM, and no filters are built.
        Dim bytesPerSecond As Integer = 0
        Dim dataSize As Long = -1
        Dim microSecPerFrame As Integer = 0
        Dim totalFrames As Integer = 0
        Dim aviHeaderRead As Boolean = False
        Dim form As String
        Try
            Using reader As New BinaryReader(System.IO.File.OpenRead(file))
                If ReadId(reader) <> "RIFF" Then
                    Return VFW_E_UNSUPPORTED_STREAM
                End If
                reader.ReadInt32()
                form = ReadId(reader)
                While reader.BaseStream.Position + 8 <= reader.BaseStream.Length
                    Dim id As String = ReadId(reader)
                    Dim size As Long = reader.ReadUInt32()
                    Dim start As Long = reader.BaseStream.Position
                    If id = "LIST" Then
                        ' The chunks of a list follow its four-letter type.
                        reader.ReadInt32()
                        Continue While
                    End If
                    Select Case form + id
                        Case "WAVEfmt "
                            reader.ReadBytes(8)
                            bytesPerSecond = reader.ReadInt32()
                        Case "WAVEdata"
                            dataSize = size
                        Case "AVI avih"
                            microSecPerFrame = reader.ReadInt32()
                            reader.ReadBytes(12)
                            totalFrames = reader.ReadInt32()
                            reader.ReadBytes(12)
                            videoWidth = reader.ReadInt32()
                            videoHeight = reader.ReadInt32()
                            aviHeaderRead = True
                    End Select
                    reader.BaseStream.Position = start + size + (size And 1)
                End While
            End Using
        Catch e As Exception
            Return e.HResult
        End Try

        If form = "WAVE" AndAlso bytesPerSecond > 0 AndAlso dataSize >= 0 Then
            length = dataSize / bytesPerSecond
        ElseIf form = "AVI " AndAlso aviHeaderRead Then
            hasVideo = True
            length = CDbl(totalFrames) * microSecPerFrame / 1000000.0
        Else
            Return VFW_E_UNSUPPORTED_STREAM
        End If
        Return S_OK
    End Function

    Private Shared Function ReadId(ByVal reader As BinaryReader) As String
        Return System.Text.Encoding.ASCII.GetString(reader.ReadBytes(4))
    End Function

    '<summary>Position reached at the current rate, at most the length</summary>
    Private Function Reached() As Double
        Return Math.Min(position + clock.Elapsed.TotalSeconds * rate, length)
    End Function

    '<summary>Counts on from the given position, running or held as before</summary>
    Private Sub CountFrom(ByVal time As Double)
        Dim running As Boolean = clock.IsRunning
        position = time
        clock.Reset()
        If running Then
            clock.Start()
        End If
    End Sub

    Public Function Run() As Integer Implements IMediaControl.Run
        ' Only a clock starts here; nothing is decoded or heard, and reaching the end raises no
        ' completion event as DirectShow's Run would.
        clock.Start()
        Return S_OK
    End Function

    Public Function Pause() As Integer Implements IMediaControl.Pause
        position = Reached()
        clock.Reset()
        Return S_OK
    End Function

    Public Function [Stop]() As Integer Implements IMediaControl.Stop
        Return Pause()
    End Function

    Public Function get_Duration(ByRef length As Double) As Integer Implements IMediaPosition.get_Duration
        length = Me.length
        Return S_OK
    End Function

    Public Function get_CurrentPosition(ByRef time As Double) As Integer Implements IMediaPosition.get_CurrentPosition
        time = Reached()
        Return S_OK
    End Function

    Public Function put_CurrentPosition(ByVal time As Double) As Integer Implements IMediaPosition.put_CurrentPosition
        CountFrom(time)
        Return S_OK
    End Function

    Public Function put_Rate(ByVal rate As Double) As Integer Implements IMediaPosition.put_Rate
        If rate <= 0.0 Then
            Return E_INVALIDARG
        End If
        CountFrom(Reached())
        Me.rate = rate
        Return S_OK
    End Function

    Public Function SetNotifyWindow(ByVal hwnd As IntPtr, ByVal msg As Integer, ByVal instanceData As IntPtr) As Integer Implements IMediaEventEx.SetNotifyWindow
        ' The window and message are only kept here and never posted to, whereas DirectShow posts
        ' that message to the window when graph events such as completion occur.
        notifyWindow = hwnd
        notifyMessage = msg
        Return S_OK
    End Function

    '<summary>Volume in hundredths of a decibel, from -10000 (silence) to 0 (full)</summary>
    Public Function put_Volume(ByVal volume As Integer) As Integer Implements IBasicAudio.put_Volume
        If volume < -10000 Or volume > 0 Then
            Return E_INVALIDARG
        End If
        ' The level is only stored; no sound changes.
        Me.volume = volume
        Return S_OK
    End Function

#End Region

#Region " Video window"

    Public Function GetVideoSize(ByRef width As Integer, ByRef height As Integer) As Integer Implements IBasicVideo.GetVideoSize
        If Not hasVideo Then Return VFW_E_NO_INTERFACE
        width = videoWidth
        height = videoHeight
        Return S_OK
    End Function

    Public Function get_Visible(ByRef visible As OABool) As Integer Implements IVideoWindow.get_Visible
        If Not hasVideo Then Return VFW_E_NO_INTERFACE
        visible = Me.visible
        Return S_OK
    End Function

    Public Function put_Visible(ByVal visible As OABool) As Integer Implements IVideoWindow.put_Visible
        If Not hasVideo Then Return VFW_E_NO_INTERFACE
        Me.visible = visible
        Return S_OK
    End Function

    Public Function put_Owner(ByVal owner As IntPtr) As Integer Implements IVideoWindow.put_Owner
        If Not hasVideo Then Return VFW_E_NO_INTERFACE
        Me.owner = owner
        Return S_OK
    End Function

    Public Function put_WindowStyle(ByVal style As WindowStyle) As Integer Implements IVideoWindow.put_WindowStyle
        If Not hasVideo Then Return VFW_E_NO_INTERFACE
        Me.style = style
        Return S_OK
    End Function

    Public Function SetWindowPosition(ByVal left As Integer, ByVal top As Integer, ByVal width As Integer, ByVal height As Integer) As Integer Implements IVideoWindow.SetWindowPosition
        If Not hasVideo Then Return VFW_E_NO_INTERFACE
        ' Owner, style, visibility, position, message drain and full-screen mode are only stored
        ' here, since no video window exists to move or show.
        windowPosition = New Integer() {left, top, width, height}
        Return S_OK
    End Function

    Public Function get_MessageDrain(ByRef drain As IntPtr) As Integer Implements IVideoWindow.get_MessageDrain
        If Not hasVideo Then Return VFW_E_NO_INTERFACE
        drain = messageDrain
        Return S_OK
    End Function

    Public Function put_MessageDrain(ByVal drain As IntPtr) As Integer Implements IVideoWindow.put_MessageDrain
        If Not hasVideo Then Return VFW_E_NO_INTERFACE
        messageDrain = drain
        Return S_OK
    End Function

    Public Function put_FullScreenMode(ByVal fullScreenMode As OABool) As Integer Implements IVideoWindow.put_FullScreenMode
        If Not hasVideo Then Return VFW_E_NO_INTERFACE
        Me.fullScreenMode = fullScreenMode
        Return S_OK
    End Function

#End Region

End Class
