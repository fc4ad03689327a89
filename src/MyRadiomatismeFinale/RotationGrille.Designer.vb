Namespace MyRadiomatismeFinale
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RotationGrille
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(RotationGrille))
        Me.Label1 = New System.Windows.Forms.Label
        Me.DgvRules = New System.Windows.Forms.DataGridView
        Me.DGVHours00 = New System.Windows.Forms.DataGridViewComboBoxColumn
        Me.DGVHours01 = New System.Windows.Forms.DataGridViewComboBoxColumn
        Me.DGVHours02 = New System.Windows.Forms.DataGridViewComboBoxColumn
        Me.DGVHours03 = New System.Windows.Forms.DataGridViewComboBoxColumn
        Me.DGVHours04 = New System.Windows.Forms.DataGridViewComboBoxColumn
        Me.DGVHours05 = New System.Windows.Forms.DataGridViewComboBoxColumn
        Me.DGVHours06 = New System.Windows.Forms.DataGridViewComboBoxColumn
        Me.DGVHours07 = New System.Windows.Forms.DataGridViewComboBoxColumn
        Me.DGVHours08 = New System.Windows.Forms.DataGridViewComboBoxColumn
        Me.DGVHours09 = New System.Windows.Forms.DataGridViewComboBoxColumn
        Me.DGVHours10 = New System.Windows.Forms.DataGridViewComboBoxColumn
        Me.DGVHours11 = New System.Windows.Forms.DataGridViewComboBoxColumn
        Me.DGVHours12 = New System.Windows.Forms.DataGridViewComboBoxColumn
        Me.DGVHours13 = New System.Windows.Forms.DataGridViewComboBoxColumn
        Me.DGVHours14 = New System.Windows.Forms.DataGridViewComboBoxColumn
        Me.DGVHours15 = New System.Windows.Forms.DataGridViewComboBoxColumn
        Me.DGVHours16 = New System.Windows.Forms.DataGridViewComboBoxColumn
        Me.DGVHours17 = New System.Windows.Forms.DataGridViewComboBoxColumn
        Me.DGVHours18 = New System.Windows.Forms.DataGridViewComboBoxColumn
        Me.DGVHours19 = New System.Windows.Forms.DataGridViewComboBoxColumn
        Me.DGVHours20 = New System.Windows.Forms.DataGridViewComboBoxColumn
        Me.DGVHours21 = New System.Windows.Forms.DataGridViewComboBoxColumn
        Me.DGVHours22 = New System.Windows.Forms.DataGridViewComboBoxColumn
        Me.DGVHours23 = New System.Windows.Forms.DataGridViewComboBoxColumn
        Me.lblMin00 = New System.Windows.Forms.Label
        Me.lblMin15 = New System.Windows.Forms.Label
        Me.lblMin30 = New System.Windows.Forms.Label
        Me.lblMin45 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.cbRotations = New System.Windows.Forms.ComboBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.CbDays = New System.Windows.Forms.ComboBox
        Me.BtRotationEditor = New System.Windows.Forms.Button
        CType(Me.DgvRules, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(7, 6)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(152, 18)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Grille des rotations"
        '
        'DgvRules
        '
        Me.DgvRules.AllowUserToAddRows = False
        Me.DgvRules.AllowUserToDeleteRows = False
        Me.DgvRules.AllowUserToResizeRows = False
        Me.DgvRules.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DgvRules.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DgvRules.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DGVHours00, Me.DGVHours01, Me.DGVHours02, Me.DGVHours03, Me.DGVHours04, Me.DGVHours05, Me.DGVHours06, Me.DGVHours07, Me.DGVHours08, Me.DGVHours09, Me.DGVHours10, Me.DGVHours11, Me.DGVHours12, Me.DGVHours13, Me.DGVHours14, Me.DGVHours15, Me.DGVHours16, Me.DGVHours17, Me.DGVHours18, Me.DGVHours19, Me.DGVHours20, Me.DGVHours21, Me.DGVHours22, Me.DGVHours23})
        Me.DgvRules.Location = New System.Drawing.Point(10, 46)
        Me.DgvRules.Name = "DgvRules"
        Me.DgvRules.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.White
        Me.DgvRules.RowsDefaultCellStyle = DataGridViewCellStyle1
        Me.DgvRules.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DgvRules.ShowCellErrors = False
        Me.DgvRules.ShowCellToolTips = False
        Me.DgvRules.ShowEditingIcon = False
        Me.DgvRules.ShowRowErrors = False
        Me.DgvRules.Size = New System.Drawing.Size(900, 128)
        Me.DgvRules.TabIndex = 2
        '
        'DGVHours00
        '
        Me.DGVHours00.HeaderText = "Minuit"
        Me.DGVHours00.Name = "DGVHours00"
        Me.DGVHours00.Width = 130
        '
        'DGVHours01
        '
        Me.DGVHours01.HeaderText = "1h"
        Me.DGVHours01.Name = "DGVHours01"
        Me.DGVHours01.Width = 130
        '
        'DGVHours02
        '
        Me.DGVHours02.HeaderText = "2h"
        Me.DGVHours02.Name = "DGVHours02"
        Me.DGVHours02.Width = 130
        '
        'DGVHours03
        '
        Me.DGVHours03.HeaderText = "3h"
        Me.DGVHours03.Name = "DGVHours03"
        Me.DGVHours03.Width = 130
        '
        'DGVHours04
        '
        Me.DGVHours04.HeaderText = "4h"
        Me.DGVHours04.Name = "DGVHours04"
        Me.DGVHours04.Width = 130
        '
        'DGVHours05
        '
        Me.DGVHours05.HeaderText = "5h"
        Me.DGVHours05.Name = "DGVHours05"
        Me.DGVHours05.Width = 130
        '
        'DGVHours06
        '
        Me.DGVHours06.HeaderText = "6h"
        Me.DGVHours06.Name = "DGVHours06"
        Me.DGVHours06.Width = 130
        '
        'DGVHours07
        '
        Me.DGVHours07.HeaderText = "7h"
        Me.DGVHours07.Name = "DGVHours07"
        Me.DGVHours07.Width = 130
        '
        'DGVHours08
        '
        Me.DGVHours08.HeaderText = "8h"
        Me.DGVHours08.Name = "DGVHours08"
        Me.DGVHours08.Width = 130
        '
        'DGVHours09
        '
        Me.DGVHours09.HeaderText = "9h"
        Me.DGVHours09.Name = "DGVHours09"
        Me.DGVHours09.Width = 130
        '
        'DGVHours10
        '
        Me.DGVHours10.HeaderText = "10h"
        Me.DGVHours10.Name = "DGVHours10"
        Me.DGVHours10.Width = 130
        '
        'DGVHours11
        '
        Me.DGVHours11.HeaderText = "11h"
        Me.DGVHours11.Name = "DGVHours11"
        Me.DGVHours11.Width = 130
        '
        'DGVHours12
        '
        Me.DGVHours12.HeaderText = "Midi"
        Me.DGVHours12.Name = "DGVHours12"
        Me.DGVHours12.Width = 130
        '
        'DGVHours13
        '
        Me.DGVHours13.HeaderText = "13h"
        Me.DGVHours13.Name = "DGVHours13"
        Me.DGVHours13.Width = 130
        '
        'DGVHours14
        '
        Me.DGVHours14.HeaderText = "14h"
        Me.DGVHours14.Name = "DGVHours14"
        Me.DGVHours14.Width = 130
        '
        'DGVHours15
        '
        Me.DGVHours15.HeaderText = "15h"
        Me.DGVHours15.Name = "DGVHours15"
        Me.DGVHours15.Width = 130
        '
        'DGVHours16
        '
        Me.DGVHours16.HeaderText = "16h"
        Me.DGVHours16.Name = "DGVHours16"
        Me.DGVHours16.Width = 130
        '
        'DGVHours17
        '
        Me.DGVHours17.HeaderText = "17h"
        Me.DGVHours17.Name = "DGVHours17"
        Me.DGVHours17.Width = 130
        '
        'DGVHours18
        '
        Me.DGVHours18.HeaderText = "18h"
        Me.DGVHours18.Name = "DGVHours18"
        Me.DGVHours18.Width = 130
        '
        'DGVHours19
        '
        Me.DGVHours19.HeaderText = "19h"
        Me.DGVHours19.Name = "DGVHours19"
        Me.DGVHours19.Width = 130
        '
        'DGVHours20
        '
        Me.DGVHours20.HeaderText = "20h"
        Me.DGVHours20.Name = "DGVHours20"
        Me.DGVHours20.Width = 130
        '
        'DGVHours21
        '
        Me.DGVHours21.HeaderText = "21h"
        Me.DGVHours21.Name = "DGVHours21"
        Me.DGVHours21.Width = 130
        '
        'DGVHours22
        '
        Me.DGVHours22.HeaderText = "22h"
        Me.DGVHours22.Name = "DGVHours22"
        Me.DGVHours22.Width = 130
        '
        'DGVHours23
        '
        Me.DGVHours23.HeaderText = "23h"
        Me.DGVHours23.Name = "DGVHours23"
        Me.DGVHours23.Width = 130
        '
        'lblMin00
        '
        Me.lblMin00.AutoSize = True
        Me.lblMin00.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.lblMin00.Location = New System.Drawing.Point(15, 72)
        Me.lblMin00.Name = "lblMin00"
        Me.lblMin00.Size = New System.Drawing.Size(22, 13)
        Me.lblMin00.TabIndex = 3
        Me.lblMin00.Text = ":00"
        '
        'lblMin15
        '
        Me.lblMin15.AutoSize = True
        Me.lblMin15.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.lblMin15.Location = New System.Drawing.Point(15, 94)
        Me.lblMin15.Name = "lblMin15"
        Me.lblMin15.Size = New System.Drawing.Size(22, 13)
        Me.lblMin15.TabIndex = 4
        Me.lblMin15.Text = ":15"
        '
        'lblMin30
        '
        Me.lblMin30.AutoSize = True
        Me.lblMin30.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.lblMin30.Location = New System.Drawing.Point(15, 116)
        Me.lblMin30.Name = "lblMin30"
        Me.lblMin30.Size = New System.Drawing.Size(22, 13)
        Me.lblMin30.TabIndex = 5
        Me.lblMin30.Text = ":30"
        '
        'lblMin45
        '
        Me.lblMin45.AutoSize = True
        Me.lblMin45.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.lblMin45.Location = New System.Drawing.Point(15, 138)
        Me.lblMin45.Name = "lblMin45"
        Me.lblMin45.Size = New System.Drawing.Size(22, 13)
        Me.lblMin45.TabIndex = 6
        Me.lblMin45.Text = ":45"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(7, 197)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(208, 13)
        Me.Label6.TabIndex = 7
        Me.Label6.Text = "Rotation des cellules sélectionnées"
        '
        'cbRotations
        '
        Me.cbRotations.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbRotations.FormattingEnabled = True
        Me.cbRotations.Location = New System.Drawing.Point(221, 194)
        Me.cbRotations.Name = "cbRotations"
        Me.cbRotations.Size = New System.Drawing.Size(150, 21)
        Me.cbRotations.TabIndex = 8
        '
        'Label7
        '
        Me.Label7.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label7.AutoEllipsis = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(383, 197)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(527, 18)
        Me.Label7.TabIndex = 9
        Me.Label7.Text = "(tout changement de rotation s'appliquera directement aux cellules sélectionnées)"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(205, 10)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(88, 13)
        Me.Label8.TabIndex = 15
        Me.Label8.Text = "Plannification du "
        '
        'CbDays
        '
        Me.CbDays.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbDays.FormattingEnabled = True
        Me.CbDays.Items.AddRange(New Object() {"lundi", "mardi", "mercredi", "jeudi", "vendredi", "samedi", "dimanche"})
        Me.CbDays.Location = New System.Drawing.Point(293, 7)
        Me.CbDays.Name = "CbDays"
        Me.CbDays.Size = New System.Drawing.Size(92, 21)
        Me.CbDays.TabIndex = 16
        '
        'BtRotationEditor
        '
        Me.BtRotationEditor.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtRotationEditor.BackColor = System.Drawing.SystemColors.ControlLight
        Me.BtRotationEditor.Image = CType(resources.GetObject("BtRotationEditor.Image"), System.Drawing.Image)
        Me.BtRotationEditor.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.BtRotationEditor.Location = New System.Drawing.Point(742, 7)
        Me.BtRotationEditor.Name = "BtRotationEditor"
        Me.BtRotationEditor.Size = New System.Drawing.Size(168, 30)
        Me.BtRotationEditor.TabIndex = 18
        Me.BtRotationEditor.Text = "Editeur de règles de rotation"
        Me.BtRotationEditor.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtRotationEditor.UseVisualStyleBackColor = False
        '
        'RotationGrille
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(133, Byte), Integer), CType(CType(135, Byte), Integer), CType(CType(140, Byte), Integer))
        Me.Controls.Add(Me.BtRotationEditor)
        Me.Controls.Add(Me.CbDays)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.cbRotations)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.lblMin45)
        Me.Controls.Add(Me.lblMin30)
        Me.Controls.Add(Me.lblMin15)
        Me.Controls.Add(Me.lblMin00)
        Me.Controls.Add(Me.DgvRules)
        Me.Controls.Add(Me.Label1)
        Me.Name = "RotationGrille"
        Me.Size = New System.Drawing.Size(919, 230)
        CType(Me.DgvRules, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents DgvRules As System.Windows.Forms.DataGridView
    Friend WithEvents lblMin00 As System.Windows.Forms.Label
    Friend WithEvents lblMin15 As System.Windows.Forms.Label
    Friend WithEvents lblMin30 As System.Windows.Forms.Label
    Friend WithEvents lblMin45 As System.Windows.Forms.Label
    Friend WithEvents DGVHours00 As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents DGVHours01 As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents DGVHours02 As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents DGVHours03 As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents DGVHours04 As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents DGVHours05 As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents DGVHours06 As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents DGVHours07 As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents DGVHours08 As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents DGVHours09 As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents DGVHours10 As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents DGVHours11 As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents DGVHours12 As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents DGVHours13 As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents DGVHours14 As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents DGVHours15 As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents DGVHours16 As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents DGVHours17 As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents DGVHours18 As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents DGVHours19 As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents DGVHours20 As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents DGVHours21 As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents DGVHours22 As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents DGVHours23 As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cbRotations As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents CbDays As System.Windows.Forms.ComboBox
    Friend WithEvents BtRotationEditor As System.Windows.Forms.Button

End Class
End Namespace
