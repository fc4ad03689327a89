Namespace MyRadiomatismeFinale
''' <summary>
''' Rotates the broadcaster's messages through the stream title, one at a time, each shown for its
''' own duration in seconds.
''' </summary>
Public Class clsBroadcastInformations

#Region "Membres"

    ' Broadcaster
    Private Broadcaster As clsBroadcast

    ' Messages
    Private Messages As New ArrayList   ' Tous les messages avec leur durée
    ''' <summary>
    ''' Each entry of Messages is a two-item ArrayList: the message text, then its duration in
    ''' seconds.
    ''' </summary>
    Private MessagesFormated As New ArrayList   ' Messages sans mots-clef (pour le scroll de l'icône dans le Tray / menu)
    ' Autre
    Private MessageID As Integer = 0        ' ID du message en cours d'affichage
    Private lastMessageFormated As String = Nothing   ' Dernier message affiché

    ' Connexion à la BDD
    Private reader As OleDb.OleDbDataReader


    ' Timer (défilement automatique des infos)
    Private WithEvents timerMAJ As System.Windows.Forms.Timer

#End Region

#Region "Méthodes / fonctions"

    Public Sub StartMessages()

        ' With no messages the timer is never created, which is why StopMessages has to allow it
        ' to be Nothing.
        If Not Me.Messages.Count > 0 Then
            Exit Sub
        End If

        If Me.timerMAJ Is Nothing Then
            Me.timerMAJ = New System.Windows.Forms.Timer
        End If

        ' UpdateData runs before Start so the first message appears at once and the interval
        ' already matches its duration.
        Me.UpdateData()

        Me.timerMAJ.Start()

    End Sub

    Public Sub StopMessages()

        If Not Me.timerMAJ Is Nothing Then

            Me.timerMAJ.Stop()

        End If

    End Sub

    ' Constructeur
    Public Sub New(ByVal TheBroadcaster As clsBroadcast)

        ' Must be set before ReloadMessages, whose query uses the broadcaster's stream ID.
        Broadcaster = TheBroadcaster

        ' Chargement des messages
        Me.ReloadMessages()

    End Sub


    ' Chargement des différents messages du broadcaster
    Public Sub ReloadMessages()

        ' Récupération des messages
        reader = Access.ComplexQuery("SELECT Message, Duration FROM mrm_broadcaster_messages WHERE IDBroadcaster = """ & Me.Broadcaster.StreamInformations.ID & """ ORDER BY `Position` ASC")

        ' Traitement des données
        If reader Is Nothing Then
            Logger.LogMessage("Erreur de récupération des messages pour le broadcaster #" & Me.Broadcaster.StreamInformations.ID & " :" & Microsoft.VisualBasic.vbCrLf & Access.LastError)
            MessageBox.Show("Erreur de récupération des messages pour le broadcaster #" & Me.Broadcaster.StreamInformations.ID & " :" & Microsoft.VisualBasic.vbCrLf & Access.LastError)
            ' On a failed query the previously loaded messages are kept, since Messages is cleared
            ' only after this point.
            Exit Sub
        End If

        Me.Messages.Clear()
        Me.MessagesFormated.Clear()

        ' tmpArray is added to both lists, so they share the same sub-array object rather than
        ' holding a copy.
        Dim tmpArray As ArrayList

        ' Rows arrive in Position order, which becomes the display order.
        While reader.Read()
            ' Création d'un sous tableau
            tmpArray = New ArrayList(2)

            ' Message
            tmpArray.Add(reader(0))
            ' Durée
            tmpArray.Add(reader(1))
            ' Ajout du sous tableau dans le tableau principal
            Me.Messages.Add(tmpArray)
            ' Copie du sous tableau pour la version déformatée
            Me.MessagesFormated.Add(tmpArray)
        End While
        reader.Close()

    End Sub

    ' Met à jour les données
    Private Sub UpdateData()

        ' Pas de messages
        If Messages.Count <= 0 Then
            Exit Sub
        End If

        ' On recommence l'affiche des messages
        If MessageID >= Messages.Count Then
            ' Wraps to the first message after the last one, and also when a reload left fewer
            ' messages than the index.
            MessageID = 0
        End If

        ' On remplace les mots-clefs par leur informations
        Try
            ' Any failure while formatting or updating the title is ignored, so the interval and
            ' index still advance. FormatMessage writes at MessageID, so the increment must stay
            ' after this call.
            Broadcaster.UpdateTitle(FormatMessage(Messages(MessageID)(0)), Nothing)
        Catch ex As Exception

        End Try

        ' On change le timer pour laisser le temps qu'il faut pour les messages
        If Not Me.timerMAJ Is Nothing Then
            ' Duration is in seconds, so 15 gives 15000 ms. It must be at least 1, because
            ' Timer.Interval throws below 1 ms.
            Me.timerMAJ.Interval = Messages(MessageID)(1) * 1000
        End If

        ' On prépare l'affichage du prochain message
        MessageID = MessageID + 1

    End Sub

    ' Evènement du timer
    Private Sub Timer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles timerMAJ.Tick

        ' Update des données
        Me.UpdateData()

    End Sub


    ' Formate le mot donné pour afficher les vraies données
    Private Function FormatMessage(ByVal Message As String) As String

        ' Morceau en cours
        If (Not clsAudio(clsAudio.CurrentChannel) Is Nothing) AndAlso (Not clsAudio(clsAudio.CurrentChannel).Row Is Nothing) AndAlso (Not clsAudio(clsAudio.CurrentChannel).Row.Cells(9).Value) Then
            ' Mots-clefs
            If Message.IndexOf("%Current:") >= 0 Then
                ' Keywords are replaced only when the current channel has a row whose cell 9 is
                ' false. Cells 3, 4 and 5 supply artist, title and album.
                Message = Message.Replace("%Current:Artist%", clsAudio(clsAudio.CurrentChannel).Row.Cells(3).Value)
                Message = Message.Replace("%Current:Title%", clsAudio(clsAudio.CurrentChannel).Row.Cells(4).Value)
                Message = Message.Replace("%Current:Album%", clsAudio(clsAudio.CurrentChannel).Row.Cells(5).Value)

                ' Temps restant
                Static str_Remain() As String
                Static str_Remain_Pattern As String

                ' With a dot the label is split on ':' and '.', and only the first two parts are
                ' used. For example, "3:05.2" gives "3 minutes 05 secondes", and zero parts are
                ' dropped.
                If Frm_Main.Lbl_Remain.Text.Contains(".") Then
                    str_Remain = Frm_Main.Lbl_Remain.Text.Split(New Char() {":"c, "."c})
                    str_Remain_Pattern = IIf(str_Remain(0) > 0, str_Remain(0) & " minute" & IIf(str_Remain(0) > 1, "s", "") & " ", "") & IIf(str_Remain(1) > 0, str_Remain(1) & " seconde" & IIf(str_Remain(1) > 1, "s", ""), "")
                Else
                    ' Otherwise the label is read as hours, minutes and seconds. For example,
                    ' "1:00:30" gives "1 heure 30 secondes", and all zeros give an empty string.
                    ' Parts are compared as numbers, so a non-numeric part throws.
                    str_Remain = Frm_Main.Lbl_Remain.Text.Split(New Char() {":"c})
                    str_Remain_Pattern = IIf(str_Remain(0) > 0, str_Remain(0) & " heure" & IIf(str_Remain(0) > 1, "s", "") & " ", "") & IIf(str_Remain(1) > 0, str_Remain(1) & " minute" & IIf(str_Remain(1) > 1, "s", "") & " ", "") & IIf(str_Remain(2) > 0, str_Remain(2) & " seconde" & IIf(str_Remain(2) > 1, "s", ""), "")
                End If

                Message = Message.Replace("%Current:Remain%", str_Remain_Pattern)
            Else
                Message = Message.Replace("%Current:Artist%", "Inconnu")
                Message = Message.Replace("%Current:Title%", "Inconnu")
                Message = Message.Replace("%Current:Album%", "Inconnu")
                Message = Message.Replace("%Current:Remain%", "quelques instants")
            End If

            Static Row As DataGridViewRow
            Static ReturnRow As DataGridViewRow
            ReturnRow = Nothing
            ' Scans from 0 to CountPlaylistRows() inclusive and takes the first row that is not
            ' Nothing and whose cell 9 is false. That row fills the %Next:% keywords.
            For i As Integer = 0 To Frm_Main.CountPlaylistRows()
                Row = Frm_Main.GetPlaylistRow(i)
                If (Not Row Is Nothing) AndAlso (Not Row.Cells(9).Value) Then
                    ReturnRow = Row
                    Exit For
                End If
            Next
            If Not ReturnRow Is Nothing Then
                ' Remplacement des données
                Message = Message.Replace("%Next:Artist%", ReturnRow.Cells(3).Value)
                Message = Message.Replace("%Next:Title%", ReturnRow.Cells(4).Value)
                Message = Message.Replace("%Next:Album%", ReturnRow.Cells(5).Value)
            Else
                Message = Message.Replace("%Next:Artist%", "Inconnu")
                Message = Message.Replace("%Next:Title%", "Inconnu")
                Message = Message.Replace("%Next:Album%", "Inconnu")
            End If

            ' Stores the substituted text and the duration at the current index, in a new sub-array
            ' that replaces the shared one in MessagesFormated.
            MessagesFormated.Item(MessageID) = New ArrayList From {Message, Messages(MessageID)(1)}
        Else
            ' Without a usable current row, no keyword is replaced and the entry stored at this
            ' index is returned.
            Message = MessagesFormated(MessageID)(0)
        End If

        Return Message

    End Function

#End Region

End Class
End Namespace
