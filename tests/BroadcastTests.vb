Imports System.Diagnostics
Imports System.Reflection

''' <summary>
''' Internet broadcasting against the private icecast2 that tests/icecast.sh starts on 127.0.0.1
''' (source password mrmsource, admin / mrmadmin; its port is in $TMPDIR/mrm-icecast/port).
''' </summary>
Public Class BroadcastTests

    ''' <summary>
    ''' xUnit builds a new instance of the class for each test, so Silence runs before every test
    ''' here.
    ''' </summary>
    Public Sub New()
        Silence()
    End Sub

    ''' <summary>
    ''' Reads the port that the server start script leaves in a temporary file. The assertion fails
    ''' the test with the start instruction when that file is absent, so every helper that calls
    ''' this stops early when no server is up. Trim removes the trailing newline before CInt, which
    ''' throws on anything that is not a number.
    ''' </summary>
    Private Function IcecastPort() As Integer
        Dim file As String = IO.Path.Combine(IO.Path.GetTempPath(), "mrm-icecast", "port")
        Assert.True(IO.File.Exists(file), "icecast2 is not running: start it with tests/icecast.sh start")
        Return CInt(IO.File.ReadAllText(file).Trim())
    End Function

    ''' <summary>
    ''' Downloads the server's JSON status page as text. The tests only search it for substrings, so
    ''' each check depends on the literal text, with the quoted key followed directly by the quoted
    ''' value.
    ''' </summary>
    Private Function ServerStatus() As String
        Using web As New Net.WebClient With {.Encoding = Text.Encoding.UTF8}
            Return web.DownloadString("http://127.0.0.1:" & IcecastPort() & "/status-json.xsl")
        End Using
    End Function

    ''' <summary>Adds a broadcaster as "Ajouter" does, aimed at the test server, and records its events.</summary>
    Private Function NewBroadcaster(ByVal events As List(Of String), ByVal type As clsBroadcast.BROADCAST_SERVER, ByVal password As String, ByVal mount As String, ByVal format As clsBroadcast.BROADCAST_FORMAT) As clsBroadcast
        ' The broadcaster is created and set up inside one UI call. Its handlers are therefore
        ' attached before any test can start it, and every event lands in the list the caller
        ' passed in.
        Dim port As Integer = IcecastPort()
        Dim b As clsBroadcast = Nothing
        Program()
        OnUi(Sub()
                 AddBroadcaster(False)
                 ' The code relies on temp_BrInfos.ID being the key of the entry that
                 ' AddBroadcaster just put in BroadcasterCollection. b is assigned inside the
                 ' lambda and returned once OnUi has finished.
                 b = BroadcasterCollection(temp_BrInfos.ID)
                 With b.StreamInformations
                     .Type = type : .Server = "127.0.0.1" : .Port = port : .Password = password : .MountPoint = mount
                     ' A reconnect delay of 1 keeps the retry test short, since it waits for a
                     ' second attempt. The statistics login is the server's admin account, so
                     ' statistics can be read when a test enables them.
                     .Format = format : .StationName = "Radio de test" : .AutoReconnectDelay = 1
                     .StatsPseudo = "admin" : .StatsPassword = "mrmadmin"
                 End With
                 ' Each handler records a bare event name, and StatsUpdated also appends its
                 ' status text. A test can then wait for an exact entry such as "Stats
                 ' 1/unlimited" while the list is read from the test thread.
                 AddHandler b.TryToConnect, Sub(id) events.Add("TryToConnect")
                 AddHandler b.Connected, Sub(id) events.Add("Connected")
                 AddHandler b.Disconnected, Sub(id) events.Add("Disconnected")
                 AddHandler b.StatsUpdated, Sub(id, status) events.Add("Stats " & status)
             End Sub)
        Return b
    End Function

    ''' <summary>What ffmpeg says of 2 seconds read from the mount: its stream line and its peak volume.</summary>
    Private Function Listen(ByVal mount As String) As String
        ' ffmpeg reads 2 seconds of the mount with -t 2, runs the volumedetect filter and throws
        ' the audio away with -f null -. Its report goes to standard error, which is redirected.
        ' That stream is read to the end before WaitForExit, so a full pipe cannot block the
        ' process.
        Dim p As Process = Process.Start(New ProcessStartInfo("ffmpeg", "-hide_banner -t 2 -i http://127.0.0.1:" & IcecastPort() & mount & " -af volumedetect -f null -") With {.UseShellExecute = False, .RedirectStandardError = True})
        Dim result As String = p.StandardError.ReadToEnd()
        p.WaitForExit()
        Return result
    End Function

    <Fact>
    Public Sub IcecastSourceStreamsUntilStopped()
        Dim events As New List(Of String)
        ' This test uses its own mount name, and the same name is checked in the status page, in
        ' Listen and in the listener URL. All of them must be changed together.
        Dim b As clsBroadcast = NewBroadcaster(events, clsBroadcast.BROADCAST_SERVER.BROADCAST_ICECAST, "mrmsource", "/mrm-test.mp3", clsBroadcast.BROADCAST_FORMAT.FORMAT_MP3)
        ' A 440 Hz sine on air
        Dim wav As String = MakeWav(IO.Path.Combine(IO.Path.GetTempPath(), "mrm-broadcast.wav"), 10)
        ' A queued and played WAV gives the mix channel real sound to encode, which the volume
        ' check below needs.
        OnUi(Sub() Add_To_List(wav, False))
        ClickOn(Program().Btn_Play)
        Try
            OnUi(Sub()
                     ' Statistics are switched on before the start, because the listener count is
                     ' later checked through StatsUpdated events.
                     b.StreamInformations.RecupStats = True
                     b.StartBroadcast(ChannelMix, True)
                 End Sub)
            ' The failure message lists the events recorded so far, such as repeated TryToConnect
            ' entries without a Connected one.
            Assert.True(WaitFor(Function() events.Contains("Connected")), String.Join(", ", events))
            ' The mount is listed with the station name (another test's mount may still be going away).
            Assert.True(WaitFor(Function() ServerStatus().Contains("/mrm-test.mp3") AndAlso ServerStatus().Contains("""server_name"":""Radio de test""")), ServerStatus())
            ' The max_volume pattern below accepts only one digit before the decimal point after a
            ' minus sign, so the level must lie between -0.0 and -9.9 dB. For example, -6.0 dB
            ' matches, while -12.3 dB (too quiet) or a positive value does not.
            Dim heard As String = Listen("/mrm-test.mp3")
            Assert.Contains("Audio: mp3, 44100 Hz, stereo", heard)
            Assert.Matches("max_volume: -[0-9]\.[0-9] dB", heard)

            ' The second argument is Nothing. The new title must reach the server and show up as
            ' the mount's title in the status page.
            OnUi(Sub() b.UpdateTitle("Titre de test", Nothing))
            Assert.True(WaitFor(Function() ServerStatus().Contains("""title"":""Titre de test""")))

            ' One listener on the mount, counted by the statistics
            Using listener As IO.Stream = New Net.WebClient().OpenRead("http://127.0.0.1:" & IcecastPort() & "/mrm-test.mp3")
                ' The listener stream is held open for the whole wait. The expected status text is
                ' the one reported with one listener connected.
                Assert.True(WaitFor(Function() events.Contains("Stats 1/unlimited"), 12000), String.Join(", ", events))
            End Using

            ' The assertions just after the stop do not wait, so Disconnected must already be
            ' recorded, as the last event, when StopBroadcast returns on the UI thread.
            OnUi(Sub() b.StopBroadcast(True))
            Assert.Equal("Disconnected", events.Last())
            Assert.False(b.isActive)
            ' The mount leaves the server status only after the server sees the source close, so
            ' this check is polled.
            Assert.True(WaitFor(Function() Not ServerStatus().Contains("/mrm-test.mp3")))
        Finally
            ' The broadcaster is removed and the playing channel stopped even when an assertion
            ' fails, so the next test starts without them.
            OnUi(Sub()
                     RemoveBroadcaster(b.StreamInformations.ID)
                     ' The current channel's entry can be Nothing when playback has already ended,
                     ' hence the check before stopping it.
                     If Not IsNothing(clsAudio(clsAudio.CurrentChannel)) Then clsAudio.Stopper(clsAudio(clsAudio.CurrentChannel).Channel)
                 End Sub)
        End Try
    End Sub

    <Fact>
    Public Sub AStreamOnAirShowsItsTitles()
        Dim main As Frm_Main = Program()
        ' A stream with no metadata at all: a plain HTTP server that sends a WAV file and stays open.
        Dim wav As Byte() = IO.File.ReadAllBytes(MakeWav(IO.Path.Combine(IO.Path.GetTempPath(), "mrm-plain.wav"), 10))
        ' Port 0 makes the system choose a free port, which is read back from LocalEndpoint when
        ' the stream URL is built.
        Dim server As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        Dim done As New Threading.ManualResetEvent(False)
        server.Start()
        ' The background task serves a single client. It writes the headers and the whole WAV,
        ' then keeps the connection open until done is set or 20 seconds pass.
        Threading.Tasks.Task.Run(Sub()
                                     Using client As Net.Sockets.TcpClient = server.AcceptTcpClient()
                                         ' The HTTP/1.0 reply has no Content-Length, so the body
                                         ' ends only when the socket closes. Keeping it open makes
                                         ' the file look like a live stream with no metadata.
                                         Dim head As Byte() = Text.Encoding.ASCII.GetBytes("HTTP/1.0 200 OK" & vbCrLf & "Content-Type: audio/wav" & vbCrLf & vbCrLf)
                                         client.GetStream().Write(head, 0, head.Length)
                                         client.GetStream().Write(wav, 0, wav.Length)
                                         done.WaitOne(20000)
                                     End Using
                                 End Sub)
        Try
            OnUi(Sub() Add_To_List("http://127.0.0.1:" & CType(server.LocalEndpoint, Net.IPEndPoint).Port & "/plain.wav", False))
            ClickOn(main.Btn_Play)
            ' A stream that carries no title must show this fixed label. The current label text is
            ' given as the failure message.
            Assert.True(WaitFor(Function() main.Lbl_CurrentTitle.Text = "Pas d'information (flux)"), main.Lbl_CurrentTitle.Text)
        Finally
            ' done releases the server task so that it closes the client. Stopping the listener
            ' frees the port even when the assertion failed.
            done.Set()
            server.Stop()
        End Try

        ' A web radio whose title holds a semicolon: the title is shown whole.
        Silence()
        Dim events As New List(Of String)
        ' A mount separate from the other tests' mounts, so a source still closing elsewhere does
        ' not interfere.
        Dim b As clsBroadcast = NewBroadcaster(events, clsBroadcast.BROADCAST_SERVER.BROADCAST_ICECAST, "mrmsource", "/mrm-ecoute.mp3", clsBroadcast.BROADCAST_FORMAT.FORMAT_MP3)
        Try
            OnUi(Sub() b.StartBroadcast(ChannelMix, True))
            Assert.True(WaitFor(Function() events.Contains("Connected")), String.Join(", ", events))
            ' The semicolon checks that the title is not cut at it, either on the server or in the
            ' label at the end.
            OnUi(Sub() b.UpdateTitle("Un; deux", Nothing))
            Assert.True(WaitFor(Function() ServerStatus().Contains("""title"":""Un; deux""")))
            ' The program now plays its own broadcast back as a web radio, through the server
            ' mount.
            OnUi(Sub() Add_To_List("http://127.0.0.1:" & IcecastPort() & "/mrm-ecoute.mp3", False))
            ClickOn(main.Btn_Play)
            ' The expected label is the title, then three spaces, then "(flux)". For example, "Un;
            ' deux" becomes "Un; deux   (flux)", while the no-metadata label above has a single
            ' space.
            Assert.True(WaitFor(Function() main.Lbl_CurrentTitle.Text = "Un; deux   (flux)"), main.Lbl_CurrentTitle.Text)
        Finally
            OnUi(Sub() RemoveBroadcaster(b.StreamInformations.ID))
        End Try
    End Sub

    <Fact>
    Public Sub ShoutcastSourceStreamsAacInMono()
        Dim events As New List(Of String)
        ' A SHOUTcast source is given "/" as its mount. The checks below find it on the server
        ' under /shoutcast instead.
        Dim b As clsBroadcast = NewBroadcaster(events, clsBroadcast.BROADCAST_SERVER.BROADCAST_SHOUTCAST, "mrmsource", "/", clsBroadcast.BROADCAST_FORMAT.FORMAT_AAC)
        Try
            OnUi(Sub()
                     ' The mode is set before the start, and the decoded stream must then report
                     ' mono rather than stereo.
                     b.StreamInformations.StereoMode = clsBroadcast.BROADCAST_AUDIO_MODE.MODE_MONO
                     b.StartBroadcast(ChannelMix, True)
                 End Sub)
            Assert.True(WaitFor(Function() events.Contains("Connected")), String.Join(", ", events))
            Assert.True(WaitFor(Function() ServerStatus().Contains("/shoutcast") AndAlso ServerStatus().Contains("""server_name"":""Radio de test""")), ServerStatus())
            ' ffmpeg must identify AAC LC at 44100 Hz in mono from 2 seconds of the mount.
            Assert.Contains("Audio: aac (LC), 44100 Hz, mono", Listen("/shoutcast"))
            OnUi(Sub() b.UpdateTitle("Titre SHOUTcast", Nothing))
            Assert.True(WaitFor(Function() ServerStatus().Contains("""title"":""Titre SHOUTcast""")))
        Finally
            OnUi(Sub() RemoveBroadcaster(b.StreamInformations.ID))
        End Try
    End Sub

    <Fact>
    Public Sub LineInBroadcasterIsCountedInTheStatusLine()
        Dim events As New List(Of String)
        Dim b As clsBroadcast = NewBroadcaster(events, clsBroadcast.BROADCAST_SERVER.BROADCAST_ICECAST, "mrmsource", "/mrm-line.mp3", clsBroadcast.BROADCAST_FORMAT.FORMAT_MP3)
        Try
            OnUi(Sub()
                     ' The source is switched to line input before the start, so the line-in
                     ' number below decides which device is opened.
                     b.StreamInformations.Source = clsBroadcast.BROADCAST_SOURCE.SOURCE_LINEIN
                     ' A device that does not exist cannot be opened; the first one of "Choix entrée" can.
                     b.StreamInformations.SourceLineIn = 99
                     ' The exception from StartBroadcast comes out inside the UI call, and its
                     ' message must name the line input. The same broadcaster is then started
                     ' again with device 0, which shows that a failed start leaves it able to
                     ' start.
                     Assert.Contains("Impossible d'ouvrir l'entrée ligne", Assert.ThrowsAny(Of Exception)(Sub() b.StartBroadcast(ChannelMix, True)).Message)
                     b.StreamInformations.SourceLineIn = 0
                     b.StartBroadcast(ChannelMix, True)
                 End Sub)
            Assert.True(WaitFor(Function() events.Contains("Connected")), String.Join(", ", events))
            ' The status line counts active broadcasters and, of these, the ones on line input.
            ' Here one broadcaster matches both.
            Assert.True(WaitFor(Function() Program().lblStatusEncodeurs.Text = "1 diffuseur actif (dont 1 sur entrée ligne)", 12000))
        Finally
            OnUi(Sub() RemoveBroadcaster(b.StreamInformations.ID))
        End Try
    End Sub

    <Fact>
    Public Sub PanelAddsSelectsAndDeletesABroadcaster()
        Dim main As Frm_Main = Program()
        ' The click shows the broadcaster panel whose grid and buttons are used below.
        ClickOn(main.PictureBox3)
        Try
            ' Controls are read through main.Invoke on the UI thread. The row count taken before
            ' adding is then the index of the new row, since the test selects Rows(rows) later.
            Dim rows As Integer = CInt(main.Invoke(Function() Broadcaster.dgv_diffuseurs.Rows.Count))
            ClickOn(Broadcaster.btAddBroadcaster)
            ' The new row is selected and its settings are shown, ready to edit
            Assert.Equal("Mon serveur SHOUTcast", CStr(main.Invoke(Function() Broadcaster.txtNomServer.Text)))
            Assert.True(CBool(main.Invoke(Function() Broadcaster.gbServer.Enabled)))
            ' The first cell of the selected row holds the broadcaster ID, which is the key in
            ' BroadcasterCollection and in the table.
            Dim id As String = CStr(main.Invoke(Function() Broadcaster.dgv_diffuseurs.SelectedRows(0).Cells(0).Value))
            ' A mouse click can select the state image cell first: the row's broadcaster is loaded, station too.
            ' Loading shows no statistics login when statistics are off, and no SHOUTcast mount point,
            ' but keeps those stored.
            Dim infos As Func(Of clsBroadcast._Broadcaster) = Function() CType(BroadcasterCollection(id), clsBroadcast).StreamInformations
            OnUi(Sub()
                     ' Statistics are turned off first, so loading the row must leave the
                     ' statistics login box empty while the stored login is kept.
                     CType(BroadcasterCollection(id), clsBroadcast).StreamInformations.RecupStats = False
                     With Broadcaster.dgv_diffuseurs
                         .ClearSelection()
                         ' Only one cell is selected here, not the row, and the row's station name
                         ' must still load.
                         .Rows(rows).Cells(1).Selected = True
                         Assert.Equal("Ma webradio", Broadcaster.txtRadioName.Text)
                         .ClearSelection()
                         .Rows(rows).Selected = True
                         Assert.Equal("", Broadcaster.txtStatsPseudo.Text)
                         Assert.Equal("admin", infos().StatsPseudo)
                         Assert.Equal("/", infos().MountPoint)
                     End With
                 End Sub)

            ' Deleting removes the grid row, the collection entry and the table row. Each of these
            ' is checked below.
            ClickOn(Broadcaster.btDelBroadcaster)
            Assert.Equal(rows, CInt(main.Invoke(Function() Broadcaster.dgv_diffuseurs.Rows.Count)))
            Assert.False(BroadcasterCollection.ContainsKey(id))
            ' The ? placeholder is bound to id. The COUNT result is converted to Long and compared
            ' with 0L.
            Assert.Equal(0L, CLng(main.Invoke(Function() Access.ParameterQuery("SELECT COUNT(*) FROM MRM_BROADCAST WHERE IDBroadcaster = ?", id))))
        Finally
            ' The first tab is shown again even on failure, so later tests start on it.
            OnUi(Sub() ShowTab(1))
        End Try
    End Sub

    <Fact>
    Public Sub EveryBroadcasterOfTheTableIsLoadedAtTheStartAndListed()
        Dim main As Frm_Main = Program()
        ' Each ID gets a GUID, so a run never clashes with rows left by an earlier run.
        Dim ids As String() = Enumerable.Range(1, 3).Select(Function(i) "Essai" & i & "-" & Guid.NewGuid.ToString("N")).ToArray()
        OnUi(Sub()
                 For Each id As String In ids
                     ' Rows are written straight into the table, and the ID is passed twice, as
                     ' both IDBroadcaster and Nom. Only LoadBroadcasters can then bring them into
                     ' the collection.
                     Access.ParameterQuery("INSERT INTO MRM_BROADCAST (IDBroadcaster, Nom, ServerAddress, ServerPort, ServerType, AudioFormat, AudioBitrate, AudioFrequency, AudioMode, AudioSource, AudioSourceLineIn, AutoReconnectDelay) " &
                                           "VALUES (?, ?, '127.0.0.1', 8000, 0, 0, 128, 44100, 0, 0, -1, 5)", id, id)
                 Next
                 ' As the program's start does it
                 LoadBroadcasters()
             End Sub)
        Try
            Assert.All(ids, Sub(id) Assert.True(BroadcasterCollection.ContainsKey(id)))
            OnUi(Sub()
                     ClickOn(main.PictureBox3)
                     ' Counts the grid rows whose first cell is one of the three IDs. Exactly 3
                     ' means each is listed once.
                     Assert.Equal(3, Broadcaster.dgv_diffuseurs.Rows.Cast(Of DataGridViewRow).Count(Function(r) ids.Contains(CStr(r.Cells(0).Value))))
                 End Sub)
        Finally
            ' Each inserted broadcaster is removed even when an assertion failed.
            OnUi(Sub()
                     For Each id As String In ids
                         RemoveBroadcaster(id)
                     Next
                     ShowTab(1)
                 End Sub)
        End Try
    End Sub

    <Fact>
    Public Sub WrongPasswordNeverConnectsButRetries()
        Dim events As New List(Of String)
        ' The source password is deliberately wrong, so the server refuses the connection.
        Dim b As clsBroadcast = NewBroadcaster(events, clsBroadcast.BROADCAST_SERVER.BROADCAST_ICECAST, "mauvais", "/mrm-refused.mp3", clsBroadcast.BROADCAST_FORMAT.FORMAT_MP3)
        Try
            OnUi(Sub()
                     b.StreamInformations.AutoReconnect = True
                     b.StartBroadcast(ChannelMix, True)
                 End Sub)
            ' Refused, then tried again after the 1 s delay
            Assert.True(WaitFor(Function() events.FindAll(Function(e) e = "TryToConnect").Count >= 2), String.Join(", ", events))
            Assert.Contains("Disconnected", events)
            Assert.DoesNotContain("Connected", events)
            ' The broadcaster stays started, so it keeps retrying, but it is never active because
            ' it never connected.
            Assert.True(b.isStarted)
            Assert.False(b.isActive)
        Finally
            OnUi(Sub() RemoveBroadcaster(b.StreamInformations.ID))
        End Try
    End Sub

    <Fact>
    Public Sub SettingsSavedAreLoadedBack()
        ' The event list is not kept: only the saved settings matter here.
        Dim b As clsBroadcast = NewBroadcaster(New List(Of String), clsBroadcast.BROADCAST_SERVER.BROADCAST_ICECAST, "secret", "/live.ogg", clsBroadcast.BROADCAST_FORMAT.FORMAT_OGG)
        Dim saved As clsBroadcast._Broadcaster = Nothing
        OnUi(Sub()
                 With b.StreamInformations
                     ' Every field gets a value that differs from the defaults, so a field that is
                     ' not saved or not loaded makes the comparison fail.
                     .Nom = "Diffuseur d'essai" : .isPublic = True : .StationWebsite = "http://radio.example" : .StationGenre = "Variétés"
                     .AIM = "aim" : .ICQ = "123" : .IRC = "#radio" : .Bitrate = 96 : .Frequency = 22050
                     .StereoMode = clsBroadcast.BROADCAST_AUDIO_MODE.MODE_MONO : .Source = clsBroadcast.BROADCAST_SOURCE.SOURCE_LINEIN : .SourceLineIn = 1
                     .AutomaticConnection = False : .AutoReconnect = True : .AutoReconnectDelay = 30 : .RecupStats = False : .ActiveMessages = True
                 End With
                 b.Save()
                 saved = b.StreamInformations
                 ' Loaded again from the table as at start-up
                 BroadcasterCollection.Remove(saved.ID)
                 AddBroadcasterToList(saved.ID, False)
             End Sub)
        Try
            ' saved holds StreamInformations as read before the reload, and it is compared with
            ' the reloaded one through Assert.Equal.
            Assert.Equal(saved, CType(BroadcasterCollection(saved.ID), clsBroadcast).StreamInformations)
        Finally
            OnUi(Sub() RemoveBroadcaster(saved.ID))
        End Try
    End Sub

    <Fact>
    Public Sub EditedMessagesRotateInTheStreamTitle()
        Dim events As New List(Of String)
        Dim b As clsBroadcast = NewBroadcaster(events, clsBroadcast.BROADCAST_SERVER.BROADCAST_ICECAST, "mrmsource", "/mrm-messages.mp3", clsBroadcast.BROADCAST_FORMAT.FORMAT_MP3)
        Dim id As String = b.StreamInformations.ID
        Try
            OnUi(Sub()
                     ' The editor is the program's default instance, as the broadcaster panel opens it
                     Dim editor As Frm_BroadcasterMessages = DefaultInstance("Frm_BroadcasterMessages")
                     editor.LoadMessagesEditor(id)
                     With editor
                         ' Each row is a text and a number, which the test comment treats as
                         ' seconds. "Second message" is added first, so it starts at row 0.
                         .dgvMessages.Rows.Add("Second message", 30)
                         .dgvMessages.Rows.Add("Premier message", 2)
                         ' With row 1 current, btUp moves "Premier message" to the top before
                         ' saving. The expected order on air is therefore first, then second.
                         .dgvMessages.CurrentCell = .dgvMessages.Rows(1).Cells(0)
                         .btUp.PerformClick()
                         .btSave.PerformClick()
                     End With
                     ' Messages are switched on before the start, so the rotation drives the
                     ' stream title.
                     b.StreamInformations.ActiveMessages = True
                     b.StartBroadcast(ChannelMix, True)
                 End Sub)
            Assert.True(WaitFor(Function() events.Contains("Connected")), String.Join(", ", events))
            ' The first message, then the second after its 2 seconds
            Assert.True(WaitFor(Function() ServerStatus().Contains("""title"":""Premier message""")))
            Assert.True(WaitFor(Function() ServerStatus().Contains("""title"":""Second message""")))
        Finally
            OnUi(Sub() RemoveBroadcaster(id))
        End Try
    End Sub

    <Fact>
    Public Sub AMessageShownWithoutTitleKeepsItsLastText()
        Dim events As New List(Of String)
        Dim b As clsBroadcast = NewBroadcaster(events, clsBroadcast.BROADCAST_SERVER.BROADCAST_ICECAST, "mrmsource", "/mrm-format.mp3", clsBroadcast.BROADCAST_FORMAT.FORMAT_MP3)
        Dim id As String = b.StreamInformations.ID
        ' The file name takes the form "Radio - Morceau du jour". The checks below expect
        ' %Current:Title% to become "Morceau du jour".
        Dim wav As String = MakeWav(IO.Path.Combine(IO.Path.GetTempPath(), "Radio - Morceau du jour.wav"), 30)
        Dim onAir As DataGridViewRow = Nothing
        OnUi(Sub() Add_To_List(wav, False))
        ClickOn(Program().Btn_Play)
        Try
            OnUi(Sub()
                     ' A row marked in column 9 gives no keywords: the message's stored text is shown
                     onAir = clsAudio(clsAudio.CurrentChannel).Row
                     ' onAir is the row of the track now playing. Marking its column 9 makes the
                     ' message be sent without formatting.
                     onAir.Cells(9).Value = True
                     ' Edited twice: only the second text is left
                     For Each text As String In {"Ancien message", "En direct : %Current:Title%"}
                         Dim editor As Frm_BroadcasterMessages = DefaultInstance("Frm_BroadcasterMessages")
                         editor.LoadMessagesEditor(id)
                         editor.dgvMessages.Rows.Clear()
                         editor.dgvMessages.Rows.Add(text, 1)
                         editor.btSave.PerformClick()
                     Next
                     b.StreamInformations.ActiveMessages = True
                     b.StartBroadcast(ChannelMix, True)
                 End Sub)
            Assert.True(WaitFor(Function() events.Contains("Connected")), String.Join(", ", events))
            ' While the row is marked, the text goes out as stored, placeholder included.
            Assert.True(WaitFor(Function() ServerStatus().Contains("""title"":""En direct : %Current:Title%""")), ServerStatus())
            ' Unmarking lets the placeholder be filled from the track: "En direct :
            ' %Current:Title%" becomes "En direct : Morceau du jour".
            OnUi(Sub() onAir.Cells(9).Value = False)
            Assert.True(WaitFor(Function() ServerStatus().Contains("""title"":""En direct : Morceau du jour""")), ServerStatus())
            ' Marked again: the text formatted last stays
            OnUi(Sub() onAir.Cells(9).Value = True)
            ' After 2.5 seconds, more than the message's 1-second duration, the title must still
            ' be the formatted text, not the raw placeholder.
            Threading.Thread.Sleep(2500)
            Assert.Contains("""title"":""En direct : Morceau du jour""", ServerStatus())
        Finally
            OnUi(Sub()
                     RemoveBroadcaster(id)
                     If Not IsNothing(clsAudio(clsAudio.CurrentChannel)) Then clsAudio.Stopper(clsAudio(clsAudio.CurrentChannel).Channel)
                 End Sub)
        End Try
    End Sub

End Class
