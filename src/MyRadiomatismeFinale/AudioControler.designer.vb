Namespace MyRadiomatismeFinale
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AudioControler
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.PanelDAMP = New System.Windows.Forms.Panel()
        Me.lblDAMPCurrentGain = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.nudDAMPHighLost = New System.Windows.Forms.NumericUpDown()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.nudDAMPLost = New System.Windows.Forms.NumericUpDown()
        Me.nudDAMPAdd = New System.Windows.Forms.NumericUpDown()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.nudDAMPGain = New System.Windows.Forms.NumericUpDown()
        Me.cbDAMP = New System.Windows.Forms.CheckBox()
        Me.panelDelay = New System.Windows.Forms.Panel()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.tbWetDryDelay = New System.Windows.Forms.TrackBar()
        Me.tbFeedbackDelay = New System.Windows.Forms.TrackBar()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.nudDelay = New System.Windows.Forms.NumericUpDown()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.cbDelay = New System.Windows.Forms.CheckBox()
        Me.pnlReverb = New System.Windows.Forms.Panel()
        Me.lblReverbGain = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.tbReverbGain = New System.Windows.Forms.TrackBar()
        Me.lblReverbTime = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.tbReverbTime = New System.Windows.Forms.TrackBar()
        Me.tbReverbMix = New System.Windows.Forms.TrackBar()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.cbReverb = New System.Windows.Forms.CheckBox()
        Me.PnlEqualizer = New System.Windows.Forms.Panel()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.tbEqualiser10 = New System.Windows.Forms.TrackBar()
        Me.tbEqualiser9 = New System.Windows.Forms.TrackBar()
        Me.tbEqualiser6 = New System.Windows.Forms.TrackBar()
        Me.tbEqualiser8 = New System.Windows.Forms.TrackBar()
        Me.tbEqualiser7 = New System.Windows.Forms.TrackBar()
        Me.tbEqualiser5 = New System.Windows.Forms.TrackBar()
        Me.tbEqualiser4 = New System.Windows.Forms.TrackBar()
        Me.tbEqualiser3 = New System.Windows.Forms.TrackBar()
        Me.tbEqualiser2 = New System.Windows.Forms.TrackBar()
        Me.tbEqualiser1 = New System.Windows.Forms.TrackBar()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.pnlCompressor = New System.Windows.Forms.Panel()
        Me.lblCompressorRatio = New System.Windows.Forms.Label()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.tbCompressorRatio = New System.Windows.Forms.TrackBar()
        Me.lblCompressorGain = New System.Windows.Forms.Label()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.tbCompressorGain = New System.Windows.Forms.TrackBar()
        Me.lblCompressorPreDelay = New System.Windows.Forms.Label()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.tbCompressorPreDelay = New System.Windows.Forms.TrackBar()
        Me.lblCompressorThreshold = New System.Windows.Forms.Label()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.tbCompressorThreshold = New System.Windows.Forms.TrackBar()
        Me.lblCompressorRelease = New System.Windows.Forms.Label()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.tbCompressorRelease = New System.Windows.Forms.TrackBar()
        Me.tbCompressorAttack = New System.Windows.Forms.TrackBar()
        Me.lblCompressorAttack = New System.Windows.Forms.Label()
        Me.cbCompressor = New System.Windows.Forms.CheckBox()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.pb_plm_r = New MyRadiomatismeFinale.Controls.MRMProgressBar()
        Me.pb_plm_l = New MyRadiomatismeFinale.Controls.MRMProgressBar()
        Me.Panel1.SuspendLayout()
        Me.PanelDAMP.SuspendLayout()
        CType(Me.nudDAMPHighLost, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudDAMPLost, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudDAMPAdd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudDAMPGain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelDelay.SuspendLayout()
        CType(Me.tbWetDryDelay, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbFeedbackDelay, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudDelay, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlReverb.SuspendLayout()
        CType(Me.tbReverbGain, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbReverbTime, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbReverbMix, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PnlEqualizer.SuspendLayout()
        CType(Me.tbEqualiser10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbEqualiser9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbEqualiser6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbEqualiser8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbEqualiser7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbEqualiser5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbEqualiser4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbEqualiser3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbEqualiser2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbEqualiser1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlCompressor.SuspendLayout()
        CType(Me.tbCompressorRatio, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbCompressorGain, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbCompressorPreDelay, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbCompressorThreshold, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbCompressorRelease, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbCompressorAttack, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(205, 16)
        Me.Label1.TabIndex = 17
        Me.Label1.Text = "Gestion du traitement de son"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(167, Byte), Integer), CType(CType(166, Byte), Integer), CType(CType(170, Byte), Integer))
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.pb_plm_r)
        Me.Panel1.Controls.Add(Me.pb_plm_l)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Location = New System.Drawing.Point(15, 38)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(62, 179)
        Me.Panel1.TabIndex = 18
        '
        'Label6
        '
        Me.Label6.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.DimGray
        Me.Label6.Location = New System.Drawing.Point(21, 149)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(18, 12)
        Me.Label6.TabIndex = 22
        Me.Label6.Text = "-inf"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.DimGray
        Me.Label5.Location = New System.Drawing.Point(26, 24)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(9, 9)
        Me.Label5.TabIndex = 19
        Me.Label5.Text = "0"
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(40, 160)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(15, 13)
        Me.Label4.TabIndex = 19
        Me.Label4.Text = "R"
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(7, 160)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(13, 13)
        Me.Label3.TabIndex = 19
        Me.Label3.Text = "L"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(3, 5)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(53, 13)
        Me.Label2.TabIndex = 19
        Me.Label2.Text = "Niveaux"
        '
        'PanelDAMP
        '
        Me.PanelDAMP.BackColor = System.Drawing.Color.LightCoral
        Me.PanelDAMP.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelDAMP.Controls.Add(Me.lblDAMPCurrentGain)
        Me.PanelDAMP.Controls.Add(Me.Label14)
        Me.PanelDAMP.Controls.Add(Me.Label13)
        Me.PanelDAMP.Controls.Add(Me.Label11)
        Me.PanelDAMP.Controls.Add(Me.Label12)
        Me.PanelDAMP.Controls.Add(Me.nudDAMPHighLost)
        Me.PanelDAMP.Controls.Add(Me.Label10)
        Me.PanelDAMP.Controls.Add(Me.Label7)
        Me.PanelDAMP.Controls.Add(Me.Label9)
        Me.PanelDAMP.Controls.Add(Me.nudDAMPLost)
        Me.PanelDAMP.Controls.Add(Me.nudDAMPAdd)
        Me.PanelDAMP.Controls.Add(Me.Label8)
        Me.PanelDAMP.Controls.Add(Me.Label44)
        Me.PanelDAMP.Controls.Add(Me.Label43)
        Me.PanelDAMP.Controls.Add(Me.nudDAMPGain)
        Me.PanelDAMP.Location = New System.Drawing.Point(110, 38)
        Me.PanelDAMP.Name = "PanelDAMP"
        Me.PanelDAMP.Size = New System.Drawing.Size(269, 186)
        Me.PanelDAMP.TabIndex = 19
        '
        'lblDAMPCurrentGain
        '
        Me.lblDAMPCurrentGain.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDAMPCurrentGain.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDAMPCurrentGain.Location = New System.Drawing.Point(181, 5)
        Me.lblDAMPCurrentGain.Name = "lblDAMPCurrentGain"
        Me.lblDAMPCurrentGain.Size = New System.Drawing.Size(83, 14)
        Me.lblDAMPCurrentGain.TabIndex = 72
        Me.lblDAMPCurrentGain.Text = "Gain actuel : x1"
        Me.lblDAMPCurrentGain.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.DimGray
        Me.Label14.Location = New System.Drawing.Point(5, 146)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(25, 25)
        Me.Label14.TabIndex = 71
        Me.Label14.Text = "?"
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.ForeColor = System.Drawing.Color.DimGray
        Me.Label13.Location = New System.Drawing.Point(32, 139)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(228, 42)
        Me.Label13.TabIndex = 70
        Me.Label13.Text = "Le DAMP permet un contrôle du volume de diffusion, pourqu'il reste toujours à peu" &
    " prêt au même niveau."
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(141, 111)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(42, 13)
        Me.Label11.TabIndex = 69
        Me.Label11.Text = "au gain"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(10, 111)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(75, 13)
        Me.Label12.TabIndex = 68
        Me.Label12.Text = "Perte forte :"
        '
        'nudDAMPHighLost
        '
        Me.nudDAMPHighLost.DecimalPlaces = 2
        Me.nudDAMPHighLost.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.nudDAMPHighLost.Location = New System.Drawing.Point(91, 109)
        Me.nudDAMPHighLost.Maximum = New Decimal(New Integer() {1, 0, 0, -2147352576})
        Me.nudDAMPHighLost.Minimum = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudDAMPHighLost.Name = "nudDAMPHighLost"
        Me.nudDAMPHighLost.Size = New System.Drawing.Size(50, 20)
        Me.nudDAMPHighLost.TabIndex = 67
        Me.nudDAMPHighLost.Value = New Decimal(New Integer() {5, 0, 0, -2147352576})
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(111, 88)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(42, 13)
        Me.Label10.TabIndex = 66
        Me.Label10.Text = "au gain"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(111, 65)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(42, 13)
        Me.Label7.TabIndex = 65
        Me.Label7.Text = "au gain"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(10, 88)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(45, 13)
        Me.Label9.TabIndex = 64
        Me.Label9.Text = "Perte :"
        '
        'nudDAMPLost
        '
        Me.nudDAMPLost.DecimalPlaces = 2
        Me.nudDAMPLost.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.nudDAMPLost.Location = New System.Drawing.Point(61, 86)
        Me.nudDAMPLost.Maximum = New Decimal(New Integer() {1, 0, 0, -2147352576})
        Me.nudDAMPLost.Minimum = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudDAMPLost.Name = "nudDAMPLost"
        Me.nudDAMPLost.Size = New System.Drawing.Size(50, 20)
        Me.nudDAMPLost.TabIndex = 63
        Me.nudDAMPLost.Value = New Decimal(New Integer() {2, 0, 0, -2147352576})
        '
        'nudDAMPAdd
        '
        Me.nudDAMPAdd.DecimalPlaces = 2
        Me.nudDAMPAdd.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.nudDAMPAdd.Location = New System.Drawing.Point(61, 63)
        Me.nudDAMPAdd.Maximum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudDAMPAdd.Minimum = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.nudDAMPAdd.Name = "nudDAMPAdd"
        Me.nudDAMPAdd.Size = New System.Drawing.Size(50, 20)
        Me.nudDAMPAdd.TabIndex = 62
        Me.nudDAMPAdd.Value = New Decimal(New Integer() {1, 0, 0, 131072})
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(10, 65)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(44, 13)
        Me.Label8.TabIndex = 57
        Me.Label8.Text = "Ajout :"
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(161, 36)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(101, 13)
        Me.Label44.TabIndex = 55
        Me.Label44.Text = "x le volume d'entrée"
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.Location = New System.Drawing.Point(10, 36)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(95, 13)
        Me.Label43.TabIndex = 54
        Me.Label43.Text = "Gain maximum :"
        '
        'nudDAMPGain
        '
        Me.nudDAMPGain.DecimalPlaces = 1
        Me.nudDAMPGain.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudDAMPGain.Location = New System.Drawing.Point(110, 34)
        Me.nudDAMPGain.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudDAMPGain.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudDAMPGain.Name = "nudDAMPGain"
        Me.nudDAMPGain.Size = New System.Drawing.Size(49, 20)
        Me.nudDAMPGain.TabIndex = 53
        Me.nudDAMPGain.Value = New Decimal(New Integer() {25, 0, 0, 65536})
        '
        'cbDAMP
        '
        Me.cbDAMP.AutoSize = True
        Me.cbDAMP.BackColor = System.Drawing.Color.LightCoral
        Me.cbDAMP.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbDAMP.Location = New System.Drawing.Point(114, 42)
        Me.cbDAMP.Name = "cbDAMP"
        Me.cbDAMP.Size = New System.Drawing.Size(152, 17)
        Me.cbDAMP.TabIndex = 53
        Me.cbDAMP.Text = "Dynamic AMPlification"
        Me.cbDAMP.UseVisualStyleBackColor = False
        '
        'panelDelay
        '
        Me.panelDelay.BackColor = System.Drawing.Color.LightGreen
        Me.panelDelay.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panelDelay.Controls.Add(Me.Label24)
        Me.panelDelay.Controls.Add(Me.Label23)
        Me.panelDelay.Controls.Add(Me.Label21)
        Me.panelDelay.Controls.Add(Me.Label22)
        Me.panelDelay.Controls.Add(Me.tbWetDryDelay)
        Me.panelDelay.Controls.Add(Me.tbFeedbackDelay)
        Me.panelDelay.Controls.Add(Me.Label19)
        Me.panelDelay.Controls.Add(Me.Label20)
        Me.panelDelay.Controls.Add(Me.Label18)
        Me.panelDelay.Controls.Add(Me.nudDelay)
        Me.panelDelay.Controls.Add(Me.Label17)
        Me.panelDelay.Controls.Add(Me.Label16)
        Me.panelDelay.Controls.Add(Me.Label15)
        Me.panelDelay.Location = New System.Drawing.Point(395, 38)
        Me.panelDelay.Name = "panelDelay"
        Me.panelDelay.Size = New System.Drawing.Size(264, 179)
        Me.panelDelay.TabIndex = 54
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(5, 97)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(76, 13)
        Me.Label24.TabIndex = 82
        Me.Label24.Text = "Mix du son :"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(5, 72)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(81, 13)
        Me.Label23.TabIndex = 81
        Me.Label23.Text = "Persistance :"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.DimGray
        Me.Label21.Location = New System.Drawing.Point(4, 136)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(25, 25)
        Me.Label21.TabIndex = 80
        Me.Label21.Text = "?"
        '
        'Label22
        '
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.ForeColor = System.Drawing.Color.DimGray
        Me.Label22.Location = New System.Drawing.Point(30, 129)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(226, 42)
        Me.Label22.TabIndex = 79
        Me.Label22.Text = "Le Delay vous permet d'appliquer un effet sonore en live sur la sortie générale d" &
    "e My Prireno."
        '
        'tbWetDryDelay
        '
        Me.tbWetDryDelay.AutoSize = False
        Me.tbWetDryDelay.LargeChange = 500
        Me.tbWetDryDelay.Location = New System.Drawing.Point(124, 97)
        Me.tbWetDryDelay.Maximum = 10000
        Me.tbWetDryDelay.Name = "tbWetDryDelay"
        Me.tbWetDryDelay.Size = New System.Drawing.Size(92, 17)
        Me.tbWetDryDelay.TabIndex = 78
        Me.tbWetDryDelay.TickFrequency = 60
        Me.tbWetDryDelay.TickStyle = System.Windows.Forms.TickStyle.None
        Me.tbWetDryDelay.Value = 4000
        '
        'tbFeedbackDelay
        '
        Me.tbFeedbackDelay.AutoSize = False
        Me.tbFeedbackDelay.LargeChange = 500
        Me.tbFeedbackDelay.Location = New System.Drawing.Point(118, 72)
        Me.tbFeedbackDelay.Maximum = 10000
        Me.tbFeedbackDelay.Name = "tbFeedbackDelay"
        Me.tbFeedbackDelay.Size = New System.Drawing.Size(91, 17)
        Me.tbFeedbackDelay.TabIndex = 77
        Me.tbFeedbackDelay.TickFrequency = 60
        Me.tbFeedbackDelay.TickStyle = System.Windows.Forms.TickStyle.None
        Me.tbFeedbackDelay.Value = 3000
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(209, 72)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(40, 13)
        Me.Label19.TabIndex = 76
        Me.Label19.Text = "Elevée"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(85, 72)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(35, 13)
        Me.Label20.TabIndex = 75
        Me.Label20.Text = "Faible"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(113, 36)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(48, 13)
        Me.Label18.TabIndex = 74
        Me.Label18.Text = "seconde"
        '
        'nudDelay
        '
        Me.nudDelay.DecimalPlaces = 1
        Me.nudDelay.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudDelay.Location = New System.Drawing.Point(62, 34)
        Me.nudDelay.Maximum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudDelay.Name = "nudDelay"
        Me.nudDelay.Size = New System.Drawing.Size(49, 20)
        Me.nudDelay.TabIndex = 73
        Me.nudDelay.Value = New Decimal(New Integer() {1, 0, 0, 65536})
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(215, 97)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(41, 13)
        Me.Label17.TabIndex = 2
        Me.Label17.Text = "Modifié"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(85, 97)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(42, 13)
        Me.Label16.TabIndex = 1
        Me.Label16.Text = "Original"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(12, 36)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(44, 13)
        Me.Label15.TabIndex = 0
        Me.Label15.Text = "Délai :"
        '
        'cbDelay
        '
        Me.cbDelay.AutoSize = True
        Me.cbDelay.BackColor = System.Drawing.Color.LightGreen
        Me.cbDelay.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbDelay.Location = New System.Drawing.Point(400, 42)
        Me.cbDelay.Name = "cbDelay"
        Me.cbDelay.Size = New System.Drawing.Size(55, 17)
        Me.cbDelay.TabIndex = 55
        Me.cbDelay.Text = "Délai"
        Me.cbDelay.UseVisualStyleBackColor = False
        '
        'pnlReverb
        '
        Me.pnlReverb.BackColor = System.Drawing.Color.FromArgb(CType(CType(167, Byte), Integer), CType(CType(166, Byte), Integer), CType(CType(170, Byte), Integer))
        Me.pnlReverb.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlReverb.Controls.Add(Me.lblReverbGain)
        Me.pnlReverb.Controls.Add(Me.Label32)
        Me.pnlReverb.Controls.Add(Me.tbReverbGain)
        Me.pnlReverb.Controls.Add(Me.lblReverbTime)
        Me.pnlReverb.Controls.Add(Me.Label25)
        Me.pnlReverb.Controls.Add(Me.Label26)
        Me.pnlReverb.Controls.Add(Me.Label27)
        Me.pnlReverb.Controls.Add(Me.Label28)
        Me.pnlReverb.Controls.Add(Me.tbReverbTime)
        Me.pnlReverb.Controls.Add(Me.tbReverbMix)
        Me.pnlReverb.Controls.Add(Me.Label29)
        Me.pnlReverb.Controls.Add(Me.Label30)
        Me.pnlReverb.Location = New System.Drawing.Point(676, 38)
        Me.pnlReverb.Name = "pnlReverb"
        Me.pnlReverb.Size = New System.Drawing.Size(264, 158)
        Me.pnlReverb.TabIndex = 56
        '
        'lblReverbGain
        '
        Me.lblReverbGain.AutoSize = True
        Me.lblReverbGain.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblReverbGain.Location = New System.Drawing.Point(196, 85)
        Me.lblReverbGain.Name = "lblReverbGain"
        Me.lblReverbGain.Size = New System.Drawing.Size(29, 13)
        Me.lblReverbGain.TabIndex = 88
        Me.lblReverbGain.Text = "0 dB"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.Location = New System.Drawing.Point(8, 85)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(62, 13)
        Me.Label32.TabIndex = 87
        Me.Label32.Text = "Pré-gain :"
        '
        'tbReverbGain
        '
        Me.tbReverbGain.AutoSize = False
        Me.tbReverbGain.LargeChange = 2
        Me.tbReverbGain.Location = New System.Drawing.Point(76, 85)
        Me.tbReverbGain.Maximum = 0
        Me.tbReverbGain.Minimum = -96
        Me.tbReverbGain.Name = "tbReverbGain"
        Me.tbReverbGain.Size = New System.Drawing.Size(114, 17)
        Me.tbReverbGain.TabIndex = 86
        Me.tbReverbGain.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'lblReverbTime
        '
        Me.lblReverbTime.AutoSize = True
        Me.lblReverbTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblReverbTime.Location = New System.Drawing.Point(196, 62)
        Me.lblReverbTime.Name = "lblReverbTime"
        Me.lblReverbTime.Size = New System.Drawing.Size(47, 13)
        Me.lblReverbTime.TabIndex = 85
        Me.lblReverbTime.Text = "1000 ms"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(8, 62)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(49, 13)
        Me.Label25.TabIndex = 82
        Me.Label25.Text = "Durée :"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(8, 37)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(88, 13)
        Me.Label26.TabIndex = 81
        Me.Label26.Text = "Mix de l'effet :"
        '
        'Label27
        '
        Me.Label27.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.Color.DimGray
        Me.Label27.Location = New System.Drawing.Point(7, 123)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(25, 25)
        Me.Label27.TabIndex = 80
        Me.Label27.Text = "?"
        '
        'Label28
        '
        Me.Label28.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label28.BackColor = System.Drawing.Color.Transparent
        Me.Label28.ForeColor = System.Drawing.Color.DimGray
        Me.Label28.Location = New System.Drawing.Point(33, 122)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(226, 32)
        Me.Label28.TabIndex = 79
        Me.Label28.Text = "Appliquez un effet stéréo dynamique pour plus de profondeur sur les morceaux diff" &
    "usés."
        '
        'tbReverbTime
        '
        Me.tbReverbTime.AutoSize = False
        Me.tbReverbTime.LargeChange = 2
        Me.tbReverbTime.Location = New System.Drawing.Point(76, 62)
        Me.tbReverbTime.Maximum = 3000
        Me.tbReverbTime.Name = "tbReverbTime"
        Me.tbReverbTime.Size = New System.Drawing.Size(114, 17)
        Me.tbReverbTime.TabIndex = 78
        Me.tbReverbTime.TickStyle = System.Windows.Forms.TickStyle.None
        Me.tbReverbTime.Value = 1
        '
        'tbReverbMix
        '
        Me.tbReverbMix.AutoSize = False
        Me.tbReverbMix.LargeChange = 500
        Me.tbReverbMix.Location = New System.Drawing.Point(141, 37)
        Me.tbReverbMix.Maximum = 0
        Me.tbReverbMix.Minimum = -96
        Me.tbReverbMix.Name = "tbReverbMix"
        Me.tbReverbMix.Size = New System.Drawing.Size(78, 17)
        Me.tbReverbMix.TabIndex = 77
        Me.tbReverbMix.TickFrequency = 60
        Me.tbReverbMix.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(218, 37)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(41, 13)
        Me.Label29.TabIndex = 76
        Me.Label29.Text = "Modifié"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.Location = New System.Drawing.Point(100, 37)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(42, 13)
        Me.Label30.TabIndex = 75
        Me.Label30.Text = "Original"
        '
        'cbReverb
        '
        Me.cbReverb.AutoSize = True
        Me.cbReverb.BackColor = System.Drawing.Color.FromArgb(CType(CType(167, Byte), Integer), CType(CType(166, Byte), Integer), CType(CType(170, Byte), Integer))
        Me.cbReverb.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbReverb.Location = New System.Drawing.Point(680, 42)
        Me.cbReverb.Name = "cbReverb"
        Me.cbReverb.Size = New System.Drawing.Size(106, 17)
        Me.cbReverb.TabIndex = 57
        Me.cbReverb.Text = "Réverbération"
        Me.cbReverb.UseVisualStyleBackColor = False
        '
        'PnlEqualizer
        '
        Me.PnlEqualizer.BackColor = System.Drawing.Color.FromArgb(CType(CType(167, Byte), Integer), CType(CType(166, Byte), Integer), CType(CType(170, Byte), Integer))
        Me.PnlEqualizer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PnlEqualizer.Controls.Add(Me.Label52)
        Me.PnlEqualizer.Controls.Add(Me.Label51)
        Me.PnlEqualizer.Controls.Add(Me.Label50)
        Me.PnlEqualizer.Controls.Add(Me.Label49)
        Me.PnlEqualizer.Controls.Add(Me.Label48)
        Me.PnlEqualizer.Controls.Add(Me.Label47)
        Me.PnlEqualizer.Controls.Add(Me.Label46)
        Me.PnlEqualizer.Controls.Add(Me.Label45)
        Me.PnlEqualizer.Controls.Add(Me.Label42)
        Me.PnlEqualizer.Controls.Add(Me.Label38)
        Me.PnlEqualizer.Controls.Add(Me.Label41)
        Me.PnlEqualizer.Controls.Add(Me.Label40)
        Me.PnlEqualizer.Controls.Add(Me.Label39)
        Me.PnlEqualizer.Controls.Add(Me.ComboBox1)
        Me.PnlEqualizer.Controls.Add(Me.Label37)
        Me.PnlEqualizer.Controls.Add(Me.tbEqualiser10)
        Me.PnlEqualizer.Controls.Add(Me.tbEqualiser9)
        Me.PnlEqualizer.Controls.Add(Me.tbEqualiser6)
        Me.PnlEqualizer.Controls.Add(Me.tbEqualiser8)
        Me.PnlEqualizer.Controls.Add(Me.tbEqualiser7)
        Me.PnlEqualizer.Controls.Add(Me.tbEqualiser5)
        Me.PnlEqualizer.Controls.Add(Me.tbEqualiser4)
        Me.PnlEqualizer.Controls.Add(Me.tbEqualiser3)
        Me.PnlEqualizer.Controls.Add(Me.tbEqualiser2)
        Me.PnlEqualizer.Controls.Add(Me.tbEqualiser1)
        Me.PnlEqualizer.Controls.Add(Me.Label36)
        Me.PnlEqualizer.Location = New System.Drawing.Point(420, 239)
        Me.PnlEqualizer.Name = "PnlEqualizer"
        Me.PnlEqualizer.Size = New System.Drawing.Size(451, 152)
        Me.PnlEqualizer.TabIndex = 58
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label52.ForeColor = System.Drawing.Color.Gray
        Me.Label52.Location = New System.Drawing.Point(349, 134)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(18, 9)
        Me.Label52.TabIndex = 26
        Me.Label52.Text = "12K"
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label51.ForeColor = System.Drawing.Color.Gray
        Me.Label51.Location = New System.Drawing.Point(374, 134)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(18, 9)
        Me.Label51.TabIndex = 25
        Me.Label51.Text = "14K"
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label50.ForeColor = System.Drawing.Color.Gray
        Me.Label50.Location = New System.Drawing.Point(398, 134)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(18, 9)
        Me.Label50.TabIndex = 24
        Me.Label50.Text = "16K"
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label49.ForeColor = System.Drawing.Color.Gray
        Me.Label49.Location = New System.Drawing.Point(327, 134)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(14, 9)
        Me.Label49.TabIndex = 23
        Me.Label49.Text = "6K"
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label48.ForeColor = System.Drawing.Color.Gray
        Me.Label48.Location = New System.Drawing.Point(303, 134)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(14, 9)
        Me.Label48.TabIndex = 22
        Me.Label48.Text = "3K"
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.ForeColor = System.Drawing.Color.Gray
        Me.Label47.Location = New System.Drawing.Point(279, 134)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(14, 9)
        Me.Label47.TabIndex = 21
        Me.Label47.Text = "1K"
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.ForeColor = System.Drawing.Color.Gray
        Me.Label46.Location = New System.Drawing.Point(253, 134)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(17, 9)
        Me.Label46.TabIndex = 20
        Me.Label46.Text = "800"
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.ForeColor = System.Drawing.Color.Gray
        Me.Label45.Location = New System.Drawing.Point(231, 134)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(17, 9)
        Me.Label45.TabIndex = 19
        Me.Label45.Text = "310"
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.ForeColor = System.Drawing.Color.Gray
        Me.Label42.Location = New System.Drawing.Point(206, 134)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(17, 9)
        Me.Label42.TabIndex = 18
        Me.Label42.Text = "170"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.ForeColor = System.Drawing.Color.Gray
        Me.Label38.Location = New System.Drawing.Point(183, 134)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(13, 9)
        Me.Label38.TabIndex = 17
        Me.Label38.Text = "80"
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.ForeColor = System.Drawing.Color.Gray
        Me.Label41.Location = New System.Drawing.Point(418, 122)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(26, 9)
        Me.Label41.TabIndex = 16
        Me.Label41.Text = "-10 db"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.ForeColor = System.Drawing.Color.Gray
        Me.Label40.Location = New System.Drawing.Point(418, 13)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(28, 9)
        Me.Label40.TabIndex = 15
        Me.Label40.Text = "+10 db"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.ForeColor = System.Drawing.Color.Gray
        Me.Label39.Location = New System.Drawing.Point(418, 67)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(24, 9)
        Me.Label39.TabIndex = 14
        Me.Label39.Text = "+0 db"
        '
        'ComboBox1
        '
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(10, 73)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(131, 21)
        Me.ComboBox1.TabIndex = 12
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(7, 57)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(79, 13)
        Me.Label37.TabIndex = 11
        Me.Label37.Text = "Pré-sélections :"
        '
        'tbEqualiser10
        '
        Me.tbEqualiser10.AutoSize = False
        Me.tbEqualiser10.LargeChange = 1
        Me.tbEqualiser10.Location = New System.Drawing.Point(400, 9)
        Me.tbEqualiser10.Minimum = -10
        Me.tbEqualiser10.Name = "tbEqualiser10"
        Me.tbEqualiser10.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.tbEqualiser10.Size = New System.Drawing.Size(18, 126)
        Me.tbEqualiser10.TabIndex = 10
        Me.tbEqualiser10.Tag = "16000"
        Me.tbEqualiser10.TickFrequency = 10
        Me.tbEqualiser10.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'tbEqualiser9
        '
        Me.tbEqualiser9.AutoSize = False
        Me.tbEqualiser9.LargeChange = 1
        Me.tbEqualiser9.Location = New System.Drawing.Point(375, 9)
        Me.tbEqualiser9.Minimum = -10
        Me.tbEqualiser9.Name = "tbEqualiser9"
        Me.tbEqualiser9.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.tbEqualiser9.Size = New System.Drawing.Size(18, 126)
        Me.tbEqualiser9.TabIndex = 9
        Me.tbEqualiser9.Tag = "14000"
        Me.tbEqualiser9.TickFrequency = 10
        Me.tbEqualiser9.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'tbEqualiser6
        '
        Me.tbEqualiser6.AutoSize = False
        Me.tbEqualiser6.LargeChange = 1
        Me.tbEqualiser6.Location = New System.Drawing.Point(303, 9)
        Me.tbEqualiser6.Minimum = -10
        Me.tbEqualiser6.Name = "tbEqualiser6"
        Me.tbEqualiser6.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.tbEqualiser6.Size = New System.Drawing.Size(18, 126)
        Me.tbEqualiser6.TabIndex = 8
        Me.tbEqualiser6.Tag = "3000"
        Me.tbEqualiser6.TickFrequency = 10
        Me.tbEqualiser6.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'tbEqualiser8
        '
        Me.tbEqualiser8.AutoSize = False
        Me.tbEqualiser8.LargeChange = 1
        Me.tbEqualiser8.Location = New System.Drawing.Point(351, 9)
        Me.tbEqualiser8.Minimum = -10
        Me.tbEqualiser8.Name = "tbEqualiser8"
        Me.tbEqualiser8.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.tbEqualiser8.Size = New System.Drawing.Size(18, 126)
        Me.tbEqualiser8.TabIndex = 7
        Me.tbEqualiser8.Tag = "12000"
        Me.tbEqualiser8.TickFrequency = 10
        Me.tbEqualiser8.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'tbEqualiser7
        '
        Me.tbEqualiser7.AutoSize = False
        Me.tbEqualiser7.LargeChange = 1
        Me.tbEqualiser7.Location = New System.Drawing.Point(327, 9)
        Me.tbEqualiser7.Minimum = -10
        Me.tbEqualiser7.Name = "tbEqualiser7"
        Me.tbEqualiser7.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.tbEqualiser7.Size = New System.Drawing.Size(18, 126)
        Me.tbEqualiser7.TabIndex = 6
        Me.tbEqualiser7.Tag = "6000"
        Me.tbEqualiser7.TickFrequency = 10
        Me.tbEqualiser7.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'tbEqualiser5
        '
        Me.tbEqualiser5.AutoSize = False
        Me.tbEqualiser5.LargeChange = 1
        Me.tbEqualiser5.Location = New System.Drawing.Point(279, 9)
        Me.tbEqualiser5.Minimum = -10
        Me.tbEqualiser5.Name = "tbEqualiser5"
        Me.tbEqualiser5.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.tbEqualiser5.Size = New System.Drawing.Size(18, 126)
        Me.tbEqualiser5.TabIndex = 5
        Me.tbEqualiser5.Tag = "1000"
        Me.tbEqualiser5.TickFrequency = 10
        Me.tbEqualiser5.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'tbEqualiser4
        '
        Me.tbEqualiser4.AutoSize = False
        Me.tbEqualiser4.LargeChange = 1
        Me.tbEqualiser4.Location = New System.Drawing.Point(255, 9)
        Me.tbEqualiser4.Minimum = -10
        Me.tbEqualiser4.Name = "tbEqualiser4"
        Me.tbEqualiser4.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.tbEqualiser4.Size = New System.Drawing.Size(18, 126)
        Me.tbEqualiser4.TabIndex = 4
        Me.tbEqualiser4.Tag = "800"
        Me.tbEqualiser4.TickFrequency = 10
        Me.tbEqualiser4.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'tbEqualiser3
        '
        Me.tbEqualiser3.AutoSize = False
        Me.tbEqualiser3.LargeChange = 1
        Me.tbEqualiser3.Location = New System.Drawing.Point(231, 9)
        Me.tbEqualiser3.Minimum = -10
        Me.tbEqualiser3.Name = "tbEqualiser3"
        Me.tbEqualiser3.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.tbEqualiser3.Size = New System.Drawing.Size(18, 126)
        Me.tbEqualiser3.TabIndex = 3
        Me.tbEqualiser3.Tag = "310"
        Me.tbEqualiser3.TickFrequency = 10
        Me.tbEqualiser3.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'tbEqualiser2
        '
        Me.tbEqualiser2.AutoSize = False
        Me.tbEqualiser2.LargeChange = 1
        Me.tbEqualiser2.Location = New System.Drawing.Point(207, 9)
        Me.tbEqualiser2.Minimum = -10
        Me.tbEqualiser2.Name = "tbEqualiser2"
        Me.tbEqualiser2.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.tbEqualiser2.Size = New System.Drawing.Size(18, 126)
        Me.tbEqualiser2.TabIndex = 2
        Me.tbEqualiser2.Tag = "170"
        Me.tbEqualiser2.TickFrequency = 10
        Me.tbEqualiser2.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'tbEqualiser1
        '
        Me.tbEqualiser1.AutoSize = False
        Me.tbEqualiser1.LargeChange = 1
        Me.tbEqualiser1.Location = New System.Drawing.Point(183, 9)
        Me.tbEqualiser1.Minimum = -10
        Me.tbEqualiser1.Name = "tbEqualiser1"
        Me.tbEqualiser1.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.tbEqualiser1.Size = New System.Drawing.Size(18, 126)
        Me.tbEqualiser1.TabIndex = 1
        Me.tbEqualiser1.Tag = "80"
        Me.tbEqualiser1.TickFrequency = 10
        Me.tbEqualiser1.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.ForeColor = System.Drawing.Color.Black
        Me.Label36.Location = New System.Drawing.Point(3, 9)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(119, 13)
        Me.Label36.TabIndex = 0
        Me.Label36.Text = "Egaliseur graphique"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(839, 400)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(0, 13)
        Me.Label35.TabIndex = 59
        '
        'pnlCompressor
        '
        Me.pnlCompressor.BackColor = System.Drawing.Color.FromArgb(CType(CType(167, Byte), Integer), CType(CType(166, Byte), Integer), CType(CType(170, Byte), Integer))
        Me.pnlCompressor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlCompressor.Controls.Add(Me.lblCompressorRatio)
        Me.pnlCompressor.Controls.Add(Me.Label64)
        Me.pnlCompressor.Controls.Add(Me.tbCompressorRatio)
        Me.pnlCompressor.Controls.Add(Me.lblCompressorGain)
        Me.pnlCompressor.Controls.Add(Me.Label61)
        Me.pnlCompressor.Controls.Add(Me.tbCompressorGain)
        Me.pnlCompressor.Controls.Add(Me.lblCompressorPreDelay)
        Me.pnlCompressor.Controls.Add(Me.Label54)
        Me.pnlCompressor.Controls.Add(Me.tbCompressorPreDelay)
        Me.pnlCompressor.Controls.Add(Me.lblCompressorThreshold)
        Me.pnlCompressor.Controls.Add(Me.Label55)
        Me.pnlCompressor.Controls.Add(Me.tbCompressorThreshold)
        Me.pnlCompressor.Controls.Add(Me.lblCompressorRelease)
        Me.pnlCompressor.Controls.Add(Me.Label56)
        Me.pnlCompressor.Controls.Add(Me.Label57)
        Me.pnlCompressor.Controls.Add(Me.Label58)
        Me.pnlCompressor.Controls.Add(Me.Label59)
        Me.pnlCompressor.Controls.Add(Me.tbCompressorRelease)
        Me.pnlCompressor.Controls.Add(Me.tbCompressorAttack)
        Me.pnlCompressor.Controls.Add(Me.lblCompressorAttack)
        Me.pnlCompressor.Location = New System.Drawing.Point(110, 239)
        Me.pnlCompressor.Name = "pnlCompressor"
        Me.pnlCompressor.Size = New System.Drawing.Size(284, 244)
        Me.pnlCompressor.TabIndex = 60
        '
        'lblCompressorRatio
        '
        Me.lblCompressorRatio.AutoSize = True
        Me.lblCompressorRatio.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCompressorRatio.Location = New System.Drawing.Point(233, 168)
        Me.lblCompressorRatio.Name = "lblCompressorRatio"
        Me.lblCompressorRatio.Size = New System.Drawing.Size(13, 13)
        Me.lblCompressorRatio.TabIndex = 99
        Me.lblCompressorRatio.Text = "1"
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label64.Location = New System.Drawing.Point(16, 168)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(45, 13)
        Me.Label64.TabIndex = 98
        Me.Label64.Text = "Ratio :"
        '
        'tbCompressorRatio
        '
        Me.tbCompressorRatio.AutoSize = False
        Me.tbCompressorRatio.LargeChange = 2
        Me.tbCompressorRatio.Location = New System.Drawing.Point(86, 168)
        Me.tbCompressorRatio.Maximum = 100
        Me.tbCompressorRatio.Minimum = 1
        Me.tbCompressorRatio.Name = "tbCompressorRatio"
        Me.tbCompressorRatio.Size = New System.Drawing.Size(141, 17)
        Me.tbCompressorRatio.SmallChange = 10
        Me.tbCompressorRatio.TabIndex = 97
        Me.tbCompressorRatio.TickStyle = System.Windows.Forms.TickStyle.None
        Me.tbCompressorRatio.Value = 1
        '
        'lblCompressorGain
        '
        Me.lblCompressorGain.AutoSize = True
        Me.lblCompressorGain.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCompressorGain.Location = New System.Drawing.Point(233, 145)
        Me.lblCompressorGain.Name = "lblCompressorGain"
        Me.lblCompressorGain.Size = New System.Drawing.Size(29, 13)
        Me.lblCompressorGain.TabIndex = 96
        Me.lblCompressorGain.Text = "0 dB"
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label61.Location = New System.Drawing.Point(16, 145)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(62, 13)
        Me.Label61.TabIndex = 95
        Me.Label61.Text = "Pré-gain :"
        '
        'tbCompressorGain
        '
        Me.tbCompressorGain.AutoSize = False
        Me.tbCompressorGain.LargeChange = 2
        Me.tbCompressorGain.Location = New System.Drawing.Point(86, 145)
        Me.tbCompressorGain.Maximum = 60
        Me.tbCompressorGain.Minimum = -60
        Me.tbCompressorGain.Name = "tbCompressorGain"
        Me.tbCompressorGain.Size = New System.Drawing.Size(141, 17)
        Me.tbCompressorGain.SmallChange = 10
        Me.tbCompressorGain.TabIndex = 94
        Me.tbCompressorGain.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'lblCompressorPreDelay
        '
        Me.lblCompressorPreDelay.AutoSize = True
        Me.lblCompressorPreDelay.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCompressorPreDelay.Location = New System.Drawing.Point(233, 122)
        Me.lblCompressorPreDelay.Name = "lblCompressorPreDelay"
        Me.lblCompressorPreDelay.Size = New System.Drawing.Size(29, 13)
        Me.lblCompressorPreDelay.TabIndex = 93
        Me.lblCompressorPreDelay.Text = "0 ms"
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label54.Location = New System.Drawing.Point(16, 122)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(68, 13)
        Me.Label54.TabIndex = 92
        Me.Label54.Text = "Pré-delay :"
        '
        'tbCompressorPreDelay
        '
        Me.tbCompressorPreDelay.AutoSize = False
        Me.tbCompressorPreDelay.LargeChange = 2
        Me.tbCompressorPreDelay.Location = New System.Drawing.Point(86, 122)
        Me.tbCompressorPreDelay.Maximum = 4
        Me.tbCompressorPreDelay.Name = "tbCompressorPreDelay"
        Me.tbCompressorPreDelay.Size = New System.Drawing.Size(141, 17)
        Me.tbCompressorPreDelay.TabIndex = 91
        Me.tbCompressorPreDelay.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'lblCompressorThreshold
        '
        Me.lblCompressorThreshold.AutoSize = True
        Me.lblCompressorThreshold.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCompressorThreshold.Location = New System.Drawing.Point(233, 89)
        Me.lblCompressorThreshold.Name = "lblCompressorThreshold"
        Me.lblCompressorThreshold.Size = New System.Drawing.Size(29, 13)
        Me.lblCompressorThreshold.TabIndex = 90
        Me.lblCompressorThreshold.Text = "0 dB"
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label55.Location = New System.Drawing.Point(16, 89)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(43, 13)
        Me.Label55.TabIndex = 89
        Me.Label55.Text = "Seuil :"
        '
        'tbCompressorThreshold
        '
        Me.tbCompressorThreshold.AutoSize = False
        Me.tbCompressorThreshold.LargeChange = 2
        Me.tbCompressorThreshold.Location = New System.Drawing.Point(86, 89)
        Me.tbCompressorThreshold.Maximum = 0
        Me.tbCompressorThreshold.Minimum = -60
        Me.tbCompressorThreshold.Name = "tbCompressorThreshold"
        Me.tbCompressorThreshold.Size = New System.Drawing.Size(141, 17)
        Me.tbCompressorThreshold.SmallChange = 10
        Me.tbCompressorThreshold.TabIndex = 88
        Me.tbCompressorThreshold.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'lblCompressorRelease
        '
        Me.lblCompressorRelease.AutoSize = True
        Me.lblCompressorRelease.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCompressorRelease.Location = New System.Drawing.Point(232, 66)
        Me.lblCompressorRelease.Name = "lblCompressorRelease"
        Me.lblCompressorRelease.Size = New System.Drawing.Size(35, 13)
        Me.lblCompressorRelease.TabIndex = 85
        Me.lblCompressorRelease.Text = "50 ms"
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label56.Location = New System.Drawing.Point(16, 66)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(61, 13)
        Me.Label56.TabIndex = 82
        Me.Label56.Text = "Release :"
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label57.Location = New System.Drawing.Point(16, 41)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(52, 13)
        Me.Label57.TabIndex = 81
        Me.Label57.Text = "Attack :"
        '
        'Label58
        '
        Me.Label58.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label58.AutoSize = True
        Me.Label58.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label58.ForeColor = System.Drawing.Color.DimGray
        Me.Label58.Location = New System.Drawing.Point(7, 209)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(25, 25)
        Me.Label58.TabIndex = 80
        Me.Label58.Text = "?"
        '
        'Label59
        '
        Me.Label59.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label59.BackColor = System.Drawing.Color.Transparent
        Me.Label59.ForeColor = System.Drawing.Color.DimGray
        Me.Label59.Location = New System.Drawing.Point(33, 208)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(235, 32)
        Me.Label59.TabIndex = 79
        Me.Label59.Text = "Utilisez une compression du signal audio selon des paramètres définis."
        '
        'tbCompressorRelease
        '
        Me.tbCompressorRelease.AutoSize = False
        Me.tbCompressorRelease.LargeChange = 2
        Me.tbCompressorRelease.Location = New System.Drawing.Point(86, 66)
        Me.tbCompressorRelease.Maximum = 3000
        Me.tbCompressorRelease.Minimum = 50
        Me.tbCompressorRelease.Name = "tbCompressorRelease"
        Me.tbCompressorRelease.Size = New System.Drawing.Size(141, 17)
        Me.tbCompressorRelease.SmallChange = 10
        Me.tbCompressorRelease.TabIndex = 78
        Me.tbCompressorRelease.TickStyle = System.Windows.Forms.TickStyle.None
        Me.tbCompressorRelease.Value = 50
        '
        'tbCompressorAttack
        '
        Me.tbCompressorAttack.AutoSize = False
        Me.tbCompressorAttack.LargeChange = 500
        Me.tbCompressorAttack.Location = New System.Drawing.Point(86, 43)
        Me.tbCompressorAttack.Maximum = 500
        Me.tbCompressorAttack.Name = "tbCompressorAttack"
        Me.tbCompressorAttack.Size = New System.Drawing.Size(141, 17)
        Me.tbCompressorAttack.SmallChange = 10
        Me.tbCompressorAttack.TabIndex = 77
        Me.tbCompressorAttack.TickFrequency = 60
        Me.tbCompressorAttack.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'lblCompressorAttack
        '
        Me.lblCompressorAttack.AutoSize = True
        Me.lblCompressorAttack.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCompressorAttack.Location = New System.Drawing.Point(233, 43)
        Me.lblCompressorAttack.Name = "lblCompressorAttack"
        Me.lblCompressorAttack.Size = New System.Drawing.Size(29, 13)
        Me.lblCompressorAttack.TabIndex = 76
        Me.lblCompressorAttack.Text = "0 ms"
        '
        'cbCompressor
        '
        Me.cbCompressor.AutoSize = True
        Me.cbCompressor.BackColor = System.Drawing.Color.FromArgb(CType(CType(167, Byte), Integer), CType(CType(166, Byte), Integer), CType(CType(170, Byte), Integer))
        Me.cbCompressor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbCompressor.Location = New System.Drawing.Point(114, 245)
        Me.cbCompressor.Name = "cbCompressor"
        Me.cbCompressor.Size = New System.Drawing.Size(98, 17)
        Me.cbCompressor.TabIndex = 61
        Me.cbCompressor.Text = "Compresseur"
        Me.cbCompressor.UseVisualStyleBackColor = False
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.Location = New System.Drawing.Point(511, 485)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(0, 13)
        Me.Label65.TabIndex = 62
        '
        'pb_plm_r
        '
        Me.pb_plm_r.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.pb_plm_r.BackColor = System.Drawing.SystemColors.Control
        Me.pb_plm_r.BorderColor = System.Drawing.Color.Black
        Me.pb_plm_r.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pb_plm_r.Direction = MyRadiomatismeFinale.Controls.MRMProgressBar.ProgressBarDirection.Vertical
        Me.pb_plm_r.FillColor = System.Drawing.Color.DimGray
        Me.pb_plm_r.FillEndColor = System.Drawing.Color.Black
        Me.pb_plm_r.Location = New System.Drawing.Point(40, 27)
        Me.pb_plm_r.Maximum = CType(32768, Long)
        Me.pb_plm_r.Name = "pb_plm_r"
        Me.pb_plm_r.Size = New System.Drawing.Size(14, 130)
        Me.pb_plm_r.TabIndex = 21
        Me.pb_plm_r.Value = CType(0, Long)
        '
        'pb_plm_l
        '
        Me.pb_plm_l.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.pb_plm_l.BackColor = System.Drawing.SystemColors.Control
        Me.pb_plm_l.BorderColor = System.Drawing.Color.Black
        Me.pb_plm_l.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pb_plm_l.Direction = MyRadiomatismeFinale.Controls.MRMProgressBar.ProgressBarDirection.Vertical
        Me.pb_plm_l.FillColor = System.Drawing.Color.DimGray
        Me.pb_plm_l.FillEndColor = System.Drawing.Color.Black
        Me.pb_plm_l.Location = New System.Drawing.Point(6, 27)
        Me.pb_plm_l.Maximum = CType(32768, Long)
        Me.pb_plm_l.Name = "pb_plm_l"
        Me.pb_plm_l.Size = New System.Drawing.Size(14, 130)
        Me.pb_plm_l.TabIndex = 20
        Me.pb_plm_l.Value = CType(0, Long)
        '
        'AudioControler
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(133, Byte), Integer), CType(CType(135, Byte), Integer), CType(CType(140, Byte), Integer))
        Me.Controls.Add(Me.Label65)
        Me.Controls.Add(Me.cbCompressor)
        Me.Controls.Add(Me.pnlCompressor)
        Me.Controls.Add(Me.Label35)
        Me.Controls.Add(Me.PnlEqualizer)
        Me.Controls.Add(Me.cbReverb)
        Me.Controls.Add(Me.pnlReverb)
        Me.Controls.Add(Me.cbDelay)
        Me.Controls.Add(Me.panelDelay)
        Me.Controls.Add(Me.cbDAMP)
        Me.Controls.Add(Me.PanelDAMP)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Label1)
        Me.Name = "AudioControler"
        Me.Size = New System.Drawing.Size(1030, 516)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.PanelDAMP.ResumeLayout(False)
        Me.PanelDAMP.PerformLayout()
        CType(Me.nudDAMPHighLost, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudDAMPLost, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudDAMPAdd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudDAMPGain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelDelay.ResumeLayout(False)
        Me.panelDelay.PerformLayout()
        CType(Me.tbWetDryDelay, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbFeedbackDelay, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudDelay, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlReverb.ResumeLayout(False)
        Me.pnlReverb.PerformLayout()
        CType(Me.tbReverbGain, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbReverbTime, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbReverbMix, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PnlEqualizer.ResumeLayout(False)
        Me.PnlEqualizer.PerformLayout()
        CType(Me.tbEqualiser10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbEqualiser9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbEqualiser6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbEqualiser8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbEqualiser7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbEqualiser5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbEqualiser4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbEqualiser3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbEqualiser2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbEqualiser1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlCompressor.ResumeLayout(False)
        Me.pnlCompressor.PerformLayout()
        CType(Me.tbCompressorRatio, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbCompressorGain, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbCompressorPreDelay, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbCompressorThreshold, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbCompressorRelease, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbCompressorAttack, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents pb_plm_r As Controls.MRMProgressBar
    Friend WithEvents pb_plm_l As Controls.MRMProgressBar
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents PanelDAMP As System.Windows.Forms.Panel
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents nudDAMPGain As System.Windows.Forms.NumericUpDown
    Friend WithEvents cbDAMP As System.Windows.Forms.CheckBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents nudDAMPLost As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudDAMPAdd As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents nudDAMPHighLost As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents lblDAMPCurrentGain As System.Windows.Forms.Label
    Friend WithEvents panelDelay As System.Windows.Forms.Panel
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents cbDelay As System.Windows.Forms.CheckBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents nudDelay As System.Windows.Forms.NumericUpDown
    Friend WithEvents tbFeedbackDelay As System.Windows.Forms.TrackBar
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents tbWetDryDelay As System.Windows.Forms.TrackBar
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents pnlReverb As System.Windows.Forms.Panel
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents tbReverbTime As System.Windows.Forms.TrackBar
    Friend WithEvents tbReverbMix As System.Windows.Forms.TrackBar
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents cbReverb As System.Windows.Forms.CheckBox
    Friend WithEvents lblReverbTime As System.Windows.Forms.Label
    Friend WithEvents PnlEqualizer As System.Windows.Forms.Panel
    Friend WithEvents tbEqualiser10 As System.Windows.Forms.TrackBar
    Friend WithEvents tbEqualiser9 As System.Windows.Forms.TrackBar
    Friend WithEvents tbEqualiser6 As System.Windows.Forms.TrackBar
    Friend WithEvents tbEqualiser8 As System.Windows.Forms.TrackBar
    Friend WithEvents tbEqualiser7 As System.Windows.Forms.TrackBar
    Friend WithEvents tbEqualiser5 As System.Windows.Forms.TrackBar
    Friend WithEvents tbEqualiser4 As System.Windows.Forms.TrackBar
    Friend WithEvents tbEqualiser3 As System.Windows.Forms.TrackBar
    Friend WithEvents tbEqualiser2 As System.Windows.Forms.TrackBar
    Friend WithEvents tbEqualiser1 As System.Windows.Forms.TrackBar
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents pnlCompressor As System.Windows.Forms.Panel
    Friend WithEvents lblCompressorRelease As System.Windows.Forms.Label
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents Label57 As System.Windows.Forms.Label
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents Label59 As System.Windows.Forms.Label
    Friend WithEvents tbCompressorRelease As System.Windows.Forms.TrackBar
    Friend WithEvents tbCompressorAttack As System.Windows.Forms.TrackBar
    Friend WithEvents lblCompressorAttack As System.Windows.Forms.Label
    Friend WithEvents cbCompressor As System.Windows.Forms.CheckBox
    Friend WithEvents lblCompressorThreshold As System.Windows.Forms.Label
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents tbCompressorThreshold As System.Windows.Forms.TrackBar
    Friend WithEvents lblCompressorRatio As System.Windows.Forms.Label
    Friend WithEvents Label64 As System.Windows.Forms.Label
    Friend WithEvents tbCompressorRatio As System.Windows.Forms.TrackBar
    Friend WithEvents lblCompressorGain As System.Windows.Forms.Label
    Friend WithEvents Label61 As System.Windows.Forms.Label
    Friend WithEvents tbCompressorGain As System.Windows.Forms.TrackBar
    Friend WithEvents lblCompressorPreDelay As System.Windows.Forms.Label
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents tbCompressorPreDelay As System.Windows.Forms.TrackBar
    Friend WithEvents Label65 As System.Windows.Forms.Label
    Friend WithEvents lblReverbGain As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents tbReverbGain As System.Windows.Forms.TrackBar

End Class
End Namespace
