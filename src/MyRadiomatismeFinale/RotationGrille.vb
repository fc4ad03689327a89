' Shows and edits a weekly rotation grid: a combo box picks the day, and the grid has four rows
' for the quarter hours (0, 15, 30, 45) and 24 columns for the hours, each holding a rotation-rule
' name and its color. Choosing a day clears the grid and starts a background worker that rebuilds
' it one row at a time through Invoke. While loading, isLoading and the disabled day box keep
' selection events and new loads out. Edits made in a cell or through cbRotations are colored and
' saved one cell at a time by SaveCurrentDay, and isChanging stops the combo's own handler from
' saving when the selection only updates the combo.
Namespace MyRadiomatismeFinale
Public Class RotationGrille

    ''' <summary>
    ''' Holds the rule entries from RotationRule.GetLists; the second element of each entry is shown
    ''' as the rule name.
    ''' </summary>
    Dim al As New ArrayList
    ''' <summary>
    ''' Refilled with a new cell for each hour by the ByRef overload of Load_RotationRules, then
    ''' placed in the grid by the worker.
    ''' </summary>
    Dim cbc As DataGridViewComboBoxCell = Nothing
    
    Dim i As Integer
    Dim j As Integer
    Dim k As Integer
    Dim lastCellColumn As Integer
    Dim lastCellRow As Integer
    Dim tempSelectedRules As String


    Dim strTemp As String
    Dim tabStr() As String
    Dim tabArLst() As ArrayList

    ''' <summary>
    ''' True from the start of a grid reload until the worker completes, so selection changes are
    ''' ignored while rows are being built.
    ''' </summary>
    Dim isLoading As Boolean
    ''' <summary>
    ''' Set while DgvRules_SelectionChanged updates cbRotations, so cbRotations_SelectedIndexChanged
    ''' does not write that value back into the cells.
    ''' </summary>
    Dim isChanging As Boolean

    Dim WithEvents BgwLoadingGrid As New ComponentModel.BackgroundWorker

    Dim reader As OleDb.OleDbDataReader

    ''' <summary>
    ''' Lets the parameterless DgvRules.Rows.Add be marshalled to the UI thread through Invoke.
    ''' </summary>
    Public Delegate Sub AddRow()
    
    Private Sub Load_RotationRules()
        al = RotationRule.GetLists()

        cbRotations.Items.Add("<Pas de rotation>")
        If Not IsNothing(al) Then
            For i = 0 To al.Count - 1
                cbRotations.Items.Add(al(i)(1))
            Next
        End If
        cbRotations.SelectedIndex = -1
    End Sub

    ''' <summary>
    ''' Because cb is ByRef, the caller's variable receives the new cell, already filled with every
    ''' rule name and set to no rotation.
    ''' </summary>
    Private Sub Load_RotationRules(ByRef cb As DataGridViewComboBoxCell)
        cb = New DataGridViewComboBoxCell

        cb.Items.Add("<Pas de rotation>")
        al = RotationRule.GetLists

        If Not IsNothing(al) Then
            For i = 0 To al.Count - 1
                cb.Items.Add(al(i)(1))
            Next
        End If

        cb.Value = "<Pas de rotation>"
    End Sub

    ''' <summary>
    ''' day is the 0-based CbDays index; a negative index (no day selected) loads nothing.
    ''' </summary>
    Private Sub RotationsAddRows(ByVal day As Integer)

        If day < 0 Then Exit Sub

        isLoading = True
        RRules.CbDays.Enabled = False

        DgvRules.Rows.Clear()

        lblMin00.Visible = False
        lblMin15.Visible = False
        lblMin30.Visible = False
        lblMin45.Visible = False

        Frm_Main.LblPleaseWait.Text = "Chargement de la journée..."
        ShowPleaseWait(True, False)


        ' The stored day is 1-based, so CbDays index 2 is loaded as day 3.
        day += 1

        ' If a load is already running, this request is dropped; the day box is disabled during
        ' loads, so this is rarely reached.
        If BgwLoadingGrid.IsBusy = False Then
            BgwLoadingGrid.RunWorkerAsync(day)
        End If

    End Sub

    Private Sub BgwLoadingGrid_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BgwLoadingGrid.DoWork

        Dim day As Integer = CInt(e.Argument)

        ' Row k covers minute k * 15, so rows 0 to 3 stand for minutes 0, 15, 30 and 45.
        For k = 0 To 3
            Invoke(New AddRow(AddressOf DgvRules.Rows.Add))

            tabArLst = RotationGrid.GetListsByMinute(day, k * 15)

            For j = 0 To 23

                Load_RotationRules(cbc)

                cbc.FlatStyle = FlatStyle.Flat

                ' An empty entry, or any failure reading the entry or its color, leaves the cell
                ' on no rotation with its default color.
                Try
                    If tabArLst(j)(0) = Nothing Then
                        cbc.Value = "<Pas de rotation>"
                    Else
                        cbc.Value = tabArLst(j)(0)
                        cbc.Style.BackColor = Color.FromArgb(CInt(tabArLst(j)(1)))
                    End If
                Catch
                    cbc.Value = "<Pas de rotation>"
                End Try

                ' Mono's cell setter inserts the new cell at j instead of replacing the old one, so the
                ' old one is taken out first and each row keeps its 24 cells. Like the row, the cell
                ' is put in the grid through Invoke. Mono's collection does not redraw the grid, so
                ' the new cell is invalidated to be drawn.
                Invoke(New MethodInvoker(Sub()
                                             DgvRules.Rows(k).Cells.RemoveAt(j)
                                             DgvRules.Rows(k).Cells(j) = cbc
                                             DgvRules.InvalidateCell(j, k)
                                         End Sub))

            Next
        Next

    End Sub
    
    Private Sub BgwLoadingGrid_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BgwLoadingGrid.RunWorkerCompleted
        isLoading = False
        RRules.CbDays.Enabled = True
        ShowPleaseWait(False, False)

        lblMin00.Visible = True
        lblMin15.Visible = True
        lblMin30.Visible = True
        lblMin45.Visible = True

        Frm_Main.LblPleaseWait.Text = "Veuillez patienter..."
    End Sub

    Private Sub SaveCurrentDay(ByVal day As Integer, ByVal Minute As Integer, ByVal Heure As Integer)

        ' SelectedIndex is -1 when no day is chosen, and nothing is saved then.
        If day = -1 Then Exit Sub

        day += 1

        ' Minute \ 15 finds the row again: the cell at row 2, column 14 is saved as hour 14,
        ' minute 30, with its current text.
        If Not RotationGrid.SetListByDay(day, Heure, Minute, CStr(DgvRules.Rows(Minute \ 15).Cells(Heure).Value)) Then
            MessageBox.Show("Erreur lors de la modification d'une liste :" & vbNewLine & vbNewLine & Access.LastError)
        End If

    End Sub

#Region "Events"

    Private Sub RotationGrille_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Load_RotationRules()
        ' Selecting the day fires CbDays_SelectedIndexChanged, which loads the grid for today.
        CbDays.SelectedItem = Days(Now.DayOfWeek)
    End Sub

    Private Sub DgvRules_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DgvRules.SelectionChanged
        If isLoading Then Exit Sub

        If DgvRules.SelectedCells.Count = 0 Then Exit Sub
        isChanging = True

        ' If every selected cell holds the same rule, the combo shows it; any difference clears
        ' the combo's selection.
        tempSelectedRules = CStr(DgvRules.SelectedCells(0).Value)

        For k = 1 To DgvRules.SelectedCells.Count - 1

            If Not tempSelectedRules = DgvRules.SelectedCells(k).Value Then
                tempSelectedRules = "<Valeurs différentes>"
                Exit For
            End If

        Next

        If tempSelectedRules = "<Valeurs différentes>" Then
            cbRotations.SelectedIndex = -1
        Else
            cbRotations.SelectedItem = tempSelectedRules
        End If

        isChanging = False
    End Sub

    Private Sub cbRotations_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbRotations.SelectedIndexChanged
        If isChanging Then Exit Sub
        If DgvRules.SelectedCells.Count = 0 Then Exit Sub

        ' Each selected cell gets the rule's color from the third element of its entry (white for
        ' no rotation) and is saved on its own.
        For k As Integer = 0 To DgvRules.SelectedCells.Count - 1
            With DgvRules.SelectedCells(k)
                If Not cbRotations.SelectedItem = "<Pas de rotation>" Then
                    tabStr = RotationRule.GetList(cbRotations.SelectedItem)
                    .Style.BackColor = Color.FromArgb(CInt(tabStr(2)))
                Else
                    .Style.BackColor = Color.White
                End If

                .Value = cbRotations.SelectedItem

                SaveCurrentDay(CbDays.SelectedIndex, .RowIndex * 15, .ColumnIndex)
            End With
        Next
    End Sub

    Private Sub CbDays_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CbDays.SelectedIndexChanged
        RotationsAddRows(CbDays.SelectedIndex)
    End Sub

    Private Sub DgvRules_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DgvRules.CellEndEdit
        ' Runs after a combo cell is edited in the grid: the cell is colored from its rule and
        ' then saved.
        If Not DgvRules.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = "<Pas de rotation>" Then
            tabStr = RotationRule.GetList(DgvRules.Rows(e.RowIndex).Cells(e.ColumnIndex).Value)

            DgvRules.Rows(e.RowIndex).Cells(e.ColumnIndex).Style.BackColor = Color.FromArgb(CInt(tabStr(2)))
        Else
            DgvRules.Rows(e.RowIndex).Cells(e.ColumnIndex).Style.BackColor = Color.White
        End If

        SaveCurrentDay(CbDays.SelectedIndex, e.RowIndex * 15, e.ColumnIndex)
    End Sub

    Private Sub BtRotationEditor_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtRotationEditor.Click
        Hide()

        ' Any earlier editor is disposed first, so only one RulesEditor is kept in the main panel.
        If Not IsNothing(REditor) Then REditor.Dispose()

        REditor = New RulesEditor
        REditor.Dock = DockStyle.Fill

        Frm_Main.PanelShowModule.Controls.Add(REditor)
        REditor.Show()
        ShowTab(5)
    End Sub

#End Region

End Class
End Namespace
