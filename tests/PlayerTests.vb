'<summary>The player's jobs, driven through mainApp1's menus as the program starts it</summary>
Public Class PlayerTests
    Implements IDisposable

    ''' <summary>
    ''' Every reflection lookup below uses these flags, so Field finds only non-public instance
    ''' fields, and only non-public instance methods and properties are found.
    ''' </summary>
    Private Const Flags As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance
    Private ReadOnly form As mainApp1
    ''' <summary>
    ''' A random folder under the temp path keeps each test instance's clips apart; Dispose deletes
    ''' it with everything written there.
    ''' </summary>
    Private ReadOnly folder As String = IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())
    '<summary>captions of the message and input boxes answered, and the text typed into them</summary>
    Private ReadOnly answered As New List(Of String)
    Private typed As String = ""
    ''' <summary>
    ''' A Windows Forms timer ticks on the UI thread, and MsgBox and InputBox keep pumping messages
    ''' while they wait, so Answer still runs and can close them every 50 ms.
    ''' </summary>
    Private ReadOnly answerer As New Timer With {.Interval = 50}

    Public Sub New()
        IO.Directory.CreateDirectory(folder)
        ' The start: My.MyApplication creates the main form.
        Dim app As New Global.WindowsApplication1.My.MyApplication()
        app.GetType().GetMethod("OnCreateMainForm", Flags).Invoke(app, Nothing)
        form = CType(app.GetType().GetProperty("MainForm", Flags).GetValue(app), mainApp1)
        form.Show()
        AddHandler answerer.Tick, AddressOf Answer
        answerer.Start()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The answerer goes first so it cannot press buttons while the form is closing.
        answerer.Dispose()
        ' A test may already have closed the form, as CloseAndClosingTheWindowReleaseTheGraph
        ' does.
        If Not form.IsDisposed Then form.Close()
        IO.Directory.Delete(folder, True)
    End Sub

    '<summary>Answers an open MsgBox or InputBox: types the text and presses OK</summary>
    Private Sub Answer(ByVal sender As Object, ByVal e As EventArgs)
        ' ToArray takes a copy because pressing OK closes the box and changes OpenForms during the
        ' loop; the main form is not modal, so only boxes are answered.
        For Each box As Form In Application.OpenForms.Cast(Of Form)().ToArray()
            If box.Modal Then
                answered.Add(box.Text)
                ' A MsgBox has no text box, so this loop only fills an InputBox.
                For Each field As TextBox In box.Controls.OfType(Of TextBox)()
                    field.Text = typed
                Next
                CType(box.AcceptButton, Button).PerformClick()
            End If
        Next
    End Sub

    '<summary>Chooses the file as File > Open's dialog does when OK is pressed</summary>
    Private Sub Open(ByVal path As String)
        form.OpenFileDialog1.FileName = path
        ' Raising FileOk directly runs whatever the form attached to that event, without a dialog
        ' appearing.
        GetType(FileDialog).GetMethod("OnFileOk", Flags).Invoke(form.OpenFileDialog1, {New System.ComponentModel.CancelEventArgs()})
    End Sub

    Private Sub Wait(ByVal seconds As Double)
        ' Wait pumps messages rather than only sleeping, so the form's own updates and the
        ' answerer keep running on this thread.
        Dim until As DateTime = DateTime.Now.AddSeconds(seconds)
        While DateTime.Now < until
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        End While
    End Sub

    Private Shared Function Field(ByVal owner As Object, ByVal name As String) As Object
        Return owner.GetType().GetField(name, Flags).GetValue(owner)
    End Function

    '<summary>What the form's filter graph holds</summary>
    Private Function Graph(ByVal name As String) As Object
        ' graphBuilder holds the FilterGraph, whose private fields such as rate, volume and
        ' messageDrain are read by name.
        Return Field(Field(form, "graphBuilder"), name)
    End Function

    Private Function Position() As String
        Return form.MediaPositionToolStripMenuItem.Text
    End Function

    Private Function GraphItems() As ToolStripMenuItem()
        ' These thirteen items act on an open clip and must all be enabled or disabled together.
        Return {form.MaxToolStripMenuItem, form.MinToolStripMenuItem, form.CustomToolStripMenuItem, form.NormalPlaybackRateToolStripMenuItem, form.DecreasePlaybackRateToolStripMenuItem, form.IncreasePlaybackRateToolStripMenuItem, form.HalfSpeedToolStripMenuItem, form.DoubleSpeedToolStripMenuItem, form.DoubleSize200ToolStripMenuItem, form.NormalSize100ToolStripMenuItem, form.HalfSize50ToolStripMenuItem, form.Size75ToolStripMenuItem, form.FullScreenToolStripMenuItem}
    End Function

    Private Sub AssertGraphItems(ByVal enabled As Boolean)
        Assert.All(GraphItems(), Sub(item) Assert.Equal(enabled, item.Enabled))
    End Sub

    '<summary>A WAVE file of 8000 one-byte samples a second</summary>
    Private Function Wav(ByVal seconds As Integer) As String
        Dim path As String = IO.Path.Combine(folder, "clip.wav")
        Using w As New IO.BinaryWriter(IO.File.Create(path))
            ' The RIFF size 36 + data counts "WAVE" (4), the fmt chunk header and body (8 + 16)
            ' and the data header (8); fmt holds PCM, one channel, 8000 samples and 8000 bytes a
            ' second, block align 1, 8 bits.
            w.Write("RIFF".ToCharArray()) : w.Write(36 + 8000 * seconds) : w.Write("WAVEfmt ".ToCharArray()) : w.Write(16)
            w.Write(CShort(1)) : w.Write(CShort(1)) : w.Write(8000) : w.Write(8000) : w.Write(CShort(1)) : w.Write(CShort(8))
            ' RenderFile skips the first 8 bytes of fmt and reads 8000 bytes a second, so Wav(3)
            ' gives a data size of 24000 and a length of 24000 / 8000 = 3 seconds.
            w.Write("data".ToCharArray()) : w.Write(8000 * seconds) : w.Write(New Byte(8000 * seconds - 1) {})
        End Using
        Return path
    End Function

    '<summary>An AVI file of 30 frames of 100 ms, 320 x 240</summary>
    Private Function Avi() As String
        Dim path As String = IO.Path.Combine(folder, "clip.avi")
        Using w As New IO.BinaryWriter(IO.File.Create(path))
            ' 92 counts "AVI " (4), the hdrl list (8 + 68) and the movi list (12); 68 counts
            ' "hdrl" (4) and the avih chunk (8 + 56), and 56 is the fourteen integers below.
            w.Write("RIFF".ToCharArray()) : w.Write(92) : w.Write("AVI LIST".ToCharArray()) : w.Write(68) : w.Write("hdrlavih".ToCharArray()) : w.Write(56)
            ' RenderFile reads 100000 microseconds a frame, skips three values, reads 30 frames,
            ' skips three, then 320 by 240, so the length is 30 * 100000 / 1000000 = 3 seconds.
            For Each value As Integer In {100000, 0, 0, 0, 30, 0, 1, 0, 320, 240, 0, 0, 0, 0}
                w.Write(value)
            Next
            ' The movi list holds only its type; RenderFile steps into it and then stops at the
            ' end of the file.
            w.Write("LIST".ToCharArray()) : w.Write(4) : w.Write("movi".ToCharArray())
        End Using
        Return path
    End Function

    <Fact>
    Public Sub StartShowsTheMenusWithTheGraphItemsDisabled()
        Assert.True(form.Visible)
        Assert.Equal({"File", "Control", "Rate", "Volume", "Help"}, form.MenuStrip1.Items.Cast(Of ToolStripItem)().Take(5).Select(Function(item) item.Text))
        AssertGraphItems(False)
    End Sub

    <Fact>
    Public Sub OpenPlaysVideoAtItsFrameSizeAndAudio()
        Dim video As String = Avi()
        Open(video)
        Assert.Equal("Video - Playing - " + video, form.Text)
        ' The video box takes the frame size read from avih.
        Assert.Equal(New Drawing.Size(320, 240), form.VidScreenBox.Size)
        AssertGraphItems(True)

        Dim audio As String = Wav(3)
        Open(audio)
        Assert.Equal("Audio - Playing - " + audio, form.Text)
        AssertGraphItems(True)
        ' No error box may have appeared for either clip.
        Assert.Empty(answered)
    End Sub

    <Fact>
    Public Sub OpenOfAFileThatIsNotAClipShowsAnErrorAndDisablesTheItems()
        Dim path As String = IO.Path.Combine(folder, "notes.txt")
        ' The first four bytes are "not ", not "RIFF", so RenderFile refuses the file.
        IO.File.WriteAllText(path, "not a clip")
        Open(path)
        Assert.Equal({"Error"}, answered)
        AssertGraphItems(False)
    End Sub

    <Fact>
    Public Sub TimerShowsPositionAndLength()
        Open(Wav(3))
        Wait(1.1)
        ' A little over a second after opening, shown against the 3-second length of Wav(3).
        Assert.Equal("00:00:01 - 00:00:03", Position())
    End Sub

    <Fact>
    Public Sub PauseHoldsStopRewindsPlayGoesOn()
        Dim clip As String = Wav(3)
        Open(clip)
        Wait(1.1)
        ' Pause folds the elapsed time into the graph's position and resets the clock, so the 0.6
        ' s waited below adds nothing.
        form.PauseToolStripMenuItem.PerformClick()
        Wait(0.6)
        Assert.Equal("00:00:01 - 00:00:03", Position())
        form.StopToolStripMenuItem.PerformClick()
        Assert.Equal("Audio - Stopped - " + clip, form.Text)
        form.PlayToolStripMenuItem.PerformClick()
        Wait(1.1)
        ' FilterGraph's Stop only pauses, so reading 00:00:01 again, not 00:00:02, needs the form
        ' itself to move the position back to zero.
        Assert.Equal("00:00:01 - 00:00:03", Position())
    End Sub

    <Fact>
    Public Sub CloseAndClosingTheWindowReleaseTheGraph()
        Open(Avi())
        ' Kept before Close so its fields can still be read once the form has let go of the graph.
        Dim video As Object = Field(form, "graphBuilder")
        form.CloseToolStripMenuItem.PerformClick()
        Wait(0.3)
        Assert.Equal("Media Player", form.Text)
        AssertGraphItems(False)
        Assert.Null(Field(form, "mediaControl"))
        ' Closing must hide the video window and take it from its owner.
        Assert.Equal(OABool.False, CType(Field(video, "visible"), OABool))
        Assert.Equal(IntPtr.Zero, CType(Field(video, "owner"), IntPtr))
        ' Play, Pause and Stop with no clip do nothing.
        For Each item As ToolStripMenuItem In {form.PlayToolStripMenuItem, form.PauseToolStripMenuItem, form.StopToolStripMenuItem}
            item.PerformClick()
        Next
        Assert.Equal("Media Player", form.Text)

        Open(Wav(3))
        ' Closing the window releases the graph just as File > Close does.
        form.Close()
        Assert.Null(Field(form, "mediaControl"))
    End Sub

    <Fact>
    Public Sub SizesScaleTheClientAreaFromTheFrameSize()
        Open(Avi())
        form.HalfSize50ToolStripMenuItem.PerformClick()
        ' Each size scales 320 x 240: 50% gives 160 x 120, 75% gives 240 x 180 and 200% gives 640
        ' x 480.
        Assert.Equal(New Drawing.Size(160, 120), form.VidScreenBox.Size)
        form.Size75ToolStripMenuItem.PerformClick()
        Assert.Equal(New Drawing.Size(240, 180), form.VidScreenBox.Size)
        form.DoubleSize200ToolStripMenuItem.PerformClick()
        Assert.Equal(New Drawing.Size(640, 480), form.VidScreenBox.Size)
        form.NormalSize100ToolStripMenuItem.PerformClick()
        Assert.Equal(New Drawing.Size(320, 240), form.VidScreenBox.Size)
    End Sub

    <Fact>
    Public Sub FullScreenDrainsToTheVideoBoxAndEscapeLeavesIt()
        Open(Avi())
        form.FullScreenToolStripMenuItem.PerformClick()
        Assert.Equal(OABool.True, CType(Graph("fullScreenMode"), OABool))
        ' The drain sends input from the full-screen video to the video box's window.
        Assert.Equal(form.VidScreenBox.Handle, CType(Graph("messageDrain"), IntPtr))

        ' Keys.Escape is 27, the Escape character, given to the form's key-press handling through
        ' Control.OnKeyPress.
        GetType(Control).GetMethod("OnKeyPress", Flags).Invoke(form, {New KeyPressEventArgs(ChrW(Keys.Escape))})
        Assert.Equal(OABool.False, CType(Graph("fullScreenMode"), OABool))
        Assert.Equal(IntPtr.Zero, CType(Graph("messageDrain"), IntPtr))
    End Sub

    <Fact>
    Public Sub RateItemsSetThePlaybackRate()
        Open(Wav(3))
        form.DoubleSpeedToolStripMenuItem.PerformClick()
        Assert.Equal(2.0, Graph("rate"))
        form.HalfSpeedToolStripMenuItem.PerformClick()
        Assert.Equal(0.5, Graph("rate"))
        form.NormalPlaybackRateToolStripMenuItem.PerformClick()
        Assert.Equal(1.0, Graph("rate"))
        form.IncreasePlaybackRateToolStripMenuItem.PerformClick()
        ' Rates are doubles, so steps of the rate are compared to 9 decimal places.
        Assert.Equal(1.1, CDbl(Graph("rate")), 9)
        form.DecreasePlaybackRateToolStripMenuItem.PerformClick()
        Assert.Equal(1.0, CDbl(Graph("rate")), 9)
        Assert.Empty(answered)
    End Sub

    <Fact>
    Public Sub DecreasingTheRateBelowZeroIsRefused()
        Open(Wav(3))
        ' Once a refused rate disables the items, the Enabled check skips the remaining clicks, so
        ' only one Error box appears.
        For i As Integer = 1 To 20
            If form.DecreasePlaybackRateToolStripMenuItem.Enabled Then form.DecreasePlaybackRateToolStripMenuItem.PerformClick()
        Next
        Assert.Equal({"Error"}, answered)
        ' The graph keeps the last rate it accepted, which the test expects within 0.01 of zero.
        Assert.InRange(CDbl(Graph("rate")), 0.0, 0.01)
        AssertGraphItems(False)
    End Sub

    <Fact>
    Public Sub VolumeItemsSetTheVolume()
        Open(Wav(3))
        form.MinToolStripMenuItem.PerformClick()
        ' Min and Max set the two ends of the range put_Volume accepts.
        Assert.Equal(-10000, Graph("volume"))
        form.MaxToolStripMenuItem.PerformClick()
        Assert.Equal(0, Graph("volume"))
        ' Set before the click, since Answer types it into the InputBox at its next tick.
        typed = "-2500"
        form.CustomToolStripMenuItem.PerformClick()
        Assert.Equal({"Volume"}, answered)
        Assert.Equal(-2500, Graph("volume"))
        ' An empty box, as Cancel gives, leaves the volume as it is.
        typed = ""
        form.CustomToolStripMenuItem.PerformClick()
        Assert.Equal({"Volume", "Volume"}, answered)
        Assert.Equal(-2500, Graph("volume"))
    End Sub

    <Fact>
    Public Sub AboutOpensTheAboutBoxAndOKClosesIt()
        form.AboutToolStripMenuItem.PerformClick()
        ' Exactly one about box must be open.
        Dim about As aBox1 = Application.OpenForms.OfType(Of aBox1)().Single()
        Assert.Equal("About", about.Text)
        Assert.Equal("Media Player", about.NameLabel.Text)
        about.OKButton.PerformClick()
        Assert.True(about.IsDisposed)
    End Sub

End Class
