Imports System.Environment

Namespace MyRadiomatismeFinale
''' <summary>
''' One shared OpenFileDialog keeps its filter and last selection between calls. Callers read the
''' chosen files from ofDialog.
''' </summary>
Public Class clsDialogs

#Region "Membres"

#Region "Publics"

    ' OpenDialogs (OFD)
    Public Shared ofDialog As New OpenFileDialog

#End Region

#End Region

#Region "Méthodes / fonctions"

#Region "Publiques"

    ' Affiche le dialogue d'ouverture de fichier (retourne le résultat)
    Shared Function OpenFiles(Optional ByVal Filter As String = Nothing) As DialogResult

        ' Affichage du dialogue (dialogue modal)
        If Not Filter Is Nothing Then
            ofDialog.Filter = Filter
        Else
            ' Only Nothing selects the audio filter. An empty string is applied as given.
            ofDialog.Filter = "Fichiers audios supportés|" & clsAudio.GetFilter()
        End If

        Return ofDialog.ShowDialog()

    End Function

#End Region

#End Region

End Class
End Namespace
