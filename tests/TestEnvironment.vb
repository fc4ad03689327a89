Imports System.Reflection
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Starts the program once per test run as it starts itself: its main form (the default
''' instance the program's modules use) runs its Load on its own UI thread with a message loop,
''' on a fresh database in a temporary folder named by Database.ini.
''' </summary>
Public Module TestEnvironment

    Private UiThread As Thread
    Private _Main As Frm_Main

    ''' <summary>Exceptions the program's UI thread did not handle (the program shows none).</summary>
    Public ReadOnly UiErrors As New List(Of Exception)

    ''' <summary>The program's folder (where it keeps Database.ini and Log.txt).</summary>
    Public ReadOnly Property ProgramFolder As String
        Get
            Return IO.Path.GetDirectoryName(GetType(Frm_Main).Assembly.Location)
        End Get
    End Property

    ''' <summary>Makes Database.ini point at a new database file in a new temporary folder.</summary>
    Public Function NewDatabasePath() As String
        Dim folder As String = IO.Path.Combine(IO.Path.GetTempPath(), "mrm-" & Guid.NewGuid.ToString("N"))
        IO.Directory.CreateDirectory(folder)
        Dim path As String = IO.Path.Combine(folder, "Database.mrm")
        IO.File.WriteAllText(IO.Path.Combine(ProgramFolder, "Database.ini"), path)
        Return path
    End Function

    ''' <summary>The running program's main form, started on first use.</summary>
    Public Function Program() As Frm_Main
        If UiThread Is Nothing Then
            NewDatabasePath()
            Dim ready As New ManualResetEvent(False)
            UiThread = New Thread(Sub()
                                      _Main = DefaultInstance("Frm_Main")
                                      AddHandler _Main.Shown, Sub() ready.Set()
                                      AddHandler Application.ThreadException, Sub(s, e) UiErrors.Add(e.Exception)
                                      Application.Run(_Main)
                                  End Sub)
            UiThread.SetApartmentState(ApartmentState.STA)
            UiThread.IsBackground = True
            UiThread.Start()
            Assert.True(ready.WaitOne(120000), "The main window did not open.")
            Assert.True(UiErrors.Count = 0, String.Join(vbLf, UiErrors))
        End If
        Return _Main
    End Function

    ''' <summary>Runs an action on the program's UI thread and waits for it.</summary>
    Public Sub OnUi(ByVal action As Action)
        Program().Invoke(action)
    End Sub

    ''' <summary>Waits until the condition holds (checked on the UI thread), at most timeoutMs.</summary>
    Public Function WaitFor(ByVal condition As Func(Of Boolean), Optional ByVal timeoutMs As Integer = 10000) As Boolean
        Dim sw As Diagnostics.Stopwatch = Diagnostics.Stopwatch.StartNew()
        Do
            If CBool(Program().Invoke(condition)) Then Return True
            Thread.Sleep(50)
        Loop While sw.ElapsedMilliseconds < timeoutMs
        Return False
    End Function

    ''' <summary>
    ''' Closes a dialog a failed test left open, stops what plays as a double-click on Stop does (so
    ''' dead-air protection waits), and empties the playlist: each test starts with nothing on air.
    ''' </summary>
    Public Sub Silence()
        OnUi(Sub()
                 For Each f As Form In Application.OpenForms.Cast(Of Form).Where(Function(x) x.Modal).ToArray()
                     f.Close()
                 Next
                 If clsAudio.isLoop Then clsAudio.SetLoop()
                 If clsAudio.mustStopAtEnd Then clsAudio.SetMustStopAtEnd()
                 If Not IsNothing(clsAudio(clsAudio.CurrentChannel)) Then clsAudio.Stopper(clsAudio(clsAudio.CurrentChannel).Channel)
                 clsAudio.StoppedManualy = True
                 Program().Playlist.Rows.Clear()
             End Sub)
    End Sub

    ''' <summary>The program's default instance of a form (My.Forms, one per thread), on this thread.</summary>
    Public Function DefaultInstance(ByVal name As String) As Object
        Return CallByName(GetType(Frm_Main).Assembly.GetType("My.MyProject").GetProperty("Forms", BindingFlags.Static Or BindingFlags.NonPublic).GetValue(Nothing), name, CallType.Get)
    End Function

    ''' <summary>Raises a control's protected OnXxx event method on the UI thread, as Windows Forms does.</summary>
    Public Sub Raise(ByVal c As Control, ByVal method As String, Optional ByVal e As EventArgs = Nothing)
        If e Is Nothing Then e = EventArgs.Empty
        OnUi(Sub() c.GetType().GetMethod(method, BindingFlags.Instance Or BindingFlags.NonPublic, Nothing, {e.GetType()}, Nothing).Invoke(c, {e}))
    End Sub

    ''' <summary>Clicks a control of the program (its Click handlers run on the UI thread).</summary>
    Public Sub ClickOn(ByVal c As Control)
        Raise(c, "OnClick")
    End Sub

    ''' <summary>
    ''' Writes a 16-bit stereo 44.1 kHz WAV file: a sine of the given amplitude, with silence before
    ''' and after, and a silent gap of the given length in its middle.
    ''' </summary>
    Public Function MakeWav(ByVal path As String, ByVal seconds As Double, Optional ByVal amplitude As Double = 0.5, Optional ByVal silence As Double = 0, Optional ByVal gap As Double = 0) As String
        Dim total As Integer = CInt((seconds + 2 * silence) * 44100)
        Using w As New IO.BinaryWriter(IO.File.Create(path))
            w.Write(Text.Encoding.ASCII.GetBytes("RIFF")) : w.Write(36 + total * 4) : w.Write(Text.Encoding.ASCII.GetBytes("WAVEfmt "))
            w.Write(16) : w.Write(CShort(1)) : w.Write(CShort(2)) : w.Write(44100) : w.Write(44100 * 4) : w.Write(CShort(4)) : w.Write(CShort(16))
            w.Write(Text.Encoding.ASCII.GetBytes("data")) : w.Write(total * 4)
            For i As Integer = 0 To total - 1
                Dim t As Double = i / 44100 - silence
                Dim sound As Boolean = t >= 0 AndAlso t < seconds AndAlso Math.Abs(t - seconds / 2) >= gap / 2
                Dim v As Short = If(sound, CShort(amplitude * 32767 * Math.Sin(2 * Math.PI * 440 * t)), 0S)
                w.Write(v) : w.Write(v)
            Next
        End Using
        Return path
    End Function

End Module
