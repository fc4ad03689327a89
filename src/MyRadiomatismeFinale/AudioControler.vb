' Binds the audio-effect controls (DAMP, delay, reverb, a ten-band equalizer and a compressor) to
' the shared Config store and to the effect routines. On Load, each Load routine copies Config
' values into its controls and colours its panel green when the effect is enabled and red when it
' is off. Later user edits go through handlers that write back to Config and, except for DAMP,
' also push values to the delay object, the reverb and compressor routines or UpdateFX. While
' isLoading is True, every handler returns before touching Config, so controls can be filled
' programmatically without being echoed back.
Imports Un4seen.Bass
Imports Un4seen.Bass.Misc
Namespace MyRadiomatismeFinale
Public Class AudioControler

	''' <summary>
	''' Guard flag for programmatic control updates; every change handler checks it, and
	''' cbDelay_CheckedChanged checks it only after recolouring.
	''' </summary>
	Private isLoading As Boolean = False

	Public Sub New()

		' This call is required by the Windows Form Designer.
		isLoading = True
		InitializeComponent()

		' Add any initialization after the InitializeComponent() call.
		isLoading = False
	End Sub

	Private Sub AudioControler_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
		' Raising the flag keeps each control assignment below from firing its handler, so loading
		' neither rewrites Config nor restarts effects.
		isLoading = True
		' DAMP
		LoadDAMP()
		' Delay
		LoadDelay()
		' Reverb
		LoadReverb()
		' Equalizer
		LoadEqualizer()
		' Compressor
		LoadCompressor()
		isLoading = False
	End Sub

#Region "Common"
	''' <summary>
	''' Recolours a section: the panel and its checkbox get the background colour, and direct
	''' children of the panel named "Label…" or "lbl…" get the text colour; nested controls are not
	''' reached.
	''' </summary>
	Private Sub ChangeColor(ByVal pnl As Panel, ByVal cb As CheckBox, ByVal clr As Color, ByVal clr_text As Color)
		pnl.BackColor = clr
		cb.BackColor = clr
		For Each ctrl As Control In pnl.Controls
			If ctrl.Name.StartsWith("Label") Or ctrl.Name.StartsWith("lbl") Then
				ctrl.ForeColor = clr_text
			End If
		Next
	End Sub
#End Region


#Region "DAMP"

	''' <summary>
	''' Only the DAMP keys get defaults here, written into Config when absent, so the reads below
	''' always find a value.
	''' </summary>
	Private Sub LoadDAMP()
		' <add key="DAMPEnabled" value="False" />
		If Not Config.ConfigValueExists("DAMPEnabled") Then Config("DAMPEnabled") = False
		' <add key="DAMPMaxLevel" value="2.5" />
		If Not Config.ConfigValueExists("DAMPMaxLevel") Then Config("DAMPMaxLevel") = 2.5
		' <add key="DAMPAddLevel" value="0.03" /> ' x le volume d'entrée
		If Not Config.ConfigValueExists("DAMPAddLevel") Then Config("DAMPAddLevel") = 0.03
		' <add key="DAMPSubLevelSmall" value="-0.07" />
		If Not Config.ConfigValueExists("DAMPSubLevelSmall") Then Config("DAMPSubLevelSmall") = -0.07
		' <add key="DAMPSubLevelHigh" value="-0.2" />
		If Not Config.ConfigValueExists("DAMPSubLevelHigh") Then Config("DAMPSubLevelHigh") = -0.2

		' Initialisation ...
		Me.cbDAMP.Checked = Config("DAMPEnabled")
		' Values are clamped for display only: a stored 0.5 shows as 1, and a stored 0 loss shows
		' as -0.01. Config keeps the raw value because the ValueChanged handlers exit while
		' isLoading is set.
		Me.nudDAMPGain.Value = IIf(Config("DAMPMaxLevel") < 1, 1, Config("DAMPMaxLevel"))
		Me.nudDAMPAdd.Value = IIf(Config("DAMPAddLevel") < 0.01, 0.01, Config("DAMPAddLevel"))
		Me.nudDAMPLost.Value = IIf(Config("DAMPSubLevelSmall") > -0.01, -0.01, Config("DAMPSubLevelSmall"))
		Me.nudDAMPHighLost.Value = IIf(Config("DAMPSubLevelHigh") > -0.01, -0.01, Config("DAMPSubLevelHigh"))

		If Config("DAMPEnabled") Then
			ChangeColor(Me.PanelDAMP, Me.cbDAMP, Color.LightGreen, Color.ForestGreen)
		Else
			ChangeColor(Me.PanelDAMP, Me.cbDAMP, Color.LightCoral, Color.Red)
		End If
	End Sub

	''' <summary>
	''' The DAMP handlers only store the new setting in Config; nothing is applied to an effect
	''' object from here.
	''' </summary>
	Private Sub Cb_DAMP_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbDAMP.CheckedChanged
		If isLoading Then Exit Sub
		Config("DAMPEnabled") = sender.Checked
		If Config("DAMPEnabled") Then
			ChangeColor(Me.PanelDAMP, Me.cbDAMP, Color.LightGreen, Color.ForestGreen)
		Else
			ChangeColor(Me.PanelDAMP, Me.cbDAMP, Color.LightCoral, Color.Red)
		End If
	End Sub

	Private Sub NUD_DAMPGain_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudDAMPGain.ValueChanged
		If isLoading Then Exit Sub
		Config("DAMPMaxLevel") = sender.Value
	End Sub
	Private Sub nudDAMPAdd_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudDAMPAdd.ValueChanged
		If isLoading Then Exit Sub
		Config("DAMPAddLevel") = sender.Value
	End Sub
	Private Sub nudDAMPLost_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudDAMPLost.ValueChanged
		If isLoading Then Exit Sub
		Config("DAMPSubLevelSmall") = sender.Value
	End Sub
	Private Sub nudDAMPHighLost_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudDAMPHighLost.ValueChanged
		If isLoading Then Exit Sub
		Config("DAMPSubLevelHigh") = sender.Value
	End Sub
#End Region

#Region "Delay"

	Private Sub LoadDelay()
		' Initialisation ...
		Me.cbDelay.Checked = Config("DelayEnabled")
		' The text is read with a point as decimal separator whatever the culture: a stored "0,5"
		' becomes "0.5", so both forms read as one half.
		Me.nudDelay.Value = Decimal.Parse(Config("DelayTime").ToString.Replace(",", "."), Globalization.CultureInfo.InvariantCulture)
		Me.tbFeedbackDelay.Value = Config("DelayFeedback")
		Me.tbWetDryDelay.Value = Config("DelayDryWet")

		If Config("DelayEnabled") Then
			ChangeColor(Me.panelDelay, Me.cbDelay, Color.LightGreen, Color.ForestGreen)
		Else
			ChangeColor(Me.panelDelay, Me.cbDelay, Color.LightCoral, Color.Red)
		End If
	End Sub

	''' <summary>
	''' Unlike the other sections, the colour is refreshed before the isLoading check, so it also
	''' follows the checkbox while loading.
	''' </summary>
	Private Sub cbDelay_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbDelay.CheckedChanged
		If sender.Checked Then
			ChangeColor(Me.panelDelay, Me.cbDelay, Color.LightGreen, Color.ForestGreen)
		Else
			ChangeColor(Me.panelDelay, Me.cbDelay, Color.LightCoral, Color.Red)
		End If
		If isLoading Then Exit Sub
		' The setting is saved even when no delay object exists yet. With one present, unchecking
		' stops it and checking rebuilds it on ChannelMix through InitializeDelay.
		Config("DelayEnabled") = sender.Checked
		If IsNothing(_Delay) Then Exit Sub
		If Config("DelayEnabled") = False Then
			_Delay.Stop()
		Else
			InitializeDelay(ChannelMix)
		End If
	End Sub

	Private Sub nudDelay_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudDelay.ValueChanged
		If isLoading Then Exit Sub
		Config("DelayTime") = sender.Value
		' Pluralises the unit label: 2.5 gives "secondes", 1.5 gives "seconde".
		Label18.Text = "seconde" & IIf(Config("DelayTime") >= 2, "s", Nothing)
		If Config("DelayTime") = False Then Exit Sub
		If IsNothing(_Delay) Then Exit Sub
		' The new time reaches the delay object whether or not the delay is enabled, unlike
		' feedback and wet/dry.
		_Delay.DelaySeconds = Config("DelayTime")
	End Sub

	Private Sub tbFeedbackDelay_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbFeedbackDelay.Scroll
		If isLoading Then Exit Sub
		Config("DelayFeedback") = sender.Value
		If Config("DelayEnabled") = False Then Exit Sub
		If IsNothing(_Delay) Then Exit Sub
		' The integer trackbar position is scaled down by 10000, so a position of 2500 sets a
		' feedback of 0.25. Disabled or absent delay only stores the value.
		_Delay.Feedback = Config("DelayFeedback") / 10000
	End Sub

	Private Sub tbWetDryDelay_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbWetDryDelay.Scroll
		If isLoading Then Exit Sub
		Config("DelayDryWet") = sender.Value
		If Config("DelayEnabled") = False Then Exit Sub
		If IsNothing(_Delay) Then Exit Sub
		_Delay.WetDry = Config("DelayDryWet") / 10000
	End Sub

#End Region

#Region "Reverb"
	Private Sub LoadReverb()
		' Initialisation ...
		Me.cbReverb.Checked = Config("ReverbIsActive")
		' The checkbox is set before the colour is applied, and the unit labels are filled by hand
		' because the trackbar handler is suppressed during loading.
		Me.tbReverbMix.Value = Config("ReverbMix")
		Me.tbReverbTime.Value = Config("ReverbTime")
		Me.lblReverbTime.Text = Me.tbReverbTime.Value & " ms"
		Me.tbReverbGain.Value = Config("ReverbGain")
		Me.lblReverbGain.Text = Me.tbReverbGain.Value & " dB"
		If Config("ReverbIsActive") Then
			Me.ChangeColor(Me.pnlReverb, Me.cbReverb, Color.LightGreen, Color.ForestGreen)
		Else
			Me.ChangeColor(Me.pnlReverb, Me.cbReverb, Color.LightCoral, Color.Red)
		End If
	End Sub

	Private Sub cbReverb_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbReverb.CheckedChanged
		If isLoading Then Exit Sub
		If sender.Checked Then
			Me.ChangeColor(Me.pnlReverb, Me.cbReverb, Color.LightGreen, Color.ForestGreen)
		Else
			Me.ChangeColor(Me.pnlReverb, Me.cbReverb, Color.LightCoral, Color.Red)
		End If
		' The reverb routine is switched on ChannelMix before the new state is written to Config.
		SetReverbStatut(ChannelMix, sender.Checked)
		Config("ReverbIsActive") = sender.Checked
	End Sub

	''' <summary>
	''' One handler serves all three reverb trackbars. Only time and gain have unit labels, but
	''' every change resends the full mix/time/gain triple to SetReverbPreset.
	''' </summary>
	Private Sub TrackbarReverb_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbReverbTime.ValueChanged, tbReverbMix.ValueChanged, tbReverbGain.ValueChanged
		If isLoading Then Exit Sub
		If sender.Name = "tbReverbTime" Then
			Me.lblReverbTime.Text = sender.Value & " ms"
		ElseIf sender.Name = "tbReverbGain" Then
			Me.lblReverbGain.Text = sender.Value & " dB"
		End If
		SetReverbPreset(Me.tbReverbMix.Value, Me.tbReverbTime.Value, Me.tbReverbGain.Value)
	End Sub
#End Region

#Region "Equalizer"
	Private Sub LoadEqualizer()
		For i As Integer = 1 To 10
			' Trackbars are found by name, "tbEqualiser1" to "tbEqualiser10", so trackbar i takes
			' the gain indexed by the zero-based _BandValues(i - 1).
			CType(Me.PnlEqualizer.Controls("tbEqualiser" & i), TrackBar).Value = _BandGain(_BandValues(i - 1))
		Next
	End Sub

	Private Sub tbEqualiser_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbEqualiser10.Scroll, tbEqualiser9.Scroll, tbEqualiser8.Scroll, tbEqualiser7.Scroll, tbEqualiser6.Scroll, tbEqualiser5.Scroll, tbEqualiser4.Scroll, tbEqualiser3.Scroll, tbEqualiser2.Scroll, tbEqualiser1.Scroll
		If isLoading Then Exit Sub
		' The trackbar's Tag is passed as the first UpdateFX argument together with its new
		' position.
		UpdateFX(sender.tag, sender.Value, True)
	End Sub
#End Region

#Region "Compressor"

	Private Sub LoadCompressor()
		tbCompressorAttack.Value = Config("CompressorAttack")
		lblCompressorAttack.Text = tbCompressorAttack.Value & " ms"
		tbCompressorRelease.Value = Config("CompressorRelease")
		lblCompressorRelease.Text = tbCompressorRelease.Value & " ms"
		tbCompressorThreshold.Value = Config("CompressorThreshold")
		lblCompressorThreshold.Text = tbCompressorThreshold.Value & " dB"

		tbCompressorPreDelay.Value = Config("CompressorPredelay")
		lblCompressorPreDelay.Text = tbCompressorPreDelay.Value & " ms"
		tbCompressorGain.Value = Config("CompressorGain")
		lblCompressorGain.Text = tbCompressorGain.Value & " dB"
		tbCompressorRatio.Value = Config("CompressorRatio")
		' The ratio label shows the bare trackbar value, with no unit.
		lblCompressorRatio.Text = tbCompressorRatio.Value

		cbCompressor.Checked = Config("CompressorIsActive")
		If Config("CompressorIsActive") Then
			Me.ChangeColor(Me.pnlCompressor, Me.cbCompressor, Color.LightGreen, Color.ForestGreen)
		Else
			Me.ChangeColor(Me.pnlCompressor, Me.cbCompressor, Color.LightCoral, Color.Red)
		End If

	End Sub

	Private Sub cbCompressor_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbCompressor.CheckedChanged
		If isLoading Then Exit Sub
		If sender.Checked Then
			Me.ChangeColor(Me.pnlCompressor, Me.cbCompressor, Color.LightGreen, Color.ForestGreen)
		Else
			Me.ChangeColor(Me.pnlCompressor, Me.cbCompressor, Color.LightCoral, Color.Red)
		End If
		' The compressor routine is switched on ChannelMix before the new state is stored in
		' Config.
		SetCompressorStatut(ChannelMix, sender.Checked)
		Config("CompressorIsActive") = sender.Checked
	End Sub

	Private Sub TrackbarCompressor_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbCompressorThreshold.ValueChanged, tbCompressorRatio.ValueChanged, tbCompressorRelease.ValueChanged, tbCompressorPreDelay.ValueChanged, tbCompressorGain.ValueChanged, tbCompressorAttack.ValueChanged
		If isLoading Then Exit Sub

		If sender.Name = "tbCompressorThreshold" Or sender.Name = "tbCompressorGain" Then
			' The label is located by name: dropping the "tb" prefix from "tbCompressorGain" gives
			' "lblCompressorGain", which must exist in the same parent control.
			sender.Parent.Controls("lbl" & sender.Name.Substring(2)).Text = sender.Value & " dB"
		ElseIf sender.Name = "tbCompressorRatio" Then
			lblCompressorRatio.Text = sender.Value
		Else
			' Every remaining trackbar (attack, release, pre-delay) is treated as a time in
			' milliseconds.
			sender.Parent.Controls("lbl" & sender.Name.Substring(2)).Text = sender.Value & " ms"
		End If
		' Each change resends all six compressor values in the fixed order attack, release,
		' threshold, pre-delay, gain, ratio.
		SetCompressorPreset(tbCompressorAttack.Value, tbCompressorRelease.Value, tbCompressorThreshold.Value, tbCompressorPreDelay.Value, tbCompressorGain.Value, tbCompressorRatio.Value)
	End Sub

#End Region

End Class
End Namespace
