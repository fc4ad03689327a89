Imports System.Net.Sockets
Imports System.Threading
Imports Un4seen.Bass

Namespace MyRadiomatismeFinale
''' <summary>
''' Un diffuseur sur Internet (source SHOUTcast ou Icecast), construit depuis une ligne de
''' MRM_BROADCAST. L'audio du mixer (ou de l'entrée ligne) est encodé par ffmpeg et envoyé au
''' serveur par un fil de diffusion ; les évènements sont renvoyés sur le fil de l'interface.
''' </summary>
Public Class clsBroadcast

#Region "Types"
    Public Structure _Broadcaster
        Public ID As String
        Public Nom As String
        Public Server As String
        Public Port As Integer
        Public Password As String
        Public MountPoint As String
        Public isPublic As Boolean
        Public Type As BROADCAST_SERVER
        Public StationName As String
        Public StationWebsite As String
        Public StationGenre As String
        Public AIM As String
        Public ICQ As String
        Public IRC As String
        Public Format As BROADCAST_FORMAT
        Public Bitrate As Integer
        Public Frequency As Integer
        Public StereoMode As BROADCAST_AUDIO_MODE
        Public Source As BROADCAST_SOURCE
        Public SourceLineIn As Integer
        Public AutomaticConnection As Boolean
        Public AutoReconnect As Boolean
        Public AutoReconnectDelay As Integer
        Public RecupStats As Boolean
        Public StatsPseudo As String
        Public StatsPassword As String
        Public ActiveMessages As Boolean
    End Structure

    Public Enum BROADCAST_SOURCE
        SOURCE_MYRADIOMATISME = 0
        SOURCE_LINEIN
    End Enum

    Public Enum BROADCAST_SERVER
        BROADCAST_SHOUTCAST = 0
        BROADCAST_ICECAST
    End Enum

    Public Enum BROADCAST_FORMAT
        FORMAT_MP3 = 0
        FORMAT_OGG
        FORMAT_AAC
    End Enum

    Public Enum BROADCAST_AUDIO_MODE
        MODE_STEREO = 0
        MODE_MONO
    End Enum
#End Region

#Region "Membres"
    Public StreamInformations As _Broadcaster
    Public StreamMessages As clsBroadcastInformations
    Public WithEvents _timerRecupStats As System.Windows.Forms.Timer

    Public Event Connected(ByVal ID As String)
    Public Event Disconnected(ByVal ID As String)
    Public Event TryToConnect(ByVal ID As String)
    Public Event StatsUpdated(ByVal ID As String, ByVal Status As String)

    Private _isActive As Boolean
    Private _isStarted As Boolean

    ' Canal lu : 0 tant que le mixer n'existe pas (les diffuseurs sont chargés avant lui)
    Private Channel As Integer
    Private RecordChannel As Integer
    Private Client As TcpClient
    Private Encoder As Process
    Private Worker As Thread
    Private StopSignal As New ManualResetEvent(False)
    Private Context As SynchronizationContext

    ' Options d'ffmpeg et type de contenu annoncé au serveur, par format
    Private Shared ReadOnly Codecs() As String = {"-c:a libmp3lame -id3v2_version 0 -write_xing 0 -f mp3", "-c:a libvorbis -f ogg", "-c:a aac -f adts"}
    Private Shared ReadOnly ContentTypes() As String = {"audio/mpeg", "application/ogg", "audio/aac"}
#End Region

    Public Sub New(ByVal Infos As _Broadcaster, ByVal Channel As Integer)
        StreamInformations = Infos
        Me.Channel = Channel
        ' Les évènements sont renvoyés sur le fil qui crée le diffuseur (celui de l'interface)
        Context = SynchronizationContext.Current
        StreamMessages = New clsBroadcastInformations(Me)

        If StreamInformations.AutomaticConnection Then StartBroadcast(Channel, False)
    End Sub

    ''' <summary>
    ''' True while the source is connected to the server.
    ''' </summary>
    Public ReadOnly Property isActive() As Boolean
        Get
            Return _isActive
        End Get
    End Property

    ''' <summary>
    ''' True from StartBroadcast until the broadcast is stopped.
    ''' </summary>
    Public ReadOnly Property isStarted() As Boolean
        Get
            Return _isStarted
        End Get
    End Property

#Region "Diffusion"
    ''' <summary>
    ''' Starts broadcasting Channel (or the line-in). A line-in that cannot be opened throws with a
    ''' message when ShowErrors is set, and is only logged otherwise.
    ''' </summary>
    Public Sub StartBroadcast(ByVal Channel As Integer, ByVal ShowErrors As Boolean)
        If _isStarted Then Exit Sub
        Me.Channel = Channel

        If StreamInformations.Source = BROADCAST_SOURCE.SOURCE_LINEIN Then
            ' Entrée ligne : enregistrement du périphérique choisi (-1 : celui par défaut)
            Bass.BASS_RecordInit(StreamInformations.SourceLineIn)
            RecordChannel = Bass.BASS_RecordStart(44100, 2, BASSFlag.BASS_DEFAULT, Nothing, IntPtr.Zero)
            If RecordChannel = 0 Then
                Dim Message As String = "Impossible d'ouvrir l'entrée ligne du diffuseur """ & StreamInformations.Nom & """ (" & Bass.BASS_ErrorGetCode().ToString & ")."
                Logger.LogMessage(Message)
                If ShowErrors Then Throw New Exception(Message)
                Exit Sub
            End If
            Me.Channel = RecordChannel
        End If

        _isStarted = True
        StopSignal.Reset()
        Worker = New Thread(AddressOf Broadcast)
        Worker.IsBackground = True
        Worker.Start()
    End Sub

    ''' <summary>
    ''' Ends the broadcast. Forced (a stop asked by the user) raises Disconnected; the handler of
    ''' Disconnected calls it without Forced.
    ''' </summary>
    Public Sub StopBroadcast(Optional ByVal Forced As Boolean = False)
        If Not _isStarted Then Exit Sub
        _isStarted = False
        StopSignal.Set()
        CloseConnection()
        Worker.Join()
        Release()

        If Forced Then RaiseEvent Disconnected(StreamInformations.ID)
    End Sub

    ' Fil de diffusion : connexion, envoi de l'audio encodé, reconnexion après le délai choisi
    Private Sub Broadcast()
        Do
            Context.Post(Sub(State) RaiseEvent TryToConnect(StreamInformations.ID), Nothing)
            Try
                Connect()
                _isActive = True
                Context.Post(AddressOf OnConnected, Nothing)
                ' Copie de ce que produit l'encodeur vers le serveur, jusqu'à la coupure
                Encoder.StandardOutput.BaseStream.CopyTo(Client.GetStream())
            Catch ex As Exception
                If _isStarted Then Logger.LogMessage("Diffuseur """ & StreamInformations.Nom & """ : " & ex.Message)
            End Try
            CloseConnection()
            _isActive = False
            If Not _isStarted Then Exit Do

            ' Sans reconnexion automatique, le diffuseur s'arrête
            If Not StreamInformations.AutoReconnect Then _isStarted = False
            Context.Post(AddressOf OnDisconnected, Nothing)
        Loop While _isStarted AndAlso Not StopSignal.WaitOne(StreamInformations.AutoReconnectDelay * 1000)
    End Sub

    ' Ouvre la source sur le serveur, puis lance l'encodeur et son alimentation
    Private Sub Connect()
        With StreamInformations
            Dim Headers As String = "Content-Type: " & ContentTypes(.Format) & vbCrLf & _
                                    "icy-name: " & .StationName & vbCrLf & _
                                    "icy-genre: " & .StationGenre & vbCrLf & _
                                    "icy-url: " & .StationWebsite & vbCrLf & _
                                    "icy-irc: " & .IRC & vbCrLf & _
                                    "icy-icq: " & .ICQ & vbCrLf & _
                                    "icy-aim: " & .AIM & vbCrLf & _
                                    "icy-pub: " & IIf(.isPublic, 1, 0) & vbCrLf & _
                                    "icy-br: " & .Bitrate & vbCrLf
            Dim Expected As String

            ' SHOUTcast : les sources se connectent sur le port suivant celui des auditeurs
            Client = New TcpClient
            Client.Connect(.Server, If(.Type = BROADCAST_SERVER.BROADCAST_ICECAST, .Port, .Port + 1))
            If .Type = BROADCAST_SERVER.BROADCAST_ICECAST Then
                Send("PUT " & .MountPoint & " HTTP/1.1" & vbCrLf & "Host: " & .Server & ":" & .Port & vbCrLf & _
                     "Authorization: Basic " & Convert.ToBase64String(Text.Encoding.UTF8.GetBytes("source:" & .Password)) & vbCrLf & _
                     "Expect: 100-continue" & vbCrLf & Headers & vbCrLf)
                Expected = "HTTP/1.? [12]*"
            Else
                Send(.Password & vbCrLf)
                Expected = "OK*"
            End If

            Dim Answer As String = New IO.StreamReader(Client.GetStream()).ReadLine()
            If Not Answer Like Expected Then Throw New Exception("connexion refusée par le serveur (" & Answer & ")")
            If .Type = BROADCAST_SERVER.BROADCAST_SHOUTCAST Then Send(Headers & vbCrLf)

            Dim Start As New ProcessStartInfo("ffmpeg", "-loglevel error -f s16le -ar 44100 -ac 2 -i pipe:0 -ar " & .Frequency & _
                                              " -ac " & IIf(.StereoMode = BROADCAST_AUDIO_MODE.MODE_MONO, 1, 2) & " -b:a " & .Bitrate & "k " & Codecs(.Format) & " -flush_packets 1 pipe:1")
            Start.UseShellExecute = False
            Start.RedirectStandardInput = True
            Start.RedirectStandardOutput = True
            Encoder = Process.Start(Start)
        End With

        Dim Input As IO.Stream = Encoder.StandardInput.BaseStream
        Dim Feeder As New Thread(Sub() Feed(Input))
        Feeder.IsBackground = True
        Feeder.Start()
    End Sub

    Private Sub Send(ByVal Text As String)
        Dim Bytes() As Byte = System.Text.Encoding.UTF8.GetBytes(Text)
        Client.GetStream().Write(Bytes, 0, Bytes.Length)
    End Sub

    ' Alimente l'encodeur en PCM 16 bits stéréo 44,1 kHz au rythme réel : ce que le canal donne,
    ' complété de silence
    Private Sub Feed(ByVal Input As IO.Stream)
        Dim Buffer(176399) As Byte, Length As Integer, Sent As Long
        Dim Clock As Stopwatch = Stopwatch.StartNew()
        Try
            Do
                ' 44100 trames de 4 octets par seconde
                Length = Math.Min(4 * (Clock.ElapsedMilliseconds * 441 \ 10) - Sent, Buffer.Length)
                Array.Clear(Buffer, 0, Length)
                Bass.BASS_ChannelGetData(If(Channel = 0, ChannelMix, Channel), Buffer, Length)
                Input.Write(Buffer, 0, Length)
                Input.Flush()
                Sent += Length
                Thread.Sleep(50)
            Loop
        Catch
            ' L'encodeur a été arrêté
        End Try
    End Sub

    Private Sub CloseConnection()
        Try
            If Not Client Is Nothing Then Client.Close()
            If Not Encoder Is Nothing AndAlso Not Encoder.HasExited Then Encoder.Kill()
        Catch
            ' Déjà fermés par l'autre fil
        End Try
    End Sub

    Private Sub OnConnected(ByVal State As Object)
        If Not _isActive Then Exit Sub
        ActiveStats(StreamInformations.RecupStats)
        If StreamInformations.ActiveMessages Then StreamMessages.StartMessages()
        RaiseEvent Connected(StreamInformations.ID)
    End Sub

    Private Sub OnDisconnected(ByVal State As Object)
        If _isStarted Then ActiveStats(False) Else Release()
        RaiseEvent Disconnected(StreamInformations.ID)
    End Sub

    ' Libère ce que la diffusion utilisait
    Private Sub Release()
        ActiveStats(False)
        StreamMessages.StopMessages()
        If RecordChannel <> 0 Then Bass.BASS_ChannelStop(RecordChannel)
        RecordChannel = 0
    End Sub
#End Region

#Region "Titre et statistiques"
    ''' <summary>
    ''' Sends the stream title to the server while connected.
    ''' </summary>
    Public Sub UpdateTitle(ByVal Title As String, ByVal Url As String)
        If Not _isActive Then Exit Sub
        With StreamInformations
            If .Type = BROADCAST_SERVER.BROADCAST_ICECAST Then
                Request("/admin/metadata?mount=" & Uri.EscapeDataString(.MountPoint) & "&mode=updinfo&song=" & Uri.EscapeDataString(Title), "source", .Password)
            Else
                Request("/admin.cgi?pass=" & Uri.EscapeDataString(.Password) & "&mode=updinfo&song=" & Uri.EscapeDataString(Title), "admin", .Password)
            End If
        End With
    End Sub

    ''' <summary>
    ''' Starts or stops reading the listener count every 5 seconds.
    ''' </summary>
    Public Sub ActiveStats(ByVal Active As Boolean)
        If _timerRecupStats Is Nothing Then
            _timerRecupStats = New System.Windows.Forms.Timer
            _timerRecupStats.Interval = 5000
        End If
        _timerRecupStats.Enabled = Active
        If Not Active Then RaiseEvent StatsUpdated(StreamInformations.ID, "Inactif")
    End Sub

    ' Nombre d'auditeurs / maximum, lus dans les statistiques du serveur
    Private Sub timerRecupStats_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles _timerRecupStats.Tick
        Dim Stats As New Xml.XmlDocument
        Dim Node As Xml.XmlNode
        Try
            With StreamInformations
                If .Type = BROADCAST_SERVER.BROADCAST_ICECAST Then
                    Stats.LoadXml(Request("/admin/stats", .StatsPseudo, .StatsPassword))
                    Node = Stats.SelectSingleNode("//source[@mount='" & .MountPoint & "']")
                    RaiseEvent StatsUpdated(.ID, Node("listeners").InnerText & "/" & Node("max_listeners").InnerText)
                Else
                    Stats.LoadXml(Request("/admin.cgi?mode=viewxml&pass=" & Uri.EscapeDataString(.StatsPassword), .StatsPseudo, .StatsPassword))
                    Node = Stats.DocumentElement
                    RaiseEvent StatsUpdated(.ID, Node("CURRENTLISTENERS").InnerText & "/" & Node("MAXLISTENERS").InnerText)
                End If
            End With
        Catch ex As Exception
            RaiseEvent StatsUpdated(StreamInformations.ID, "Erreur")
        End Try
    End Sub

    ' Requête HTTP au serveur, avec identification
    Private Function Request(ByVal Path As String, ByVal User As String, ByVal Password As String) As String
        Using Web As New Net.WebClient
            Web.Encoding = Text.Encoding.UTF8
            Web.Headers("Authorization") = "Basic " & Convert.ToBase64String(Text.Encoding.UTF8.GetBytes(User & ":" & Password))
            Return Web.DownloadString("http://" & StreamInformations.Server & ":" & StreamInformations.Port & Path)
        End Using
    End Function
#End Region

    ''' <summary>
    ''' Writes StreamInformations back to MRM_BROADCAST.
    ''' </summary>
    Public Sub Save()
        With StreamInformations
            If Not Access.ParameterQuery("UPDATE MRM_BROADCAST SET Nom = ?, ServerAddress = ?, ServerPort = ?, ServerPassword = ?, ServerType = ?, ServerMountPoint = ?, ServerIsPublic = ?, " & _
                                         "StationName = ?, StationWebsite = ?, StationGenre = ?, StationIRC = ?, StationICQ = ?, StationAIM = ?, AudioFormat = ?, AudioBitrate = ?, AudioFrequency = ?, " & _
                                         "AudioMode = ?, AudioSource = ?, AudioSourceLineIn = ?, AutoConnection = ?, AutoReconnection = ?, AutoReconnectDelay = ?, RecupStats = ?, " & _
                                         "ServerStatsPseudo = ?, ServerStatsPassword = ?, ActiveMessages = ? WHERE IDBroadcaster = ?", _
                                         .Nom, .Server, .Port, .Password, CInt(.Type), .MountPoint, .isPublic, _
                                         .StationName, .StationWebsite, .StationGenre, .IRC, .ICQ, .AIM, CInt(.Format), .Bitrate, .Frequency, _
                                         CInt(.StereoMode), CInt(.Source), .SourceLineIn, .AutomaticConnection, .AutoReconnect, .AutoReconnectDelay, .RecupStats, _
                                         .StatsPseudo, .StatsPassword, .ActiveMessages, .ID) Then
                MessageBox.Show("Erreur lors de l'enregistrement du diffuseur :" & ControlChars.CrLf & Access.LastError)
                Logger.LogMessage("Erreur lors de l'enregistrement du diffuseur #" & .ID & " (" & Access.LastError & ")")
            End If
        End With
    End Sub

    Public Sub Dispose()
        StopBroadcast()
        StreamMessages.StopMessages()
        If Not _timerRecupStats Is Nothing Then _timerRecupStats.Dispose()
    End Sub

End Class
End Namespace
