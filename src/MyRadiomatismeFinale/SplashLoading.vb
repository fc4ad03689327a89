Namespace MyRadiomatismeFinale
''' <summary>
''' Ecran de démarrage : une barre de progression et l'étape en cours, mises à jour par
''' Load_Instances et Frm_Main_Load pendant le chargement.
''' </summary>
Public Class SplashLoading
    Inherits Form

    Friend WithEvents LblTitle As New Label
    Friend WithEvents LblState As New Label
    Friend WithEvents PbState As New ProgressBar

    Public Sub New()
        FormBorderStyle = FormBorderStyle.None
        StartPosition = FormStartPosition.CenterScreen
        ShowInTaskbar = False
        ClientSize = New Size(420, 110)
        BackColor = Color.FromArgb(40, 40, 40)
        ForeColor = Color.White
        LblTitle.SetBounds(12, 10, 396, 30)
        LblTitle.Font = New Font(Font.FontFamily, 14, FontStyle.Bold)
        LblTitle.Text = My.Application.Info.ProductName
        PbState.SetBounds(12, 48, 396, 20)
        LblState.SetBounds(12, 76, 396, 22)
        Controls.AddRange(New Control() {LblTitle, PbState, LblState})
    End Sub

    ''' <summary>Affiche l'avancement (0 à 100) et le texte de l'étape ; appelable de tout thread.</summary>
    Public Sub UpdateState(ByVal Percent As Integer, ByVal Message As String)
        If InvokeRequired Then
            Invoke(New Action(Of Integer, String)(AddressOf UpdateState), Percent, Message)
            Exit Sub
        End If
        PbState.Value = Math.Max(PbState.Minimum, Math.Min(PbState.Maximum, Percent))
        LblState.Text = Message
        Refresh()
    End Sub

End Class
End Namespace
