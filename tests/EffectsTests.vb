Imports Un4seen.Bass

''' <summary>The sound processing (issue 6): the module "Traitement de son logiciel" and the volume track bar.</summary>
Public Class EffectsTests

    Public Sub New()
        Silence()
    End Sub

    ''' <summary>Opens the sound processing module by clicking its icon.</summary>
    Private Shared Function OpenModule(ByVal main As Frm_Main) As AudioControler
        ' Returns TraitementSon, the module that the click on the icon displays.
        ClickOn(main.PictureBox6)
        Return TraitementSon
    End Function

    ''' <summary>Puts a 10 s sine of the given amplitude on air, as the playlist's "Lecture" does.</summary>
    Private Shared Sub PlaySine(ByVal main As Frm_Main, ByVal amplitude As Double)
        ' Each file gets a GUID name, so tests that call this never share or overwrite a file.
        Dim wav As String = MakeWav(IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid.ToString("N") & ".wav"), 10, amplitude)
        OnUi(Sub() Add_To_List(wav, False))
        ClickOn(main.Btn_Play)
    End Sub

    <Fact>
    Public Sub EffectSwitchedOnIsSavedWithItsSettings()
        Dim main As Frm_Main = Program()
        OnUi(Sub()
                 Dim son As AudioControler = OpenModule(main)
                 ' The ratio is set before the box is checked. Checking the box must store both
                 ' the active flag and the ratio in Config at once.
                 son.tbCompressorRatio.Value = 20
                 son.cbCompressor.Checked = True
                 Assert.True(CBool(Config("CompressorIsActive")))
                 Assert.Equal(20, CInt(Config("CompressorRatio")))
                 son.cbCompressor.Checked = False
                 Assert.False(CBool(Config("CompressorIsActive")))

                 son.tbReverbTime.Value = 1500
                 son.cbReverb.Checked = True
                 Assert.True(CBool(Config("ReverbIsActive")))
                 Assert.Equal(1500, CInt(Config("ReverbTime")))
                 son.cbReverb.Checked = False
                 Assert.False(CBool(Config("ReverbIsActive")))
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
                 ' Setting Value on a WinForms TrackBar does not raise Scroll, which fires only on
                 ' user input, so the scroll handler that stores the setting is raised by hand.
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
                 ' The stored track bar values are divided by 10000: 5000 gives a feedback of 0.5
                 ' and 6000 a wet/dry of 0.6. Equaliser 6 sets the 3000 band to 4.
                 Assert.Equal(2.0, _Delay.DelaySeconds)
                 Assert.Equal(0.5, _Delay.Feedback)
                 Assert.Equal(0.6, _Delay.WetDry)
                 Assert.Equal(4, _BandGain(3000))

                 son = OpenModule(main)
                 Assert.Equal(4D, son.nudDAMPGain.Value)
                 Assert.Equal(2D, son.nudDelay.Value)
                 Assert.Equal(6000, son.tbWetDryDelay.Value)
                 Assert.Equal(4, son.tbEqualiser6.Value)
             End Sub)
    End Sub

    <Fact>
    Public Sub TheDelayTimeReadsBackWhereTheDecimalSeparatorIsAPoint()
        Dim main As Frm_Main = Program()
        OnUi(Sub()
                 Dim culture As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
                 Try
                     ' With en-US, a point is the decimal separator when the delay is stored and
                     ' when LoadDelay parses it back.
                     Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("en-US")
                     Config("DelayTime") = 0.5
                     ' Only the delay is read: the other settings were stored with a comma.
                     Dim panel As New AudioControler
                     ' LoadDelay is a private instance method, so it is called through reflection
                     ' on a new panel that is not shown.
                     GetType(AudioControler).GetMethod("LoadDelay", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(panel, Nothing)
                     Assert.Equal(0.5D, panel.nudDelay.Value)
                 Finally
                     Threading.Thread.CurrentThread.CurrentCulture = culture
                 End Try
             End Sub)
    End Sub

    <Fact>
    Public Sub ALowerVolumeLowersTheMixersLevel()
        Dim main As Frm_Main = Program()
        ' BASS_ChannelGetLevel packs the left level into the low word and the right level into the
        ' high word. The low word, the left level, is compared before and after.
        Dim level As Func(Of Integer) = Function() Utils.LowWord32(CInt(main.Invoke(Function() Bass.BASS_ChannelGetLevel(ChannelMix))))
        PlaySine(main, 0.5)
        Try
            ' The pause lets the sine reach the mixer before the loud level is measured.
            Threading.Thread.Sleep(300)
            Dim loud As Integer = level()
            ' Volume 30 out of 90 should give about a third of the level. With loud at 20000, the
            ' accepted range is 6000 to 7400.
            OnUi(Sub()
                     main.TbVol.Value = 30
                     Raise(main.TbVol, "OnScroll")
                 End Sub)
            ' 30 out of 90: a third of the level
            Assert.InRange(level(), loud * 0.3, loud * 0.37)
        Finally
            OnUi(Sub()
                     ' The volume is put back to 90 for the next tests, even on failure.
                     main.TbVol.Value = 90
                     Raise(main.TbVol, "OnScroll")
                 End Sub)
        End Try
    End Sub

    <Fact>
    Public Sub DampRaisesAQuietTrackUntilItMeetsTheVolume()
        Dim main As Frm_Main = Program()
        Dim son As AudioControler = Nothing
        OnUi(Sub()
                 son = OpenModule(main)
                 ' 2.5 is the gain limit. The test expects the gain to settle below it.
                 son.nudDAMPGain.Value = 2.5D
                 son.cbDAMP.Checked = True
             End Sub)
        PlaySine(main, 0.5)
        Try
            Dim label As Func(Of String) = Function() CStr(main.Invoke(Function() son.lblDAMPCurrentGain.Text))
            ' Waits until the label shows any gain other than x1, in either the whole-number or
            ' the two-decimal form.
            Assert.True(WaitFor(Function() son.lblDAMPCurrentGain.Text <> "Gain actuel : x1" AndAlso son.lblDAMPCurrentGain.Text <> "Gain actuel : x1,00"))
            ' The gain settles where the meters read the volume (90 %) within 3 points: about x1.9 here,
            ' below the x2.5 limit.
            Dim settled As String
            ' Reads the label, then waits one second. The loop ends once the label has not changed
            ' over that second, or once playback has stopped.
            Do
                settled = label()
                Threading.Thread.Sleep(1000)
            Loop Until label() = settled OrElse Not clsAudio.isPlaying()
            ' The settled gain must lie between 1.8 and 2.05.
            Assert.InRange(_DAMPGain.Gain, 1.8, 2.05)
        Finally
            OnUi(Sub() son.cbDAMP.Checked = False)
        End Try
    End Sub

End Class
