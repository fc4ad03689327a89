Imports Un4seen.Bass

''' <summary>The sound processing (issue 6): the module "Traitement de son logiciel" and the volume track bar.</summary>
Public Class EffectsTests

    ''' <summary>Opens the sound processing module by clicking its icon.</summary>
    Private Shared Function OpenModule(ByVal main As Frm_Main) As AudioControler
        ClickOn(main.PictureBox6)
        Return TraitementSon
    End Function

    <Fact>
    Public Sub EffectSwitchedOnIsOnTheMixerWithItsSettings()
        Dim main As Frm_Main = Program()
        OnUi(Sub()
                 Dim son As AudioControler = OpenModule(main)
                 son.tbCompressorRatio.Value = 20
                 son.tbCompressorThreshold.Value = -12
                 son.cbCompressor.Checked = True
                 Dim comp As BASS_DX8_COMPRESSOR = StandIn.Effects(ChannelMix).OfType(Of BASS_DX8_COMPRESSOR).Single()
                 Assert.Equal(20.0F, comp.fRatio)
                 Assert.Equal(-12.0F, comp.fThreshold)
                 son.cbCompressor.Checked = False
                 Assert.Empty(StandIn.Effects(ChannelMix).OfType(Of BASS_DX8_COMPRESSOR))

                 son.tbReverbTime.Value = 1500
                 son.cbReverb.Checked = True
                 Assert.Equal(1500.0F, StandIn.Effects(ChannelMix).OfType(Of BASS_DX8_REVERB).Single().fReverbTime)
                 son.cbReverb.Checked = False
                 Assert.Empty(StandIn.Effects(ChannelMix).OfType(Of BASS_DX8_REVERB))
             End Sub)
    End Sub

    <Fact>
    Public Sub SettingsComeBackAfterARestart()
        Dim main As Frm_Main = Program()
        OnUi(Sub()
                 Dim son As AudioControler = OpenModule(main)
                 son.nudDAMPGain.Value = 4
                 son.nudDelay.Value = 2
                 son.tbFeedbackDelay.Value = 5000
                 Raise(son.tbFeedbackDelay, "OnScroll")
                 son.tbWetDryDelay.Value = 6000
                 Raise(son.tbWetDryDelay, "OnScroll")
                 son.tbEqualiser6.Value = 4
                 Raise(son.tbEqualiser6, "OnScroll")

                 ' A new start, as Frm_Main_Load does it, on the same database
                 Config = New clsConfig()
                 GetDAMPConfig()
                 GetDelayConfig()
                 InitializeMixer()
                 Assert.Equal(2.0, _Delay.DelaySeconds)
                 Assert.Equal(0.5, _Delay.Feedback)
                 Assert.Equal(0.6, _Delay.WetDry)
                 Assert.Equal(4.0F, StandIn.Effects(ChannelMix).OfType(Of BASS_DX8_PARAMEQ).Single(Function(eq) eq.fCenter = 3000).fGain)

                 son = OpenModule(main)
                 Assert.Equal(4D, son.nudDAMPGain.Value)
                 Assert.Equal(2D, son.nudDelay.Value)
                 Assert.Equal(6000, son.tbWetDryDelay.Value)
                 Assert.Equal(4, son.tbEqualiser6.Value)
             End Sub)
    End Sub

    <Fact>
    Public Sub VolumeTrackBarSetsTheGainOnTheMixer()
        Dim main As Frm_Main = Program()
        OnUi(Sub()
                 main.TbVol.Value = 45
                 Raise(main.TbVol, "OnScroll")
                 Assert.True(StandIn.Effects(ChannelMix).Contains(_VolumeGain))
                 Assert.Equal(0.5, _VolumeGain.Gain)
                 main.TbVol.Value = 90
                 Raise(main.TbVol, "OnScroll")
             End Sub)
    End Sub

End Class
