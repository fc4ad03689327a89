Namespace MyRadiomatismeFinale
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BroadcastManager
    Inherits System.Windows.Forms.UserControl

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.dgv_diffuseurs = New System.Windows.Forms.DataGridView()
        Me.Dif_ID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Dif_Status = New System.Windows.Forms.DataGridViewImageColumn()
        Me.Dif_Nom = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Dif_Stats = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btAddBroadcaster = New System.Windows.Forms.Button()
        Me.btDelBroadcaster = New System.Windows.Forms.Button()
        Me.btStartStopBroadcaster = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.gbRadio = New System.Windows.Forms.GroupBox()
        Me.txtRadioAIM = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.txtRadioICQ = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.txtRadioIRC = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.txtRadioGenre = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.txtRadioWebsite = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtRadioName = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.cbMessages = New System.Windows.Forms.CheckBox()
        Me.gbInfos = New System.Windows.Forms.GroupBox()
        Me.btConfigMessages = New System.Windows.Forms.Button()
        Me.RadioButton10 = New System.Windows.Forms.RadioButton()
        Me.gbAudio = New System.Windows.Forms.GroupBox()
        Me.btSelectLineIn = New System.Windows.Forms.Button()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.rbSourceLineIn = New System.Windows.Forms.RadioButton()
        Me.rbSourceMRM = New System.Windows.Forms.RadioButton()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.rbStereo = New System.Windows.Forms.RadioButton()
        Me.rbMono = New System.Windows.Forms.RadioButton()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.rbFormatOGG = New System.Windows.Forms.RadioButton()
        Me.rbFormatAAC = New System.Windows.Forms.RadioButton()
        Me.rbFormatMP3 = New System.Windows.Forms.RadioButton()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.cbFrequence = New System.Windows.Forms.ComboBox()
        Me.cbBitrate = New System.Windows.Forms.ComboBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.cbRecupStats = New System.Windows.Forms.CheckBox()
        Me.gbStats = New System.Windows.Forms.GroupBox()
        Me.txtStatsPassword = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtStatsPseudo = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.gbServer = New System.Windows.Forms.GroupBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cbAutoConnect = New System.Windows.Forms.CheckBox()
        Me.cbAutoReconnection = New System.Windows.Forms.CheckBox()
        Me.gbAutoReconnection = New System.Windows.Forms.GroupBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.nudAutoReconnectionDelay = New System.Windows.Forms.NumericUpDown()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtNomServer = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtPassword = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cbPublic = New System.Windows.Forms.CheckBox()
        Me.txtMountPoint = New System.Windows.Forms.TextBox()
        Me.txtPort = New System.Windows.Forms.TextBox()
        Me.txtAddress = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.rbIcecast = New System.Windows.Forms.RadioButton()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.rbShoutcast = New System.Windows.Forms.RadioButton()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.DataGridViewImageColumn1 = New System.Windows.Forms.DataGridViewImageColumn()
        CType(Me.dgv_diffuseurs, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.gbRadio.SuspendLayout()
        Me.gbInfos.SuspendLayout()
        Me.gbAudio.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.gbStats.SuspendLayout()
        Me.gbServer.SuspendLayout()
        Me.gbAutoReconnection.SuspendLayout()
        CType(Me.nudAutoReconnectionDelay, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(3, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(268, 18)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Gestion des diffuseurs sur Internet"
        '
        'dgv_diffuseurs
        '
        Me.dgv_diffuseurs.AllowUserToAddRows = False
        Me.dgv_diffuseurs.AllowUserToDeleteRows = False
        Me.dgv_diffuseurs.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgv_diffuseurs.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgv_diffuseurs.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(167, Byte), Integer), CType(CType(166, Byte), Integer), CType(CType(170, Byte), Integer))
        Me.dgv_diffuseurs.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv_diffuseurs.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Dif_ID, Me.Dif_Status, Me.Dif_Nom, Me.Dif_Stats})
        Me.dgv_diffuseurs.Location = New System.Drawing.Point(6, 36)
        Me.dgv_diffuseurs.MultiSelect = False
        Me.dgv_diffuseurs.Name = "dgv_diffuseurs"
        Me.dgv_diffuseurs.ReadOnly = True
        Me.dgv_diffuseurs.RowHeadersVisible = False
        Me.dgv_diffuseurs.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv_diffuseurs.Size = New System.Drawing.Size(277, 162)
        Me.dgv_diffuseurs.TabIndex = 7
        '
        'Dif_ID
        '
        Me.Dif_ID.HeaderText = "#"
        Me.Dif_ID.Name = "Dif_ID"
        Me.Dif_ID.ReadOnly = True
        Me.Dif_ID.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Dif_ID.Visible = False
        '
        'Dif_Status
        '
        Me.Dif_Status.FillWeight = 30.45685!
        Me.Dif_Status.HeaderText = "Etat"
        Me.Dif_Status.Image = My.Resources.Resources.Diff_Off
        Me.Dif_Status.ImageLayout = System.Windows.Forms.DataGridViewImageCellLayout.Zoom
        Me.Dif_Status.Name = "Dif_Status"
        Me.Dif_Status.ReadOnly = True
        Me.Dif_Status.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        '
        'Dif_Nom
        '
        Me.Dif_Nom.FillWeight = 169.5432!
        Me.Dif_Nom.HeaderText = "Nom"
        Me.Dif_Nom.Name = "Dif_Nom"
        Me.Dif_Nom.ReadOnly = True
        '
        'Dif_Stats
        '
        Me.Dif_Stats.HeaderText = "Statistiques (Actuellement/Maximum)"
        Me.Dif_Stats.Name = "Dif_Stats"
        Me.Dif_Stats.ReadOnly = True
        '
        'btAddBroadcaster
        '
        Me.btAddBroadcaster.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btAddBroadcaster.BackColor = System.Drawing.SystemColors.ControlLight
        Me.btAddBroadcaster.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btAddBroadcaster.Image = My.Resources.Resources.Add
        Me.btAddBroadcaster.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btAddBroadcaster.Location = New System.Drawing.Point(6, 204)
        Me.btAddBroadcaster.Name = "btAddBroadcaster"
        Me.btAddBroadcaster.Size = New System.Drawing.Size(60, 23)
        Me.btAddBroadcaster.TabIndex = 8
        Me.btAddBroadcaster.Text = "Ajouter"
        Me.btAddBroadcaster.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btAddBroadcaster.UseVisualStyleBackColor = False
        '
        'btDelBroadcaster
        '
        Me.btDelBroadcaster.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btDelBroadcaster.BackColor = System.Drawing.SystemColors.ControlLight
        Me.btDelBroadcaster.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btDelBroadcaster.Image = My.Resources.Resources.Delete
        Me.btDelBroadcaster.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btDelBroadcaster.Location = New System.Drawing.Point(67, 204)
        Me.btDelBroadcaster.Name = "btDelBroadcaster"
        Me.btDelBroadcaster.Size = New System.Drawing.Size(74, 23)
        Me.btDelBroadcaster.TabIndex = 9
        Me.btDelBroadcaster.Text = "Supprimer"
        Me.btDelBroadcaster.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btDelBroadcaster.UseVisualStyleBackColor = False
        '
        'btStartStopBroadcaster
        '
        Me.btStartStopBroadcaster.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btStartStopBroadcaster.BackColor = System.Drawing.SystemColors.ControlLight
        Me.btStartStopBroadcaster.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btStartStopBroadcaster.Location = New System.Drawing.Point(189, 204)
        Me.btStartStopBroadcaster.Name = "btStartStopBroadcaster"
        Me.btStartStopBroadcaster.Size = New System.Drawing.Size(94, 23)
        Me.btStartStopBroadcaster.TabIndex = 10
        Me.btStartStopBroadcaster.Text = "Lancer"
        Me.btStartStopBroadcaster.UseVisualStyleBackColor = False
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.AutoScroll = True
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.gbRadio)
        Me.Panel1.Controls.Add(Me.cbMessages)
        Me.Panel1.Controls.Add(Me.gbInfos)
        Me.Panel1.Controls.Add(Me.gbAudio)
        Me.Panel1.Controls.Add(Me.Label9)
        Me.Panel1.Controls.Add(Me.cbRecupStats)
        Me.Panel1.Controls.Add(Me.gbStats)
        Me.Panel1.Controls.Add(Me.gbServer)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Location = New System.Drawing.Point(295, -1)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(625, 232)
        Me.Panel1.TabIndex = 11
        '
        'gbRadio
        '
        Me.gbRadio.BackColor = System.Drawing.Color.Transparent
        Me.gbRadio.Controls.Add(Me.txtRadioAIM)
        Me.gbRadio.Controls.Add(Me.Label24)
        Me.gbRadio.Controls.Add(Me.txtRadioICQ)
        Me.gbRadio.Controls.Add(Me.Label23)
        Me.gbRadio.Controls.Add(Me.txtRadioIRC)
        Me.gbRadio.Controls.Add(Me.Label22)
        Me.gbRadio.Controls.Add(Me.txtRadioGenre)
        Me.gbRadio.Controls.Add(Me.Label21)
        Me.gbRadio.Controls.Add(Me.txtRadioWebsite)
        Me.gbRadio.Controls.Add(Me.Label19)
        Me.gbRadio.Controls.Add(Me.txtRadioName)
        Me.gbRadio.Controls.Add(Me.Label20)
        Me.gbRadio.ForeColor = System.Drawing.SystemColors.ControlText
        Me.gbRadio.Location = New System.Drawing.Point(11, 324)
        Me.gbRadio.Name = "gbRadio"
        Me.gbRadio.Size = New System.Drawing.Size(585, 114)
        Me.gbRadio.TabIndex = 16
        Me.gbRadio.TabStop = False
        Me.gbRadio.Text = "Informations sur la radio"
        '
        'txtRadioAIM
        '
        Me.txtRadioAIM.Location = New System.Drawing.Point(445, 85)
        Me.txtRadioAIM.Name = "txtRadioAIM"
        Me.txtRadioAIM.Size = New System.Drawing.Size(93, 20)
        Me.txtRadioAIM.TabIndex = 20
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(411, 88)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(29, 13)
        Me.Label24.TabIndex = 19
        Me.Label24.Text = "AIM"
        '
        'txtRadioICQ
        '
        Me.txtRadioICQ.Location = New System.Drawing.Point(273, 85)
        Me.txtRadioICQ.Name = "txtRadioICQ"
        Me.txtRadioICQ.Size = New System.Drawing.Size(93, 20)
        Me.txtRadioICQ.TabIndex = 18
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(239, 88)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(28, 13)
        Me.Label23.TabIndex = 17
        Me.Label23.Text = "ICQ"
        '
        'txtRadioIRC
        '
        Me.txtRadioIRC.Location = New System.Drawing.Point(108, 85)
        Me.txtRadioIRC.Name = "txtRadioIRC"
        Me.txtRadioIRC.Size = New System.Drawing.Size(93, 20)
        Me.txtRadioIRC.TabIndex = 16
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(74, 88)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(28, 13)
        Me.Label22.TabIndex = 15
        Me.Label22.Text = "IRC"
        '
        'txtRadioGenre
        '
        Me.txtRadioGenre.Location = New System.Drawing.Point(108, 59)
        Me.txtRadioGenre.Name = "txtRadioGenre"
        Me.txtRadioGenre.Size = New System.Drawing.Size(168, 20)
        Me.txtRadioGenre.TabIndex = 14
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(15, 62)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(87, 13)
        Me.Label21.TabIndex = 13
        Me.Label21.Text = "Genre musical"
        '
        'txtRadioWebsite
        '
        Me.txtRadioWebsite.Location = New System.Drawing.Point(387, 32)
        Me.txtRadioWebsite.Name = "txtRadioWebsite"
        Me.txtRadioWebsite.Size = New System.Drawing.Size(177, 20)
        Me.txtRadioWebsite.TabIndex = 12
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(305, 35)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(76, 13)
        Me.Label19.TabIndex = 11
        Me.Label19.Text = "Site internet"
        '
        'txtRadioName
        '
        Me.txtRadioName.Location = New System.Drawing.Point(108, 32)
        Me.txtRadioName.Name = "txtRadioName"
        Me.txtRadioName.Size = New System.Drawing.Size(168, 20)
        Me.txtRadioName.TabIndex = 6
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(6, 35)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(96, 13)
        Me.Label20.TabIndex = 3
        Me.Label20.Text = "Nom de la radio"
        '
        'cbMessages
        '
        Me.cbMessages.AutoSize = True
        Me.cbMessages.Location = New System.Drawing.Point(359, 553)
        Me.cbMessages.Name = "cbMessages"
        Me.cbMessages.Size = New System.Drawing.Size(136, 17)
        Me.cbMessages.TabIndex = 15
        Me.cbMessages.Text = "Messages d'information"
        Me.cbMessages.UseVisualStyleBackColor = True
        '
        'gbInfos
        '
        Me.gbInfos.BackColor = System.Drawing.Color.Transparent
        Me.gbInfos.Controls.Add(Me.btConfigMessages)
        Me.gbInfos.Controls.Add(Me.RadioButton10)
        Me.gbInfos.ForeColor = System.Drawing.SystemColors.ControlText
        Me.gbInfos.Location = New System.Drawing.Point(350, 554)
        Me.gbInfos.Name = "gbInfos"
        Me.gbInfos.Size = New System.Drawing.Size(246, 65)
        Me.gbInfos.TabIndex = 14
        Me.gbInfos.TabStop = False
        '
        'btConfigMessages
        '
        Me.btConfigMessages.BackColor = System.Drawing.SystemColors.ControlLight
        Me.btConfigMessages.Location = New System.Drawing.Point(16, 29)
        Me.btConfigMessages.Name = "btConfigMessages"
        Me.btConfigMessages.Size = New System.Drawing.Size(220, 23)
        Me.btConfigMessages.TabIndex = 20
        Me.btConfigMessages.Text = "Configurer les messages"
        Me.btConfigMessages.UseVisualStyleBackColor = False
        '
        'RadioButton10
        '
        Me.RadioButton10.AutoSize = True
        Me.RadioButton10.Location = New System.Drawing.Point(253, 27)
        Me.RadioButton10.Name = "RadioButton10"
        Me.RadioButton10.Size = New System.Drawing.Size(49, 17)
        Me.RadioButton10.TabIndex = 19
        Me.RadioButton10.TabStop = True
        Me.RadioButton10.Text = "OGG"
        Me.RadioButton10.UseVisualStyleBackColor = True
        '
        'gbAudio
        '
        Me.gbAudio.BackColor = System.Drawing.Color.Transparent
        Me.gbAudio.Controls.Add(Me.btSelectLineIn)
        Me.gbAudio.Controls.Add(Me.Panel3)
        Me.gbAudio.Controls.Add(Me.Label18)
        Me.gbAudio.Controls.Add(Me.Panel2)
        Me.gbAudio.Controls.Add(Me.Label10)
        Me.gbAudio.Controls.Add(Me.rbFormatOGG)
        Me.gbAudio.Controls.Add(Me.rbFormatAAC)
        Me.gbAudio.Controls.Add(Me.rbFormatMP3)
        Me.gbAudio.Controls.Add(Me.Label15)
        Me.gbAudio.Controls.Add(Me.cbFrequence)
        Me.gbAudio.Controls.Add(Me.cbBitrate)
        Me.gbAudio.Controls.Add(Me.Label13)
        Me.gbAudio.Controls.Add(Me.Label14)
        Me.gbAudio.ForeColor = System.Drawing.SystemColors.ControlText
        Me.gbAudio.Location = New System.Drawing.Point(11, 554)
        Me.gbAudio.Name = "gbAudio"
        Me.gbAudio.Size = New System.Drawing.Size(321, 177)
        Me.gbAudio.TabIndex = 13
        Me.gbAudio.TabStop = False
        Me.gbAudio.Text = "Encodage audio"
        '
        'btSelectLineIn
        '
        Me.btSelectLineIn.BackColor = System.Drawing.SystemColors.ControlLight
        Me.btSelectLineIn.Enabled = False
        Me.btSelectLineIn.Location = New System.Drawing.Point(228, 45)
        Me.btSelectLineIn.Name = "btSelectLineIn"
        Me.btSelectLineIn.Size = New System.Drawing.Size(87, 23)
        Me.btSelectLineIn.TabIndex = 26
        Me.btSelectLineIn.Text = "Choix entrée"
        Me.btSelectLineIn.UseVisualStyleBackColor = False
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.rbSourceLineIn)
        Me.Panel3.Controls.Add(Me.rbSourceMRM)
        Me.Panel3.Location = New System.Drawing.Point(26, 45)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(196, 23)
        Me.Panel3.TabIndex = 25
        '
        'rbSourceLineIn
        '
        Me.rbSourceLineIn.AutoSize = True
        Me.rbSourceLineIn.Location = New System.Drawing.Point(114, 3)
        Me.rbSourceLineIn.Name = "rbSourceLineIn"
        Me.rbSourceLineIn.Size = New System.Drawing.Size(81, 17)
        Me.rbSourceLineIn.TabIndex = 3
        Me.rbSourceLineIn.TabStop = True
        Me.rbSourceLineIn.Text = "Entrée ligne"
        Me.rbSourceLineIn.UseVisualStyleBackColor = True
        '
        'rbSourceMRM
        '
        Me.rbSourceMRM.AutoSize = True
        Me.rbSourceMRM.Checked = True
        Me.rbSourceMRM.Location = New System.Drawing.Point(3, 3)
        Me.rbSourceMRM.Name = "rbSourceMRM"
        Me.rbSourceMRM.Size = New System.Drawing.Size(108, 17)
        Me.rbSourceMRM.TabIndex = 0
        Me.rbSourceMRM.TabStop = True
        Me.rbSourceMRM.Text = "My Radiomatisme"
        Me.rbSourceMRM.UseVisualStyleBackColor = True
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(6, 29)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(108, 13)
        Me.Label18.TabIndex = 24
        Me.Label18.Text = "Source à encoder"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.rbStereo)
        Me.Panel2.Controls.Add(Me.rbMono)
        Me.Panel2.Location = New System.Drawing.Point(67, 109)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(129, 20)
        Me.Panel2.TabIndex = 23
        '
        'rbStereo
        '
        Me.rbStereo.AutoSize = True
        Me.rbStereo.Location = New System.Drawing.Point(78, 1)
        Me.rbStereo.Name = "rbStereo"
        Me.rbStereo.Size = New System.Drawing.Size(56, 17)
        Me.rbStereo.TabIndex = 24
        Me.rbStereo.TabStop = True
        Me.rbStereo.Text = "Stéréo"
        Me.rbStereo.UseVisualStyleBackColor = True
        '
        'rbMono
        '
        Me.rbMono.AutoSize = True
        Me.rbMono.Location = New System.Drawing.Point(3, 0)
        Me.rbMono.Name = "rbMono"
        Me.rbMono.Size = New System.Drawing.Size(52, 17)
        Me.rbMono.TabIndex = 23
        Me.rbMono.TabStop = True
        Me.rbMono.Text = "Mono"
        Me.rbMono.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(11, 111)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(38, 13)
        Me.Label10.TabIndex = 20
        Me.Label10.Text = "Mode"
        '
        'rbFormatOGG
        '
        Me.rbFormatOGG.AutoSize = True
        Me.rbFormatOGG.Location = New System.Drawing.Point(228, 80)
        Me.rbFormatOGG.Name = "rbFormatOGG"
        Me.rbFormatOGG.Size = New System.Drawing.Size(49, 17)
        Me.rbFormatOGG.TabIndex = 19
        Me.rbFormatOGG.TabStop = True
        Me.rbFormatOGG.Text = "OGG"
        Me.rbFormatOGG.UseVisualStyleBackColor = True
        '
        'rbFormatAAC
        '
        Me.rbFormatAAC.AutoSize = True
        Me.rbFormatAAC.Location = New System.Drawing.Point(147, 80)
        Me.rbFormatAAC.Name = "rbFormatAAC"
        Me.rbFormatAAC.Size = New System.Drawing.Size(52, 17)
        Me.rbFormatAAC.TabIndex = 18
        Me.rbFormatAAC.TabStop = True
        Me.rbFormatAAC.Text = "AAC+"
        Me.rbFormatAAC.UseVisualStyleBackColor = True
        '
        'rbFormatMP3
        '
        Me.rbFormatMP3.AutoSize = True
        Me.rbFormatMP3.Location = New System.Drawing.Point(72, 80)
        Me.rbFormatMP3.Name = "rbFormatMP3"
        Me.rbFormatMP3.Size = New System.Drawing.Size(47, 17)
        Me.rbFormatMP3.TabIndex = 17
        Me.rbFormatMP3.TabStop = True
        Me.rbFormatMP3.Text = "MP3"
        Me.rbFormatMP3.UseVisualStyleBackColor = True
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(145, 143)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(67, 13)
        Me.Label15.TabIndex = 16
        Me.Label15.Text = "Fréquence"
        '
        'cbFrequence
        '
        Me.cbFrequence.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbFrequence.FormattingEnabled = True
        Me.cbFrequence.Items.AddRange(New Object() {"32000 Hz (32 kHz)", "44100 Hz (44 kHz)", "48000 Hz (48 Khz)", "96000 Hz (96 kHz)", "192000 Hz (192 kHz)"})
        Me.cbFrequence.Location = New System.Drawing.Point(218, 140)
        Me.cbFrequence.Name = "cbFrequence"
        Me.cbFrequence.Size = New System.Drawing.Size(96, 21)
        Me.cbFrequence.TabIndex = 15
        '
        'cbBitrate
        '
        Me.cbBitrate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbBitrate.FormattingEnabled = True
        Me.cbBitrate.Items.AddRange(New Object() {"32 kbps", "40 kbps", "48 kbps", "64 kbps", "80 kbps", "96 kbps", "112 kbps", "128 kbps", "144 kbps", "160 kbps", "192 kbps", "224 kbps", "256 kbps", "320 kbps"})
        Me.cbBitrate.Location = New System.Drawing.Point(55, 140)
        Me.cbBitrate.Name = "cbBitrate"
        Me.cbBitrate.Size = New System.Drawing.Size(76, 21)
        Me.cbBitrate.TabIndex = 14
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(12, 143)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(37, 13)
        Me.Label13.TabIndex = 4
        Me.Label13.Text = "Débit"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(6, 82)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(45, 13)
        Me.Label14.TabIndex = 3
        Me.Label14.Text = "Format"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(293, 751)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(0, 13)
        Me.Label9.TabIndex = 12
        '
        'cbRecupStats
        '
        Me.cbRecupStats.AutoSize = True
        Me.cbRecupStats.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbRecupStats.Location = New System.Drawing.Point(19, 463)
        Me.cbRecupStats.Name = "cbRecupStats"
        Me.cbRecupStats.Size = New System.Drawing.Size(147, 17)
        Me.cbRecupStats.TabIndex = 11
        Me.cbRecupStats.Text = "Récupérer les statistiques"
        Me.cbRecupStats.UseVisualStyleBackColor = True
        '
        'gbStats
        '
        Me.gbStats.BackColor = System.Drawing.Color.Transparent
        Me.gbStats.Controls.Add(Me.txtStatsPassword)
        Me.gbStats.Controls.Add(Me.Label8)
        Me.gbStats.Controls.Add(Me.txtStatsPseudo)
        Me.gbStats.Controls.Add(Me.Label11)
        Me.gbStats.ForeColor = System.Drawing.SystemColors.ControlText
        Me.gbStats.Location = New System.Drawing.Point(11, 464)
        Me.gbStats.Name = "gbStats"
        Me.gbStats.Size = New System.Drawing.Size(585, 64)
        Me.gbStats.TabIndex = 2
        Me.gbStats.TabStop = False
        '
        'txtStatsPassword
        '
        Me.txtStatsPassword.Location = New System.Drawing.Point(394, 32)
        Me.txtStatsPassword.Name = "txtStatsPassword"
        Me.txtStatsPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtStatsPassword.Size = New System.Drawing.Size(170, 20)
        Me.txtStatsPassword.TabIndex = 12
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(305, 35)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(83, 13)
        Me.Label8.TabIndex = 11
        Me.Label8.Text = "Mot de passe"
        '
        'txtStatsPseudo
        '
        Me.txtStatsPseudo.Location = New System.Drawing.Point(113, 32)
        Me.txtStatsPseudo.Name = "txtStatsPseudo"
        Me.txtStatsPseudo.Size = New System.Drawing.Size(168, 20)
        Me.txtStatsPseudo.TabIndex = 6
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(6, 35)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(101, 13)
        Me.Label11.TabIndex = 3
        Me.Label11.Text = "Nom d'utilisateur"
        '
        'gbServer
        '
        Me.gbServer.BackColor = System.Drawing.Color.Transparent
        Me.gbServer.Controls.Add(Me.Label6)
        Me.gbServer.Controls.Add(Me.cbAutoConnect)
        Me.gbServer.Controls.Add(Me.cbAutoReconnection)
        Me.gbServer.Controls.Add(Me.gbAutoReconnection)
        Me.gbServer.Controls.Add(Me.txtNomServer)
        Me.gbServer.Controls.Add(Me.Label12)
        Me.gbServer.Controls.Add(Me.txtPassword)
        Me.gbServer.Controls.Add(Me.Label7)
        Me.gbServer.Controls.Add(Me.cbPublic)
        Me.gbServer.Controls.Add(Me.txtMountPoint)
        Me.gbServer.Controls.Add(Me.txtPort)
        Me.gbServer.Controls.Add(Me.txtAddress)
        Me.gbServer.Controls.Add(Me.Label5)
        Me.gbServer.Controls.Add(Me.Label4)
        Me.gbServer.Controls.Add(Me.rbIcecast)
        Me.gbServer.Controls.Add(Me.Label3)
        Me.gbServer.Controls.Add(Me.rbShoutcast)
        Me.gbServer.ForeColor = System.Drawing.SystemColors.ControlText
        Me.gbServer.Location = New System.Drawing.Point(11, 47)
        Me.gbServer.Name = "gbServer"
        Me.gbServer.Size = New System.Drawing.Size(585, 248)
        Me.gbServer.TabIndex = 1
        Me.gbServer.TabStop = False
        Me.gbServer.Text = "Serveur de diffusion"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(12, 121)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(106, 13)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "Point de montage"
        '
        'cbAutoConnect
        '
        Me.cbAutoConnect.AutoSize = True
        Me.cbAutoConnect.Location = New System.Drawing.Point(227, 171)
        Me.cbAutoConnect.Name = "cbAutoConnect"
        Me.cbAutoConnect.Size = New System.Drawing.Size(312, 17)
        Me.cbAutoConnect.TabIndex = 19
        Me.cbAutoConnect.Text = "Connexion automatique au chargement de My Radiomatisme"
        Me.cbAutoConnect.UseVisualStyleBackColor = True
        '
        'cbAutoReconnection
        '
        Me.cbAutoReconnection.AutoSize = True
        Me.cbAutoReconnection.Location = New System.Drawing.Point(28, 171)
        Me.cbAutoReconnection.Name = "cbAutoReconnection"
        Me.cbAutoReconnection.Size = New System.Drawing.Size(150, 17)
        Me.cbAutoReconnection.TabIndex = 18
        Me.cbAutoReconnection.Text = "Reconnexion automatique"
        Me.cbAutoReconnection.UseVisualStyleBackColor = True
        '
        'gbAutoReconnection
        '
        Me.gbAutoReconnection.Controls.Add(Me.Label17)
        Me.gbAutoReconnection.Controls.Add(Me.nudAutoReconnectionDelay)
        Me.gbAutoReconnection.Controls.Add(Me.Label16)
        Me.gbAutoReconnection.Location = New System.Drawing.Point(18, 173)
        Me.gbAutoReconnection.Name = "gbAutoReconnection"
        Me.gbAutoReconnection.Size = New System.Drawing.Size(549, 61)
        Me.gbAutoReconnection.TabIndex = 16
        Me.gbAutoReconnection.TabStop = False
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(268, 28)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(53, 13)
        Me.Label17.TabIndex = 8
        Me.Label17.Text = "secondes"
        '
        'nudAutoReconnectionDelay
        '
        Me.nudAutoReconnectionDelay.Location = New System.Drawing.Point(209, 26)
        Me.nudAutoReconnectionDelay.Maximum = New Decimal(New Integer() {120, 0, 0, 0})
        Me.nudAutoReconnectionDelay.Minimum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudAutoReconnectionDelay.Name = "nudAutoReconnectionDelay"
        Me.nudAutoReconnectionDelay.Size = New System.Drawing.Size(53, 20)
        Me.nudAutoReconnectionDelay.TabIndex = 7
        Me.nudAutoReconnectionDelay.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(12, 28)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(181, 13)
        Me.Label16.TabIndex = 6
        Me.Label16.Text = "Intervale entre deux tentatives"
        '
        'txtNomServer
        '
        Me.txtNomServer.Location = New System.Drawing.Point(124, 69)
        Me.txtNomServer.Name = "txtNomServer"
        Me.txtNomServer.Size = New System.Drawing.Size(193, 20)
        Me.txtNomServer.TabIndex = 14
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(22, 72)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(96, 13)
        Me.Label12.TabIndex = 13
        Me.Label12.Text = "Nom du serveur"
        '
        'txtPassword
        '
        Me.txtPassword.Location = New System.Drawing.Point(452, 95)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPassword.Size = New System.Drawing.Size(123, 20)
        Me.txtPassword.TabIndex = 12
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(352, 98)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(83, 13)
        Me.Label7.TabIndex = 11
        Me.Label7.Text = "Mot de passe"
        '
        'cbPublic
        '
        Me.cbPublic.AutoSize = True
        Me.cbPublic.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbPublic.Location = New System.Drawing.Point(355, 123)
        Me.cbPublic.Name = "cbPublic"
        Me.cbPublic.Size = New System.Drawing.Size(198, 17)
        Me.cbPublic.TabIndex = 10
        Me.cbPublic.Text = "Afficher dans l'annuaire public"
        Me.cbPublic.UseVisualStyleBackColor = True
        '
        'txtMountPoint
        '
        Me.txtMountPoint.Location = New System.Drawing.Point(124, 121)
        Me.txtMountPoint.Name = "txtMountPoint"
        Me.txtMountPoint.Size = New System.Drawing.Size(193, 20)
        Me.txtMountPoint.TabIndex = 8
        '
        'txtPort
        '
        Me.txtPort.Location = New System.Drawing.Point(452, 69)
        Me.txtPort.Name = "txtPort"
        Me.txtPort.Size = New System.Drawing.Size(71, 20)
        Me.txtPort.TabIndex = 7
        '
        'txtAddress
        '
        Me.txtAddress.Location = New System.Drawing.Point(124, 95)
        Me.txtAddress.Name = "txtAddress"
        Me.txtAddress.Size = New System.Drawing.Size(193, 20)
        Me.txtAddress.TabIndex = 6
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(352, 72)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(94, 13)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Port du serveur"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(2, 98)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(116, 13)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Adresse du serveur"
        '
        'rbIcecast
        '
        Me.rbIcecast.AutoSize = True
        Me.rbIcecast.Location = New System.Drawing.Point(297, 29)
        Me.rbIcecast.Name = "rbIcecast"
        Me.rbIcecast.Size = New System.Drawing.Size(60, 17)
        Me.rbIcecast.TabIndex = 2
        Me.rbIcecast.TabStop = True
        Me.rbIcecast.Text = "Icecast"
        Me.rbIcecast.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(19, 31)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(99, 13)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "Type de serveur"
        '
        'rbShoutcast
        '
        Me.rbShoutcast.AutoSize = True
        Me.rbShoutcast.Checked = True
        Me.rbShoutcast.Location = New System.Drawing.Point(124, 29)
        Me.rbShoutcast.Name = "rbShoutcast"
        Me.rbShoutcast.Size = New System.Drawing.Size(141, 17)
        Me.rbShoutcast.TabIndex = 0
        Me.rbShoutcast.TabStop = True
        Me.rbShoutcast.Text = "SHOUTcast/Streamcast"
        Me.rbShoutcast.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(3, 10)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(183, 16)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Configuration du diffuseur"
        '
        'DataGridViewImageColumn1
        '
        Me.DataGridViewImageColumn1.FillWeight = 30.45685!
        Me.DataGridViewImageColumn1.HeaderText = "Etat"
        Me.DataGridViewImageColumn1.Image = My.Resources.Resources.Diff_Off
        Me.DataGridViewImageColumn1.ImageLayout = System.Windows.Forms.DataGridViewImageCellLayout.Zoom
        Me.DataGridViewImageColumn1.Name = "DataGridViewImageColumn1"
        Me.DataGridViewImageColumn1.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewImageColumn1.Width = 27
        '
        'BroadcastManager
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(133, Byte), Integer), CType(CType(135, Byte), Integer), CType(CType(140, Byte), Integer))
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.btStartStopBroadcaster)
        Me.Controls.Add(Me.btDelBroadcaster)
        Me.Controls.Add(Me.btAddBroadcaster)
        Me.Controls.Add(Me.dgv_diffuseurs)
        Me.Controls.Add(Me.Label1)
        Me.Name = "BroadcastManager"
        Me.Size = New System.Drawing.Size(919, 230)
        CType(Me.dgv_diffuseurs, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.gbRadio.ResumeLayout(False)
        Me.gbRadio.PerformLayout()
        Me.gbInfos.ResumeLayout(False)
        Me.gbInfos.PerformLayout()
        Me.gbAudio.ResumeLayout(False)
        Me.gbAudio.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.gbStats.ResumeLayout(False)
        Me.gbStats.PerformLayout()
        Me.gbServer.ResumeLayout(False)
        Me.gbServer.PerformLayout()
        Me.gbAutoReconnection.ResumeLayout(False)
        Me.gbAutoReconnection.PerformLayout()
        CType(Me.nudAutoReconnectionDelay, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents dgv_diffuseurs As System.Windows.Forms.DataGridView
    Friend WithEvents btAddBroadcaster As System.Windows.Forms.Button
    Friend WithEvents btDelBroadcaster As System.Windows.Forms.Button
    Friend WithEvents btStartStopBroadcaster As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents gbServer As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents rbShoutcast As System.Windows.Forms.RadioButton
    Friend WithEvents rbIcecast As System.Windows.Forms.RadioButton
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtPort As System.Windows.Forms.TextBox
    Friend WithEvents txtAddress As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cbPublic As System.Windows.Forms.CheckBox
    Friend WithEvents txtMountPoint As System.Windows.Forms.TextBox
    Friend WithEvents txtPassword As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents gbStats As System.Windows.Forms.GroupBox
    Friend WithEvents txtStatsPassword As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtStatsPseudo As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents gbAudio As System.Windows.Forms.GroupBox
    Friend WithEvents cbBitrate As System.Windows.Forms.ComboBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cbRecupStats As System.Windows.Forms.CheckBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents cbFrequence As System.Windows.Forms.ComboBox
    Friend WithEvents gbInfos As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton10 As System.Windows.Forms.RadioButton
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents rbFormatOGG As System.Windows.Forms.RadioButton
    Friend WithEvents rbFormatAAC As System.Windows.Forms.RadioButton
    Friend WithEvents rbFormatMP3 As System.Windows.Forms.RadioButton
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents rbStereo As System.Windows.Forms.RadioButton
    Friend WithEvents rbMono As System.Windows.Forms.RadioButton
    Friend WithEvents txtNomServer As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents cbAutoReconnection As System.Windows.Forms.CheckBox
    Friend WithEvents gbAutoReconnection As System.Windows.Forms.GroupBox
    Friend WithEvents cbAutoConnect As System.Windows.Forms.CheckBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents nudAutoReconnectionDelay As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents DataGridViewImageColumn1 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents Dif_ID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Dif_Status As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents Dif_Nom As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Dif_Stats As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btSelectLineIn As System.Windows.Forms.Button
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents rbSourceLineIn As System.Windows.Forms.RadioButton
    Friend WithEvents rbSourceMRM As System.Windows.Forms.RadioButton
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents cbMessages As System.Windows.Forms.CheckBox
    Friend WithEvents btConfigMessages As System.Windows.Forms.Button
    Friend WithEvents gbRadio As System.Windows.Forms.GroupBox
    Friend WithEvents txtRadioIRC As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents txtRadioGenre As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents txtRadioWebsite As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents txtRadioName As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents txtRadioAIM As System.Windows.Forms.TextBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents txtRadioICQ As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label

End Class
End Namespace
