Namespace MyRadiomatismeFinale
Partial Class FileEditor
    Inherits System.Windows.Forms.UserControl

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FileEditor))
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Panel_PlayingInfos = New System.Windows.Forms.Panel
        Me.BtCancelSpectrum = New System.Windows.Forms.Button
        Me.Button10 = New System.Windows.Forms.Button
        Me.Button11 = New System.Windows.Forms.Button
        Me.Label35 = New System.Windows.Forms.Label
        Me.mix_milliseconde = New System.Windows.Forms.NumericUpDown
        Me.Label36 = New System.Windows.Forms.Label
        Me.mix_seconde = New System.Windows.Forms.NumericUpDown
        Me.Label37 = New System.Windows.Forms.Label
        Me.mix_minute = New System.Windows.Forms.NumericUpDown
        Me.Label38 = New System.Windows.Forms.Label
        Me.mix_heure = New System.Windows.Forms.NumericUpDown
        Me.Label39 = New System.Windows.Forms.Label
        Me.PBoxStop = New System.Windows.Forms.PictureBox
        Me.PBoxPlay = New System.Windows.Forms.PictureBox
        Me.LblPositionPreview = New System.Windows.Forms.Label
        Me.LblSpectrumGenerating = New System.Windows.Forms.Label
        Me.PBoxWave = New System.Windows.Forms.PictureBox
        Me.Button8 = New System.Windows.Forms.Button
        Me.Button9 = New System.Windows.Forms.Button
        Me.Button6 = New System.Windows.Forms.Button
        Me.Button7 = New System.Windows.Forms.Button
        Me.Button4 = New System.Windows.Forms.Button
        Me.Button5 = New System.Windows.Forms.Button
        Me.Button3 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.Label28 = New System.Windows.Forms.Label
        Me.fin_milliseconde = New System.Windows.Forms.NumericUpDown
        Me.Label29 = New System.Windows.Forms.Label
        Me.fin_seconde = New System.Windows.Forms.NumericUpDown
        Me.Label30 = New System.Windows.Forms.Label
        Me.fin_minute = New System.Windows.Forms.NumericUpDown
        Me.Label31 = New System.Windows.Forms.Label
        Me.fin_heure = New System.Windows.Forms.NumericUpDown
        Me.Label32 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.fade_milliseconde = New System.Windows.Forms.NumericUpDown
        Me.Label24 = New System.Windows.Forms.Label
        Me.fade_seconde = New System.Windows.Forms.NumericUpDown
        Me.Label25 = New System.Windows.Forms.Label
        Me.fade_minute = New System.Windows.Forms.NumericUpDown
        Me.Label26 = New System.Windows.Forms.Label
        Me.fade_heure = New System.Windows.Forms.NumericUpDown
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.intro_milliseconde = New System.Windows.Forms.NumericUpDown
        Me.Label19 = New System.Windows.Forms.Label
        Me.intro_seconde = New System.Windows.Forms.NumericUpDown
        Me.Label20 = New System.Windows.Forms.Label
        Me.intro_minute = New System.Windows.Forms.NumericUpDown
        Me.Label21 = New System.Windows.Forms.Label
        Me.intro_heure = New System.Windows.Forms.NumericUpDown
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.start_milliseconde = New System.Windows.Forms.NumericUpDown
        Me.Label16 = New System.Windows.Forms.Label
        Me.start_seconde = New System.Windows.Forms.NumericUpDown
        Me.Label15 = New System.Windows.Forms.Label
        Me.start_minute = New System.Windows.Forms.NumericUpDown
        Me.Label14 = New System.Windows.Forms.Label
        Me.start_heure = New System.Windows.Forms.NumericUpDown
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Panel_FileInfo = New System.Windows.Forms.Panel
        Me.txtArtiste = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.cbCat = New System.Windows.Forms.ComboBox
        Me.txtCom = New System.Windows.Forms.TextBox
        Me.txtAnnee = New System.Windows.Forms.TextBox
        Me.txtTitre = New System.Windows.Forms.TextBox
        Me.txtAlbum = New System.Windows.Forms.TextBox
        Me.txtGenre = New System.Windows.Forms.TextBox
        Me.txtFichier = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.cbisLiner = New System.Windows.Forms.CheckBox
        Me.cbIsJingle = New System.Windows.Forms.CheckBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Button1 = New System.Windows.Forms.Button
        Me.ListFiles = New System.Windows.Forms.DataGridView
        Me.Editor_idRow = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Editor_Fichier = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Editor_Artiste = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Editor_Titre = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Editor_Album = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Editor_Année = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Editor_Genre = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Editor_Commentaire = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Editor_isjingle = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Editor_isLiner = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Editor_ListLiner = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Editor_StartTime = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Editor_IntroEnd = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Editor_MixPos = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Editor_FadePos = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Editor_EndPos = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Editor_IDCategorie = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Label12 = New System.Windows.Forms.Label
        Me.CMenuStripPreview = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.PlacerPointDeDébutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PlacerPointDintroToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PlacerPointDeCueToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PlacerPointDeFinToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.cmsListColumns = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Panel1.SuspendLayout()
        Me.Panel_PlayingInfos.SuspendLayout()
        CType(Me.mix_milliseconde, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.mix_seconde, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.mix_minute, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.mix_heure, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PBoxStop, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PBoxPlay, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PBoxWave, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fin_milliseconde, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fin_seconde, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fin_minute, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fin_heure, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fade_milliseconde, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fade_seconde, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fade_minute, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fade_heure, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.intro_milliseconde, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.intro_seconde, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.intro_minute, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.intro_heure, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.start_milliseconde, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.start_seconde, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.start_minute, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.start_heure, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_FileInfo.SuspendLayout()
        CType(Me.ListFiles, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.CMenuStripPreview.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.AutoScroll = True
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Controls.Add(Me.Panel_PlayingInfos)
        Me.Panel1.Controls.Add(Me.Panel_FileInfo)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Location = New System.Drawing.Point(324, -1)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(628, 232)
        Me.Panel1.TabIndex = 14
        '
        'Panel_PlayingInfos
        '
        Me.Panel_PlayingInfos.BackColor = System.Drawing.Color.FromArgb(CType(CType(167, Byte), Integer), CType(CType(166, Byte), Integer), CType(CType(170, Byte), Integer))
        Me.Panel_PlayingInfos.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_PlayingInfos.Controls.Add(Me.BtCancelSpectrum)
        Me.Panel_PlayingInfos.Controls.Add(Me.Button10)
        Me.Panel_PlayingInfos.Controls.Add(Me.Button11)
        Me.Panel_PlayingInfos.Controls.Add(Me.Label35)
        Me.Panel_PlayingInfos.Controls.Add(Me.mix_milliseconde)
        Me.Panel_PlayingInfos.Controls.Add(Me.Label36)
        Me.Panel_PlayingInfos.Controls.Add(Me.mix_seconde)
        Me.Panel_PlayingInfos.Controls.Add(Me.Label37)
        Me.Panel_PlayingInfos.Controls.Add(Me.mix_minute)
        Me.Panel_PlayingInfos.Controls.Add(Me.Label38)
        Me.Panel_PlayingInfos.Controls.Add(Me.mix_heure)
        Me.Panel_PlayingInfos.Controls.Add(Me.Label39)
        Me.Panel_PlayingInfos.Controls.Add(Me.PBoxStop)
        Me.Panel_PlayingInfos.Controls.Add(Me.PBoxPlay)
        Me.Panel_PlayingInfos.Controls.Add(Me.LblPositionPreview)
        Me.Panel_PlayingInfos.Controls.Add(Me.LblSpectrumGenerating)
        Me.Panel_PlayingInfos.Controls.Add(Me.PBoxWave)
        Me.Panel_PlayingInfos.Controls.Add(Me.Button8)
        Me.Panel_PlayingInfos.Controls.Add(Me.Button9)
        Me.Panel_PlayingInfos.Controls.Add(Me.Button6)
        Me.Panel_PlayingInfos.Controls.Add(Me.Button7)
        Me.Panel_PlayingInfos.Controls.Add(Me.Button4)
        Me.Panel_PlayingInfos.Controls.Add(Me.Button5)
        Me.Panel_PlayingInfos.Controls.Add(Me.Button3)
        Me.Panel_PlayingInfos.Controls.Add(Me.Button2)
        Me.Panel_PlayingInfos.Controls.Add(Me.Label23)
        Me.Panel_PlayingInfos.Controls.Add(Me.fade_milliseconde)
        Me.Panel_PlayingInfos.Controls.Add(Me.Label24)
        Me.Panel_PlayingInfos.Controls.Add(Me.fade_seconde)
        Me.Panel_PlayingInfos.Controls.Add(Me.Label25)
        Me.Panel_PlayingInfos.Controls.Add(Me.fade_minute)
        Me.Panel_PlayingInfos.Controls.Add(Me.Label26)
        Me.Panel_PlayingInfos.Controls.Add(Me.fade_heure)
        Me.Panel_PlayingInfos.Controls.Add(Me.Label27)
        Me.Panel_PlayingInfos.Controls.Add(Me.Label18)
        Me.Panel_PlayingInfos.Controls.Add(Me.intro_milliseconde)
        Me.Panel_PlayingInfos.Controls.Add(Me.Label19)
        Me.Panel_PlayingInfos.Controls.Add(Me.intro_seconde)
        Me.Panel_PlayingInfos.Controls.Add(Me.Label20)
        Me.Panel_PlayingInfos.Controls.Add(Me.intro_minute)
        Me.Panel_PlayingInfos.Controls.Add(Me.Label21)
        Me.Panel_PlayingInfos.Controls.Add(Me.intro_heure)
        Me.Panel_PlayingInfos.Controls.Add(Me.Label22)
        Me.Panel_PlayingInfos.Controls.Add(Me.Label17)
        Me.Panel_PlayingInfos.Controls.Add(Me.start_milliseconde)
        Me.Panel_PlayingInfos.Controls.Add(Me.Label16)
        Me.Panel_PlayingInfos.Controls.Add(Me.start_seconde)
        Me.Panel_PlayingInfos.Controls.Add(Me.Label15)
        Me.Panel_PlayingInfos.Controls.Add(Me.start_minute)
        Me.Panel_PlayingInfos.Controls.Add(Me.Label14)
        Me.Panel_PlayingInfos.Controls.Add(Me.start_heure)
        Me.Panel_PlayingInfos.Controls.Add(Me.Label13)
        Me.Panel_PlayingInfos.Controls.Add(Me.Label2)
        Me.Panel_PlayingInfos.Location = New System.Drawing.Point(13, 184)
        Me.Panel_PlayingInfos.Name = "Panel_PlayingInfos"
        Me.Panel_PlayingInfos.Size = New System.Drawing.Size(590, 291)
        Me.Panel_PlayingInfos.TabIndex = 22
        '
        'BtCancelSpectrum
        '
        Me.BtCancelSpectrum.BackColor = System.Drawing.SystemColors.ControlLight
        Me.BtCancelSpectrum.Location = New System.Drawing.Point(244, 99)
        Me.BtCancelSpectrum.Name = "BtCancelSpectrum"
        Me.BtCancelSpectrum.Size = New System.Drawing.Size(103, 23)
        Me.BtCancelSpectrum.TabIndex = 88
        Me.BtCancelSpectrum.Text = "Annuler"
        Me.BtCancelSpectrum.UseVisualStyleBackColor = False
        Me.BtCancelSpectrum.Visible = False
        '
        'Button10
        '
        Me.Button10.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button10.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Button10.Location = New System.Drawing.Point(421, 206)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(51, 20)
        Me.Button10.TabIndex = 87
        Me.Button10.Text = "Définir"
        Me.Button10.UseVisualStyleBackColor = False
        '
        'Button11
        '
        Me.Button11.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button11.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Button11.Location = New System.Drawing.Point(362, 206)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(53, 20)
        Me.Button11.TabIndex = 86
        Me.Button11.Text = "Ecouter"
        Me.Button11.UseVisualStyleBackColor = False
        '
        'Label35
        '
        Me.Label35.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label35.AutoSize = True
        Me.Label35.BackColor = System.Drawing.Color.Transparent
        Me.Label35.Location = New System.Drawing.Point(312, 209)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(20, 13)
        Me.Label35.TabIndex = 85
        Me.Label35.Text = "ms"
        '
        'mix_milliseconde
        '
        Me.mix_milliseconde.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.mix_milliseconde.Location = New System.Drawing.Point(272, 206)
        Me.mix_milliseconde.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.mix_milliseconde.Name = "mix_milliseconde"
        Me.mix_milliseconde.Size = New System.Drawing.Size(39, 20)
        Me.mix_milliseconde.TabIndex = 84
        '
        'Label36
        '
        Me.Label36.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label36.AutoSize = True
        Me.Label36.BackColor = System.Drawing.Color.Transparent
        Me.Label36.Location = New System.Drawing.Point(242, 209)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(24, 13)
        Me.Label36.TabIndex = 83
        Me.Label36.Text = "sec"
        '
        'mix_seconde
        '
        Me.mix_seconde.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.mix_seconde.Location = New System.Drawing.Point(202, 206)
        Me.mix_seconde.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.mix_seconde.Name = "mix_seconde"
        Me.mix_seconde.Size = New System.Drawing.Size(39, 20)
        Me.mix_seconde.TabIndex = 82
        '
        'Label37
        '
        Me.Label37.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label37.AutoSize = True
        Me.Label37.BackColor = System.Drawing.Color.Transparent
        Me.Label37.Location = New System.Drawing.Point(173, 209)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(23, 13)
        Me.Label37.TabIndex = 81
        Me.Label37.Text = "min"
        '
        'mix_minute
        '
        Me.mix_minute.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.mix_minute.Location = New System.Drawing.Point(134, 206)
        Me.mix_minute.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.mix_minute.Name = "mix_minute"
        Me.mix_minute.Size = New System.Drawing.Size(39, 20)
        Me.mix_minute.TabIndex = 80
        '
        'Label38
        '
        Me.Label38.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label38.AutoSize = True
        Me.Label38.BackColor = System.Drawing.Color.Transparent
        Me.Label38.Location = New System.Drawing.Point(110, 209)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(13, 13)
        Me.Label38.TabIndex = 79
        Me.Label38.Text = "h"
        '
        'mix_heure
        '
        Me.mix_heure.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.mix_heure.Location = New System.Drawing.Point(70, 206)
        Me.mix_heure.Maximum = New Decimal(New Integer() {23, 0, 0, 0})
        Me.mix_heure.Name = "mix_heure"
        Me.mix_heure.Size = New System.Drawing.Size(39, 20)
        Me.mix_heure.TabIndex = 78
        '
        'Label39
        '
        Me.Label39.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label39.AutoSize = True
        Me.Label39.BackColor = System.Drawing.Color.Transparent
        Me.Label39.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.Location = New System.Drawing.Point(15, 209)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(29, 13)
        Me.Label39.TabIndex = 77
        Me.Label39.Text = "Mix :"
        '
        'PBoxStop
        '
        Me.PBoxStop.BackColor = System.Drawing.Color.Transparent
        Me.PBoxStop.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PBoxStop.Image = CType(resources.GetObject("PBoxStop.Image"), System.Drawing.Image)
        Me.PBoxStop.Location = New System.Drawing.Point(31, 27)
        Me.PBoxStop.Name = "PBoxStop"
        Me.PBoxStop.Size = New System.Drawing.Size(22, 22)
        Me.PBoxStop.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PBoxStop.TabIndex = 76
        Me.PBoxStop.TabStop = False
        '
        'PBoxPlay
        '
        Me.PBoxPlay.BackColor = System.Drawing.Color.Transparent
        Me.PBoxPlay.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PBoxPlay.Image = CType(resources.GetObject("PBoxPlay.Image"), System.Drawing.Image)
        Me.PBoxPlay.Location = New System.Drawing.Point(6, 27)
        Me.PBoxPlay.Name = "PBoxPlay"
        Me.PBoxPlay.Size = New System.Drawing.Size(22, 22)
        Me.PBoxPlay.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PBoxPlay.TabIndex = 75
        Me.PBoxPlay.TabStop = False
        '
        'LblPositionPreview
        '
        Me.LblPositionPreview.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LblPositionPreview.BackColor = System.Drawing.Color.Transparent
        Me.LblPositionPreview.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblPositionPreview.Location = New System.Drawing.Point(446, 26)
        Me.LblPositionPreview.Name = "LblPositionPreview"
        Me.LblPositionPreview.Size = New System.Drawing.Size(141, 23)
        Me.LblPositionPreview.TabIndex = 72
        Me.LblPositionPreview.Text = "Position : 00:00.0"
        Me.LblPositionPreview.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'LblSpectrumGenerating
        '
        Me.LblSpectrumGenerating.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.LblSpectrumGenerating.AutoSize = True
        Me.LblSpectrumGenerating.BackColor = System.Drawing.Color.Transparent
        Me.LblSpectrumGenerating.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblSpectrumGenerating.Location = New System.Drawing.Point(192, 79)
        Me.LblSpectrumGenerating.Name = "LblSpectrumGenerating"
        Me.LblSpectrumGenerating.Size = New System.Drawing.Size(203, 16)
        Me.LblSpectrumGenerating.TabIndex = 69
        Me.LblSpectrumGenerating.Text = "Génération du spectre en cours..."
        Me.LblSpectrumGenerating.Visible = False
        '
        'PBoxWave
        '
        Me.PBoxWave.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PBoxWave.BackColor = System.Drawing.Color.Transparent
        Me.PBoxWave.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PBoxWave.Location = New System.Drawing.Point(6, 55)
        Me.PBoxWave.Name = "PBoxWave"
        Me.PBoxWave.Size = New System.Drawing.Size(576, 83)
        Me.PBoxWave.TabIndex = 68
        Me.PBoxWave.TabStop = False
        '
        'Button8
        '
        Me.Button8.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button8.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Button8.Location = New System.Drawing.Point(421, 254)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(51, 20)
        Me.Button8.TabIndex = 67
        Me.Button8.Text = "Définir"
        Me.Button8.UseVisualStyleBackColor = False
        '
        'Button9
        '
        Me.Button9.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button9.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Button9.Location = New System.Drawing.Point(362, 254)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(53, 20)
        Me.Button9.TabIndex = 66
        Me.Button9.Text = "Ecouter"
        Me.Button9.UseVisualStyleBackColor = False
        '
        'Button6
        '
        Me.Button6.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button6.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Button6.Location = New System.Drawing.Point(421, 230)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(51, 20)
        Me.Button6.TabIndex = 65
        Me.Button6.Text = "Définir"
        Me.Button6.UseVisualStyleBackColor = False
        '
        'Button7
        '
        Me.Button7.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button7.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Button7.Location = New System.Drawing.Point(362, 230)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(53, 20)
        Me.Button7.TabIndex = 64
        Me.Button7.Text = "Ecouter"
        Me.Button7.UseVisualStyleBackColor = False
        '
        'Button4
        '
        Me.Button4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button4.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Button4.Location = New System.Drawing.Point(421, 182)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(51, 20)
        Me.Button4.TabIndex = 63
        Me.Button4.Text = "Définir"
        Me.Button4.UseVisualStyleBackColor = False
        '
        'Button5
        '
        Me.Button5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button5.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Button5.Location = New System.Drawing.Point(362, 182)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(53, 20)
        Me.Button5.TabIndex = 62
        Me.Button5.Text = "Ecouter"
        Me.Button5.UseVisualStyleBackColor = False
        '
        'Button3
        '
        Me.Button3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button3.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Button3.Location = New System.Drawing.Point(421, 158)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(51, 20)
        Me.Button3.TabIndex = 61
        Me.Button3.Text = "Définir"
        Me.Button3.UseVisualStyleBackColor = False
        '
        'Button2
        '
        Me.Button2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button2.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Button2.Location = New System.Drawing.Point(362, 158)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(53, 20)
        Me.Button2.TabIndex = 60
        Me.Button2.Text = "Ecouter"
        Me.Button2.UseVisualStyleBackColor = False
        '
        'Label28
        '
        Me.Label28.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label28.AutoSize = True
        Me.Label28.BackColor = System.Drawing.Color.Transparent
        Me.Label28.Location = New System.Drawing.Point(311, 5)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(20, 13)
        Me.Label28.TabIndex = 56
        Me.Label28.Text = "ms"
        '
        'fin_milliseconde
        '
        Me.fin_milliseconde.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.fin_milliseconde.Location = New System.Drawing.Point(271, 2)
        Me.fin_milliseconde.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.fin_milliseconde.Name = "fin_milliseconde"
        Me.fin_milliseconde.Size = New System.Drawing.Size(39, 20)
        Me.fin_milliseconde.TabIndex = 55
        '
        'Label29
        '
        Me.Label29.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label29.AutoSize = True
        Me.Label29.BackColor = System.Drawing.Color.Transparent
        Me.Label29.Location = New System.Drawing.Point(241, 5)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(24, 13)
        Me.Label29.TabIndex = 54
        Me.Label29.Text = "sec"
        '
        'fin_seconde
        '
        Me.fin_seconde.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.fin_seconde.Location = New System.Drawing.Point(201, 2)
        Me.fin_seconde.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.fin_seconde.Name = "fin_seconde"
        Me.fin_seconde.Size = New System.Drawing.Size(39, 20)
        Me.fin_seconde.TabIndex = 53
        '
        'Label30
        '
        Me.Label30.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label30.AutoSize = True
        Me.Label30.BackColor = System.Drawing.Color.Transparent
        Me.Label30.Location = New System.Drawing.Point(172, 5)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(23, 13)
        Me.Label30.TabIndex = 52
        Me.Label30.Text = "min"
        '
        'fin_minute
        '
        Me.fin_minute.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.fin_minute.Location = New System.Drawing.Point(133, 2)
        Me.fin_minute.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.fin_minute.Name = "fin_minute"
        Me.fin_minute.Size = New System.Drawing.Size(39, 20)
        Me.fin_minute.TabIndex = 51
        '
        'Label31
        '
        Me.Label31.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label31.AutoSize = True
        Me.Label31.BackColor = System.Drawing.Color.Transparent
        Me.Label31.Location = New System.Drawing.Point(109, 5)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(13, 13)
        Me.Label31.TabIndex = 50
        Me.Label31.Text = "h"
        '
        'fin_heure
        '
        Me.fin_heure.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.fin_heure.Location = New System.Drawing.Point(69, 2)
        Me.fin_heure.Maximum = New Decimal(New Integer() {23, 0, 0, 0})
        Me.fin_heure.Name = "fin_heure"
        Me.fin_heure.Size = New System.Drawing.Size(39, 20)
        Me.fin_heure.TabIndex = 49
        '
        'Label32
        '
        Me.Label32.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label32.AutoSize = True
        Me.Label32.BackColor = System.Drawing.Color.Transparent
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.Location = New System.Drawing.Point(14, 5)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(27, 13)
        Me.Label32.TabIndex = 48
        Me.Label32.Text = "Fin :"
        '
        'Label23
        '
        Me.Label23.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label23.AutoSize = True
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.Location = New System.Drawing.Point(312, 233)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(20, 13)
        Me.Label23.TabIndex = 47
        Me.Label23.Text = "ms"
        '
        'fade_milliseconde
        '
        Me.fade_milliseconde.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.fade_milliseconde.Location = New System.Drawing.Point(272, 230)
        Me.fade_milliseconde.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.fade_milliseconde.Name = "fade_milliseconde"
        Me.fade_milliseconde.Size = New System.Drawing.Size(39, 20)
        Me.fade_milliseconde.TabIndex = 46
        '
        'Label24
        '
        Me.Label24.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label24.AutoSize = True
        Me.Label24.BackColor = System.Drawing.Color.Transparent
        Me.Label24.Location = New System.Drawing.Point(242, 233)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(24, 13)
        Me.Label24.TabIndex = 45
        Me.Label24.Text = "sec"
        '
        'fade_seconde
        '
        Me.fade_seconde.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.fade_seconde.Location = New System.Drawing.Point(202, 230)
        Me.fade_seconde.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.fade_seconde.Name = "fade_seconde"
        Me.fade_seconde.Size = New System.Drawing.Size(39, 20)
        Me.fade_seconde.TabIndex = 44
        '
        'Label25
        '
        Me.Label25.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label25.AutoSize = True
        Me.Label25.BackColor = System.Drawing.Color.Transparent
        Me.Label25.Location = New System.Drawing.Point(173, 233)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(23, 13)
        Me.Label25.TabIndex = 43
        Me.Label25.Text = "min"
        '
        'fade_minute
        '
        Me.fade_minute.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.fade_minute.Location = New System.Drawing.Point(134, 230)
        Me.fade_minute.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.fade_minute.Name = "fade_minute"
        Me.fade_minute.Size = New System.Drawing.Size(39, 20)
        Me.fade_minute.TabIndex = 42
        '
        'Label26
        '
        Me.Label26.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label26.AutoSize = True
        Me.Label26.BackColor = System.Drawing.Color.Transparent
        Me.Label26.Location = New System.Drawing.Point(110, 233)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(13, 13)
        Me.Label26.TabIndex = 41
        Me.Label26.Text = "h"
        '
        'fade_heure
        '
        Me.fade_heure.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.fade_heure.Location = New System.Drawing.Point(70, 230)
        Me.fade_heure.Maximum = New Decimal(New Integer() {23, 0, 0, 0})
        Me.fade_heure.Name = "fade_heure"
        Me.fade_heure.Size = New System.Drawing.Size(39, 20)
        Me.fade_heure.TabIndex = 40
        '
        'Label27
        '
        Me.Label27.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label27.AutoSize = True
        Me.Label27.BackColor = System.Drawing.Color.Transparent
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(15, 233)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(37, 13)
        Me.Label27.TabIndex = 39
        Me.Label27.Text = "Fade :"
        '
        'Label18
        '
        Me.Label18.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Location = New System.Drawing.Point(312, 185)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(20, 13)
        Me.Label18.TabIndex = 38
        Me.Label18.Text = "ms"
        '
        'intro_milliseconde
        '
        Me.intro_milliseconde.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.intro_milliseconde.Location = New System.Drawing.Point(272, 182)
        Me.intro_milliseconde.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.intro_milliseconde.Name = "intro_milliseconde"
        Me.intro_milliseconde.Size = New System.Drawing.Size(39, 20)
        Me.intro_milliseconde.TabIndex = 37
        '
        'Label19
        '
        Me.Label19.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Location = New System.Drawing.Point(242, 185)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(24, 13)
        Me.Label19.TabIndex = 36
        Me.Label19.Text = "sec"
        '
        'intro_seconde
        '
        Me.intro_seconde.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.intro_seconde.Location = New System.Drawing.Point(202, 182)
        Me.intro_seconde.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.intro_seconde.Name = "intro_seconde"
        Me.intro_seconde.Size = New System.Drawing.Size(39, 20)
        Me.intro_seconde.TabIndex = 35
        '
        'Label20
        '
        Me.Label20.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Location = New System.Drawing.Point(173, 185)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(23, 13)
        Me.Label20.TabIndex = 34
        Me.Label20.Text = "min"
        '
        'intro_minute
        '
        Me.intro_minute.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.intro_minute.Location = New System.Drawing.Point(134, 182)
        Me.intro_minute.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.intro_minute.Name = "intro_minute"
        Me.intro_minute.Size = New System.Drawing.Size(39, 20)
        Me.intro_minute.TabIndex = 33
        '
        'Label21
        '
        Me.Label21.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Location = New System.Drawing.Point(110, 185)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(13, 13)
        Me.Label21.TabIndex = 32
        Me.Label21.Text = "h"
        '
        'intro_heure
        '
        Me.intro_heure.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.intro_heure.Location = New System.Drawing.Point(70, 182)
        Me.intro_heure.Maximum = New Decimal(New Integer() {23, 0, 0, 0})
        Me.intro_heure.Name = "intro_heure"
        Me.intro_heure.Size = New System.Drawing.Size(39, 20)
        Me.intro_heure.TabIndex = 31
        '
        'Label22
        '
        Me.Label22.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label22.AutoSize = True
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(15, 185)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(34, 13)
        Me.Label22.TabIndex = 30
        Me.Label22.Text = "Intro :"
        '
        'Label17
        '
        Me.Label17.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Location = New System.Drawing.Point(312, 161)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(20, 13)
        Me.Label17.TabIndex = 29
        Me.Label17.Text = "ms"
        '
        'start_milliseconde
        '
        Me.start_milliseconde.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.start_milliseconde.Location = New System.Drawing.Point(272, 158)
        Me.start_milliseconde.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.start_milliseconde.Name = "start_milliseconde"
        Me.start_milliseconde.Size = New System.Drawing.Size(39, 20)
        Me.start_milliseconde.TabIndex = 28
        '
        'Label16
        '
        Me.Label16.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Location = New System.Drawing.Point(242, 161)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(24, 13)
        Me.Label16.TabIndex = 27
        Me.Label16.Text = "sec"
        '
        'start_seconde
        '
        Me.start_seconde.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.start_seconde.Location = New System.Drawing.Point(202, 158)
        Me.start_seconde.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.start_seconde.Name = "start_seconde"
        Me.start_seconde.Size = New System.Drawing.Size(39, 20)
        Me.start_seconde.TabIndex = 26
        '
        'Label15
        '
        Me.Label15.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Location = New System.Drawing.Point(173, 161)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(23, 13)
        Me.Label15.TabIndex = 25
        Me.Label15.Text = "min"
        '
        'start_minute
        '
        Me.start_minute.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.start_minute.Location = New System.Drawing.Point(134, 158)
        Me.start_minute.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.start_minute.Name = "start_minute"
        Me.start_minute.Size = New System.Drawing.Size(39, 20)
        Me.start_minute.TabIndex = 23
        '
        'Label14
        '
        Me.Label14.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Location = New System.Drawing.Point(110, 161)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(13, 13)
        Me.Label14.TabIndex = 22
        Me.Label14.Text = "h"
        '
        'start_heure
        '
        Me.start_heure.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.start_heure.Location = New System.Drawing.Point(70, 158)
        Me.start_heure.Maximum = New Decimal(New Integer() {23, 0, 0, 0})
        Me.start_heure.Name = "start_heure"
        Me.start_heure.Size = New System.Drawing.Size(39, 20)
        Me.start_heure.TabIndex = 20
        '
        'Label13
        '
        Me.Label13.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(15, 161)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(42, 13)
        Me.Label13.TabIndex = 19
        Me.Label13.Text = "Début :"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(3, 5)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(161, 16)
        Me.Label2.TabIndex = 16
        Me.Label2.Text = "Paramètres de lecture"
        '
        'Panel_FileInfo
        '
        Me.Panel_FileInfo.BackColor = System.Drawing.Color.FromArgb(CType(CType(167, Byte), Integer), CType(CType(166, Byte), Integer), CType(CType(170, Byte), Integer))
        Me.Panel_FileInfo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_FileInfo.Controls.Add(Me.txtArtiste)
        Me.Panel_FileInfo.Controls.Add(Me.Label5)
        Me.Panel_FileInfo.Controls.Add(Me.cbCat)
        Me.Panel_FileInfo.Controls.Add(Me.txtCom)
        Me.Panel_FileInfo.Controls.Add(Me.txtAnnee)
        Me.Panel_FileInfo.Controls.Add(Me.txtTitre)
        Me.Panel_FileInfo.Controls.Add(Me.txtAlbum)
        Me.Panel_FileInfo.Controls.Add(Me.txtGenre)
        Me.Panel_FileInfo.Controls.Add(Me.txtFichier)
        Me.Panel_FileInfo.Controls.Add(Me.Label11)
        Me.Panel_FileInfo.Controls.Add(Me.cbisLiner)
        Me.Panel_FileInfo.Controls.Add(Me.cbIsJingle)
        Me.Panel_FileInfo.Controls.Add(Me.Label10)
        Me.Panel_FileInfo.Controls.Add(Me.Label9)
        Me.Panel_FileInfo.Controls.Add(Me.Label8)
        Me.Panel_FileInfo.Controls.Add(Me.Label7)
        Me.Panel_FileInfo.Controls.Add(Me.Label6)
        Me.Panel_FileInfo.Controls.Add(Me.Label4)
        Me.Panel_FileInfo.Controls.Add(Me.Label1)
        Me.Panel_FileInfo.Location = New System.Drawing.Point(13, 9)
        Me.Panel_FileInfo.Name = "Panel_FileInfo"
        Me.Panel_FileInfo.Size = New System.Drawing.Size(590, 169)
        Me.Panel_FileInfo.TabIndex = 21
        '
        'txtArtiste
        '
        Me.txtArtiste.Location = New System.Drawing.Point(69, 29)
        Me.txtArtiste.Name = "txtArtiste"
        Me.txtArtiste.Size = New System.Drawing.Size(174, 20)
        Me.txtArtiste.TabIndex = 36
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(25, 32)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(36, 13)
        Me.Label5.TabIndex = 35
        Me.Label5.Text = "Artiste"
        '
        'cbCat
        '
        Me.cbCat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbCat.FormattingEnabled = True
        Me.cbCat.Location = New System.Drawing.Point(326, 51)
        Me.cbCat.Name = "cbCat"
        Me.cbCat.Size = New System.Drawing.Size(250, 21)
        Me.cbCat.TabIndex = 41
        '
        'txtCom
        '
        Me.txtCom.Location = New System.Drawing.Point(342, 77)
        Me.txtCom.Multiline = True
        Me.txtCom.Name = "txtCom"
        Me.txtCom.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtCom.Size = New System.Drawing.Size(234, 58)
        Me.txtCom.TabIndex = 42
        '
        'txtAnnee
        '
        Me.txtAnnee.Location = New System.Drawing.Point(312, 29)
        Me.txtAnnee.Name = "txtAnnee"
        Me.txtAnnee.Size = New System.Drawing.Size(264, 20)
        Me.txtAnnee.TabIndex = 40
        '
        'txtTitre
        '
        Me.txtTitre.Location = New System.Drawing.Point(69, 51)
        Me.txtTitre.Name = "txtTitre"
        Me.txtTitre.Size = New System.Drawing.Size(174, 20)
        Me.txtTitre.TabIndex = 37
        '
        'txtAlbum
        '
        Me.txtAlbum.Location = New System.Drawing.Point(69, 73)
        Me.txtAlbum.Name = "txtAlbum"
        Me.txtAlbum.Size = New System.Drawing.Size(174, 20)
        Me.txtAlbum.TabIndex = 38
        '
        'txtGenre
        '
        Me.txtGenre.Location = New System.Drawing.Point(69, 95)
        Me.txtGenre.Name = "txtGenre"
        Me.txtGenre.Size = New System.Drawing.Size(174, 20)
        Me.txtGenre.TabIndex = 39
        '
        'txtFichier
        '
        Me.txtFichier.Location = New System.Drawing.Point(69, 141)
        Me.txtFichier.Name = "txtFichier"
        Me.txtFichier.Size = New System.Drawing.Size(507, 20)
        Me.txtFichier.TabIndex = 45
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(25, 144)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(38, 13)
        Me.Label11.TabIndex = 26
        Me.Label11.Text = "Fichier"
        '
        'cbisLiner
        '
        Me.cbisLiner.AutoSize = True
        Me.cbisLiner.Location = New System.Drawing.Point(186, 121)
        Me.cbisLiner.Name = "cbisLiner"
        Me.cbisLiner.Size = New System.Drawing.Size(82, 17)
        Me.cbisLiner.TabIndex = 44
        Me.cbisLiner.Text = "Est un Liner"
        Me.cbisLiner.UseVisualStyleBackColor = True
        '
        'cbIsJingle
        '
        Me.cbIsJingle.AutoSize = True
        Me.cbIsJingle.Location = New System.Drawing.Point(69, 121)
        Me.cbIsJingle.Name = "cbIsJingle"
        Me.cbIsJingle.Size = New System.Drawing.Size(83, 17)
        Me.cbIsJingle.TabIndex = 43
        Me.cbIsJingle.Text = "Est un jingle"
        Me.cbIsJingle.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(268, 54)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(52, 13)
        Me.Label10.TabIndex = 23
        Me.Label10.Text = "Catégorie"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(268, 80)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(68, 13)
        Me.Label9.TabIndex = 22
        Me.Label9.Text = "Commentaire"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(268, 32)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(38, 13)
        Me.Label8.TabIndex = 21
        Me.Label8.Text = "Année"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(25, 98)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(36, 13)
        Me.Label7.TabIndex = 20
        Me.Label7.Text = "Genre"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(25, 76)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(36, 13)
        Me.Label6.TabIndex = 19
        Me.Label6.Text = "Album"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(25, 54)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(28, 13)
        Me.Label4.TabIndex = 17
        Me.Label4.Text = "Titre"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(3, 3)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(156, 16)
        Me.Label1.TabIndex = 16
        Me.Label1.Text = "Paramètres de fichier"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(11, 526)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(0, 13)
        Me.Label3.TabIndex = 20
        '
        'Button1
        '
        Me.Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button1.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Button1.FlatAppearance.BorderSize = 0
        Me.Button1.Location = New System.Drawing.Point(213, 203)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(97, 24)
        Me.Button1.TabIndex = 16
        Me.Button1.Text = "Fermer"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'ListFiles
        '
        Me.ListFiles.AllowUserToAddRows = False
        Me.ListFiles.AllowUserToDeleteRows = False
        Me.ListFiles.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListFiles.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(167, Byte), Integer), CType(CType(166, Byte), Integer), CType(CType(170, Byte), Integer))
        Me.ListFiles.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.ListFiles.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Editor_idRow, Me.Editor_Fichier, Me.Editor_Artiste, Me.Editor_Titre, Me.Editor_Album, Me.Editor_Année, Me.Editor_Genre, Me.Editor_Commentaire, Me.Editor_isjingle, Me.Editor_isLiner, Me.Editor_ListLiner, Me.Editor_StartTime, Me.Editor_IntroEnd, Me.Editor_MixPos, Me.Editor_FadePos, Me.Editor_EndPos, Me.Editor_IDCategorie})
        Me.ListFiles.Location = New System.Drawing.Point(6, 3)
        Me.ListFiles.Name = "ListFiles"
        Me.ListFiles.ReadOnly = True
        Me.ListFiles.RowHeadersVisible = False
        Me.ListFiles.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.ListFiles.Size = New System.Drawing.Size(304, 194)
        Me.ListFiles.TabIndex = 17
        '
        'Editor_idRow
        '
        Me.Editor_idRow.HeaderText = "idRow"
        Me.Editor_idRow.Name = "Editor_idRow"
        Me.Editor_idRow.ReadOnly = True
        Me.Editor_idRow.Visible = False
        '
        'Editor_Fichier
        '
        Me.Editor_Fichier.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.Editor_Fichier.HeaderText = "Fichier"
        Me.Editor_Fichier.Name = "Editor_Fichier"
        Me.Editor_Fichier.ReadOnly = True
        Me.Editor_Fichier.Visible = False
        '
        'Editor_Artiste
        '
        Me.Editor_Artiste.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.Editor_Artiste.FillWeight = 150.0!
        Me.Editor_Artiste.HeaderText = "Artiste"
        Me.Editor_Artiste.Name = "Editor_Artiste"
        Me.Editor_Artiste.ReadOnly = True
        Me.Editor_Artiste.Width = 150
        '
        'Editor_Titre
        '
        Me.Editor_Titre.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.Editor_Titre.FillWeight = 150.0!
        Me.Editor_Titre.HeaderText = "Titre"
        Me.Editor_Titre.Name = "Editor_Titre"
        Me.Editor_Titre.ReadOnly = True
        Me.Editor_Titre.Width = 150
        '
        'Editor_Album
        '
        Me.Editor_Album.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.Editor_Album.FillWeight = 150.0!
        Me.Editor_Album.HeaderText = "Album"
        Me.Editor_Album.Name = "Editor_Album"
        Me.Editor_Album.ReadOnly = True
        Me.Editor_Album.Width = 150
        '
        'Editor_Année
        '
        Me.Editor_Année.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.Editor_Année.HeaderText = "Annee"
        Me.Editor_Année.Name = "Editor_Année"
        Me.Editor_Année.ReadOnly = True
        Me.Editor_Année.Visible = False
        '
        'Editor_Genre
        '
        Me.Editor_Genre.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.Editor_Genre.HeaderText = "Genre"
        Me.Editor_Genre.Name = "Editor_Genre"
        Me.Editor_Genre.ReadOnly = True
        Me.Editor_Genre.Visible = False
        '
        'Editor_Commentaire
        '
        Me.Editor_Commentaire.HeaderText = "Commentaire"
        Me.Editor_Commentaire.Name = "Editor_Commentaire"
        Me.Editor_Commentaire.ReadOnly = True
        Me.Editor_Commentaire.Visible = False
        '
        'Editor_isjingle
        '
        Me.Editor_isjingle.HeaderText = "isJingle"
        Me.Editor_isjingle.Name = "Editor_isjingle"
        Me.Editor_isjingle.ReadOnly = True
        Me.Editor_isjingle.Visible = False
        '
        'Editor_isLiner
        '
        Me.Editor_isLiner.HeaderText = "isLiner"
        Me.Editor_isLiner.Name = "Editor_isLiner"
        Me.Editor_isLiner.ReadOnly = True
        Me.Editor_isLiner.Visible = False
        '
        'Editor_ListLiner
        '
        Me.Editor_ListLiner.HeaderText = "ListLiners"
        Me.Editor_ListLiner.Name = "Editor_ListLiner"
        Me.Editor_ListLiner.ReadOnly = True
        Me.Editor_ListLiner.Visible = False
        '
        'Editor_StartTime
        '
        Me.Editor_StartTime.HeaderText = "StartTime"
        Me.Editor_StartTime.Name = "Editor_StartTime"
        Me.Editor_StartTime.ReadOnly = True
        Me.Editor_StartTime.Visible = False
        '
        'Editor_IntroEnd
        '
        Me.Editor_IntroEnd.HeaderText = "Intro"
        Me.Editor_IntroEnd.Name = "Editor_IntroEnd"
        Me.Editor_IntroEnd.ReadOnly = True
        Me.Editor_IntroEnd.Visible = False
        '
        'Editor_MixPos
        '
        Me.Editor_MixPos.HeaderText = "MixPos"
        Me.Editor_MixPos.Name = "Editor_MixPos"
        Me.Editor_MixPos.ReadOnly = True
        Me.Editor_MixPos.Visible = False
        '
        'Editor_FadePos
        '
        Me.Editor_FadePos.HeaderText = "FadePos"
        Me.Editor_FadePos.Name = "Editor_FadePos"
        Me.Editor_FadePos.ReadOnly = True
        Me.Editor_FadePos.Visible = False
        '
        'Editor_EndPos
        '
        Me.Editor_EndPos.HeaderText = "EndPos"
        Me.Editor_EndPos.Name = "Editor_EndPos"
        Me.Editor_EndPos.ReadOnly = True
        Me.Editor_EndPos.Visible = False
        '
        'Editor_IDCategorie
        '
        Me.Editor_IDCategorie.HeaderText = "Categorie"
        Me.Editor_IDCategorie.Name = "Editor_IDCategorie"
        Me.Editor_IDCategorie.ReadOnly = True
        Me.Editor_IDCategorie.Visible = False
        '
        'Label12
        '
        Me.Label12.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label12.AutoEllipsis = True
        Me.Label12.Location = New System.Drawing.Point(3, 209)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(204, 16)
        Me.Label12.TabIndex = 18
        Me.Label12.Text = "La sauvegarde des modifications est automatique."
        '
        'CMenuStripPreview
        '
        Me.CMenuStripPreview.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PlacerPointDeDébutToolStripMenuItem, Me.PlacerPointDintroToolStripMenuItem, Me.PlacerPointDeCueToolStripMenuItem, Me.PlacerPointDeFinToolStripMenuItem})
        Me.CMenuStripPreview.Name = "CMenuStripPreview"
        Me.CMenuStripPreview.Size = New System.Drawing.Size(188, 92)
        '
        'PlacerPointDeDébutToolStripMenuItem
        '
        Me.PlacerPointDeDébutToolStripMenuItem.Name = "PlacerPointDeDébutToolStripMenuItem"
        Me.PlacerPointDeDébutToolStripMenuItem.Size = New System.Drawing.Size(187, 22)
        Me.PlacerPointDeDébutToolStripMenuItem.Text = "Placer point de début"
        '
        'PlacerPointDintroToolStripMenuItem
        '
        Me.PlacerPointDintroToolStripMenuItem.Name = "PlacerPointDintroToolStripMenuItem"
        Me.PlacerPointDintroToolStripMenuItem.Size = New System.Drawing.Size(187, 22)
        Me.PlacerPointDintroToolStripMenuItem.Text = "Placer point d'intro"
        '
        'PlacerPointDeCueToolStripMenuItem
        '
        Me.PlacerPointDeCueToolStripMenuItem.Name = "PlacerPointDeCueToolStripMenuItem"
        Me.PlacerPointDeCueToolStripMenuItem.Size = New System.Drawing.Size(187, 22)
        Me.PlacerPointDeCueToolStripMenuItem.Text = "Placer point de fade"
        '
        'PlacerPointDeFinToolStripMenuItem
        '
        Me.PlacerPointDeFinToolStripMenuItem.Name = "PlacerPointDeFinToolStripMenuItem"
        Me.PlacerPointDeFinToolStripMenuItem.Size = New System.Drawing.Size(187, 22)
        Me.PlacerPointDeFinToolStripMenuItem.Text = "Placer point de fin"
        '
        'cmsListColumns
        '
        Me.cmsListColumns.Name = "cmsListColumns"
        Me.cmsListColumns.Size = New System.Drawing.Size(61, 4)
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(167, Byte), Integer), CType(CType(166, Byte), Integer), CType(CType(170, Byte), Integer))
        Me.Panel2.Controls.Add(Me.Label28)
        Me.Panel2.Controls.Add(Me.Label32)
        Me.Panel2.Controls.Add(Me.fin_heure)
        Me.Panel2.Controls.Add(Me.Label31)
        Me.Panel2.Controls.Add(Me.fin_minute)
        Me.Panel2.Controls.Add(Me.Label30)
        Me.Panel2.Controls.Add(Me.fin_seconde)
        Me.Panel2.Controls.Add(Me.Label29)
        Me.Panel2.Controls.Add(Me.fin_milliseconde)
        Me.Panel2.Location = New System.Drawing.Point(15, 437)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(347, 24)
        Me.Panel2.TabIndex = 23
        '
        'FileEditor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(133, Byte), Integer), CType(CType(135, Byte), Integer), CType(CType(140, Byte), Integer))
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.ListFiles)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "FileEditor"
        Me.Size = New System.Drawing.Size(952, 230)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel_PlayingInfos.ResumeLayout(False)
        Me.Panel_PlayingInfos.PerformLayout()
        CType(Me.mix_milliseconde, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.mix_seconde, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.mix_minute, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.mix_heure, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PBoxStop, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PBoxPlay, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PBoxWave, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fin_milliseconde, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fin_seconde, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fin_minute, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fin_heure, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fade_milliseconde, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fade_seconde, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fade_minute, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fade_heure, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.intro_milliseconde, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.intro_seconde, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.intro_minute, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.intro_heure, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.start_milliseconde, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.start_seconde, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.start_minute, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.start_heure, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_FileInfo.ResumeLayout(False)
        Me.Panel_FileInfo.PerformLayout()
        CType(Me.ListFiles, System.ComponentModel.ISupportInitialize).EndInit()
        Me.CMenuStripPreview.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
End Namespace
