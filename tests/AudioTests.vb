''' <summary>Playback from the playlist, as the main window drives it (real time, short WAV files).</summary>
Public Class AudioTests

    Private ReadOnly Main As Frm_Main = Program()
    ''' <summary>
    ''' A fresh temporary folder, named with a new GUID, keeps the WAV files of one test instance
    ''' apart from those of any other.
    ''' </summary>
    Private ReadOnly Folder As String = IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), "mrm-audio-" & Guid.NewGuid.ToString("N"))).FullName

    Public Sub New()
        Silence()
        ' PlayedFiles starts empty, so the played-row counts asserted below count only this test's
        ' tracks.
        OnUi(Sub() Main.PlayedFiles.Rows.Clear())
    End Sub

    Private Function AddWav(ByVal name As String, ByVal seconds As Double) As String
        Dim path As String = MakeWav(IO.Path.Combine(Folder, name & ".wav"), seconds, 0.5, 0.5)
        OnUi(Sub() Add_To_List(path, False))
        Return path
    End Function

    Private Function Current() As String
        ' The label is read through Invoke so that the control is touched on the window's own
        ' thread.
        Return CStr(Main.Invoke(Function() Main.Lbl_CurrentTitle.Text))
    End Function

    <Fact>
    Public Sub AQuietPassageInsideATrackIsNotItsEnd()
        Dim path As String = MakeWav(IO.Path.Combine(Folder, "pause.wav"), 3, 0.5, 0, 0.6)
        OnUi(Sub() Add_To_List(path, False))
        ' Cell 15 must fall between 509200 and 529200 (3 × 176400 less 20000, and 3 × 176400), so
        ' the quiet stretch passed to MakeWav does not end the track early.
        Assert.InRange(CLng(Main.Playlist.Rows(0).Cells(15).Value), 3L * 176400 - 20000, 3L * 176400)
    End Sub

    <Fact>
    Public Sub AMissingFileIsRefused()
        OnUi(Sub() Add_To_List(IO.Path.Combine(Folder, "absent.wav"), False))
        ' A missing file adds no row.
        Assert.Equal(0, Main.Playlist.Rows.Count)
    End Sub

    <Fact>
    Public Sub PlayedTrackHandsOverToTheNextAtItsMixPoint()
        AddWav("Premier - Un", 3)
        AddWav("Second - Deux", 1.5)
        ClickOn(Main.Btn_Play)
        Assert.StartsWith("Premier", Current())
        ' Playing takes the first row off the playlist, so only the second remains.
        Assert.Equal(1, Main.Playlist.Rows.Count)

        ' The second starts one second before the first's end, while the first fades out.
        Assert.True(WaitFor(Function() Main.Lbl_CurrentTitle.Text.StartsWith("Second"), 6000))
        Assert.Equal(0, Main.Playlist.Rows.Count)
        Assert.Equal(2, Main.PlayedFiles.Rows.Count)
        ' Waiting for silence keeps this test's playback from running into the next test.
        Assert.True(WaitFor(Function() Not clsAudio.isPlaying(), 6000))
    End Sub

    <Fact>
    Public Sub ATrackWithNoFadePointIsNotFadedAtItsStart()
        AddWav("Premier - Un", 2)
        OnUi(Sub()
                 ' -1 in cells 14 and 15 leaves the track with no fade point.
                 Main.Playlist.Rows(0).Cells(14).Value = -1L
                 Main.Playlist.Rows(0).Cells(15).Value = -1L
             End Sub)
        ClickOn(Main.Btn_Play)
        Threading.Thread.Sleep(600)
        Assert.True(clsAudio.isPlaying())
    End Sub

    <Fact>
    Public Sub StopAfterThisTrackKeepsTheNextInThePlaylist()
        AddWav("Premier - Un", 2)
        AddWav("Second - Deux", 1)
        ClickOn(Main.Btn_Play)
        ClickOn(Main.BtStop)
        ' Stop during playback only marks the current track to stop at its end.
        Assert.True(clsAudio.mustStopAtEnd)

        Assert.True(WaitFor(Function() Not clsAudio.isPlaying(), 6000))
        ' The extra 1500 ms shows that the second track does not start late.
        Threading.Thread.Sleep(1500)
        Assert.False(clsAudio.isPlaying())
        Assert.Equal(1, Main.Playlist.Rows.Count)
    End Sub

    <Fact>
    Public Sub LoopReplaysTheSameTrack()
        AddWav("Boucle - Un", 1)
        AddWav("Second - Deux", 1)
        ClickOn(Main.Btn_Play)
        ClickOn(Main.BtLoop)
        ' A different channel handle later means that a new stream has started.
        Dim first As Integer = CInt(Main.Invoke(Function() clsAudio(clsAudio.CurrentChannel).Channel))

        Assert.True(WaitFor(Function() clsAudio(clsAudio.CurrentChannel).Channel <> first, 5000))
        Assert.StartsWith("Boucle", Current())
        Assert.Equal(1, Main.Playlist.Rows.Count)
    End Sub

End Class
