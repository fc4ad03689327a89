Imports Un4seen.Bass
Imports Un4seen.Bass.Misc

Namespace MyRadiomatismeFinale
''' <summary>
''' Traitement de son logiciel sur le mixer : volume, DAMP, delay, reverb, égaliseur 10 bandes et
''' compresseur. Les réglages sont lus et sauvés dans mrm_config par Config.
''' </summary>
Partial Module modAudio

    ' Priorités dans la chaîne du canal : la plus haute passe en premier.
    ' Égaliseur 6, compresseur 5, reverb 4, delay 3, DAMP 2, volume 1.

    Public _VolumeGain As DSP_Gain
    Public _DAMPGain As DSP_Gain
    Public _Delay As DSP_Delay

    ' Fréquences centrales des bandes, dans l'ordre des curseurs tbEqualiser1 à 10
    Public _BandValues() As Integer = {80, 170, 310, 800, 1000, 3000, 6000, 12000, 14000, 16000}
    ' Gain (dB, -10 à 10) de chaque bande, par fréquence
    Public _BandGain As New Dictionary(Of Integer, Integer)
    ''' <summary>
    ''' Maps each band frequency to the effect handle from BASS_ChannelSetFX. UpdateFX and
    ''' RemoveEqualizer look handles up here, so InitializeEqualizer must run first or the lookup
    ''' throws KeyNotFoundException.
    ''' </summary>
    Private _BandFX As New Dictionary(Of Integer, Integer)

    ''' <summary>
    ''' Holds only the most recent reverb handle, and SetReverbStatut(False) removes that one.
    ''' </summary>
    Private _ReverbFX As Integer
    Private _CompressorFX As Integer

    ' Écrit la valeur par défaut d'une clé absente
    Private Sub SetDefault(ByVal key As String, ByVal value As Object)
        ' Existing values are never overwritten, so saved user settings survive every Get...Config
        ' call.
        If Not Config.ConfigValueExists(key) Then Config(key) = value
    End Sub

#Region "Volume et DAMP"
    Public Sub InitializeVolume(ByVal channel As Integer)
        ' Unity gain at priority 1, the lowest, so volume is applied after every other effect in
        ' the chain.
        _VolumeGain = New DSP_Gain(channel, 1)
    End Sub

    Public Sub RemoveVolume()
        _VolumeGain.Stop()
    End Sub

    Public Sub GetDAMPConfig()
        SetDefault("DAMPEnabled", False)
        SetDefault("DAMPMaxLevel", 2.5)
        SetDefault("DAMPAddLevel", 0.03)
        SetDefault("DAMPSubLevelSmall", -0.07)
        SetDefault("DAMPSubLevelHigh", -0.2)
    End Sub

    Public Sub InitializeDAMP(ByVal channel As Integer)
        ' Priority 2 places DAMP just before the volume gain and after delay, reverb, compressor
        ' and equaliser.
        _DAMPGain = New DSP_Gain(channel, 2)
    End Sub

    Public Sub RemoveDAMP()
        _DAMPGain.Stop()
    End Sub
#End Region

#Region "Delay"
    Public Sub GetDelayConfig()
        SetDefault("DelayEnabled", False)
        SetDefault("DelayTime", 0.1)
        ' Feedback and dry/wet are stored on a 0 to 10000 scale, which InitializeDelay divides
        ' down.
        SetDefault("DelayFeedback", 3000)
        SetDefault("DelayDryWet", 4000)
    End Sub

    ' Le delay est créé même désactivé (arrêté), pour que le module puisse le régler
    Public Sub InitializeDelay(ByVal channel As Integer)
        _Delay = New DSP_Delay(channel, 3)
        _Delay.DelaySeconds = Config("DelayTime")
        ' For example, 3000 becomes a feedback of 0.3 and a dry/wet of 4000 becomes 0.4.
        _Delay.Feedback = Config("DelayFeedback") / 10000
        _Delay.WetDry = Config("DelayDryWet") / 10000
        ' Values are set before stopping, so a later restart uses the configured settings.
        If Not CBool(Config("DelayEnabled")) Then _Delay.Stop()
    End Sub

    Public Sub RemoveDelay()
        _Delay.Stop()
    End Sub
#End Region

#Region "Reverb"
    Public Sub InitializeReverb(ByVal channel As Integer)
        ' When inactive, no reverb effect exists and _ReverbFX keeps its previous value until
        ' SetReverbStatut(channel, True).
        If Config("ReverbIsActive") Then SetReverbStatut(channel, True)
    End Sub

    Public Sub SetReverbStatut(ByVal channel As Integer, ByVal active As Boolean)
        If active Then
            _ReverbFX = Bass.BASS_ChannelSetFX(channel, BASSFXType.BASS_FX_DX8_REVERB, 4)
            ' The preset is read from the configuration and written straight back by
            ' SetReverbPreset.
            SetReverbPreset(Config("ReverbMix"), Config("ReverbTime"), Config("ReverbGain"))
        Else
            Bass.BASS_ChannelRemoveFX(channel, _ReverbFX)
        End If
    End Sub

    Public Sub SetReverbPreset(ByVal mix As Integer, ByVal time As Integer, ByVal gain As Integer)
        ' _ReverbFX must come from SetReverbStatut(True) first. The values are applied before they
        ' are saved.
        Bass.BASS_FXSetParameters(_ReverbFX, New BASS_DX8_REVERB With {.fReverbMix = mix, .fReverbTime = time, .fInGain = gain})
        Config("ReverbMix") = mix
        Config("ReverbTime") = time
        Config("ReverbGain") = gain
    End Sub
#End Region

#Region "Equalizer"
    Public Sub InitializeEqualizer(ByVal channel As Integer)
        For Each band As Integer In _BandValues
            ' Each of the ten frequencies gets its own parametric EQ at priority 6, so all bands
            ' run ahead of the compressor.
            _BandFX(band) = Bass.BASS_ChannelSetFX(channel, BASSFXType.BASS_FX_DX8_PARAMEQ, 6)
            ' Une bande jamais réglée vaut 0 dB
            UpdateFX(band, Config("EqualizerBand" & band), False)
        Next
    End Sub

    Public Sub UpdateFX(ByVal band As Integer, ByVal gain As Integer, ByVal save As Boolean)
        _BandGain(band) = gain
        ' fCenter is the band frequency itself in hertz. For example, band 3000 with gain -4 cuts
        ' 4 dB around 3000 Hz.
        Bass.BASS_FXSetParameters(_BandFX(band), New BASS_DX8_PARAMEQ With {.fCenter = band, .fGain = gain})
        ' InitializeEqualizer passes False, so loading values does not write them back to the
        ' configuration.
        If save Then Config("EqualizerBand" & band) = gain
    End Sub

    Public Sub RemoveEqualizer(ByVal channel As Integer)
        ' _BandFX and _BandGain are left filled, so their handles are stale until
        ' InitializeEqualizer replaces them.
        For Each fx As Integer In _BandFX.Values
            Bass.BASS_ChannelRemoveFX(channel, fx)
        Next
    End Sub
#End Region

#Region "Compressor"
    Public Sub InitializeCompressor(ByVal channel As Integer)
        If Config("CompressorIsActive") Then SetCompressorStatut(channel, True)
    End Sub

    Public Sub SetCompressorStatut(ByVal channel As Integer, ByVal active As Boolean)
        If active Then
            _CompressorFX = Bass.BASS_ChannelSetFX(channel, BASSFXType.BASS_FX_DX8_COMPRESSOR, 5)
            ' Configuration values pass through Integer parameters, so any fractional setting is
            ' rounded before it is applied.
            SetCompressorPreset(Config("CompressorAttack"), Config("CompressorRelease"), Config("CompressorThreshold"), Config("CompressorPredelay"), Config("CompressorGain"), Config("CompressorRatio"))
        Else
            Bass.BASS_ChannelRemoveFX(channel, _CompressorFX)
        End If
    End Sub

    Public Sub SetCompressorPreset(ByVal attack As Integer, ByVal release As Integer, ByVal threshold As Integer, ByVal predelay As Integer, ByVal gain As Integer, ByVal ratio As Integer)
        ' This needs the handle from SetCompressorStatut(True). As with reverb, the effect is
        ' updated before the six keys are saved.
        Bass.BASS_FXSetParameters(_CompressorFX, New BASS_DX8_COMPRESSOR With {.fAttack = attack, .fRelease = release, .fThreshold = threshold, .fPredelay = predelay, .fGain = gain, .fRatio = ratio})
        Config("CompressorAttack") = attack
        Config("CompressorRelease") = release
        Config("CompressorThreshold") = threshold
        Config("CompressorPredelay") = predelay
        Config("CompressorGain") = gain
        Config("CompressorRatio") = ratio
    End Sub
#End Region

End Module
End Namespace
