' Lets the user pick a BASS recording device from a combo box and returns the choice in
' SelectedLine. The caller may set SelectedLine before showing the form to preselect an entry, and
' reads it after the form closes, where -1 means cancelled or nothing chosen.
Imports Un4seen.Bass

Namespace MyRadiomatismeFinale
Public Class Frm_SelectLineIn

    Public SelectedLine As Integer = -1

    Private Sub Frm_SelectLineIn_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        'Récupère et affiche les entrées ligne disponibles
        Dim RecordingDevices() As BASS_DEVICEINFO
        RecordingDevices = Bass.BASS_RecordGetDeviceInfos

        cbLinesIn.Items.Clear()

        For iIndex As Integer = 0 To RecordingDevices.Length - 1
            cbLinesIn.Items.Add(RecordingDevices(iIndex).name)
        Next

        If cbLinesIn.Items.Count > 0 Then
            ' The default -1 passes this test and leaves the list unselected. An index past the
            ' end, such as 5 with three devices, falls back to entry 0.
            If SelectedLine < cbLinesIn.Items.Count Then
                cbLinesIn.SelectedIndex = SelectedLine
            Else
                cbLinesIn.SelectedIndex = 0
            End If
        End If

    End Sub

    Private Sub Frm_SelectLineIn_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown

        If e.KeyCode = Keys.Escape Then
            SelectedLine = -1
            Me.Close()
        ElseIf e.KeyCode = Keys.Enter Then
            ' Enter is ignored while nothing is selected, so the form stays open.
            If cbLinesIn.SelectedIndex <> -1 Then
                SelectedLine = cbLinesIn.SelectedIndex
                Me.Close()
            End If
        End If

    End Sub

    Private Sub Button3_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click, Button3.Click

        SelectedLine = -1
        Me.Close()

    End Sub

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click

        SelectedLine = cbLinesIn.SelectedIndex
        Me.Close()

    End Sub

End Class
End Namespace
