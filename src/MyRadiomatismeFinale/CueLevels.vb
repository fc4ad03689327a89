Imports Un4seen.Bass
Namespace MyRadiomatismeFinale
Public Class CueLevels
    Dim Channel As Integer
    Dim _Running As Boolean = True
    Dim _CueIn As Long
    Dim _CueOut As Long
    Dim tempLevel As Double
    Dim Buffer() As Byte
    Dim CreatedHere As Boolean = False

    Public Sub New(ByVal Chan As Integer, Optional ByVal BufferSize As Double = 0.05) ' 50ms buffer by default
        Channel = Chan
        Array.Resize(Buffer, CInt(Bass.BASS_ChannelSeconds2Bytes(Channel, BufferSize)))
    End Sub

    Public Sub New(ByVal Filename As String, Optional ByVal BufferSize As Double = 0.05)
        Channel = Bass.BASS_StreamCreateFile(Filename, 0, 0, BASSFlag.BASS_STREAM_DECODE)
        CreatedHere = True
        Array.Resize(Buffer, CInt(Bass.BASS_ChannelSeconds2Bytes(Channel, BufferSize)))
    End Sub

    Public Function CueIn() As Long
        Bass.BASS_ChannelSetPosition(Channel, 0)
        Do

            Bass.BASS_ChannelGetData(Channel, Buffer, Buffer.Length)
            tempLevel = GetDB(Bass.BASS_ChannelGetLevel(Channel))
            If tempLevel > Config.Item("DetectCueInLevel") Then
                Return Bass.BASS_ChannelGetPosition(Channel) - Buffer.Length
            End If
            Application.DoEvents()
        Loop While Bass.BASS_ChannelIsActive(Channel) = BASSActive.BASS_ACTIVE_PLAYING
        Return 0
    End Function

    Public Function CueOut() As Long

        Dim belowFound As Boolean = False
        Dim dBNow As Double
        Dim RetVar As Long = Bass.BASS_ChannelGetLength(Channel)
        Static Live As Boolean = True
        Static CueOutLevel As Double = Convert.ToDouble(Config.Item("DetectCueOutLevel")) ' Because for some reason getting it from the datagrid every time breaks my app.
        belowFound = False
        Dim position As Long
        While Bass.BASS_ChannelIsActive(Channel) = BASSActive.BASS_ACTIVE_PLAYING
            Bass.BASS_ChannelGetData(Channel, Buffer, Buffer.Length)
            dBNow = GetDB(Bass.BASS_ChannelGetLevel(Channel))

            If dBNow < CueOutLevel Then
                If belowFound = False Then

                    ' our value is below our treshhold (value.Item"DetectCueOutLevel")
                    RetVar = Bass.BASS_ChannelGetPosition(Channel)
                    belowFound = True
                End If
            Else
                'We ran into the beginning of the last peak: the quiet part before it was not the end
                belowFound = False
                ' (the level read past the end, -1, is no peak)
                If Bass.BASS_ChannelIsActive(Channel) = BASSActive.BASS_ACTIVE_PLAYING Then RetVar = Bass.BASS_ChannelGetLength(Channel)
            End If
            Application.DoEvents()
        End While

        Return RetVar

    End Function

    Protected Overrides Sub Finalize()
        ' The decode stream the filename constructor opened is freed with the instance.
        If CreatedHere Then Bass.BASS_StreamFree(Channel)
        MyBase.Finalize()
    End Sub

    Private Function GetDB(ByVal Level As Integer) As Double
        Return Utils.LevelToDB((Utils.LowWord32(Level) + Utils.HighWord32(Level)) \ 2, 32768)
    End Function
End Class

End Namespace
