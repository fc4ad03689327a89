' Copies rows handed to the editor into the ListFiles grid, then keeps a shared state
' (CurrentRows, values, multipleValues) in step with the grid selection. On each selection change,
' pending edits for the old rows are saved, preview playback stops, and the fields the selected
' rows have in common are worked out before the audio editor and form fields are loaded. Disposal
' frees the preview stream and stops waveform rendering.
Imports Un4seen.Bass
Imports Un4seen.Bass.Misc

Namespace MyRadiomatismeFinale
Partial Public Class FileEditor
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Preview listening counts as active exactly while the progress timer runs.
    ''' </summary>
    Public ReadOnly Property isPreListening() As Boolean
        Get
            Return Me.TimerProgressListen.Enabled
        End Get
    End Property

    Private Sub FileEditor_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        al = New ArrayList

        GetCategories()

        If Not IsNothing(Rows) Then
            ' maj holds back SelectionChanged while the rows are added: the grid may select a row
            ' before its values are set. The selection is loaded once, after the loop.
            maj = True
            For Each r As DataGridViewRow In Rows
                ' Rows with 19 cells are copied from cells 1 to 17, skipping cell 0; all others
                ' from cells 0 to 16, so the grid always receives 17 values.
                If r.Cells.Count = 19 Then
                    ListFiles.Rows.Add(r.Cells(1).Value, _
                    r.Cells(2).Value, _
                    r.Cells(3).Value, _
                    r.Cells(4).Value, _
                    r.Cells(5).Value, _
                    r.Cells(6).Value, _
                    r.Cells(7).Value, _
                    r.Cells(8).Value, _
                    r.Cells(9).Value, _
                    r.Cells(10).Value, _
                    r.Cells(11).Value, _
                    r.Cells(12).Value, _
                    r.Cells(13).Value, _
                    r.Cells(14).Value, _
                    r.Cells(15).Value, _
                    r.Cells(16).Value, _
                    r.Cells(17).Value)
                Else
                    ListFiles.Rows.Add(r.Cells(0).Value, _
                    r.Cells(1).Value, _
                    r.Cells(2).Value, _
                    r.Cells(3).Value, _
                    r.Cells(4).Value, _
                    r.Cells(5).Value, _
                    r.Cells(6).Value, _
                    r.Cells(7).Value, _
                    r.Cells(8).Value, _
                    r.Cells(9).Value, _
                    r.Cells(10).Value, _
                    r.Cells(11).Value, _
                    r.Cells(12).Value, _
                    r.Cells(13).Value, _
                    r.Cells(14).Value, _
                    r.Cells(15).Value, _
                    r.Cells(16).Value)
                End If
            Next
            maj = False
            ' Nothing is loaded if the grid left no row selected after filling.
            If ListFiles.SelectedRows.Count > 0 Then SelectionChanged()
        End If

        ' The category choice is locked when the editor is opened from a playlist.
        Me.cbCat.Enabled = Not fromPlaylist

        Me.Panel1.Focus()

        TimerProgressListen.Interval = 100
    End Sub

    Private Sub FileEditor_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        ' The preview stream is freed before the waveform renderer is stopped and reset.
        Bass.BASS_StreamFree(ChannelPreListen)

        If Not IsNothing(WaveForm) Then
            WaveForm.RenderStop()
            WaveForm.Reset()
        End If

        StopPreListen()
    End Sub

    Private Sub SelectionChanged()
        If Not IsNothing(CurrentRows) Then
            ' Edits to the previous selection are saved before CurrentRows is replaced; on the
            ' first selection there is nothing to save.
            SaveModifs()
        End If

        StopPreListen()

        CurrentRows = ListFiles.SelectedRows

        GetIdenticalValues()

        LoadAudioEditor()

        SetFields()
    End Sub

    Private Sub GetIdenticalValues()
        ' Columns 1 to 16 map to slots 0 to 15. For example, if column 2 reads "A", "A", "B" over
        ' three rows, the third row differs, so slot 1 becomes Nothing and is flagged as multiple.
        ' At least one row must be selected.
        For i = 1 To 16
            values(i - 1) = CurrentRows(0).Cells(i).Value
            multipleValues(i - 1) = False
            For j = 1 To CurrentRows.Count - 1
                If values(i - 1) <> CurrentRows(j).Cells(i).Value Then
                    values(i - 1) = Nothing
                    multipleValues(i - 1) = True
                    Exit For
                End If
            Next
        Next
        ' Only the first seven slots get the placeholder text; the other flagged slots stay
        ' Nothing.
        If multipleValues(0) Then values(0) = "<Sélection multiple>"
        If multipleValues(1) Then values(1) = "<Sélection multiple>"
        If multipleValues(2) Then values(2) = "<Sélection multiple>"
        If multipleValues(3) Then values(3) = "<Sélection multiple>"
        If multipleValues(4) Then values(4) = "<Sélection multiple>"
        If multipleValues(5) Then values(5) = "<Sélection multiple>"
        If multipleValues(6) Then values(6) = "<Sélection multiple>"
    End Sub

End Class
End Namespace
