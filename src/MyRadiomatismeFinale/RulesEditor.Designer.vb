Namespace MyRadiomatismeFinale
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RulesEditor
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
        Me.lbLists = New System.Windows.Forms.ListBox
        Me.txtListName = New System.Windows.Forms.TextBox
        Me.BtNewList = New System.Windows.Forms.Button
        Me.BtRenameList = New System.Windows.Forms.Button
        Me.BtDelList = New System.Windows.Forms.Button
        Me.BtColor = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtRules = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.cbInsert = New System.Windows.Forms.ComboBox
        Me.BtInsert = New System.Windows.Forms.Button
        Me.BtAddFile = New System.Windows.Forms.Button
        Me.BtSave = New System.Windows.Forms.Button
        Me.BtClose = New System.Windows.Forms.Button
        Me.SuspendLayout()
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(7, 10)
        Me.Label1.Text = "Listes de rotation"
        Me.lbLists.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lbLists.IntegralHeight = False
        Me.lbLists.Location = New System.Drawing.Point(10, 28)
        Me.lbLists.Size = New System.Drawing.Size(200, 106)
        Me.lbLists.TabIndex = 0
        Me.txtListName.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtListName.Location = New System.Drawing.Point(10, 140)
        Me.txtListName.Size = New System.Drawing.Size(200, 20)
        Me.txtListName.TabIndex = 1
        Me.BtNewList.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BtNewList.Location = New System.Drawing.Point(10, 166)
        Me.BtNewList.Size = New System.Drawing.Size(98, 25)
        Me.BtNewList.TabIndex = 2
        Me.BtNewList.Text = "Nouvelle liste"
        Me.BtRenameList.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BtRenameList.Location = New System.Drawing.Point(112, 166)
        Me.BtRenameList.Size = New System.Drawing.Size(98, 25)
        Me.BtRenameList.TabIndex = 3
        Me.BtRenameList.Text = "Renommer"
        Me.BtDelList.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BtDelList.Location = New System.Drawing.Point(10, 196)
        Me.BtDelList.Size = New System.Drawing.Size(98, 25)
        Me.BtDelList.TabIndex = 4
        Me.BtDelList.Text = "Supprimer"
        Me.BtColor.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BtColor.Location = New System.Drawing.Point(112, 196)
        Me.BtColor.Size = New System.Drawing.Size(98, 25)
        Me.BtColor.TabIndex = 5
        Me.BtColor.Text = "Couleur..."
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(217, 10)
        Me.Label2.Text = "Règles de la liste, dans l'ordre (une par ligne)"
        Me.txtRules.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtRules.Location = New System.Drawing.Point(220, 28)
        Me.txtRules.Multiline = True
        Me.txtRules.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtRules.Size = New System.Drawing.Size(480, 193)
        Me.txtRules.TabIndex = 6
        Me.txtRules.WordWrap = False
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(707, 10)
        Me.Label3.Text = "Règle à ajouter"
        Me.cbInsert.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbInsert.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbInsert.Location = New System.Drawing.Point(710, 28)
        Me.cbInsert.Size = New System.Drawing.Size(200, 21)
        Me.cbInsert.TabIndex = 7
        Me.BtInsert.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtInsert.Location = New System.Drawing.Point(710, 55)
        Me.BtInsert.Size = New System.Drawing.Size(98, 25)
        Me.BtInsert.TabIndex = 8
        Me.BtInsert.Text = "Ajouter"
        Me.BtAddFile.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtAddFile.Location = New System.Drawing.Point(812, 55)
        Me.BtAddFile.Size = New System.Drawing.Size(98, 25)
        Me.BtAddFile.TabIndex = 9
        Me.BtAddFile.Text = "Fichiers..."
        Me.BtSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtSave.Location = New System.Drawing.Point(710, 166)
        Me.BtSave.Size = New System.Drawing.Size(200, 25)
        Me.BtSave.TabIndex = 10
        Me.BtSave.Text = "Enregistrer les règles"
        Me.BtClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtClose.Location = New System.Drawing.Point(710, 196)
        Me.BtClose.Size = New System.Drawing.Size(200, 25)
        Me.BtClose.TabIndex = 11
        Me.BtClose.Text = "Retour à la grille de rotation"
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(133, Byte), Integer), CType(CType(135, Byte), Integer), CType(CType(140, Byte), Integer))
        Me.Controls.Add(Me.BtClose)
        Me.Controls.Add(Me.BtSave)
        Me.Controls.Add(Me.BtAddFile)
        Me.Controls.Add(Me.BtInsert)
        Me.Controls.Add(Me.cbInsert)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtRules)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.BtColor)
        Me.Controls.Add(Me.BtDelList)
        Me.Controls.Add(Me.BtRenameList)
        Me.Controls.Add(Me.BtNewList)
        Me.Controls.Add(Me.txtListName)
        Me.Controls.Add(Me.lbLists)
        Me.Controls.Add(Me.Label1)
        Me.Name = "RulesEditor"
        Me.Size = New System.Drawing.Size(919, 230)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lbLists As System.Windows.Forms.ListBox
    Friend WithEvents txtListName As System.Windows.Forms.TextBox
    Friend WithEvents BtNewList As System.Windows.Forms.Button
    Friend WithEvents BtRenameList As System.Windows.Forms.Button
    Friend WithEvents BtDelList As System.Windows.Forms.Button
    Friend WithEvents BtColor As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtRules As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cbInsert As System.Windows.Forms.ComboBox
    Friend WithEvents BtInsert As System.Windows.Forms.Button
    Friend WithEvents BtAddFile As System.Windows.Forms.Button
    Friend WithEvents BtSave As System.Windows.Forms.Button
    Friend WithEvents BtClose As System.Windows.Forms.Button

End Class
End Namespace
