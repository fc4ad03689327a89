Imports System.Net.Sockets
Imports System.Reflection

''' <summary>The TCP remote control (port 4330) and the main window's options and resize handling.</summary>
Public Class RemoteControlTests

    Private ReadOnly Main As Frm_Main = Program()

    Public Sub New()
        Silence()
    End Sub

    Private Shared Function Send(ByVal command As String) As String
        Using client As New TcpClient("127.0.0.1", 4330)
            Dim data As Byte() = Text.Encoding.ASCII.GetBytes(command)
            client.GetStream().Write(data, 0, data.Length)
            client.ReceiveTimeout = 10000
            Dim buffer(4095) As Byte
            Return Text.Encoding.ASCII.GetString(buffer, 0, client.GetStream().Read(buffer, 0, buffer.Length))
        End Using
    End Function

    <Fact>
    Public Sub AClientReadsTheTitleAndAddsAFileThatPlays()
        Dim path As String = MakeWav(IO.Path.Combine(IO.Path.GetTempPath(), "Distant - Titre.wav"), 2, 0.5)
        Assert.Equal("ADDTOPLAYLIST" & vbLf & "True", Send("ADDTOPLAYLIST" & vbLf & path & vbLf))
        Assert.True(WaitFor(Function() Main.Lbl_CurrentTitle.Text = "Distant - Titre"))
        Assert.Equal("CURRENTTITLE" & vbLf & "Distant - Titre", Send("CURRENTTITLE" & vbLf))
        ' A client that ends its lines with CRLF, such as telnet
        Assert.Equal("CURRENTTITLE" & vbLf & "Distant - Titre", Send("CURRENTTITLE" & vbCrLf))
        ' The commands are not authenticated: the server listens on this machine only.
        Dim listening As Net.Sockets.Socket = GetType(clsSocketManager).GetField("serverSocket", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(Main.ServerSystem)
        Assert.Equal(Net.IPAddress.Loopback, CType(listening.LocalEndPoint, Net.IPEndPoint).Address)
    End Sub

    <Fact>
    Public Sub AnUnknownCommandLeavesThePlaylistAsItWas()
        Using client As New TcpClient("127.0.0.1", 4330)
            Dim data As Byte() = Text.Encoding.ASCII.GetBytes("PLAYNOW" & vbLf & "/tmp/rien.wav" & vbLf)
            client.GetStream().Write(data, 0, data.Length)
            ' The server shows the command it does not know; close that message once it is up.
            Dim box As Form = Nothing
            Assert.True(WaitFor(Function()
                                    box = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f IsNot Main AndAlso f.Visible AndAlso f.GetType().Name.Contains("MessageBox"))
                                    Return box IsNot Nothing
                                End Function))
            ' The server still answers while the message is up.
            Assert.Equal("CURRENTTITLE" & vbLf & "Aucun fichier.", Send("CURRENTTITLE" & vbLf))
            box.Invoke(Sub() box.Close())
        End Using
        Assert.Equal(0, Main.Playlist.Rows.Count)
    End Sub

    <Fact>
    Public Sub TheDoubleClickOptionComesBackAfterANewStart()
        Dim loadConfig As MethodInfo = GetType(Frm_Main).GetMethod("Load_Config", BindingFlags.Instance Or BindingFlags.NonPublic)
        ' The option saved in an earlier session, then the settings loaded as at a start.
        Dim saved As Boolean = Not Main.cbPlaylistLaunchOnDblClick.Checked
        Config("PlaylistLaunchOnDoubleClick") = saved
        OnUi(Sub() loadConfig.Invoke(Main, Nothing))
        Assert.Equal(saved, Main.cbPlaylistLaunchOnDblClick.Checked)
    End Sub

    <Fact>
    Public Sub ARepeatLimitOfZeroLeavesDeadAirProtectionAsItWas()
        Dim protection As Boolean = clsAudio.MusicProtectionEnabled
        OnUi(Sub() Main.nudConstraintTitle.Value = 0)
        Assert.Equal(0, CInt(Config("ConstraintRepeatTitle")))
        Assert.Equal(protection, clsAudio.MusicProtectionEnabled)
    End Sub

    <Fact>
    Public Sub AResizeOfTheMainWindowIsHeldUntilItEnds()
        Dim width As Integer = Main.Panel_TopInfos.Width
        OnUi(Sub()
                 Raise(Main, "OnResizeBegin")
                 Main.Width += 60
             End Sub)
        Assert.Equal(width, Main.Panel_TopInfos.Width)
        Raise(Main, "OnResizeEnd")
        Assert.Equal(width + 60, Main.Panel_TopInfos.Width)
        OnUi(Sub() Main.Width -= 60)
    End Sub

End Class
