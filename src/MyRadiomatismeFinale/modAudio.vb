' Builds one shared 44.1 kHz stereo BASS mixer, attaches volume and effect processing to it and
' starts it playing; AddChannel then plugs source streams into that mixer. AddChannel does nothing
' while _DAMPGain is Nothing.
Imports System.Windows.Forms

Imports Un4seen.Bass
Imports Un4seen.Bass.AddOn.Mix
Imports Un4seen.Bass.AddOn.Tags
Imports Un4seen.Bass.AddOn.Fx
Imports Un4seen.Bass.Misc
Imports System.Math

Namespace MyRadiomatismeFinale
Module modAudio

    Public ChannelMix As Integer

    'Initialise le mixer
    Public Sub InitializeMixer()

        Const iSampleRate As Integer = 44100

        ChannelMix = BassMix.BASS_Mixer_StreamCreate(iSampleRate, 2, BASSFlag.BASS_MIXER_POSEX)
        ' A failure is only reported, and setup carries on with a zero handle.
        If (ChannelMix = 0) Then
            MessageBox.Show("Could not create mixer!")
        End If

        'Enable effects on initialized mixer
        InitializeVolume(ChannelMix)
        InitializeDAMP(ChannelMix)
        InitializeDelay(ChannelMix)
        InitializeReverb(ChannelMix)
        InitializeEqualizer(ChannelMix)
        InitializeCompressor(ChannelMix)

        'Start mixer
        Bass.BASS_ChannelPlay(ChannelMix, True)

    End Sub

    'Ajoute un canal au mixer
    Public Sub AddChannel(channel As Integer)

        If _DAMPGain Is Nothing Then Exit Sub

        _DAMPGain.Gain = 1

        ' Each source is buffered, downmixed to the mixer's format and freed automatically when it
        ' ends; on failure the numeric BASS error code is shown.
        If Not BassMix.BASS_Mixer_StreamAddChannel(ChannelMix, channel, BASSFlag.BASS_MIXER_BUFFER Or BASSFlag.BASS_MIXER_DOWNMIX Or BASSFlag.BASS_STREAM_AUTOFREE) Then
            MsgBox(Bass.BASS_ErrorGetCode())
        End If

    End Sub

End Module
End Namespace
