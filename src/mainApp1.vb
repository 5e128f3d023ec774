Imports DirectShowLib
Imports System.Runtime.InteropServices
Public Class mainApp1

#Region " Member Variables"

    Private Const WMGraphNotify As Integer = 13
    ''' <summary>
    ''' IBasicAudio volume is in hundredths of a decibel: 0 is full volume and -10000 (-100 dB) is
    ''' silence, so custom values belong in that range.
    ''' </summary>
    Private Const VolumeFull As Integer = 0
    Private Const VolumeSilence As Integer = -10000

    '<summary>filter graph builder</summary>
    Private graphBuilder As IGraphBuilder = Nothing

    '<summary>Media control</summary>
    Private mediaControl As IMediaControl = Nothing

    '<summary>Event handler</summary>
    Private mediaEventEx As IMediaEventEx = Nothing

    '<summary>video window</summary>
    Private videoWindow As IVideoWindow = Nothing

    '<summary>Basic Audio Functionality</summary>
    Private basicAudio As IBasicAudio = Nothing

    '<summary>Basic Video Functionality</summary>
    Private basicVideo As IBasicVideo = Nothing

    '<summary>Media Seeking Handler</summary>
    Private mediaSeeking As IMediaSeeking = Nothing

    '<summary>Media positioning</summary>
    Private mediaPosition As IMediaPosition = Nothing

    '<summary>Video Step functionality</summary>
    Private frameStep As IVideoFrameStep = Nothing

    '<summary>currently open file name</summary>
    Private filename As String = String.Empty

    '<summary>is media item audio only</summary>
    Private isAudioOnly As Boolean = False

    '<summary>Full Screen mode</summary>
    Private isFullScreen As Boolean = False

    '<summary>Current Volume</summary>
    Private currentVolume As Integer = VolumeFull

    '<summary>current play state</summary>
    Private currentState As PlayState = PlayState.Stopped

    '<summary>Current Playback rate</summary>
    Private currentPlaybackRate As Double = 1.0

    '<summary>file types that this application can handle</summary>
    Enum MediaType
        Audio
        Video
    End Enum

    '<summary>Play state of the currently open file</summary>
    Enum PlayState
        Stopped
        Paused
        Running
        Init
    End Enum

    '<summary>handle to the video window</summary>
    Private UseHand As IntPtr

    Private UseCtrl As Control

    '<summary>message drain for fullscreen during transition</summary>
    Private FsDrain As IntPtr = IntPtr.Zero

    '<summary>Subscribe class to this delegate</summary>
    Private Event MedClose As MedCloseEventHandler
    Private Delegate Sub MedCloseEventHandler()

    '<summary>Graph Construction used AddtoROT function for the Graph Edit</summary>
    Private rot As DsROTEntry = Nothing

#End Region

    Public Sub New()
        InitializeComponent()
    End Sub

    ' <summary> Open the given file in the control </summary>
    ' <param name="fName"></param>
    ' <param name="VidHand"></param>
    ' <param name="VidCtrl"></param>
    Private Sub OpenFile(ByVal fName As String, ByVal VidHand As IntPtr, ByVal VidCtrl As Control)
        ' The name is cleared before CloseClip so its SetFormTitle call shows the default caption
        ' rather than the previous file.
        filename = ""
        CloseClip()

        Me.MaxToolStripMenuItem.Enabled = True
        Me.MinToolStripMenuItem.Enabled = True
        Me.CustomToolStripMenuItem.Enabled = True
        Me.NormalPlaybackRateToolStripMenuItem.Enabled = True
        Me.DecreasePlaybackRateToolStripMenuItem.Enabled = True
        Me.IncreasePlaybackRateToolStripMenuItem.Enabled = True
        Me.HalfSpeedToolStripMenuItem.Enabled = True
        Me.DoubleSpeedToolStripMenuItem.Enabled = True
        Me.DoubleSize200ToolStripMenuItem.Enabled = True
        Me.NormalSize100ToolStripMenuItem.Enabled = True
        Me.HalfSize50ToolStripMenuItem.Enabled = True
        Me.Size75ToolStripMenuItem.Enabled = True
        Me.FullScreenToolStripMenuItem.Enabled = True

        ' The handle is VidScreenBox's and the control is this form, so resizing the video resizes
        ' the form's client area, which also holds the menu strip above VidScreenBox.
        UseHand = VidHand
        UseCtrl = VidCtrl
        filename = fName
        currentState = PlayState.Stopped
        currentVolume = VolumeFull

        '-- Complete Graph Build
        PlayMedia(fName)

        ' The caption is built after PlayMedia so it reads the state and isAudioOnly as they stand
        ' once the graph is built.
        SetFormTitle() 'Set Form Title

        ' The timer starts last, and its tick does nothing unless the state is Running.
        Timer1.Enabled = True
    End Sub

    '<summary>Build the filter graph for the file and play it</summary>
    '<param name="fName">file to render</param>
    Private Sub PlayMedia(ByVal fName As String)
        Dim hr As Integer = 0
        Try
            Me.graphBuilder = New FilterGraph
            hr = Me.graphBuilder.RenderFile(fName, Nothing)
            DsError.ThrowExceptionForHR(hr)

            Me.mediaControl = CType(Me.graphBuilder, IMediaControl)
            Me.mediaEventEx = CType(Me.graphBuilder, IMediaEventEx)
            Me.mediaSeeking = CType(Me.graphBuilder, IMediaSeeking)
            Me.mediaPosition = CType(Me.graphBuilder, IMediaPosition)
            Me.videoWindow = CType(Me.graphBuilder, IVideoWindow)
            Me.basicVideo = CType(Me.graphBuilder, IBasicVideo)
            Me.basicAudio = CType(Me.graphBuilder, IBasicAudio)
            Me.frameStep = CType(Me.graphBuilder, IVideoFrameStep)

            CheckType()

            '--Put the video in VidScreenBox at its own size
            If Not Me.isAudioOnly Then
                hr = Me.videoWindow.put_Owner(UseHand)
                DsError.ThrowExceptionForHR(hr)

                hr = Me.videoWindow.put_WindowStyle(WindowStyle.Child Or WindowStyle.ClipSiblings Or WindowStyle.ClipChildren)
                DsError.ThrowExceptionForHR(hr)

                VideoWindowSize(1, 1)
            End If

            '--Graph events go to this form
            hr = Me.mediaEventEx.SetNotifyWindow(Me.Handle, WMGraphNotify, IntPtr.Zero)
            DsError.ThrowExceptionForHR(hr)

            rot = New DsROTEntry(Me.graphBuilder)

            '--Run the graph
            currentPlaybackRate = 1.0
            hr = Me.mediaControl.Run()
            DsError.ThrowExceptionForHR(hr)
            currentState = PlayState.Running

        Catch e As Exception
            MsgBox("Error " + e.Message, MsgBoxStyle.Critical, "Error")
            RaiseEvent MedClose()
        End Try
    End Sub

#Region " Helper functions..."
    '<summary>Set the form caption</summary>
    Private Sub SetFormTitle()
        Dim formCaption As String

        ' In VB a string compared with Nothing matches both Nothing and "", so a cleared filename
        ' also gives the default caption.
        If filename = Nothing Then
            Text = "Media Player"
        Else
            '--Add Type of File to the Form
            If isAudioOnly Then
                formCaption = "Audio"
            Else
                formCaption = "Video"
            End If

            '--Add State to Form Caption
            If currentState = PlayState.Paused Then
                formCaption += " - Paused - "
            End If
            If currentState = PlayState.Running Then
                formCaption += " - Playing - "
            End If
            If currentState = PlayState.Stopped Then
                formCaption += " - Stopped - "
            End If
            Text = formCaption + filename
        End If ''filename = nothing

    End Sub

    '<sumary>Set the audio only flag</sumary>
    Private Sub CheckType()
        Dim hr As Integer
        Dim nVisible As OABool

        Try
            ' Or evaluates both sides; either interface missing marks the clip as audio only.
            If Me.basicVideo Is Nothing Or Me.videoWindow Is Nothing Then
                Me.isAudioOnly = True
            Else
                Me.isAudioOnly = False
            End If

            ' A negative HRESULT from get_Visible also marks the clip as audio only.
            hr = Me.videoWindow.get_Visible(nVisible)
            If hr < 0 Then
                Me.isAudioOnly = True
            End If


        Catch e As Exception
            MsgBox("Errpr " + e.Message, MsgBoxStyle.Critical, "Error")
            RaiseEvent MedClose()
        End Try
    End Sub

#Region " VideoWindowsSize() "
    '<summary>Set the video window size base</summary>
    '<param name="nMulitplier">multiply frame by</param>
    '<param name="nDivider">divide frame from</param>
    Private Function VideoWindowSize(ByVal nMultiplier As Integer, ByVal nDivider As Integer) As Integer

        Dim hr As Integer = 0
        Dim Width As Integer
        Dim Height As Integer

        Try
            '--Get video windows width and Height
            hr = Me.basicVideo.GetVideoSize(Width, Height)

            '--Return 0, if video not available
            If hr = &H80040215 Then
                VideoWindowSize = 0
                '--Exit function
                Return VideoWindowSize
            End If

            '--Declare window width and height variables with the required frame size
            Width = (Width * nMultiplier) / nDivider
            Height = (Height * nMultiplier) / nDivider

            '--Set windows size
            Me.UseCtrl.ClientSize = New System.Drawing.Size(Width, Height + Me.MenuStrip1.Height)
            ' The form resize is processed before the video window is positioned, at 0,0 in its
            ' owner, to the same width and height.
            System.Windows.Forms.Application.DoEvents()

            hr = Me.videoWindow.SetWindowPosition(0, 0, Width, Height)

            ' Returns the HRESULT from SetWindowPosition, or 0 when no video size is available.
            VideoWindowSize = hr

        Catch e As Exception

            '--Display Message box having the error message
            MsgBox("Error " + e.Message, MsgBoxStyle.Critical, "Error")
            RaiseEvent MedClose()
        End Try

    End Function

#End Region

#Region " CloseClip()"

    '<summary> shut down eveything associated qith the current movie</summary>
    Private Sub CloseClip()

        Try
            'Set Form Title

            SetFormTitle()
            currentState = PlayState.Stopped
            Me.isFullScreen = False

            Me.MaxToolStripMenuItem.Enabled = False
            Me.MinToolStripMenuItem.Enabled = False
            Me.CustomToolStripMenuItem.Enabled = False
            Me.NormalPlaybackRateToolStripMenuItem.Enabled = False
            Me.DecreasePlaybackRateToolStripMenuItem.Enabled = False
            Me.IncreasePlaybackRateToolStripMenuItem.Enabled = False
            Me.HalfSpeedToolStripMenuItem.Enabled = False
            Me.DoubleSpeedToolStripMenuItem.Enabled = False
            Me.DoubleSize200ToolStripMenuItem.Enabled = False
            Me.NormalSize100ToolStripMenuItem.Enabled = False
            Me.HalfSize50ToolStripMenuItem.Enabled = False
            Me.Size75ToolStripMenuItem.Enabled = False
            Me.FullScreenToolStripMenuItem.Enabled = False

            filename = ""
            CloseInterfaces()
            ' isAudioOnly is set True only once CloseInterfaces has hidden the video window and
            ' cleared its owner.
            Me.isAudioOnly = True
            ' Init ends the close, and the timer treats it like Stopped and Paused.
            currentState = PlayState.Init
        Catch e As Exception
            MsgBox("Errpr " + e.Message, MsgBoxStyle.Critical, "Error")
            RaiseEvent MedClose()
        End Try
    End Sub


    '<summary>shut down evryhting</summary>
    Private Sub CloseInterfaces()
        Dim hr As Integer
        Try
            'If not audio only then make videowindow invisible
            If Not Me.isAudioOnly Then
                hr = Me.videoWindow.put_Visible(OABool.False)
                DsError.ThrowExceptionForHR(hr)

                'Reset the window owner
                hr = Me.videoWindow.put_Owner(IntPtr.Zero)
                DsError.ThrowExceptionForHR(hr)
            End If

            ' Clearing the notify window stops graph event messages from reaching the form before
            ' the graph is released.
            If Not Me.mediaEventEx Is Nothing Then
                hr = Me.mediaEventEx.SetNotifyWindow(IntPtr.Zero, 0, IntPtr.Zero)
                DsError.ThrowExceptionForHR(hr)
            End If

            'Did we add the filter graph to the ROT? If so remove it
            If Not Me.rot Is Nothing Then
                ' Disposing the entry removes the graph from the Running Object Table.
                Me.rot.Dispose()
                Me.rot = Nothing
            End If


            ' Only graphBuilder is released with ReleaseComObject; the other interfaces are only
            ' dropped here.
            Me.mediaEventEx = Nothing
            Me.mediaSeeking = Nothing
            Me.mediaPosition = Nothing
            Me.mediaControl = Nothing
            Me.basicAudio = Nothing
            Me.basicVideo = Nothing
            Me.videoWindow = Nothing
            Me.frameStep = Nothing

            '--release and set the graphbuilder to nothing 
            Marshal.ReleaseComObject(Me.graphBuilder)
            Me.graphBuilder = Nothing

            '--Colllect unused heap memory
            GC.Collect()

        Catch e As Exception
            'Do Nothing
        End Try
    End Sub

#End Region

    '<summary>entering or leaving full screen</summary>
    Private Sub FullScreenSwitch()
        Dim hr As Integer
        Try
            If isAudioOnly Then
                Return
            End If

            If Not (isFullScreen) Then

                'save value off message drain. to ensure that the hand
                'we get events on doesn't go here.
                'We do this because the EC_NOTIFY_WINDOW will cause a 
                'dialog if we leave the drain in place.

                hr = videoWindow.get_MessageDrain(FsDrain)
                DsError.ThrowExceptionForHR(hr)

                ' While full screen, the video window's messages go to VidScreenBox, and
                ' KeyPreview lets the form see Escape from there.
                hr = videoWindow.put_MessageDrain(UseHand)
                DsError.ThrowExceptionForHR(hr)

                hr = videoWindow.put_FullScreenMode(OABool.True)
                DsError.ThrowExceptionForHR(hr)

                isFullScreen = True
            Else

                ' Full screen is left before the saved drain is put back, the reverse of the
                ' entering order.
                hr = videoWindow.put_FullScreenMode(OABool.False)
                DsError.ThrowExceptionForHR(hr)

                'reset the drain
                hr = videoWindow.put_MessageDrain(FsDrain)
                DsError.ThrowExceptionForHR(hr)

                'we are now back to window mode, don't resize to client 
                isFullScreen = False
            End If

        Catch e As Exception

            MsgBox("Error " + e.Message, MsgBoxStyle.Critical, "Error")
            RaiseEvent MedClose()
        End Try
    End Sub

    '<summary>FUNCTION TO SET THE PLAY RATE</summary>
    Private Sub SetPlayRate(ByVal NewRate As Double)
        Try
            Dim hr As Integer = 0

            ' The rate is stored before put_Rate, so the stored value changes even when put_Rate
            ' fails.
            currentPlaybackRate = NewRate
            ' Any failure here is shown in a message box and raises MedClose, which disables the
            ' volume, rate, size and full-screen menu items.
            hr = mediaPosition.put_Rate(currentPlaybackRate)
            DsError.ThrowExceptionForHR(hr)

        Catch e As Exception
            MsgBox("Errpr " + e.Message, MsgBoxStyle.Critical, "Error")
            RaiseEvent MedClose()
        End Try
    End Sub

#End Region

#Region " Event Handlers and Functions"

#Region " Application Event Handlers (Form)"

    Private Sub mainApp1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        CloseClip()
    End Sub

#End Region

#Region " File"
    '<summary>Open a file and play</summary>
    Private Sub OpenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenToolStripMenuItem.Click
        With OpenFileDialog1
            .Filter = "Mp3 File(*.mp3)|*.mp3|Wav File(*.wav)|*.wav|Mpeg Video(*.mpg)|*.mpg|Windows Video(*.avi)|*.avi|Wmp Video(*.wmv)|*.wmv|All Files(*.*)|*.*"
            .Title = "Open Media File"
            .Multiselect = False
            .ShowDialog()
        End With
    End Sub

    '<summary>closing an existing clip</summary>
    Private Sub CloseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseToolStripMenuItem.Click
        CloseClip()
        filename = Nothing
    End Sub

    '<summary>close media and exit</summary>
    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        CloseClip()
        End
    End Sub

#End Region

#Region " Media Control"

    '<summary>Start playing the selected file</summary>
    Private Sub PlayToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PlayToolStripMenuItem.Click
        If mediaControl Is Nothing Then
            Return
        End If
        mediaControl.Run()
        currentState = PlayState.Running
        SetFormTitle()
    End Sub

    '<summary>pause, resume</summary>
    Private Sub PauseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PauseToolStripMenuItem.Click
        If mediaControl Is Nothing Then
            Return
        End If
        If currentState = PlayState.Paused Then
            mediaControl.Run()
            currentState = PlayState.Running
        Else
            mediaControl.Pause()
            currentState = PlayState.Paused
        End If
        SetFormTitle()
    End Sub

    '<summary>stop and reset to start</summary>
    Private Sub StopToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StopToolStripMenuItem.Click
        If mediaControl Is Nothing Then
            Return
        End If
        mediaControl.Stop()
        currentState = PlayState.Stopped
        SetFormTitle()

        '--Set positions with default 
        mediaPosition.put_CurrentPosition(0.0)
    End Sub

#End Region

#Region " View Size "
    '<summary>Make the video a quarter size</summary>
    Private Sub HalfSize50ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HalfSize50ToolStripMenuItem.Click
        ' CHANGE THE SIZE TO 50%
        VideoWindowSize(1, 2)
    End Sub

    '<summary>Make the video double size</summary>
    Private Sub DoubleSize200ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DoubleSize200ToolStripMenuItem.Click
        ' CHANGE THE SIZE TO 200%
        VideoWindowSize(2, 1)
    End Sub

    '<summary>reset to normal aspect</summary>
    Private Sub NormalSize100ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NormalSize100ToolStripMenuItem.Click
        ' CHANGE THE SIZE TO 100 %
        VideoWindowSize(1, 1)
    End Sub

    '<summary>Make the video three-quarter size</summary>
    Private Sub Size75ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Size75ToolStripMenuItem.Click
        ' CHANGE THE SIZE TO 75%
        VideoWindowSize(3, 4)
    End Sub

    '<summary>size</summary>
    Private Sub FullScreenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FullScreenToolStripMenuItem.Click
        FullScreenSwitch()
    End Sub

#End Region

#Region " OpenFileDialog1"
    '<summary>Acts on a file selection with uses of the OpenFileDialog1 Control</summary>
    Private Sub OpenFileDialog1_FileOk(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles OpenFileDialog1.FileOk
        ' Cancel is already False when FileOk is raised unless another handler has set it.
        If e.Cancel Then
            Return
        End If

        '--Open file 
        OpenFile(OpenFileDialog1.FileName, VidScreenBox.Handle, Me)
    End Sub
#End Region

#Region " Playback Rate"
    '<summary>normalize playback rate</summary>
    Private Sub NormalPlaybackRateToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NormalPlaybackRateToolStripMenuItem.Click
        SetPlayRate(1.0)
    End Sub

    '<summary>Make play rate double</summary>
    Private Sub DoubleSpeedToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DoubleSpeedToolStripMenuItem.Click
        SetPlayRate(2.0)
    End Sub

    '<summary>Make half rate</summary>
    Private Sub HalfSpeedToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HalfSpeedToolStripMenuItem.Click
        SetPlayRate(0.5)
    End Sub

    '<summary>incease playback rate by 10% until double speed</summary>
    Private Sub IncreasePlaybackRateToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IncreasePlaybackRateToolStripMenuItem.Click
        ' The check happens before adding, so repeated steps of 0.1 can leave the rate up to 0.1
        ' above 2.0.
        If currentPlaybackRate >= 2.0 Then
            Return
        End If
        currentPlaybackRate += 0.1
        SetPlayRate(currentPlaybackRate)
    End Sub

    '<summary>Decrease playback rate until time stands still</summary>
    Private Sub DecreasePlaybackRateToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DecreasePlaybackRateToolStripMenuItem.Click
        ' The check happens before subtracting, and 0.1 is not exact in binary, so the rate can
        ' end slightly below 0.0.
        If currentPlaybackRate <= 0.0 Then
            Return
        End If
        currentPlaybackRate -= 0.1
        SetPlayRate(currentPlaybackRate)
    End Sub

#End Region

#Region " Key Press and Volume and Timer "
    '<summary>While in Full Screen Mode </summary>
    Private Sub mainApp1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If Not Me.isFullScreen Then
            Return
        End If
        'Switch off in case of "esc" key pressed
        If e.KeyChar = ChrW(Keys.Escape) Then
            FullScreenSwitch()
        End If ''isFullScreenmode = false
    End Sub 'mainApp1_KeyPress

    '<summary>Set Max Volume</summary>
    Private Sub MaxToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MaxToolStripMenuItem.Click
        Dim hr As Integer = 0

        hr = Me.basicAudio.put_Volume(VolumeFull)
        DsError.ThrowExceptionForHR(hr)
        currentVolume = VolumeFull
    End Sub

    '<summary>Set minimum volume</summary>
    Private Sub MinToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MinToolStripMenuItem.Click
        Dim hr As Integer = 0
        hr = Me.basicAudio.put_Volume(VolumeSilence)
        DsError.ThrowExceptionForHR(hr)
        currentVolume = VolumeSilence
    End Sub

    '<summary>Volume Custom Window</summary>
    Private Sub CustomToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CustomToolStripMenuItem.Click
        Dim hr As Integer = 0
        Dim nVolume As Integer
        Dim strVolume As String
        strVolume = InputBox("Enter New Volume", "Volume", CStr(currentVolume))
        ' Cancel or an empty box returns "", which leaves the volume as it is.
        If Not IsNumeric(strVolume) Then
            Return
        End If
        Try
            nVolume = CInt(strVolume)
            hr = Me.basicAudio.put_Volume(nVolume)
            DsError.ThrowExceptionForHR(hr)
            currentVolume = nVolume
        Catch ex As Exception
            MsgBox("Error " + ex.Message, MsgBoxStyle.Critical, "Error")
        End Try
    End Sub

    ' <summary>Update the current Time</summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Dim hr As Integer = 0
        Dim runLength As Double
        Dim runTime As Double
        Dim strTemp As String


        ' With no file open the caption is reset on every tick.
        If (filename = Nothing) Then
            Text = ("Media Player")
            Return
        End If

        '--Check is file is in Stopped or paused status

        If (currentState = PlayState.Stopped) Or _
           (currentState = PlayState.Paused) Or _
           (currentState = PlayState.Init) Then
            '--Exit function
            Return
        End If


        '--Get media duration from the position
        hr = Me.mediaPosition.get_Duration(runLength)
        DsError.ThrowExceptionForHR(hr)

        hr = Me.mediaPosition.get_CurrentPosition(runTime)
        DsError.ThrowExceptionForHR(hr)

        '--Update Format of current play Time and Length
        Dim tVal As TimeSpan = New TimeSpan(0, 0, CInt(runTime))
        Dim tLen As TimeSpan = New TimeSpan(0, 0, CInt(runLength))
        strTemp = tVal.ToString + " - " + tLen.ToString

        'Update text of the medial position box
        Me.MediaPositionToolStripMenuItem.Text = strTemp
    End Sub
#End Region

#Region " Media Positions "

    '<summary>cleanup after closing</summary>
    Private Sub mainApp1_MedClose() Handles Me.MedClose
        ' This mirrors the menu disabling in CloseClip but leaves the graph and filename as they
        ' are.
        Me.MaxToolStripMenuItem.Enabled = False
        Me.MinToolStripMenuItem.Enabled = False
        Me.CustomToolStripMenuItem.Enabled = False
        Me.NormalPlaybackRateToolStripMenuItem.Enabled = False
        Me.DecreasePlaybackRateToolStripMenuItem.Enabled = False
        Me.IncreasePlaybackRateToolStripMenuItem.Enabled = False
        Me.HalfSpeedToolStripMenuItem.Enabled = False
        Me.DoubleSpeedToolStripMenuItem.Enabled = False
        Me.DoubleSize200ToolStripMenuItem.Enabled = False
        Me.NormalSize100ToolStripMenuItem.Enabled = False
        Me.HalfSize50ToolStripMenuItem.Enabled = False
        Me.Size75ToolStripMenuItem.Enabled = False
        Me.FullScreenToolStripMenuItem.Enabled = False
    End Sub
#End Region

#Region " Help"

    '<summary>simpel about box</summary>
    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        aBox1.Show()
    End Sub
#End Region

#End Region

End Class
