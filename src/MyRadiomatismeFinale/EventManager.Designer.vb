Namespace MyRadiomatismeFinale
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EventManager
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label
        Me.dgvListEvents = New System.Windows.Forms.DataGridView
        Me.ColID = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ColNom = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.BtNewEvent = New System.Windows.Forms.Button
        Me.BtDelEvent = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtName = New System.Windows.Forms.TextBox
        Me.rbOnce = New System.Windows.Forms.RadioButton
        Me.dtpDay = New System.Windows.Forms.DateTimePicker
        Me.rbWeekly = New System.Windows.Forms.RadioButton
        Me.clbDays = New System.Windows.Forms.CheckedListBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.dtpHour = New System.Windows.Forms.DateTimePicker
        Me.Label4 = New System.Windows.Forms.Label
        Me.nudPriority = New System.Windows.Forms.NumericUpDown
        Me.BtSave = New System.Windows.Forms.Button
        Me.cbType = New System.Windows.Forms.ComboBox
        Me.chkClear = New System.Windows.Forms.CheckBox
        Me.pnlFiles = New System.Windows.Forms.Panel
        Me.lbFiles = New System.Windows.Forms.ListBox
        Me.BtAddFiles = New System.Windows.Forms.Button
        Me.BtDelFile = New System.Windows.Forms.Button
        Me.chkPlayNow = New System.Windows.Forms.CheckBox
        Me.chkTop = New System.Windows.Forms.CheckBox
        Me.pnlRotation = New System.Windows.Forms.Panel
        Me.Label5 = New System.Windows.Forms.Label
        Me.cbRotation = New System.Windows.Forms.ComboBox
        CType(Me.dgvListEvents, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudPriority, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlFiles.SuspendLayout()
        Me.pnlRotation.SuspendLayout()
        Me.SuspendLayout()
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(7, 10)
        Me.Label1.Text = "Evènements horaires"
        Me.dgvListEvents.AllowUserToAddRows = False
        Me.dgvListEvents.AllowUserToDeleteRows = False
        Me.dgvListEvents.AllowUserToResizeRows = False
        Me.dgvListEvents.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.dgvListEvents.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvListEvents.BackgroundColor = System.Drawing.Color.White
        Me.dgvListEvents.ColumnHeadersVisible = False
        Me.dgvListEvents.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColID, Me.ColNom})
        Me.dgvListEvents.Location = New System.Drawing.Point(10, 28)
        Me.dgvListEvents.MultiSelect = False
        Me.dgvListEvents.ReadOnly = True
        Me.dgvListEvents.RowHeadersVisible = False
        Me.dgvListEvents.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvListEvents.Size = New System.Drawing.Size(230, 163)
        Me.dgvListEvents.TabIndex = 0
        Me.ColID.HeaderText = "IDEvent"
        Me.ColID.Visible = False
        Me.ColNom.HeaderText = "Nom"
        Me.BtNewEvent.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BtNewEvent.Location = New System.Drawing.Point(10, 196)
        Me.BtNewEvent.Size = New System.Drawing.Size(113, 25)
        Me.BtNewEvent.TabIndex = 1
        Me.BtNewEvent.Text = "Nouvel évènement"
        Me.BtDelEvent.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BtDelEvent.Location = New System.Drawing.Point(127, 196)
        Me.BtDelEvent.Size = New System.Drawing.Size(113, 25)
        Me.BtDelEvent.TabIndex = 2
        Me.BtDelEvent.Text = "Supprimer"
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(250, 10)
        Me.Label2.Text = "Nom :"
        Me.txtName.Location = New System.Drawing.Point(300, 7)
        Me.txtName.Size = New System.Drawing.Size(250, 20)
        Me.txtName.TabIndex = 3
        Me.rbOnce.AutoSize = True
        Me.rbOnce.Location = New System.Drawing.Point(253, 36)
        Me.rbOnce.TabIndex = 4
        Me.rbOnce.Text = "Une seule fois, le"
        Me.dtpDay.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpDay.Location = New System.Drawing.Point(380, 34)
        Me.dtpDay.Size = New System.Drawing.Size(100, 20)
        Me.dtpDay.TabIndex = 5
        Me.rbWeekly.AutoSize = True
        Me.rbWeekly.Location = New System.Drawing.Point(253, 62)
        Me.rbWeekly.TabIndex = 6
        Me.rbWeekly.Text = "Chaque semaine, le"
        Me.clbDays.CheckOnClick = True
        Me.clbDays.IntegralHeight = False
        Me.clbDays.Items.AddRange(New Object() {"lundi", "mardi", "mercredi", "jeudi", "vendredi", "samedi", "dimanche"})
        Me.clbDays.Location = New System.Drawing.Point(272, 84)
        Me.clbDays.Size = New System.Drawing.Size(120, 110)
        Me.clbDays.TabIndex = 7
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(410, 88)
        Me.Label3.Text = "à"
        Me.dtpHour.CustomFormat = "HH:mm:ss"
        Me.dtpHour.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpHour.Location = New System.Drawing.Point(430, 84)
        Me.dtpHour.ShowUpDown = True
        Me.dtpHour.Size = New System.Drawing.Size(80, 20)
        Me.dtpHour.TabIndex = 8
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(410, 118)
        Me.Label4.Text = "Priorité :"
        Me.nudPriority.Location = New System.Drawing.Point(465, 115)
        Me.nudPriority.Size = New System.Drawing.Size(45, 20)
        Me.nudPriority.TabIndex = 9
        Me.BtSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BtSave.Location = New System.Drawing.Point(410, 196)
        Me.BtSave.Size = New System.Drawing.Size(140, 25)
        Me.BtSave.TabIndex = 10
        Me.BtSave.Text = "Enregistrer l'évènement"
        Me.cbType.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbType.Items.AddRange(New Object() {"Ajouter des fichiers à la playlist", "Changer de rotation"})
        Me.cbType.Location = New System.Drawing.Point(570, 7)
        Me.cbType.Size = New System.Drawing.Size(340, 21)
        Me.cbType.TabIndex = 11
        Me.chkClear.AutoSize = True
        Me.chkClear.Location = New System.Drawing.Point(570, 36)
        Me.chkClear.TabIndex = 12
        Me.chkClear.Text = "Vider la playlist avant"
        Me.pnlFiles.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlFiles.Controls.Add(Me.lbFiles)
        Me.pnlFiles.Controls.Add(Me.BtAddFiles)
        Me.pnlFiles.Controls.Add(Me.BtDelFile)
        Me.pnlFiles.Controls.Add(Me.chkPlayNow)
        Me.pnlFiles.Controls.Add(Me.chkTop)
        Me.pnlFiles.Location = New System.Drawing.Point(570, 60)
        Me.pnlFiles.Size = New System.Drawing.Size(340, 165)
        Me.pnlFiles.TabIndex = 13
        Me.lbFiles.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbFiles.HorizontalScrollbar = True
        Me.lbFiles.IntegralHeight = False
        Me.lbFiles.Location = New System.Drawing.Point(0, 0)
        Me.lbFiles.Size = New System.Drawing.Size(250, 110)
        Me.lbFiles.TabIndex = 0
        Me.BtAddFiles.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtAddFiles.Location = New System.Drawing.Point(255, 0)
        Me.BtAddFiles.Size = New System.Drawing.Size(85, 25)
        Me.BtAddFiles.TabIndex = 1
        Me.BtAddFiles.Text = "Fichiers..."
        Me.BtDelFile.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtDelFile.Location = New System.Drawing.Point(255, 30)
        Me.BtDelFile.Size = New System.Drawing.Size(85, 25)
        Me.BtDelFile.TabIndex = 2
        Me.BtDelFile.Text = "Retirer"
        Me.chkPlayNow.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkPlayNow.AutoSize = True
        Me.chkPlayNow.Location = New System.Drawing.Point(0, 116)
        Me.chkPlayNow.TabIndex = 3
        Me.chkPlayNow.Text = "Lancer le premier fichier immédiatement"
        Me.chkTop.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkTop.AutoSize = True
        Me.chkTop.Location = New System.Drawing.Point(0, 140)
        Me.chkTop.TabIndex = 4
        Me.chkTop.Text = "Insérer en haut de la playlist"
        Me.pnlRotation.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlRotation.Controls.Add(Me.Label5)
        Me.pnlRotation.Controls.Add(Me.cbRotation)
        Me.pnlRotation.Location = New System.Drawing.Point(570, 60)
        Me.pnlRotation.Size = New System.Drawing.Size(340, 165)
        Me.pnlRotation.TabIndex = 14
        Me.pnlRotation.Visible = False
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(0, 4)
        Me.Label5.Text = "Nouvelle rotation :"
        Me.cbRotation.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbRotation.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbRotation.Location = New System.Drawing.Point(110, 0)
        Me.cbRotation.Size = New System.Drawing.Size(230, 21)
        Me.cbRotation.TabIndex = 0
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(133, Byte), Integer), CType(CType(135, Byte), Integer), CType(CType(140, Byte), Integer))
        Me.Controls.Add(Me.pnlRotation)
        Me.Controls.Add(Me.pnlFiles)
        Me.Controls.Add(Me.chkClear)
        Me.Controls.Add(Me.cbType)
        Me.Controls.Add(Me.BtSave)
        Me.Controls.Add(Me.nudPriority)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.dtpHour)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.clbDays)
        Me.Controls.Add(Me.rbWeekly)
        Me.Controls.Add(Me.dtpDay)
        Me.Controls.Add(Me.rbOnce)
        Me.Controls.Add(Me.txtName)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.BtDelEvent)
        Me.Controls.Add(Me.BtNewEvent)
        Me.Controls.Add(Me.dgvListEvents)
        Me.Controls.Add(Me.Label1)
        Me.Name = "EventManager"
        Me.Size = New System.Drawing.Size(919, 230)
        CType(Me.dgvListEvents, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudPriority, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlFiles.ResumeLayout(False)
        Me.pnlFiles.PerformLayout()
        Me.pnlRotation.ResumeLayout(False)
        Me.pnlRotation.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents dgvListEvents As System.Windows.Forms.DataGridView
    Friend WithEvents ColID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColNom As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents BtNewEvent As System.Windows.Forms.Button
    Friend WithEvents BtDelEvent As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents rbOnce As System.Windows.Forms.RadioButton
    Friend WithEvents dtpDay As System.Windows.Forms.DateTimePicker
    Friend WithEvents rbWeekly As System.Windows.Forms.RadioButton
    Friend WithEvents clbDays As System.Windows.Forms.CheckedListBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents dtpHour As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents nudPriority As System.Windows.Forms.NumericUpDown
    Friend WithEvents BtSave As System.Windows.Forms.Button
    Friend WithEvents cbType As System.Windows.Forms.ComboBox
    Friend WithEvents chkClear As System.Windows.Forms.CheckBox
    Friend WithEvents pnlFiles As System.Windows.Forms.Panel
    Friend WithEvents lbFiles As System.Windows.Forms.ListBox
    Friend WithEvents BtAddFiles As System.Windows.Forms.Button
    Friend WithEvents BtDelFile As System.Windows.Forms.Button
    Friend WithEvents chkPlayNow As System.Windows.Forms.CheckBox
    Friend WithEvents chkTop As System.Windows.Forms.CheckBox
    Friend WithEvents pnlRotation As System.Windows.Forms.Panel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cbRotation As System.Windows.Forms.ComboBox

End Class
End Namespace
