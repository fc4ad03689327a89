Namespace MyRadiomatismeFinale
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_AddFlux
    Inherits System.Windows.Forms.Form

    'Requise par le Concepteur Windows Form
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.DtpDurée = New System.Windows.Forms.DateTimePicker()
        Me.BtOK = New System.Windows.Forms.Button()
        Me.BtAnnuler = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Text = "Adresse du flux :"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(12, 33)
        Me.TextBox1.Size = New System.Drawing.Size(360, 20)
        Me.TextBox1.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 66)
        Me.Label2.Text = "Durée (00:00:00 = jusqu'à coupure) :"
        '
        'DtpDurée
        '
        Me.DtpDurée.CustomFormat = "HH:mm:ss"
        Me.DtpDurée.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtpDurée.ShowUpDown = True
        Me.DtpDurée.Value = Date.Today
        Me.DtpDurée.Location = New System.Drawing.Point(12, 84)
        Me.DtpDurée.Size = New System.Drawing.Size(90, 20)
        Me.DtpDurée.TabIndex = 1
        '
        'BtOK
        '
        Me.BtOK.Location = New System.Drawing.Point(216, 120)
        Me.BtOK.Size = New System.Drawing.Size(75, 23)
        Me.BtOK.TabIndex = 2
        Me.BtOK.Text = "OK"
        '
        'BtAnnuler
        '
        Me.BtAnnuler.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtAnnuler.Location = New System.Drawing.Point(297, 120)
        Me.BtAnnuler.Size = New System.Drawing.Size(75, 23)
        Me.BtAnnuler.TabIndex = 3
        Me.BtAnnuler.Text = "Annuler"
        '
        'Frm_AddFlux
        '
        Me.AcceptButton = Me.BtOK
        Me.CancelButton = Me.BtAnnuler
        Me.ClientSize = New System.Drawing.Size(384, 155)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.DtpDurée)
        Me.Controls.Add(Me.BtOK)
        Me.Controls.Add(Me.BtAnnuler)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Ajouter un flux"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents DtpDurée As System.Windows.Forms.DateTimePicker
    Friend WithEvents BtOK As System.Windows.Forms.Button
    Friend WithEvents BtAnnuler As System.Windows.Forms.Button
End Class
End Namespace
