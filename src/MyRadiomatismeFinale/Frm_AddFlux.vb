Imports Un4seen.Bass

Namespace MyRadiomatismeFinale
''' <summary>
''' Demande l'adresse d'un flux Internet et la durée pendant laquelle il doit jouer.
''' </summary>
Public Class Frm_AddFlux

    ''' <summary>
    ''' La durée saisie, en bytes (comme les colonnes 14 à 16 de la playlist). 0 = jusqu'à coupure.
    ''' </summary>
    Public Durée As Long

    Private Sub BtOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtOK.Click
        ' Une adresse vide est refusée : la fenêtre reste ouverte.
        If TextBox1.Text.Trim = "" Then
            TextBox1.Focus()
            Exit Sub
        End If
        Durée = Bass.BASS_ChannelSeconds2Bytes(clsAudio.ChanForOperations, DtpDurée.Value.TimeOfDay.TotalSeconds)
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

End Class
End Namespace
