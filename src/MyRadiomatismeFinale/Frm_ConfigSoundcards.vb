' A settings dialog for choosing the BASS output sound card, buffer length and update period. On
' load it reads stored config values, writing defaults for any missing key, and shows them in the
' combo box and sliders. The combo lists a default entry first and then each BASS device, so a
' combo index is the stored device number plus one. Confirming applies changed buffer or update
' values to BASS at once, saves all three values, and offers a restart when the device changed.
' The other buttons close without saving.
Option Explicit On
Option Infer Off

Imports Un4seen.Bass

Namespace MyRadiomatismeFinale
Public Class Frm_ConfigSoundcards

    ''' <summary>
    ''' Values read at load time, compared on save to detect what the user changed.
    ''' </summary>
    Private temp_Soundcard As Integer
    Private temp_Buffer, temp_Update As Byte

    Private Sub LoadSoundCardsList()
        cBoxSoundcards.Items.Clear()
        cBoxSoundcards.Items.Add("Carte son par défaut")

        Dim soundCards() As BASS_DEVICEINFO = Bass.BASS_GetDeviceInfos
        For h As Integer = 0 To soundCards.Length - 1
            cBoxSoundcards.Items.Add(soundCards(h).name)
        Next
        soundCards = Nothing
    End Sub

    Private Sub UpdateConfiguration()
        Dim needRestart As Boolean = False

        ' A device change cannot be applied live. The stored number is the combo index minus one,
        ' so -1 selects the default entry at index 0.
        If temp_Soundcard + 1 <> cBoxSoundcards.SelectedIndex Then
            needRestart = True
        End If

        If temp_Buffer <> tBarTampon.Value Then
            Bass.BASS_SetConfig(BASSConfig.BASS_CONFIG_BUFFER, tBarTampon.Value)
        End If

        If temp_Update <> tBarInterval.Value Then
            Bass.BASS_SetConfig(BASSConfig.BASS_CONFIG_UPDATEPERIOD, tBarInterval.Value)
        End If

        Dim replyBox As DialogResult
        If needRestart Then
            ' Only Yes restarts. No and Cancel still fall through and save, so the new device
            ' takes effect on the next start.
            replyBox = MessageBox.Show("La nouvelle configuration requière le redémarrage de My Prireno." & vbNewLine & "Voulez-vous relancer le logiciel maintenant ?", "Redémarrage nécessaire", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
            If replyBox = Windows.Forms.DialogResult.Yes Then
                needRestart = True
            Else
                needRestart = False
            End If
        End If

        ' Saved before the restart so the relaunched program reads the new values.
        modVars.Config("SoundCardNumber") = cBoxSoundcards.SelectedIndex - 1
        modVars.Config("SoundCardBuffer") = tBarTampon.Value
        modVars.Config("SoundCardUpdateInterval") = tBarInterval.Value

        If needRestart Then
            Application.Restart()
        End If

    End Sub

    Private Sub Frm_ConfigSoundcards_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        If modVars.Config.ConfigValueExists("SoundCardNumber") = False Then modVars.Config("SoundCardNumber") = -1
        temp_Soundcard = CInt(modVars.Config("SoundCardNumber"))

        If modVars.Config.ConfigValueExists("SoundCardBuffer") = False Then modVars.Config("SoundCardBuffer") = 25
        ' CByte throws if the stored value lies outside 0 to 255.
        temp_Buffer = CByte(modVars.Config("SoundCardBuffer"))

        If modVars.Config.ConfigValueExists("SoundCardUpdateInterval") = False Then modVars.Config("SoundCardUpdateInterval") = 25
        temp_Update = CByte(modVars.Config("SoundCardUpdateInterval"))

        LoadSoundCardsList()
        cBoxSoundcards.SelectedIndex = temp_Soundcard + 1
        tBarTampon.Value = temp_Buffer
        Label11.Text = "(" & CStr(temp_Buffer) & " ms)"
        tBarInterval.Value = temp_Update
        Label12.Text = "(" & CStr(temp_Update) & " ms)"
    End Sub

    Private Sub tBarTampon_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tBarTampon.Scroll
        ' The slider value is read late-bound from sender to refresh the label while dragging.
        Label11.Text = "(" & sender.value & " ms)"
    End Sub

    Private Sub tBarInterval_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tBarInterval.Scroll
        Label12.Text = "(" & sender.value & " ms)"
    End Sub

    ''' <summary>
    ''' Button2 and Button3 both close the dialog without calling UpdateConfiguration.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click, Button3.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        UpdateConfiguration()
        Me.Close()
    End Sub
End Class
End Namespace
