Namespace MyRadiomatismeFinale
Partial Public Class Frm_Main
   Inherits System.Windows.Forms.Form

   'NOTE: The following procedure is required by the Windows Form Designer
   'It can be modified using the Windows Form Designer.  
   'Do not modify it using the code editor.
   <System.Diagnostics.DebuggerStepThrough()> _
   Private Sub InitializeComponent()
      Me.components = New System.ComponentModel.Container
      Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_Main))
      Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
      Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
      Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
      Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
      Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
      Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
      Dim Label8 As System.Windows.Forms.Label
      Dim Label14 As System.Windows.Forms.Label
      Dim Label13 As System.Windows.Forms.Label
      Dim Label12 As System.Windows.Forms.Label
      Dim Label6 As System.Windows.Forms.Label
      Dim Label2 As System.Windows.Forms.Label
      Dim Label1 As System.Windows.Forms.Label
      Me.FLPStopped = New System.Windows.Forms.FlowLayoutPanel
      Me.PictureBox9 = New System.Windows.Forms.PictureBox
      Me.Panel_ContainPlayingStopped = New System.Windows.Forms.Panel
      Me.Lbl_Stopped = New System.Windows.Forms.Label
      Me.PictureBox10 = New System.Windows.Forms.PictureBox
      Me.FLPIntro = New System.Windows.Forms.FlowLayoutPanel
      Me.PictureBox7 = New System.Windows.Forms.PictureBox
      Me.PanelIntro = New System.Windows.Forms.Panel
      Me.Lbl_Intro = New System.Windows.Forms.Label
      Me.PictureBox8 = New System.Windows.Forms.PictureBox
      Me.BtSound = New System.Windows.Forms.PictureBox
      Me.BtLoop = New System.Windows.Forms.PictureBox
      Me.Button1 = New System.Windows.Forms.Button
      Me.cbRules = New System.Windows.Forms.ComboBox
      Me.Lbl_ComingTitle = New System.Windows.Forms.Label
      Me.Lbl_CurrentTitle = New System.Windows.Forms.Label
      Me.Label9 = New System.Windows.Forms.Label
      Me.Lbl_Total = New System.Windows.Forms.Label
      Me.Lbl_Passed = New System.Windows.Forms.Label
      Me.Lbl_Remain = New System.Windows.Forms.Label
      Me.Btn_Play = New MyRadiomatismeFinale.Controls.MRMButton(Me.components)
      Me.PlaylistMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
      Me.EditerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
      Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
      Me.Pl_Supprimer = New System.Windows.Forms.ToolStripMenuItem
      Me.Pl_Monter = New System.Windows.Forms.ToolStripMenuItem
      Me.Pl_Descendre = New System.Windows.Forms.ToolStripMenuItem
      Me.BtTabPlaylist = New MyRadiomatismeFinale.Controls.MRMButton(Me.components)
      Me.BtTabPlayed = New MyRadiomatismeFinale.Controls.MRMButton(Me.components)
      Me.Options = New System.Windows.Forms.Panel
      Me.Label54 = New System.Windows.Forms.Label
      Me.Label52 = New System.Windows.Forms.Label
      Me.Label53 = New System.Windows.Forms.Label
      Me.nudConstraintAlbum = New System.Windows.Forms.NumericUpDown
      Me.Label50 = New System.Windows.Forms.Label
      Me.Label51 = New System.Windows.Forms.Label
      Me.nudConstraintArtist = New System.Windows.Forms.NumericUpDown
      Me.Label49 = New System.Windows.Forms.Label
      Me.Label48 = New System.Windows.Forms.Label
      Me.Label47 = New System.Windows.Forms.Label
      Me.nudConstraintTitle = New System.Windows.Forms.NumericUpDown
      Me.Label46 = New System.Windows.Forms.Label
      Me.Label44 = New System.Windows.Forms.Label
      Me.nudFontSizePlaylist = New System.Windows.Forms.NumericUpDown
      Me.Label43 = New System.Windows.Forms.Label
      Me.Label41 = New System.Windows.Forms.Label
      Me.cbMustClearOnRotationChange = New System.Windows.Forms.CheckBox
      Me.Label40 = New System.Windows.Forms.Label
      Me.cbPlaylistLaunchOnDblClick = New System.Windows.Forms.CheckBox
      Me.Label39 = New System.Windows.Forms.Label
      Me.cbAudioProtection = New System.Windows.Forms.CheckBox
      Me.Label37 = New System.Windows.Forms.Label
      Me.cbMustRestartOnRotationChange = New System.Windows.Forms.CheckBox
      Me.Bt_ConfigSoundCards = New System.Windows.Forms.Button
      Me.Label38 = New System.Windows.Forms.Label
      Me.NUDMaxFilesInPlaylist = New System.Windows.Forms.NumericUpDown
      Me.Label42 = New System.Windows.Forms.Label
      Me.Label36 = New System.Windows.Forms.Label
      Me.Label35 = New System.Windows.Forms.Label
      Me.Label30 = New System.Windows.Forms.Label
      Me.Label16 = New System.Windows.Forms.Label
      Me.Label26 = New System.Windows.Forms.Label
      Me.TbCutEnd = New System.Windows.Forms.TrackBar
      Me.Label27 = New System.Windows.Forms.Label
      Me.Label18 = New System.Windows.Forms.Label
      Me.Label19 = New System.Windows.Forms.Label
      Me.TbCutStart = New System.Windows.Forms.TrackBar
      Me.Label20 = New System.Windows.Forms.Label
      Me.Label7 = New System.Windows.Forms.Label
      Me.Label4 = New System.Windows.Forms.Label
      Me.Nud_FadeOut = New System.Windows.Forms.NumericUpDown
      Me.Label3 = New System.Windows.Forms.Label
      Me.PanelPleaseWait = New System.Windows.Forms.Panel
      Me.LblPleaseWait = New System.Windows.Forms.Label
      Me.BtPleaseWaitCancel = New System.Windows.Forms.Button
      Me.BtTabOptions = New MyRadiomatismeFinale.Controls.MRMButton(Me.components)
      Me.Lbl_PlaylistTime = New System.Windows.Forms.Label
      Me.Panel_Playlist = New System.Windows.Forms.Panel
      Me.Button_AddFiles = New System.Windows.Forms.Button
      Me.Button_AddFlux = New System.Windows.Forms.Button
      Me.Button_Remove = New System.Windows.Forms.Button
      Me.Button_Upper = New System.Windows.Forms.Button
      Me.Button_Lower = New System.Windows.Forms.Button
      Me.Bt_Fullscreen = New MyRadiomatismeFinale.Controls.MRMButton(Me.components)
      Me.Label17 = New System.Windows.Forms.Label
      Me.Label15 = New System.Windows.Forms.Label
      Me.TbVol = New System.Windows.Forms.TrackBar
      Me.BtTabModules = New MyRadiomatismeFinale.Controls.MRMButton(Me.components)
      Me.Modules = New System.Windows.Forms.Panel
      Me.Label45 = New System.Windows.Forms.Label
      Me.PictureBox6 = New System.Windows.Forms.PictureBox
      Me.LinkLabel6 = New System.Windows.Forms.LinkLabel
      Me.Label25 = New System.Windows.Forms.Label
      Me.PictureBox5 = New System.Windows.Forms.PictureBox
      Me.LinkLabel5 = New System.Windows.Forms.LinkLabel
      Me.Label24 = New System.Windows.Forms.Label
      Me.PictureBox4 = New System.Windows.Forms.PictureBox
      Me.LinkLabel4 = New System.Windows.Forms.LinkLabel
      Me.Label23 = New System.Windows.Forms.Label
      Me.PictureBox3 = New System.Windows.Forms.PictureBox
      Me.LinkLabel3 = New System.Windows.Forms.LinkLabel
      Me.Label22 = New System.Windows.Forms.Label
      Me.PictureBox2 = New System.Windows.Forms.PictureBox
      Me.LinkLabel2 = New System.Windows.Forms.LinkLabel
      Me.Label21 = New System.Windows.Forms.Label
      Me.PictureBox1 = New System.Windows.Forms.PictureBox
      Me.LinkLabel1 = New System.Windows.Forms.LinkLabel
      Me.PanelShowModule = New System.Windows.Forms.Panel
      Me.Playlist = New System.Windows.Forms.DataGridView
      Me.Playlist_Playtime = New System.Windows.Forms.DataGridViewTextBoxColumn
      Me.Playlist_idRow = New System.Windows.Forms.DataGridViewTextBoxColumn
      Me.Playlist_Fichier = New System.Windows.Forms.DataGridViewTextBoxColumn
      Me.Playlist_Artiste = New System.Windows.Forms.DataGridViewTextBoxColumn
      Me.Playlist_Titre = New System.Windows.Forms.DataGridViewTextBoxColumn
      Me.Playlist_Album = New System.Windows.Forms.DataGridViewTextBoxColumn
      Me.Playlist_Année = New System.Windows.Forms.DataGridViewTextBoxColumn
      Me.Playlist_Genre = New System.Windows.Forms.DataGridViewTextBoxColumn
      Me.Playlist_Commentaire = New System.Windows.Forms.DataGridViewTextBoxColumn
      Me.Playlist_MustLog = New System.Windows.Forms.DataGridViewTextBoxColumn
      Me.Playlist_isLiner = New System.Windows.Forms.DataGridViewTextBoxColumn
      Me.Playlist_ListLiners = New System.Windows.Forms.DataGridViewTextBoxColumn
      Me.Playlist_StartTime = New System.Windows.Forms.DataGridViewTextBoxColumn
      Me.Playlist_Intro = New System.Windows.Forms.DataGridViewTextBoxColumn
      Me.Playlist_MixPos = New System.Windows.Forms.DataGridViewTextBoxColumn
      Me.Playlist_FadePos = New System.Windows.Forms.DataGridViewTextBoxColumn
      Me.Playlist_EndPos = New System.Windows.Forms.DataGridViewTextBoxColumn
      Me.Playlist_Categorie = New System.Windows.Forms.DataGridViewTextBoxColumn
      Me.Playlist_DuréeStr = New System.Windows.Forms.DataGridViewTextBoxColumn
      Me.LblDay = New System.Windows.Forms.Label
      Me.LblHour = New System.Windows.Forms.Label
      Me.PlayedFiles = New System.Windows.Forms.DataGridView
      Me.Played_Hour = New System.Windows.Forms.DataGridViewTextBoxColumn
      Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn
      Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn
      Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn
      Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn
      Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn
      Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn
      Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn
      Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn
      Me.DataGridViewTextBoxColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn
      Me.DataGridViewTextBoxColumn10 = New System.Windows.Forms.DataGridViewTextBoxColumn
      Me.DataGridViewTextBoxColumn11 = New System.Windows.Forms.DataGridViewTextBoxColumn
      Me.DataGridViewTextBoxColumn12 = New System.Windows.Forms.DataGridViewTextBoxColumn
      Me.DataGridViewTextBoxColumn13 = New System.Windows.Forms.DataGridViewTextBoxColumn
      Me.Played_MixPos = New System.Windows.Forms.DataGridViewTextBoxColumn
      Me.DataGridViewTextBoxColumn14 = New System.Windows.Forms.DataGridViewTextBoxColumn
      Me.DataGridViewTextBoxColumn15 = New System.Windows.Forms.DataGridViewTextBoxColumn
      Me.DataGridViewTextBoxColumn16 = New System.Windows.Forms.DataGridViewTextBoxColumn
      Me.Label11 = New System.Windows.Forms.Label
      Me.lblStatusEncodeurs = New System.Windows.Forms.Label
      Me.Panel_CurrentPubSpots = New System.Windows.Forms.Panel
      Me.cmsPlaylistColumns = New System.Windows.Forms.ContextMenuStrip(Me.components)
      Me.Panel_TopInfos = New System.Windows.Forms.Panel
      Me.Panel1 = New System.Windows.Forms.Panel
      Me.BtStop = New MyRadiomatismeFinale.Controls.MRMButton(Me.components)
      Me.Label5 = New System.Windows.Forms.Label
      Me.pb_Progress = New MyRadiomatismeFinale.Controls.MRMProgressBar
      Me.Pb_plm_r = New MyRadiomatismeFinale.Controls.MRMProgressBar
      Me.Pb_plm_l = New MyRadiomatismeFinale.Controls.MRMProgressBar
      Label8 = New System.Windows.Forms.Label
      Label14 = New System.Windows.Forms.Label
      Label13 = New System.Windows.Forms.Label
      Label12 = New System.Windows.Forms.Label
      Label6 = New System.Windows.Forms.Label
      Label2 = New System.Windows.Forms.Label
      Label1 = New System.Windows.Forms.Label
      Me.FLPStopped.SuspendLayout()
      CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).BeginInit()
      Me.Panel_ContainPlayingStopped.SuspendLayout()
      CType(Me.PictureBox10, System.ComponentModel.ISupportInitialize).BeginInit()
      Me.FLPIntro.SuspendLayout()
      CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).BeginInit()
      Me.PanelIntro.SuspendLayout()
      CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).BeginInit()
      CType(Me.BtSound, System.ComponentModel.ISupportInitialize).BeginInit()
      CType(Me.BtLoop, System.ComponentModel.ISupportInitialize).BeginInit()
      CType(Me.Btn_Play, System.ComponentModel.ISupportInitialize).BeginInit()
      Me.PlaylistMenu.SuspendLayout()
      CType(Me.BtTabPlaylist, System.ComponentModel.ISupportInitialize).BeginInit()
      CType(Me.BtTabPlayed, System.ComponentModel.ISupportInitialize).BeginInit()
      Me.Options.SuspendLayout()
      CType(Me.nudConstraintAlbum, System.ComponentModel.ISupportInitialize).BeginInit()
      CType(Me.nudConstraintArtist, System.ComponentModel.ISupportInitialize).BeginInit()
      CType(Me.nudConstraintTitle, System.ComponentModel.ISupportInitialize).BeginInit()
      CType(Me.nudFontSizePlaylist, System.ComponentModel.ISupportInitialize).BeginInit()
      CType(Me.NUDMaxFilesInPlaylist, System.ComponentModel.ISupportInitialize).BeginInit()
      CType(Me.TbCutEnd, System.ComponentModel.ISupportInitialize).BeginInit()
      CType(Me.TbCutStart, System.ComponentModel.ISupportInitialize).BeginInit()
      CType(Me.Nud_FadeOut, System.ComponentModel.ISupportInitialize).BeginInit()
      Me.PanelPleaseWait.SuspendLayout()
      CType(Me.BtTabOptions, System.ComponentModel.ISupportInitialize).BeginInit()
      Me.Panel_Playlist.SuspendLayout()
      CType(Me.Bt_Fullscreen, System.ComponentModel.ISupportInitialize).BeginInit()
      CType(Me.TbVol, System.ComponentModel.ISupportInitialize).BeginInit()
      CType(Me.BtTabModules, System.ComponentModel.ISupportInitialize).BeginInit()
      Me.Modules.SuspendLayout()
      CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).BeginInit()
      CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
      CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
      CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
      CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
      CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
      CType(Me.Playlist, System.ComponentModel.ISupportInitialize).BeginInit()
      CType(Me.PlayedFiles, System.ComponentModel.ISupportInitialize).BeginInit()
      Me.Panel_TopInfos.SuspendLayout()
      Me.Panel1.SuspendLayout()
      CType(Me.BtStop, System.ComponentModel.ISupportInitialize).BeginInit()
      CType(Me.pb_Progress, System.ComponentModel.ISupportInitialize).BeginInit()
      CType(Me.Pb_plm_r, System.ComponentModel.ISupportInitialize).BeginInit()
      CType(Me.Pb_plm_l, System.ComponentModel.ISupportInitialize).BeginInit()
      Me.SuspendLayout()
      '
      'Label8
      '
      Label8.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
      Label8.AutoSize = True
      Label8.BackColor = System.Drawing.Color.Transparent
      Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Label8.ForeColor = System.Drawing.Color.Black
      Label8.Location = New System.Drawing.Point(7, 16)
      Label8.Name = "Label8"
      Label8.Size = New System.Drawing.Size(69, 18)
      Label8.TabIndex = 20
      Label8.Text = "Fin intro :"
      '
      'Label14
      '
      Label14.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
      Label14.AutoSize = True
      Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Label14.Image = My.Resources.Resources.Time
      Label14.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
      Label14.Location = New System.Drawing.Point(3, 10)
      Label14.Name = "Label14"
      Label14.Size = New System.Drawing.Size(136, 13)
      Label14.TabIndex = 1
      Label14.Text = "   Durée de la playlist :"
      '
      'Label13
      '
      Label13.AutoSize = True
      Label13.BackColor = System.Drawing.Color.Transparent
      Label13.ForeColor = System.Drawing.Color.FromArgb(CType(CType(70, Byte), Integer), CType(CType(70, Byte), Integer), CType(CType(70, Byte), Integer))
      Label13.Location = New System.Drawing.Point(4, 16)
      Label13.Name = "Label13"
      Label13.Size = New System.Drawing.Size(94, 13)
      Label13.TabIndex = 14
      Label13.Text = "Rotation en cours "
      '
      'Label12
      '
      Label12.AutoSize = True
      Label12.BackColor = System.Drawing.Color.Transparent
      Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Label12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(80, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(80, Byte), Integer))
      Label12.Location = New System.Drawing.Point(3, 77)
      Label12.Name = "Label12"
      Label12.Size = New System.Drawing.Size(85, 16)
      Label12.TabIndex = 12
      Label12.Text = "Titre à suivre"
      '
      'Label6
      '
      Label6.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
      Label6.AutoSize = True
      Label6.BackColor = System.Drawing.Color.Transparent
      Label6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(70, Byte), Integer), CType(CType(70, Byte), Integer), CType(CType(70, Byte), Integer))
      Label6.Location = New System.Drawing.Point(805, 82)
      Label6.Name = "Label6"
      Label6.Size = New System.Drawing.Size(31, 13)
      Label6.TabIndex = 6
      Label6.Text = "Total"
      '
      'Label2
      '
      Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
      Label2.AutoSize = True
      Label2.BackColor = System.Drawing.Color.Transparent
      Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(70, Byte), Integer), CType(CType(70, Byte), Integer), CType(CType(70, Byte), Integer))
      Label2.Location = New System.Drawing.Point(697, 82)
      Label2.Name = "Label2"
      Label2.Size = New System.Drawing.Size(40, 13)
      Label2.TabIndex = 3
      Label2.Text = "Ecoulé"
      '
      'Label1
      '
      Label1.Anchor = System.Windows.Forms.AnchorStyles.Right
      Label1.AutoSize = True
      Label1.BackColor = System.Drawing.Color.Transparent
      Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(70, Byte), Integer), CType(CType(70, Byte), Integer), CType(CType(70, Byte), Integer))
      Label1.Location = New System.Drawing.Point(697, 6)
      Label1.Name = "Label1"
      Label1.Size = New System.Drawing.Size(44, 13)
      Label1.TabIndex = 2
      Label1.Text = "Restant"
      '
      'FLPStopped
      '
      Me.FLPStopped.Anchor = System.Windows.Forms.AnchorStyles.None
      Me.FLPStopped.BackColor = System.Drawing.Color.Transparent
      Me.FLPStopped.Controls.Add(Me.PictureBox9)
      Me.FLPStopped.Controls.Add(Me.Panel_ContainPlayingStopped)
      Me.FLPStopped.Controls.Add(Me.PictureBox10)
      Me.FLPStopped.Location = New System.Drawing.Point(408, 134)
      Me.FLPStopped.Margin = New System.Windows.Forms.Padding(0)
      Me.FLPStopped.Name = "FLPStopped"
      Me.FLPStopped.Size = New System.Drawing.Size(245, 46)
      Me.FLPStopped.TabIndex = 26
      Me.FLPStopped.Visible = False
      '
      'PictureBox9
      '
      Me.PictureBox9.BackColor = System.Drawing.Color.Transparent
      Me.PictureBox9.Image = CType(resources.GetObject("PictureBox9.Image"), System.Drawing.Image)
      Me.PictureBox9.Location = New System.Drawing.Point(0, 0)
      Me.PictureBox9.Margin = New System.Windows.Forms.Padding(0)
      Me.PictureBox9.Name = "PictureBox9"
      Me.PictureBox9.Size = New System.Drawing.Size(22, 46)
      Me.PictureBox9.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
      Me.PictureBox9.TabIndex = 23
      Me.PictureBox9.TabStop = False
      '
      'Panel_ContainPlayingStopped
      '
      Me.Panel_ContainPlayingStopped.Anchor = System.Windows.Forms.AnchorStyles.None
      Me.Panel_ContainPlayingStopped.BackColor = System.Drawing.Color.Transparent
      Me.Panel_ContainPlayingStopped.BackgroundImage = CType(resources.GetObject("Panel_ContainPlayingStopped.BackgroundImage"), System.Drawing.Image)
      Me.Panel_ContainPlayingStopped.Controls.Add(Me.Lbl_Stopped)
      Me.Panel_ContainPlayingStopped.Location = New System.Drawing.Point(22, 0)
      Me.Panel_ContainPlayingStopped.Margin = New System.Windows.Forms.Padding(0)
      Me.Panel_ContainPlayingStopped.Name = "Panel_ContainPlayingStopped"
      Me.Panel_ContainPlayingStopped.Size = New System.Drawing.Size(200, 46)
      Me.Panel_ContainPlayingStopped.TabIndex = 22
      '
      'Lbl_Stopped
      '
      Me.Lbl_Stopped.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
      Me.Lbl_Stopped.AutoSize = True
      Me.Lbl_Stopped.BackColor = System.Drawing.Color.Transparent
      Me.Lbl_Stopped.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.Lbl_Stopped.ForeColor = System.Drawing.Color.Red
      Me.Lbl_Stopped.Location = New System.Drawing.Point(-1, 9)
      Me.Lbl_Stopped.Margin = New System.Windows.Forms.Padding(0)
      Me.Lbl_Stopped.Name = "Lbl_Stopped"
      Me.Lbl_Stopped.Size = New System.Drawing.Size(202, 29)
      Me.Lbl_Stopped.TabIndex = 11
      Me.Lbl_Stopped.Text = "Lecture stoppée"
      '
      'PictureBox10
      '
      Me.PictureBox10.BackColor = System.Drawing.Color.Transparent
      Me.PictureBox10.Image = CType(resources.GetObject("PictureBox10.Image"), System.Drawing.Image)
      Me.PictureBox10.Location = New System.Drawing.Point(222, 0)
      Me.PictureBox10.Margin = New System.Windows.Forms.Padding(0)
      Me.PictureBox10.Name = "PictureBox10"
      Me.PictureBox10.Size = New System.Drawing.Size(22, 46)
      Me.PictureBox10.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
      Me.PictureBox10.TabIndex = 25
      Me.PictureBox10.TabStop = False
      '
      'FLPIntro
      '
      Me.FLPIntro.Anchor = System.Windows.Forms.AnchorStyles.None
      Me.FLPIntro.Controls.Add(Me.PictureBox7)
      Me.FLPIntro.Controls.Add(Me.PanelIntro)
      Me.FLPIntro.Controls.Add(Me.PictureBox8)
      Me.FLPIntro.Location = New System.Drawing.Point(408, 134)
      Me.FLPIntro.Margin = New System.Windows.Forms.Padding(0)
      Me.FLPIntro.Name = "FLPIntro"
      Me.FLPIntro.Size = New System.Drawing.Size(245, 46)
      Me.FLPIntro.TabIndex = 19
      Me.FLPIntro.Visible = False
      '
      'PictureBox7
      '
      Me.PictureBox7.Image = CType(resources.GetObject("PictureBox7.Image"), System.Drawing.Image)
      Me.PictureBox7.Location = New System.Drawing.Point(0, 0)
      Me.PictureBox7.Margin = New System.Windows.Forms.Padding(0)
      Me.PictureBox7.Name = "PictureBox7"
      Me.PictureBox7.Size = New System.Drawing.Size(22, 46)
      Me.PictureBox7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
      Me.PictureBox7.TabIndex = 23
      Me.PictureBox7.TabStop = False
      '
      'PanelIntro
      '
      Me.PanelIntro.Anchor = System.Windows.Forms.AnchorStyles.None
      Me.PanelIntro.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
      Me.PanelIntro.BackgroundImage = CType(resources.GetObject("PanelIntro.BackgroundImage"), System.Drawing.Image)
      Me.PanelIntro.Controls.Add(Label8)
      Me.PanelIntro.Controls.Add(Me.Lbl_Intro)
      Me.PanelIntro.Location = New System.Drawing.Point(22, 0)
      Me.PanelIntro.Margin = New System.Windows.Forms.Padding(0)
      Me.PanelIntro.Name = "PanelIntro"
      Me.PanelIntro.Size = New System.Drawing.Size(200, 46)
      Me.PanelIntro.TabIndex = 22
      '
      'Lbl_Intro
      '
      Me.Lbl_Intro.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
      Me.Lbl_Intro.AutoSize = True
      Me.Lbl_Intro.BackColor = System.Drawing.Color.Transparent
      Me.Lbl_Intro.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.Lbl_Intro.ForeColor = System.Drawing.Color.Black
      Me.Lbl_Intro.Location = New System.Drawing.Point(79, 8)
      Me.Lbl_Intro.Margin = New System.Windows.Forms.Padding(0)
      Me.Lbl_Intro.Name = "Lbl_Intro"
      Me.Lbl_Intro.Size = New System.Drawing.Size(118, 33)
      Me.Lbl_Intro.TabIndex = 11
      Me.Lbl_Intro.Text = "00:00.0"
      '
      'PictureBox8
      '
      Me.PictureBox8.Image = CType(resources.GetObject("PictureBox8.Image"), System.Drawing.Image)
      Me.PictureBox8.Location = New System.Drawing.Point(222, 0)
      Me.PictureBox8.Margin = New System.Windows.Forms.Padding(0)
      Me.PictureBox8.Name = "PictureBox8"
      Me.PictureBox8.Size = New System.Drawing.Size(22, 46)
      Me.PictureBox8.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
      Me.PictureBox8.TabIndex = 25
      Me.PictureBox8.TabStop = False
      '
      'BtSound
      '
      Me.BtSound.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
      Me.BtSound.BackColor = System.Drawing.Color.Transparent
      Me.BtSound.Cursor = System.Windows.Forms.Cursors.Hand
      Me.BtSound.Image = CType(resources.GetObject("BtSound.Image"), System.Drawing.Image)
      Me.BtSound.Location = New System.Drawing.Point(926, 18)
      Me.BtSound.Name = "BtSound"
      Me.BtSound.Size = New System.Drawing.Size(40, 40)
      Me.BtSound.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
      Me.BtSound.TabIndex = 18
      Me.BtSound.TabStop = False
      '
      'BtLoop
      '
      Me.BtLoop.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
      Me.BtLoop.BackColor = System.Drawing.Color.Transparent
      Me.BtLoop.Cursor = System.Windows.Forms.Cursors.Hand
      Me.BtLoop.Image = My.Resources.Resources.BtRepeat
      Me.BtLoop.Location = New System.Drawing.Point(926, 64)
      Me.BtLoop.Name = "BtLoop"
      Me.BtLoop.Size = New System.Drawing.Size(40, 40)
      Me.BtLoop.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
      Me.BtLoop.TabIndex = 17
      Me.BtLoop.TabStop = False
      '
      'Button1
      '
      Me.Button1.BackColor = System.Drawing.Color.Transparent
      Me.Button1.FlatAppearance.BorderSize = 0
      Me.Button1.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DimGray
      Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
      Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.Button1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(70, Byte), Integer), CType(CType(70, Byte), Integer), CType(CType(70, Byte), Integer))
      Me.Button1.Location = New System.Drawing.Point(290, 5)
      Me.Button1.Margin = New System.Windows.Forms.Padding(0)
      Me.Button1.Name = "Button1"
      Me.Button1.Size = New System.Drawing.Size(87, 34)
      Me.Button1.TabIndex = 16
      Me.Button1.Text = "Appliquer"
      Me.Button1.UseVisualStyleBackColor = False
      '
      'cbRules
      '
      Me.cbRules.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
      Me.cbRules.FormattingEnabled = True
      Me.cbRules.Location = New System.Drawing.Point(104, 13)
      Me.cbRules.Name = "cbRules"
      Me.cbRules.Size = New System.Drawing.Size(177, 21)
      Me.cbRules.TabIndex = 15
      '
      'Lbl_ComingTitle
      '
      Me.Lbl_ComingTitle.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
      Me.Lbl_ComingTitle.AutoEllipsis = True
      Me.Lbl_ComingTitle.BackColor = System.Drawing.Color.Transparent
      Me.Lbl_ComingTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.Lbl_ComingTitle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(70, Byte), Integer), CType(CType(70, Byte), Integer), CType(CType(70, Byte), Integer))
      Me.Lbl_ComingTitle.Location = New System.Drawing.Point(14, 95)
      Me.Lbl_ComingTitle.Name = "Lbl_ComingTitle"
      Me.Lbl_ComingTitle.Size = New System.Drawing.Size(664, 25)
      Me.Lbl_ComingTitle.TabIndex = 13
      Me.Lbl_ComingTitle.Text = "Aucun fichier."
      '
      'Lbl_CurrentTitle
      '
      Me.Lbl_CurrentTitle.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
      Me.Lbl_CurrentTitle.AutoEllipsis = True
      Me.Lbl_CurrentTitle.BackColor = System.Drawing.Color.Transparent
      Me.Lbl_CurrentTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.Lbl_CurrentTitle.Location = New System.Drawing.Point(13, 27)
      Me.Lbl_CurrentTitle.Name = "Lbl_CurrentTitle"
      Me.Lbl_CurrentTitle.Size = New System.Drawing.Size(665, 39)
      Me.Lbl_CurrentTitle.TabIndex = 11
      Me.Lbl_CurrentTitle.Text = "Aucun fichier."
      '
      'Label9
      '
      Me.Label9.AutoSize = True
      Me.Label9.BackColor = System.Drawing.Color.Transparent
      Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.Label9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(70, Byte), Integer), CType(CType(70, Byte), Integer), CType(CType(70, Byte), Integer))
      Me.Label9.Location = New System.Drawing.Point(3, 9)
      Me.Label9.Name = "Label9"
      Me.Label9.Size = New System.Drawing.Size(105, 16)
      Me.Label9.TabIndex = 10
      Me.Label9.Text = "Titre en diffusion"
      '
      'Lbl_Total
      '
      Me.Lbl_Total.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
      Me.Lbl_Total.AutoSize = True
      Me.Lbl_Total.BackColor = System.Drawing.Color.Transparent
      Me.Lbl_Total.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.Lbl_Total.Location = New System.Drawing.Point(803, 95)
      Me.Lbl_Total.Name = "Lbl_Total"
      Me.Lbl_Total.Size = New System.Drawing.Size(78, 25)
      Me.Lbl_Total.TabIndex = 7
      Me.Lbl_Total.Text = "00:00.0"
      '
      'Lbl_Passed
      '
      Me.Lbl_Passed.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
      Me.Lbl_Passed.AutoSize = True
      Me.Lbl_Passed.BackColor = System.Drawing.Color.Transparent
      Me.Lbl_Passed.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.Lbl_Passed.Location = New System.Drawing.Point(695, 95)
      Me.Lbl_Passed.Name = "Lbl_Passed"
      Me.Lbl_Passed.Size = New System.Drawing.Size(78, 25)
      Me.Lbl_Passed.TabIndex = 5
      Me.Lbl_Passed.Text = "00:00.0"
      '
      'Lbl_Remain
      '
      Me.Lbl_Remain.Anchor = System.Windows.Forms.AnchorStyles.Right
      Me.Lbl_Remain.AutoSize = True
      Me.Lbl_Remain.BackColor = System.Drawing.Color.Transparent
      Me.Lbl_Remain.Font = New System.Drawing.Font("Microsoft Sans Serif", 33.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.Lbl_Remain.Location = New System.Drawing.Point(691, 19)
      Me.Lbl_Remain.Name = "Lbl_Remain"
      Me.Lbl_Remain.Size = New System.Drawing.Size(199, 52)
      Me.Lbl_Remain.TabIndex = 4
      Me.Lbl_Remain.Text = "00:00.00"
      '
      'Btn_Play
      '
      Me.Btn_Play.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
      Me.Btn_Play.BackColor = System.Drawing.Color.FromArgb(CType(CType(118, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(118, Byte), Integer))
      Me.Btn_Play.Cursor = System.Windows.Forms.Cursors.Hand
      Me.Btn_Play.Enabled = False
      Me.Btn_Play.HoverColor = System.Drawing.Color.White
      Me.Btn_Play.HoverIntensity = 60
      Me.Btn_Play.Image = CType(resources.GetObject("Btn_Play.Image"), System.Drawing.Image)
      Me.Btn_Play.InitialImage = Nothing
      Me.Btn_Play.Location = New System.Drawing.Point(843, 129)
      Me.Btn_Play.Name = "Btn_Play"
      Me.Btn_Play.Size = New System.Drawing.Size(137, 50)
      Me.Btn_Play.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
      Me.Btn_Play.TabIndex = 0
      Me.Btn_Play.TabStop = False
      '
      'PlaylistMenu
      '
      Me.PlaylistMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EditerToolStripMenuItem, Me.ToolStripSeparator1, Me.Pl_Supprimer, Me.Pl_Monter, Me.Pl_Descendre})
      Me.PlaylistMenu.Name = "PlaylistMenu"
      Me.PlaylistMenu.Size = New System.Drawing.Size(130, 98)
      '
      'EditerToolStripMenuItem
      '
      Me.EditerToolStripMenuItem.Name = "EditerToolStripMenuItem"
      Me.EditerToolStripMenuItem.Size = New System.Drawing.Size(129, 22)
      Me.EditerToolStripMenuItem.Text = "Editer"
      '
      'ToolStripSeparator1
      '
      Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
      Me.ToolStripSeparator1.Size = New System.Drawing.Size(126, 6)
      '
      'Pl_Supprimer
      '
      Me.Pl_Supprimer.Name = "Pl_Supprimer"
      Me.Pl_Supprimer.Size = New System.Drawing.Size(129, 22)
      Me.Pl_Supprimer.Text = "Supprimer"
      '
      'Pl_Monter
      '
      Me.Pl_Monter.Name = "Pl_Monter"
      Me.Pl_Monter.Size = New System.Drawing.Size(129, 22)
      Me.Pl_Monter.Text = "Monter"
      '
      'Pl_Descendre
      '
      Me.Pl_Descendre.Name = "Pl_Descendre"
      Me.Pl_Descendre.Size = New System.Drawing.Size(129, 22)
      Me.Pl_Descendre.Text = "Descendre"
      '
      'BtTabPlaylist
      '
      Me.BtTabPlaylist.BackColor = System.Drawing.Color.FromArgb(CType(CType(160, Byte), Integer), CType(CType(160, Byte), Integer), CType(CType(160, Byte), Integer))
      Me.BtTabPlaylist.Cursor = System.Windows.Forms.Cursors.Hand
      Me.BtTabPlaylist.HoverColor = System.Drawing.Color.White
      Me.BtTabPlaylist.HoverIntensity = 60
      Me.BtTabPlaylist.Image = CType(resources.GetObject("BtTabPlaylist.Image"), System.Drawing.Image)
      Me.BtTabPlaylist.Location = New System.Drawing.Point(12, 275)
      Me.BtTabPlaylist.Name = "BtTabPlaylist"
      Me.BtTabPlaylist.Size = New System.Drawing.Size(132, 33)
      Me.BtTabPlaylist.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
      Me.BtTabPlaylist.TabIndex = 6
      Me.BtTabPlaylist.TabStop = False
      '
      'BtTabPlayed
      '
      Me.BtTabPlayed.BackColor = System.Drawing.Color.FromArgb(CType(CType(160, Byte), Integer), CType(CType(160, Byte), Integer), CType(CType(160, Byte), Integer))
      Me.BtTabPlayed.Cursor = System.Windows.Forms.Cursors.Hand
      Me.BtTabPlayed.HoverColor = System.Drawing.Color.White
      Me.BtTabPlayed.HoverIntensity = 60
      Me.BtTabPlayed.Image = CType(resources.GetObject("BtTabPlayed.Image"), System.Drawing.Image)
      Me.BtTabPlayed.Location = New System.Drawing.Point(145, 275)
      Me.BtTabPlayed.Name = "BtTabPlayed"
      Me.BtTabPlayed.Size = New System.Drawing.Size(132, 33)
      Me.BtTabPlayed.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
      Me.BtTabPlayed.TabIndex = 7
      Me.BtTabPlayed.TabStop = False
      '
      'Options
      '
      Me.Options.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                  Or System.Windows.Forms.AnchorStyles.Left) _
                  Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
      Me.Options.AutoScroll = True
      Me.Options.BackColor = System.Drawing.Color.FromArgb(CType(CType(133, Byte), Integer), CType(CType(135, Byte), Integer), CType(CType(140, Byte), Integer))
      Me.Options.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
      Me.Options.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
      Me.Options.Controls.Add(Me.Label54)
      Me.Options.Controls.Add(Me.Label52)
      Me.Options.Controls.Add(Me.Label53)
      Me.Options.Controls.Add(Me.nudConstraintAlbum)
      Me.Options.Controls.Add(Me.Label50)
      Me.Options.Controls.Add(Me.Label51)
      Me.Options.Controls.Add(Me.nudConstraintArtist)
      Me.Options.Controls.Add(Me.Label49)
      Me.Options.Controls.Add(Me.Label48)
      Me.Options.Controls.Add(Me.Label47)
      Me.Options.Controls.Add(Me.nudConstraintTitle)
      Me.Options.Controls.Add(Me.Label46)
      Me.Options.Controls.Add(Me.Label44)
      Me.Options.Controls.Add(Me.nudFontSizePlaylist)
      Me.Options.Controls.Add(Me.Label43)
      Me.Options.Controls.Add(Me.Label41)
      Me.Options.Controls.Add(Me.cbMustClearOnRotationChange)
      Me.Options.Controls.Add(Me.Label40)
      Me.Options.Controls.Add(Me.cbPlaylistLaunchOnDblClick)
      Me.Options.Controls.Add(Me.Label39)
      Me.Options.Controls.Add(Me.cbAudioProtection)
      Me.Options.Controls.Add(Me.Label37)
      Me.Options.Controls.Add(Me.cbMustRestartOnRotationChange)
      Me.Options.Controls.Add(Me.Bt_ConfigSoundCards)
      Me.Options.Controls.Add(Me.Label38)
      Me.Options.Controls.Add(Me.NUDMaxFilesInPlaylist)
      Me.Options.Controls.Add(Me.Label42)
      Me.Options.Controls.Add(Me.Label36)
      Me.Options.Controls.Add(Me.Label35)
      Me.Options.Controls.Add(Me.Label30)
      Me.Options.Controls.Add(Me.Label16)
      Me.Options.Controls.Add(Me.Label26)
      Me.Options.Controls.Add(Me.TbCutEnd)
      Me.Options.Controls.Add(Me.Label27)
      Me.Options.Controls.Add(Me.Label18)
      Me.Options.Controls.Add(Me.Label19)
      Me.Options.Controls.Add(Me.TbCutStart)
      Me.Options.Controls.Add(Me.Label20)
      Me.Options.Controls.Add(Me.Label7)
      Me.Options.Controls.Add(Me.Label4)
      Me.Options.Controls.Add(Me.Nud_FadeOut)
      Me.Options.Controls.Add(Me.Label3)
      Me.Options.Location = New System.Drawing.Point(12, 307)
      Me.Options.Name = "Options"
      Me.Options.Size = New System.Drawing.Size(984, 296)
      Me.Options.TabIndex = 9
      Me.Options.Visible = False
      '
      'Label54
      '
      Me.Label54.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                  Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
      Me.Label54.BackColor = System.Drawing.Color.Transparent
      Me.Label54.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
      Me.Label54.Location = New System.Drawing.Point(535, 294)
      Me.Label54.Name = "Label54"
      Me.Label54.Size = New System.Drawing.Size(428, 72)
      Me.Label54.TabIndex = 71
      Me.Label54.Text = "Prenez garde !" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Plus vous augmenterez les valeurs de ces champs, plus vous devrez" & _
          " disposer de fichiers en base de données pour permettre une rotation correcte."
      Me.Label54.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
      '
      'Label52
      '
      Me.Label52.AutoSize = True
      Me.Label52.Location = New System.Drawing.Point(473, 350)
      Me.Label52.Name = "Label52"
      Me.Label52.Size = New System.Drawing.Size(34, 13)
      Me.Label52.TabIndex = 70
      Me.Label52.Text = "heure"
      '
      'Label53
      '
      Me.Label53.AutoSize = True
      Me.Label53.Location = New System.Drawing.Point(172, 350)
      Me.Label53.Name = "Label53"
      Me.Label53.Size = New System.Drawing.Size(238, 13)
      Me.Label53.TabIndex = 69
      Me.Label53.Text = "un album ne peut pas être joué plus d'une fois en"
      '
      'nudConstraintAlbum
      '
      Me.nudConstraintAlbum.Location = New System.Drawing.Point(416, 348)
      Me.nudConstraintAlbum.Maximum = New Decimal(New Integer() {672, 0, 0, 0})
      Me.nudConstraintAlbum.Name = "nudConstraintAlbum"
      Me.nudConstraintAlbum.Size = New System.Drawing.Size(50, 20)
      Me.nudConstraintAlbum.TabIndex = 68
      '
      'Label50
      '
      Me.Label50.AutoSize = True
      Me.Label50.Location = New System.Drawing.Point(473, 324)
      Me.Label50.Name = "Label50"
      Me.Label50.Size = New System.Drawing.Size(34, 13)
      Me.Label50.TabIndex = 67
      Me.Label50.Text = "heure"
      '
      'Label51
      '
      Me.Label51.AutoSize = True
      Me.Label51.Location = New System.Drawing.Point(172, 324)
      Me.Label51.Name = "Label51"
      Me.Label51.Size = New System.Drawing.Size(238, 13)
      Me.Label51.TabIndex = 66
      Me.Label51.Text = "un artiste ne peut pas être joué plus d'une fois en"
      '
      'nudConstraintArtist
      '
      Me.nudConstraintArtist.Location = New System.Drawing.Point(416, 322)
      Me.nudConstraintArtist.Maximum = New Decimal(New Integer() {672, 0, 0, 0})
      Me.nudConstraintArtist.Name = "nudConstraintArtist"
      Me.nudConstraintArtist.Size = New System.Drawing.Size(50, 20)
      Me.nudConstraintArtist.TabIndex = 65
      '
      'Label49
      '
      Me.Label49.AutoSize = True
      Me.Label49.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.Label49.Location = New System.Drawing.Point(16, 298)
      Me.Label49.Name = "Label49"
      Me.Label49.Size = New System.Drawing.Size(144, 13)
      Me.Label49.TabIndex = 64
      Me.Label49.Text = "Contraintes de rotation :"
      '
      'Label48
      '
      Me.Label48.AutoSize = True
      Me.Label48.Location = New System.Drawing.Point(462, 298)
      Me.Label48.Name = "Label48"
      Me.Label48.Size = New System.Drawing.Size(34, 13)
      Me.Label48.TabIndex = 63
      Me.Label48.Text = "heure"
      '
      'Label47
      '
      Me.Label47.AutoSize = True
      Me.Label47.Location = New System.Drawing.Point(172, 298)
      Me.Label47.Name = "Label47"
      Me.Label47.Size = New System.Drawing.Size(227, 13)
      Me.Label47.TabIndex = 62
      Me.Label47.Text = "un titre ne peut pas être joué plus d'une fois en"
      '
      'nudConstraintTitle
      '
      Me.nudConstraintTitle.Location = New System.Drawing.Point(405, 296)
      Me.nudConstraintTitle.Maximum = New Decimal(New Integer() {672, 0, 0, 0})
      Me.nudConstraintTitle.Name = "nudConstraintTitle"
      Me.nudConstraintTitle.Size = New System.Drawing.Size(50, 20)
      Me.nudConstraintTitle.TabIndex = 61
      '
      'Label46
      '
      Me.Label46.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                  Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
      Me.Label46.BackColor = System.Drawing.Color.Transparent
      Me.Label46.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
      Me.Label46.Location = New System.Drawing.Point(287, 484)
      Me.Label46.Name = "Label46"
      Me.Label46.Size = New System.Drawing.Size(539, 30)
      Me.Label46.TabIndex = 60
      Me.Label46.Text = "Taille de la police des titres de la playlist, en pixels. Plus la valeur est élevé" & _
          "e, plus la taille sera grande."
      Me.Label46.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
      '
      'Label44
      '
      Me.Label44.AutoSize = True
      Me.Label44.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.Label44.Location = New System.Drawing.Point(21, 493)
      Me.Label44.Name = "Label44"
      Me.Label44.Size = New System.Drawing.Size(184, 13)
      Me.Label44.TabIndex = 59
      Me.Label44.Text = "Taille du texte dans la playlist :"
      '
      'nudFontSizePlaylist
      '
      Me.nudFontSizePlaylist.Location = New System.Drawing.Point(211, 491)
      Me.nudFontSizePlaylist.Maximum = New Decimal(New Integer() {50, 0, 0, 0})
      Me.nudFontSizePlaylist.Minimum = New Decimal(New Integer() {7, 0, 0, 0})
      Me.nudFontSizePlaylist.Name = "nudFontSizePlaylist"
      Me.nudFontSizePlaylist.Size = New System.Drawing.Size(63, 20)
      Me.nudFontSizePlaylist.TabIndex = 58
      Me.nudFontSizePlaylist.Value = New Decimal(New Integer() {22, 0, 0, 0})
      '
      'Label43
      '
      Me.Label43.AutoSize = True
      Me.Label43.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.Label43.Location = New System.Drawing.Point(14, 255)
      Me.Label43.Name = "Label43"
      Me.Label43.Size = New System.Drawing.Size(187, 24)
      Me.Label43.TabIndex = 57
      Me.Label43.Text = "Options de rotation"
      '
      'Label41
      '
      Me.Label41.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                  Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
      Me.Label41.BackColor = System.Drawing.Color.Transparent
      Me.Label41.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
      Me.Label41.Location = New System.Drawing.Point(390, 590)
      Me.Label41.Name = "Label41"
      Me.Label41.Size = New System.Drawing.Size(552, 13)
      Me.Label41.TabIndex = 56
      Me.Label41.Text = "Lorque la grille de rotation active une nouvelle playlist (selon l'heure du systè" & _
          "me), la playlist sera vidée."
      Me.Label41.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
      '
      'cbMustClearOnRotationChange
      '
      Me.cbMustClearOnRotationChange.AutoSize = True
      Me.cbMustClearOnRotationChange.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.cbMustClearOnRotationChange.Location = New System.Drawing.Point(25, 589)
      Me.cbMustClearOnRotationChange.Name = "cbMustClearOnRotationChange"
      Me.cbMustClearOnRotationChange.Size = New System.Drawing.Size(345, 17)
      Me.cbMustClearOnRotationChange.TabIndex = 55
      Me.cbMustClearOnRotationChange.Text = "Vider la playlist lors d'un changement de tranche horaire"
      Me.cbMustClearOnRotationChange.UseVisualStyleBackColor = True
      '
      'Label40
      '
      Me.Label40.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                  Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
      Me.Label40.BackColor = System.Drawing.Color.Transparent
      Me.Label40.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
      Me.Label40.Location = New System.Drawing.Point(390, 455)
      Me.Label40.Name = "Label40"
      Me.Label40.Size = New System.Drawing.Size(539, 30)
      Me.Label40.TabIndex = 54
      Me.Label40.Text = "Si un double-clic est effectué sur un titre dans la playlist, il sera immédiateme" & _
          "nt diffusé."
      Me.Label40.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
      '
      'cbPlaylistLaunchOnDblClick
      '
      Me.cbPlaylistLaunchOnDblClick.AutoSize = True
      Me.cbPlaylistLaunchOnDblClick.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.cbPlaylistLaunchOnDblClick.Location = New System.Drawing.Point(25, 463)
      Me.cbPlaylistLaunchOnDblClick.Name = "cbPlaylistLaunchOnDblClick"
      Me.cbPlaylistLaunchOnDblClick.Size = New System.Drawing.Size(360, 17)
      Me.cbPlaylistLaunchOnDblClick.TabIndex = 53
      Me.cbPlaylistLaunchOnDblClick.Text = "Double-clic sur un titre en playlist lance le titre sélectionné"
      Me.cbPlaylistLaunchOnDblClick.UseVisualStyleBackColor = True
      '
      'Label39
      '
      Me.Label39.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                  Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
      Me.Label39.BackColor = System.Drawing.Color.Transparent
      Me.Label39.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
      Me.Label39.Location = New System.Drawing.Point(329, 157)
      Me.Label39.Name = "Label39"
      Me.Label39.Size = New System.Drawing.Size(624, 30)
      Me.Label39.TabIndex = 52
      Me.Label39.Text = resources.GetString("Label39.Text")
      Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
      '
      'cbAudioProtection
      '
      Me.cbAudioProtection.AutoSize = True
      Me.cbAudioProtection.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.cbAudioProtection.Location = New System.Drawing.Point(18, 165)
      Me.cbAudioProtection.Name = "cbAudioProtection"
      Me.cbAudioProtection.Size = New System.Drawing.Size(304, 17)
      Me.cbAudioProtection.TabIndex = 51
      Me.cbAudioProtection.Text = "Reprendre la lecture en cas de blanc à l'antenne"
      Me.cbAudioProtection.UseVisualStyleBackColor = True
      '
      'Label37
      '
      Me.Label37.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                  Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
      Me.Label37.BackColor = System.Drawing.Color.Transparent
      Me.Label37.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
      Me.Label37.Location = New System.Drawing.Point(495, 553)
      Me.Label37.Name = "Label37"
      Me.Label37.Size = New System.Drawing.Size(456, 30)
      Me.Label37.TabIndex = 50
      Me.Label37.Text = "Lorsque la grille des rotation change de règle (tranches d'un quart d'heure), la " & _
          "lecture doit être relancée si elle est stoppée."
      Me.Label37.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
      '
      'cbMustRestartOnRotationChange
      '
      Me.cbMustRestartOnRotationChange.AutoSize = True
      Me.cbMustRestartOnRotationChange.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.cbMustRestartOnRotationChange.Location = New System.Drawing.Point(25, 561)
      Me.cbMustRestartOnRotationChange.Name = "cbMustRestartOnRotationChange"
      Me.cbMustRestartOnRotationChange.Size = New System.Drawing.Size(452, 17)
      Me.cbMustRestartOnRotationChange.TabIndex = 49
      Me.cbMustRestartOnRotationChange.Text = "Reprendre automatiquement la lecture à un changement de tranche horaire"
      Me.cbMustRestartOnRotationChange.UseVisualStyleBackColor = True
      '
      'Bt_ConfigSoundCards
      '
      Me.Bt_ConfigSoundCards.BackColor = System.Drawing.SystemColors.ControlLight
      Me.Bt_ConfigSoundCards.Image = My.Resources.Resources.Edit
      Me.Bt_ConfigSoundCards.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
      Me.Bt_ConfigSoundCards.Location = New System.Drawing.Point(264, 22)
      Me.Bt_ConfigSoundCards.Name = "Bt_ConfigSoundCards"
      Me.Bt_ConfigSoundCards.Size = New System.Drawing.Size(205, 26)
      Me.Bt_ConfigSoundCards.TabIndex = 48
      Me.Bt_ConfigSoundCards.Text = "Configuration avancée des cartes son"
      Me.Bt_ConfigSoundCards.TextAlign = System.Drawing.ContentAlignment.MiddleRight
      Me.Bt_ConfigSoundCards.UseVisualStyleBackColor = False
      '
      'Label38
      '
      Me.Label38.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                  Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
      Me.Label38.BackColor = System.Drawing.Color.Transparent
      Me.Label38.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
      Me.Label38.Location = New System.Drawing.Point(339, 517)
      Me.Label38.Name = "Label38"
      Me.Label38.Size = New System.Drawing.Size(626, 17)
      Me.Label38.TabIndex = 47
      Me.Label38.Text = "Une fois ce nombre atteint, la rotation sera mise en pause le temps qu'une place " & _
          "se libère."
      Me.Label38.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
      '
      'NUDMaxFilesInPlaylist
      '
      Me.NUDMaxFilesInPlaylist.Location = New System.Drawing.Point(263, 517)
      Me.NUDMaxFilesInPlaylist.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
      Me.NUDMaxFilesInPlaylist.Name = "NUDMaxFilesInPlaylist"
      Me.NUDMaxFilesInPlaylist.Size = New System.Drawing.Size(63, 20)
      Me.NUDMaxFilesInPlaylist.TabIndex = 46
      Me.NUDMaxFilesInPlaylist.Value = New Decimal(New Integer() {5, 0, 0, 0})
      '
      'Label42
      '
      Me.Label42.AutoSize = True
      Me.Label42.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.Label42.Location = New System.Drawing.Point(21, 519)
      Me.Label42.Name = "Label42"
      Me.Label42.Size = New System.Drawing.Size(236, 13)
      Me.Label42.TabIndex = 45
      Me.Label42.Text = "Nombre maximum de fichiers en playlist :"
      '
      'Label36
      '
      Me.Label36.AutoSize = True
      Me.Label36.Location = New System.Drawing.Point(405, 620)
      Me.Label36.Name = "Label36"
      Me.Label36.Size = New System.Drawing.Size(0, 13)
      Me.Label36.TabIndex = 35
      '
      'Label35
      '
      Me.Label35.AutoSize = True
      Me.Label35.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.Label35.Location = New System.Drawing.Point(14, 22)
      Me.Label35.Name = "Label35"
      Me.Label35.Size = New System.Drawing.Size(244, 24)
      Me.Label35.TabIndex = 34
      Me.Label35.Text = "Options de gestion audio"
      '
      'Label30
      '
      Me.Label30.AutoSize = True
      Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.Label30.Location = New System.Drawing.Point(14, 424)
      Me.Label30.Name = "Label30"
      Me.Label30.Size = New System.Drawing.Size(180, 24)
      Me.Label30.TabIndex = 29
      Me.Label30.Text = "Autres paramètres"
      '
      'Label16
      '
      Me.Label16.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                  Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
      Me.Label16.BackColor = System.Drawing.Color.Transparent
      Me.Label16.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
      Me.Label16.Location = New System.Drawing.Point(398, 123)
      Me.Label16.Name = "Label16"
      Me.Label16.Size = New System.Drawing.Size(563, 29)
      Me.Label16.TabIndex = 21
      Me.Label16.Text = "Le dernier point où le niveau sonore est atteint définira le cue out du fichier."
      Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
      '
      'Label26
      '
      Me.Label26.BackColor = System.Drawing.Color.Transparent
      Me.Label26.Location = New System.Drawing.Point(334, 128)
      Me.Label26.Name = "Label26"
      Me.Label26.Size = New System.Drawing.Size(48, 21)
      Me.Label26.TabIndex = 20
      Me.Label26.Text = "-30 db"
      Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
      '
      'TbCutEnd
      '
      Me.TbCutEnd.AutoSize = False
      Me.TbCutEnd.Location = New System.Drawing.Point(196, 128)
      Me.TbCutEnd.Maximum = -10
      Me.TbCutEnd.Minimum = -40
      Me.TbCutEnd.Name = "TbCutEnd"
      Me.TbCutEnd.Size = New System.Drawing.Size(132, 21)
      Me.TbCutEnd.TabIndex = 19
      Me.TbCutEnd.TickFrequency = 5
      Me.TbCutEnd.Value = -30
      '
      'Label27
      '
      Me.Label27.AutoSize = True
      Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.Label27.Location = New System.Drawing.Point(15, 128)
      Me.Label27.Name = "Label27"
      Me.Label27.Size = New System.Drawing.Size(170, 13)
      Me.Label27.TabIndex = 18
      Me.Label27.Text = "Coupure des blancs (sortie) :"
      '
      'Label18
      '
      Me.Label18.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                  Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
      Me.Label18.BackColor = System.Drawing.Color.Transparent
      Me.Label18.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
      Me.Label18.Location = New System.Drawing.Point(398, 93)
      Me.Label18.Name = "Label18"
      Me.Label18.Size = New System.Drawing.Size(541, 28)
      Me.Label18.TabIndex = 17
      Me.Label18.Text = "Le premier point où le niveau sonore est atteint définira le cue in du fichier."
      Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
      '
      'Label19
      '
      Me.Label19.BackColor = System.Drawing.Color.Transparent
      Me.Label19.Location = New System.Drawing.Point(334, 98)
      Me.Label19.Name = "Label19"
      Me.Label19.Size = New System.Drawing.Size(48, 21)
      Me.Label19.TabIndex = 16
      Me.Label19.Text = "-30 db"
      Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
      '
      'TbCutStart
      '
      Me.TbCutStart.AutoSize = False
      Me.TbCutStart.Location = New System.Drawing.Point(196, 98)
      Me.TbCutStart.Maximum = -10
      Me.TbCutStart.Minimum = -40
      Me.TbCutStart.Name = "TbCutStart"
      Me.TbCutStart.Size = New System.Drawing.Size(132, 21)
      Me.TbCutStart.TabIndex = 15
      Me.TbCutStart.TickFrequency = 5
      Me.TbCutStart.Value = -30
      '
      'Label20
      '
      Me.Label20.AutoSize = True
      Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.Label20.Location = New System.Drawing.Point(15, 98)
      Me.Label20.Name = "Label20"
      Me.Label20.Size = New System.Drawing.Size(175, 13)
      Me.Label20.TabIndex = 14
      Me.Label20.Text = "Coupure des blancs (entrée) :"
      '
      'Label7
      '
      Me.Label7.AutoSize = True
      Me.Label7.Location = New System.Drawing.Point(233, 68)
      Me.Label7.Name = "Label7"
      Me.Label7.Size = New System.Drawing.Size(48, 13)
      Me.Label7.TabIndex = 13
      Me.Label7.Text = "seconde"
      '
      'Label4
      '
      Me.Label4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                  Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
      Me.Label4.BackColor = System.Drawing.Color.Transparent
      Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
      Me.Label4.Location = New System.Drawing.Point(329, 68)
      Me.Label4.Name = "Label4"
      Me.Label4.Size = New System.Drawing.Size(633, 31)
      Me.Label4.TabIndex = 2
      Me.Label4.Text = "Durée de fade-out (fondu en fermeture) par défaut lorsqu'un titre arrive à son ter" & _
          "me et qu'un autre va être joué."
      '
      'Nud_FadeOut
      '
      Me.Nud_FadeOut.DecimalPlaces = 1
      Me.Nud_FadeOut.Increment = New Decimal(New Integer() {5, 0, 0, 65536})
      Me.Nud_FadeOut.Location = New System.Drawing.Point(169, 66)
      Me.Nud_FadeOut.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
      Me.Nud_FadeOut.Name = "Nud_FadeOut"
      Me.Nud_FadeOut.Size = New System.Drawing.Size(58, 20)
      Me.Nud_FadeOut.TabIndex = 1
      Me.Nud_FadeOut.Value = New Decimal(New Integer() {5, 0, 0, 65536})
      '
      'Label3
      '
      Me.Label3.AutoSize = True
      Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.Label3.Location = New System.Drawing.Point(15, 68)
      Me.Label3.Name = "Label3"
      Me.Label3.Size = New System.Drawing.Size(148, 13)
      Me.Label3.TabIndex = 0
      Me.Label3.Text = "Durée d'enchaînement : "
      '
      'PanelPleaseWait
      '
      Me.PanelPleaseWait.Anchor = System.Windows.Forms.AnchorStyles.None
      Me.PanelPleaseWait.BackColor = System.Drawing.Color.White
      Me.PanelPleaseWait.BackgroundImage = CType(resources.GetObject("PanelPleaseWait.BackgroundImage"), System.Drawing.Image)
      Me.PanelPleaseWait.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
      Me.PanelPleaseWait.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
      Me.PanelPleaseWait.Controls.Add(Me.LblPleaseWait)
      Me.PanelPleaseWait.Controls.Add(Me.BtPleaseWaitCancel)
      Me.PanelPleaseWait.Location = New System.Drawing.Point(307, 330)
      Me.PanelPleaseWait.Name = "PanelPleaseWait"
      Me.PanelPleaseWait.Size = New System.Drawing.Size(344, 73)
      Me.PanelPleaseWait.TabIndex = 54
      Me.PanelPleaseWait.Visible = False
      '
      'LblPleaseWait
      '
      Me.LblPleaseWait.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                  Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
      Me.LblPleaseWait.BackColor = System.Drawing.Color.Transparent
      Me.LblPleaseWait.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.LblPleaseWait.Location = New System.Drawing.Point(3, 1)
      Me.LblPleaseWait.Name = "LblPleaseWait"
      Me.LblPleaseWait.Padding = New System.Windows.Forms.Padding(10)
      Me.LblPleaseWait.Size = New System.Drawing.Size(336, 46)
      Me.LblPleaseWait.TabIndex = 23
      Me.LblPleaseWait.Text = "Veuillez patienter..."
      Me.LblPleaseWait.TextAlign = System.Drawing.ContentAlignment.TopCenter
      '
      'BtPleaseWaitCancel
      '
      Me.BtPleaseWaitCancel.BackColor = System.Drawing.SystemColors.ControlDark
      Me.BtPleaseWaitCancel.Location = New System.Drawing.Point(112, 45)
      Me.BtPleaseWaitCancel.Name = "BtPleaseWaitCancel"
      Me.BtPleaseWaitCancel.Size = New System.Drawing.Size(110, 23)
      Me.BtPleaseWaitCancel.TabIndex = 54
      Me.BtPleaseWaitCancel.Text = "Annuler"
      Me.BtPleaseWaitCancel.UseVisualStyleBackColor = False
      '
      'BtTabOptions
      '
      Me.BtTabOptions.BackColor = System.Drawing.Color.FromArgb(CType(CType(160, Byte), Integer), CType(CType(160, Byte), Integer), CType(CType(160, Byte), Integer))
      Me.BtTabOptions.Cursor = System.Windows.Forms.Cursors.Hand
      Me.BtTabOptions.HoverColor = System.Drawing.Color.White
      Me.BtTabOptions.HoverIntensity = 60
      Me.BtTabOptions.Image = CType(resources.GetObject("BtTabOptions.Image"), System.Drawing.Image)
      Me.BtTabOptions.Location = New System.Drawing.Point(278, 275)
      Me.BtTabOptions.Name = "BtTabOptions"
      Me.BtTabOptions.Size = New System.Drawing.Size(132, 33)
      Me.BtTabOptions.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
      Me.BtTabOptions.TabIndex = 11
      Me.BtTabOptions.TabStop = False
      '
      'Lbl_PlaylistTime
      '
      Me.Lbl_PlaylistTime.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
      Me.Lbl_PlaylistTime.AutoSize = True
      Me.Lbl_PlaylistTime.Location = New System.Drawing.Point(136, 10)
      Me.Lbl_PlaylistTime.Name = "Lbl_PlaylistTime"
      Me.Lbl_PlaylistTime.Size = New System.Drawing.Size(58, 13)
      Me.Lbl_PlaylistTime.TabIndex = 2
      Me.Lbl_PlaylistTime.Text = "00:00:00.0"
      '
      'Panel_Playlist
      '
      Me.Panel_Playlist.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                  Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
      Me.Panel_Playlist.BackColor = System.Drawing.Color.FromArgb(CType(CType(120, Byte), Integer), CType(CType(120, Byte), Integer), CType(CType(120, Byte), Integer))
      Me.Panel_Playlist.Controls.Add(Me.Button_AddFiles)
      Me.Panel_Playlist.Controls.Add(Me.Button_AddFlux)
      Me.Panel_Playlist.Controls.Add(Me.Button_Remove)
      Me.Panel_Playlist.Controls.Add(Me.Button_Upper)
      Me.Panel_Playlist.Controls.Add(Me.Button_Lower)
      Me.Panel_Playlist.Controls.Add(Me.Lbl_PlaylistTime)
      Me.Panel_Playlist.Controls.Add(Label14)
      Me.Panel_Playlist.Location = New System.Drawing.Point(12, 571)
      Me.Panel_Playlist.Name = "Panel_Playlist"
      Me.Panel_Playlist.Size = New System.Drawing.Size(984, 32)
      Me.Panel_Playlist.TabIndex = 2
      '
      'Button_AddFiles
      '
      Me.Button_AddFiles.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
      Me.Button_AddFiles.BackColor = System.Drawing.SystemColors.ControlLight
      Me.Button_AddFiles.FlatAppearance.BorderSize = 0
      Me.Button_AddFiles.Image = CType(resources.GetObject("Button_AddFiles.Image"), System.Drawing.Image)
      Me.Button_AddFiles.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
      Me.Button_AddFiles.Location = New System.Drawing.Point(657, 3)
      Me.Button_AddFiles.Name = "Button_AddFiles"
      Me.Button_AddFiles.Size = New System.Drawing.Size(58, 24)
      Me.Button_AddFiles.TabIndex = 7
      Me.Button_AddFiles.Text = "Fichier"
      Me.Button_AddFiles.TextAlign = System.Drawing.ContentAlignment.MiddleRight
      Me.Button_AddFiles.UseVisualStyleBackColor = False
      '
      'Button_AddFlux
      '
      Me.Button_AddFlux.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
      Me.Button_AddFlux.BackColor = System.Drawing.SystemColors.ControlLight
      Me.Button_AddFlux.FlatAppearance.BorderSize = 0
      Me.Button_AddFlux.Image = CType(resources.GetObject("Button_AddFlux.Image"), System.Drawing.Image)
      Me.Button_AddFlux.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
      Me.Button_AddFlux.Location = New System.Drawing.Point(715, 3)
      Me.Button_AddFlux.Name = "Button_AddFlux"
      Me.Button_AddFlux.Size = New System.Drawing.Size(47, 24)
      Me.Button_AddFlux.TabIndex = 6
      Me.Button_AddFlux.Text = "Flux"
      Me.Button_AddFlux.TextAlign = System.Drawing.ContentAlignment.MiddleRight
      Me.Button_AddFlux.UseVisualStyleBackColor = False
      '
      'Button_Remove
      '
      Me.Button_Remove.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
      Me.Button_Remove.BackColor = System.Drawing.SystemColors.ControlLight
      Me.Button_Remove.FlatAppearance.BorderSize = 0
      Me.Button_Remove.Image = My.Resources.Resources.Delete
      Me.Button_Remove.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
      Me.Button_Remove.Location = New System.Drawing.Point(762, 3)
      Me.Button_Remove.Name = "Button_Remove"
      Me.Button_Remove.Size = New System.Drawing.Size(75, 24)
      Me.Button_Remove.TabIndex = 5
      Me.Button_Remove.Text = "Supprimer"
      Me.Button_Remove.TextAlign = System.Drawing.ContentAlignment.MiddleRight
      Me.Button_Remove.UseVisualStyleBackColor = False
      '
      'Button_Upper
      '
      Me.Button_Upper.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
      Me.Button_Upper.BackColor = System.Drawing.SystemColors.ControlLight
      Me.Button_Upper.FlatAppearance.BorderSize = 0
      Me.Button_Upper.Image = My.Resources.Resources.Up
      Me.Button_Upper.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
      Me.Button_Upper.Location = New System.Drawing.Point(845, 3)
      Me.Button_Upper.Name = "Button_Upper"
      Me.Button_Upper.Size = New System.Drawing.Size(59, 24)
      Me.Button_Upper.TabIndex = 4
      Me.Button_Upper.Text = "Monter"
      Me.Button_Upper.TextAlign = System.Drawing.ContentAlignment.MiddleRight
      Me.Button_Upper.UseVisualStyleBackColor = False
      '
      'Button_Lower
      '
      Me.Button_Lower.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
      Me.Button_Lower.BackColor = System.Drawing.SystemColors.ControlLight
      Me.Button_Lower.FlatAppearance.BorderSize = 0
      Me.Button_Lower.Image = My.Resources.Resources.Down
      Me.Button_Lower.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
      Me.Button_Lower.Location = New System.Drawing.Point(904, 3)
      Me.Button_Lower.Name = "Button_Lower"
      Me.Button_Lower.Size = New System.Drawing.Size(77, 24)
      Me.Button_Lower.TabIndex = 3
      Me.Button_Lower.Text = "Descendre"
      Me.Button_Lower.TextAlign = System.Drawing.ContentAlignment.MiddleRight
      Me.Button_Lower.UseVisualStyleBackColor = False
      '
      'Bt_Fullscreen
      '
      Me.Bt_Fullscreen.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
      Me.Bt_Fullscreen.BackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(144, Byte), Integer), CType(CType(144, Byte), Integer))
      Me.Bt_Fullscreen.Cursor = System.Windows.Forms.Cursors.Hand
      Me.Bt_Fullscreen.HoverColor = System.Drawing.Color.White
      Me.Bt_Fullscreen.HoverIntensity = 60
      Me.Bt_Fullscreen.Image = CType(resources.GetObject("Bt_Fullscreen.Image"), System.Drawing.Image)
      Me.Bt_Fullscreen.Location = New System.Drawing.Point(885, 12)
      Me.Bt_Fullscreen.Name = "Bt_Fullscreen"
      Me.Bt_Fullscreen.Size = New System.Drawing.Size(111, 29)
      Me.Bt_Fullscreen.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
      Me.Bt_Fullscreen.TabIndex = 13
      Me.Bt_Fullscreen.TabStop = False
      '
      'Label17
      '
      Me.Label17.AutoSize = True
      Me.Label17.BackColor = System.Drawing.Color.Transparent
      Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.Label17.Location = New System.Drawing.Point(210, 3)
      Me.Label17.Name = "Label17"
      Me.Label17.Size = New System.Drawing.Size(22, 12)
      Me.Label17.TabIndex = 15
      Me.Label17.Text = "Vol."
      '
      'Label15
      '
      Me.Label15.AutoSize = True
      Me.Label15.BackColor = System.Drawing.Color.Transparent
      Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.Label15.Location = New System.Drawing.Point(209, 20)
      Me.Label15.Name = "Label15"
      Me.Label15.Size = New System.Drawing.Size(9, 9)
      Me.Label15.TabIndex = 17
      Me.Label15.Text = "L"
      '
      'TbVol
      '
      Me.TbVol.AutoSize = False
      Me.TbVol.BackColor = System.Drawing.Color.FromArgb(CType(CType(143, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(143, Byte), Integer))
      Me.TbVol.Location = New System.Drawing.Point(7, 3)
      Me.TbVol.Maximum = 100
      Me.TbVol.Name = "TbVol"
      Me.TbVol.Size = New System.Drawing.Size(204, 15)
      Me.TbVol.TabIndex = 18
      Me.TbVol.TickStyle = System.Windows.Forms.TickStyle.None
      Me.TbVol.Value = 90
      '
      'BtTabModules
      '
      Me.BtTabModules.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
      Me.BtTabModules.BackColor = System.Drawing.Color.FromArgb(CType(CType(160, Byte), Integer), CType(CType(160, Byte), Integer), CType(CType(160, Byte), Integer))
      Me.BtTabModules.Cursor = System.Windows.Forms.Cursors.Hand
      Me.BtTabModules.HoverColor = System.Drawing.Color.White
      Me.BtTabModules.HoverIntensity = 60
      Me.BtTabModules.Image = CType(resources.GetObject("BtTabModules.Image"), System.Drawing.Image)
      Me.BtTabModules.Location = New System.Drawing.Point(864, 275)
      Me.BtTabModules.Name = "BtTabModules"
      Me.BtTabModules.Size = New System.Drawing.Size(132, 33)
      Me.BtTabModules.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
      Me.BtTabModules.TabIndex = 20
      Me.BtTabModules.TabStop = False
      '
      'Modules
      '
      Me.Modules.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                  Or System.Windows.Forms.AnchorStyles.Left) _
                  Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
      Me.Modules.AutoScroll = True
      Me.Modules.BackColor = System.Drawing.Color.FromArgb(CType(CType(133, Byte), Integer), CType(CType(135, Byte), Integer), CType(CType(140, Byte), Integer))
      Me.Modules.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
      Me.Modules.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
      Me.Modules.Controls.Add(Me.Label45)
      Me.Modules.Controls.Add(Me.PictureBox6)
      Me.Modules.Controls.Add(Me.LinkLabel6)
      Me.Modules.Controls.Add(Me.Label25)
      Me.Modules.Controls.Add(Me.PictureBox5)
      Me.Modules.Controls.Add(Me.LinkLabel5)
      Me.Modules.Controls.Add(Me.Label24)
      Me.Modules.Controls.Add(Me.PictureBox4)
      Me.Modules.Controls.Add(Me.LinkLabel4)
      Me.Modules.Controls.Add(Me.Label23)
      Me.Modules.Controls.Add(Me.PictureBox3)
      Me.Modules.Controls.Add(Me.LinkLabel3)
      Me.Modules.Controls.Add(Me.Label22)
      Me.Modules.Controls.Add(Me.PictureBox2)
      Me.Modules.Controls.Add(Me.LinkLabel2)
      Me.Modules.Controls.Add(Me.Label21)
      Me.Modules.Controls.Add(Me.PictureBox1)
      Me.Modules.Controls.Add(Me.LinkLabel1)
      Me.Modules.Location = New System.Drawing.Point(12, 307)
      Me.Modules.Name = "Modules"
      Me.Modules.Size = New System.Drawing.Size(984, 296)
      Me.Modules.TabIndex = 18
      '
      'Label45
      '
      Me.Label45.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                  Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
      Me.Label45.BackColor = System.Drawing.Color.Transparent
      Me.Label45.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
      Me.Label45.Location = New System.Drawing.Point(105, 542)
      Me.Label45.Name = "Label45"
      Me.Label45.Size = New System.Drawing.Size(824, 54)
      Me.Label45.TabIndex = 48
      Me.Label45.Text = "Améliorez la qualité de votre diffusion en appliquant un traitement de son géré pa" & _
          "r My Radiomatisme."
      '
      'PictureBox6
      '
      Me.PictureBox6.Cursor = System.Windows.Forms.Cursors.Hand
      Me.PictureBox6.Image = CType(resources.GetObject("PictureBox6.Image"), System.Drawing.Image)
      Me.PictureBox6.Location = New System.Drawing.Point(32, 501)
      Me.PictureBox6.Name = "PictureBox6"
      Me.PictureBox6.Size = New System.Drawing.Size(65, 65)
      Me.PictureBox6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
      Me.PictureBox6.TabIndex = 47
      Me.PictureBox6.TabStop = False
      '
      'LinkLabel6
      '
      Me.LinkLabel6.ActiveLinkColor = System.Drawing.Color.Transparent
      Me.LinkLabel6.AutoSize = True
      Me.LinkLabel6.BackColor = System.Drawing.Color.Transparent
      Me.LinkLabel6.DisabledLinkColor = System.Drawing.Color.Transparent
      Me.LinkLabel6.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.LinkLabel6.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
      Me.LinkLabel6.LinkColor = System.Drawing.Color.Black
      Me.LinkLabel6.Location = New System.Drawing.Point(103, 499)
      Me.LinkLabel6.Name = "LinkLabel6"
      Me.LinkLabel6.Size = New System.Drawing.Size(284, 25)
      Me.LinkLabel6.TabIndex = 46
      Me.LinkLabel6.TabStop = True
      Me.LinkLabel6.Text = "Traitement de son logiciel"
      '
      'Label25
      '
      Me.Label25.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                  Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
      Me.Label25.BackColor = System.Drawing.Color.Transparent
      Me.Label25.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
      Me.Label25.Location = New System.Drawing.Point(105, 441)
      Me.Label25.Name = "Label25"
      Me.Label25.Size = New System.Drawing.Size(837, 43)
      Me.Label25.TabIndex = 45
      Me.Label25.Text = "Définissez les plages de publicité à diffuser." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Plage par plage, cho" & _
          "isissez les spots à diffuser et l'heure de diffusion."
      '
      'PictureBox5
      '
      Me.PictureBox5.Cursor = System.Windows.Forms.Cursors.Hand
      Me.PictureBox5.Image = CType(resources.GetObject("PictureBox5.Image"), System.Drawing.Image)
      Me.PictureBox5.Location = New System.Drawing.Point(32, 410)
      Me.PictureBox5.Name = "PictureBox5"
      Me.PictureBox5.Size = New System.Drawing.Size(65, 65)
      Me.PictureBox5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
      Me.PictureBox5.TabIndex = 44
      Me.PictureBox5.TabStop = False
      '
      'LinkLabel5
      '
      Me.LinkLabel5.ActiveLinkColor = System.Drawing.Color.Transparent
      Me.LinkLabel5.AutoSize = True
      Me.LinkLabel5.BackColor = System.Drawing.Color.Transparent
      Me.LinkLabel5.DisabledLinkColor = System.Drawing.Color.Transparent
      Me.LinkLabel5.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.LinkLabel5.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
      Me.LinkLabel5.LinkColor = System.Drawing.Color.Black
      Me.LinkLabel5.Location = New System.Drawing.Point(103, 408)
      Me.LinkLabel5.Name = "LinkLabel5"
      Me.LinkLabel5.Size = New System.Drawing.Size(213, 25)
      Me.LinkLabel5.TabIndex = 43
      Me.LinkLabel5.TabStop = True
      Me.LinkLabel5.Text = "Plages de publicité"
      '
      'Label24
      '
      Me.Label24.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                  Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
      Me.Label24.BackColor = System.Drawing.Color.Transparent
      Me.Label24.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
      Me.Label24.Location = New System.Drawing.Point(105, 351)
      Me.Label24.Name = "Label24"
      Me.Label24.Size = New System.Drawing.Size(837, 35)
      Me.Label24.TabIndex = 42
      Me.Label24.Text = "Personnalisez votre automation par des évènements périodiques." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Chargement d'une" & _
          " playlist, ajout de fichier ou top horaires seront gérés par les évènements hora" & _
          "ires."
      Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
      '
      'PictureBox4
      '
      Me.PictureBox4.Cursor = System.Windows.Forms.Cursors.Hand
      Me.PictureBox4.Image = CType(resources.GetObject("PictureBox4.Image"), System.Drawing.Image)
      Me.PictureBox4.Location = New System.Drawing.Point(32, 320)
      Me.PictureBox4.Name = "PictureBox4"
      Me.PictureBox4.Size = New System.Drawing.Size(65, 65)
      Me.PictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
      Me.PictureBox4.TabIndex = 41
      Me.PictureBox4.TabStop = False
      '
      'LinkLabel4
      '
      Me.LinkLabel4.ActiveLinkColor = System.Drawing.Color.Transparent
      Me.LinkLabel4.AutoSize = True
      Me.LinkLabel4.BackColor = System.Drawing.Color.Transparent
      Me.LinkLabel4.DisabledLinkColor = System.Drawing.Color.Transparent
      Me.LinkLabel4.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.LinkLabel4.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
      Me.LinkLabel4.LinkColor = System.Drawing.Color.Black
      Me.LinkLabel4.Location = New System.Drawing.Point(103, 318)
      Me.LinkLabel4.Name = "LinkLabel4"
      Me.LinkLabel4.Size = New System.Drawing.Size(234, 25)
      Me.LinkLabel4.TabIndex = 40
      Me.LinkLabel4.TabStop = True
      Me.LinkLabel4.Text = "Evènements horaires"
      '
      'Label23
      '
      Me.Label23.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                  Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
      Me.Label23.BackColor = System.Drawing.Color.Transparent
      Me.Label23.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
      Me.Label23.Location = New System.Drawing.Point(105, 261)
      Me.Label23.Name = "Label23"
      Me.Label23.Size = New System.Drawing.Size(837, 35)
      Me.Label23.TabIndex = 39
      Me.Label23.Text = "Gérez vos encodeurs sur Internet." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Définissez les tags de diffusion, la qual" & _
          "ité du stream, etc."
      Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
      '
      'PictureBox3
      '
      Me.PictureBox3.Cursor = System.Windows.Forms.Cursors.Hand
      Me.PictureBox3.Image = CType(resources.GetObject("PictureBox3.Image"), System.Drawing.Image)
      Me.PictureBox3.Location = New System.Drawing.Point(32, 230)
      Me.PictureBox3.Name = "PictureBox3"
      Me.PictureBox3.Size = New System.Drawing.Size(65, 65)
      Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
      Me.PictureBox3.TabIndex = 38
      Me.PictureBox3.TabStop = False
      '
      'LinkLabel3
      '
      Me.LinkLabel3.ActiveLinkColor = System.Drawing.Color.Transparent
      Me.LinkLabel3.AutoSize = True
      Me.LinkLabel3.BackColor = System.Drawing.Color.Transparent
      Me.LinkLabel3.DisabledLinkColor = System.Drawing.Color.Transparent
      Me.LinkLabel3.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.LinkLabel3.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
      Me.LinkLabel3.LinkColor = System.Drawing.Color.Black
      Me.LinkLabel3.Location = New System.Drawing.Point(103, 228)
      Me.LinkLabel3.Name = "LinkLabel3"
      Me.LinkLabel3.Size = New System.Drawing.Size(232, 25)
      Me.LinkLabel3.TabIndex = 37
      Me.LinkLabel3.TabStop = True
      Me.LinkLabel3.Text = "Diffusion sur Internet"
      '
      'Label22
      '
      Me.Label22.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                  Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
      Me.Label22.BackColor = System.Drawing.Color.Transparent
      Me.Label22.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
      Me.Label22.Location = New System.Drawing.Point(105, 166)
      Me.Label22.Name = "Label22"
      Me.Label22.Size = New System.Drawing.Size(846, 35)
      Me.Label22.TabIndex = 36
      Me.Label22.Text = "Définissez une rotation musicale heure par heure, jour par jour." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Chargez de" & _
          "s playlists, ajoutez un fichier au hasard d'une catégorie, etc."
      Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
      '
      'PictureBox2
      '
      Me.PictureBox2.Cursor = System.Windows.Forms.Cursors.Hand
      Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
      Me.PictureBox2.Location = New System.Drawing.Point(32, 135)
      Me.PictureBox2.Name = "PictureBox2"
      Me.PictureBox2.Size = New System.Drawing.Size(65, 65)
      Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
      Me.PictureBox2.TabIndex = 35
      Me.PictureBox2.TabStop = False
      '
      'LinkLabel2
      '
      Me.LinkLabel2.ActiveLinkColor = System.Drawing.Color.Transparent
      Me.LinkLabel2.AutoSize = True
      Me.LinkLabel2.BackColor = System.Drawing.Color.Transparent
      Me.LinkLabel2.DisabledLinkColor = System.Drawing.Color.Transparent
      Me.LinkLabel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.LinkLabel2.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
      Me.LinkLabel2.LinkColor = System.Drawing.Color.Black
      Me.LinkLabel2.Location = New System.Drawing.Point(103, 133)
      Me.LinkLabel2.Name = "LinkLabel2"
      Me.LinkLabel2.Size = New System.Drawing.Size(205, 25)
      Me.LinkLabel2.TabIndex = 34
      Me.LinkLabel2.TabStop = True
      Me.LinkLabel2.Text = "Règles de rotation"
      '
      'Label21
      '
      Me.Label21.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                  Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
      Me.Label21.BackColor = System.Drawing.Color.Transparent
      Me.Label21.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
      Me.Label21.Location = New System.Drawing.Point(105, 68)
      Me.Label21.Name = "Label21"
      Me.Label21.Size = New System.Drawing.Size(837, 35)
      Me.Label21.TabIndex = 33
      Me.Label21.Text = "Gérez  les titres et catégories qui composent votre automation." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Paramétrez vo" & _
          "s fichiers et jingles."
      Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
      '
      'PictureBox1
      '
      Me.PictureBox1.Cursor = System.Windows.Forms.Cursors.Hand
      Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
      Me.PictureBox1.Location = New System.Drawing.Point(32, 37)
      Me.PictureBox1.Name = "PictureBox1"
      Me.PictureBox1.Size = New System.Drawing.Size(65, 65)
      Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
      Me.PictureBox1.TabIndex = 32
      Me.PictureBox1.TabStop = False
      '
      'LinkLabel1
      '
      Me.LinkLabel1.ActiveLinkColor = System.Drawing.Color.Transparent
      Me.LinkLabel1.AutoSize = True
      Me.LinkLabel1.BackColor = System.Drawing.Color.Transparent
      Me.LinkLabel1.DisabledLinkColor = System.Drawing.Color.Transparent
      Me.LinkLabel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.LinkLabel1.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
      Me.LinkLabel1.LinkColor = System.Drawing.Color.Black
      Me.LinkLabel1.Location = New System.Drawing.Point(103, 35)
      Me.LinkLabel1.Name = "LinkLabel1"
      Me.LinkLabel1.Size = New System.Drawing.Size(195, 25)
      Me.LinkLabel1.TabIndex = 31
      Me.LinkLabel1.TabStop = True
      Me.LinkLabel1.Text = "Base de données"
      '
      'PanelShowModule
      '
      Me.PanelShowModule.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                  Or System.Windows.Forms.AnchorStyles.Left) _
                  Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
      Me.PanelShowModule.BackColor = System.Drawing.Color.FromArgb(CType(CType(133, Byte), Integer), CType(CType(135, Byte), Integer), CType(CType(140, Byte), Integer))
      Me.PanelShowModule.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
      Me.PanelShowModule.Location = New System.Drawing.Point(12, 307)
      Me.PanelShowModule.Name = "PanelShowModule"
      Me.PanelShowModule.Size = New System.Drawing.Size(984, 296)
      Me.PanelShowModule.TabIndex = 22
      '
      'Playlist
      '
      Me.Playlist.AllowDrop = True
      Me.Playlist.AllowUserToAddRows = False
      Me.Playlist.AllowUserToDeleteRows = False
      Me.Playlist.AllowUserToOrderColumns = True
      Me.Playlist.AllowUserToResizeRows = False
      Me.Playlist.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                  Or System.Windows.Forms.AnchorStyles.Left) _
                  Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
      Me.Playlist.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.ColumnHeader
      Me.Playlist.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(120, Byte), Integer), CType(CType(120, Byte), Integer), CType(CType(120, Byte), Integer))
      DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
      DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
      DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
      DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
      DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
      DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
      Me.Playlist.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
      Me.Playlist.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
      Me.Playlist.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Playlist_Playtime, Me.Playlist_idRow, Me.Playlist_Fichier, Me.Playlist_Artiste, Me.Playlist_Titre, Me.Playlist_Album, Me.Playlist_Année, Me.Playlist_Genre, Me.Playlist_Commentaire, Me.Playlist_MustLog, Me.Playlist_isLiner, Me.Playlist_ListLiners, Me.Playlist_StartTime, Me.Playlist_Intro, Me.Playlist_MixPos, Me.Playlist_FadePos, Me.Playlist_EndPos, Me.Playlist_Categorie, Me.Playlist_DuréeStr})
      Me.Playlist.ContextMenuStrip = Me.PlaylistMenu
      DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
      DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
      DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
      DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
      DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
      DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
      Me.Playlist.DefaultCellStyle = DataGridViewCellStyle3
      Me.Playlist.Location = New System.Drawing.Point(12, 307)
      Me.Playlist.Name = "Playlist"
      Me.Playlist.ReadOnly = True
      DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
      DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
      DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
      DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
      DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
      DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
      Me.Playlist.RowHeadersDefaultCellStyle = DataGridViewCellStyle2
      Me.Playlist.RowHeadersVisible = False
      Me.Playlist.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
      Me.Playlist.Size = New System.Drawing.Size(984, 265)
      Me.Playlist.TabIndex = 46
      '
      'Playlist_Playtime
      '
      Me.Playlist_Playtime.HeaderText = "Lecture à"
      Me.Playlist_Playtime.MinimumWidth = 100
      Me.Playlist_Playtime.Name = "Playlist_Playtime"
      Me.Playlist_Playtime.ReadOnly = True
      Me.Playlist_Playtime.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
      '
      'Playlist_idRow
      '
      Me.Playlist_idRow.HeaderText = "ID du fichier"
      Me.Playlist_idRow.Name = "Playlist_idRow"
      Me.Playlist_idRow.ReadOnly = True
      Me.Playlist_idRow.Visible = False
      Me.Playlist_idRow.Width = 89
      '
      'Playlist_Fichier
      '
      Me.Playlist_Fichier.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
      Me.Playlist_Fichier.HeaderText = "Fichier"
      Me.Playlist_Fichier.Name = "Playlist_Fichier"
      Me.Playlist_Fichier.ReadOnly = True
      Me.Playlist_Fichier.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
      Me.Playlist_Fichier.Visible = False
      '
      'Playlist_Artiste
      '
      Me.Playlist_Artiste.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
      Me.Playlist_Artiste.HeaderText = "Artiste"
      Me.Playlist_Artiste.Name = "Playlist_Artiste"
      Me.Playlist_Artiste.ReadOnly = True
      Me.Playlist_Artiste.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
      Me.Playlist_Artiste.Width = 300
      '
      'Playlist_Titre
      '
      Me.Playlist_Titre.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
      Me.Playlist_Titre.HeaderText = "Titre"
      Me.Playlist_Titre.Name = "Playlist_Titre"
      Me.Playlist_Titre.ReadOnly = True
      Me.Playlist_Titre.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
      Me.Playlist_Titre.Width = 300
      '
      'Playlist_Album
      '
      Me.Playlist_Album.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
      Me.Playlist_Album.HeaderText = "Album"
      Me.Playlist_Album.Name = "Playlist_Album"
      Me.Playlist_Album.ReadOnly = True
      Me.Playlist_Album.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
      Me.Playlist_Album.Width = 175
      '
      'Playlist_Année
      '
      Me.Playlist_Année.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
      Me.Playlist_Année.HeaderText = "Année"
      Me.Playlist_Année.Name = "Playlist_Année"
      Me.Playlist_Année.ReadOnly = True
      Me.Playlist_Année.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
      Me.Playlist_Année.Visible = False
      '
      'Playlist_Genre
      '
      Me.Playlist_Genre.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
      Me.Playlist_Genre.HeaderText = "Genre"
      Me.Playlist_Genre.Name = "Playlist_Genre"
      Me.Playlist_Genre.ReadOnly = True
      Me.Playlist_Genre.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
      Me.Playlist_Genre.Visible = False
      '
      'Playlist_Commentaire
      '
      Me.Playlist_Commentaire.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
      Me.Playlist_Commentaire.HeaderText = "Commentaire"
      Me.Playlist_Commentaire.Name = "Playlist_Commentaire"
      Me.Playlist_Commentaire.ReadOnly = True
      Me.Playlist_Commentaire.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
      Me.Playlist_Commentaire.Visible = False
      '
      'Playlist_MustLog
      '
      Me.Playlist_MustLog.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
      Me.Playlist_MustLog.HeaderText = "Est un jingle ?"
      Me.Playlist_MustLog.Name = "Playlist_MustLog"
      Me.Playlist_MustLog.ReadOnly = True
      Me.Playlist_MustLog.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
      Me.Playlist_MustLog.Visible = False
      '
      'Playlist_isLiner
      '
      Me.Playlist_isLiner.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
      Me.Playlist_isLiner.HeaderText = "Est un liner ?"
      Me.Playlist_isLiner.Name = "Playlist_isLiner"
      Me.Playlist_isLiner.ReadOnly = True
      Me.Playlist_isLiner.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
      Me.Playlist_isLiner.Visible = False
      '
      'Playlist_ListLiners
      '
      Me.Playlist_ListLiners.HeaderText = "Liste des liners"
      Me.Playlist_ListLiners.Name = "Playlist_ListLiners"
      Me.Playlist_ListLiners.ReadOnly = True
      Me.Playlist_ListLiners.Visible = False
      Me.Playlist_ListLiners.Width = 101
      '
      'Playlist_StartTime
      '
      Me.Playlist_StartTime.HeaderText = "Position de début"
      Me.Playlist_StartTime.Name = "Playlist_StartTime"
      Me.Playlist_StartTime.ReadOnly = True
      Me.Playlist_StartTime.Visible = False
      Me.Playlist_StartTime.Width = 114
      '
      'Playlist_Intro
      '
      Me.Playlist_Intro.HeaderText = "Fin de l'intro"
      Me.Playlist_Intro.Name = "Playlist_Intro"
      Me.Playlist_Intro.ReadOnly = True
      Me.Playlist_Intro.Visible = False
      Me.Playlist_Intro.Width = 88
      '
      'Playlist_MixPos
      '
      Me.Playlist_MixPos.HeaderText = "Point de mix"
      Me.Playlist_MixPos.Name = "Playlist_MixPos"
      Me.Playlist_MixPos.ReadOnly = True
      Me.Playlist_MixPos.Visible = False
      Me.Playlist_MixPos.Width = 89
      '
      'Playlist_FadePos
      '
      Me.Playlist_FadePos.HeaderText = "Point de fade"
      Me.Playlist_FadePos.Name = "Playlist_FadePos"
      Me.Playlist_FadePos.ReadOnly = True
      Me.Playlist_FadePos.Visible = False
      Me.Playlist_FadePos.Width = 95
      '
      'Playlist_EndPos
      '
      Me.Playlist_EndPos.HeaderText = "Fin du morceau"
      Me.Playlist_EndPos.Name = "Playlist_EndPos"
      Me.Playlist_EndPos.ReadOnly = True
      Me.Playlist_EndPos.Visible = False
      Me.Playlist_EndPos.Width = 105
      '
      'Playlist_Categorie
      '
      Me.Playlist_Categorie.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
      Me.Playlist_Categorie.FillWeight = 125.0!
      Me.Playlist_Categorie.HeaderText = "Catégorie"
      Me.Playlist_Categorie.Name = "Playlist_Categorie"
      Me.Playlist_Categorie.ReadOnly = True
      Me.Playlist_Categorie.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
      '
      'Playlist_DuréeStr
      '
      Me.Playlist_DuréeStr.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
      Me.Playlist_DuréeStr.FillWeight = 125.0!
      Me.Playlist_DuréeStr.HeaderText = "Durée"
      Me.Playlist_DuréeStr.Name = "Playlist_DuréeStr"
      Me.Playlist_DuréeStr.ReadOnly = True
      Me.Playlist_DuréeStr.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
      '
      'LblDay
      '
      Me.LblDay.Anchor = System.Windows.Forms.AnchorStyles.Top
      Me.LblDay.BackColor = System.Drawing.Color.Transparent
      Me.LblDay.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.LblDay.Location = New System.Drawing.Point(334, 8)
      Me.LblDay.Name = "LblDay"
      Me.LblDay.Size = New System.Drawing.Size(233, 23)
      Me.LblDay.TabIndex = 47
      Me.LblDay.Text = "Mercredi 23 avril 2008"
      Me.LblDay.TextAlign = System.Drawing.ContentAlignment.MiddleRight
      '
      'LblHour
      '
      Me.LblHour.Anchor = System.Windows.Forms.AnchorStyles.Top
      Me.LblHour.BackColor = System.Drawing.Color.Transparent
      Me.LblHour.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.LblHour.Location = New System.Drawing.Point(578, 8)
      Me.LblHour.Name = "LblHour"
      Me.LblHour.Size = New System.Drawing.Size(106, 23)
      Me.LblHour.TabIndex = 48
      Me.LblHour.Text = "00:00:00"
      Me.LblHour.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
      '
      'PlayedFiles
      '
      Me.PlayedFiles.AllowDrop = True
      Me.PlayedFiles.AllowUserToAddRows = False
      Me.PlayedFiles.AllowUserToDeleteRows = False
      Me.PlayedFiles.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                  Or System.Windows.Forms.AnchorStyles.Left) _
                  Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
      Me.PlayedFiles.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
      Me.PlayedFiles.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(133, Byte), Integer), CType(CType(135, Byte), Integer), CType(CType(140, Byte), Integer))
      DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
      DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
      DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
      DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
      DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
      DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
      Me.PlayedFiles.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
      Me.PlayedFiles.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
      Me.PlayedFiles.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Played_Hour, Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2, Me.DataGridViewTextBoxColumn3, Me.DataGridViewTextBoxColumn4, Me.DataGridViewTextBoxColumn5, Me.DataGridViewTextBoxColumn6, Me.DataGridViewTextBoxColumn7, Me.DataGridViewTextBoxColumn8, Me.DataGridViewTextBoxColumn9, Me.DataGridViewTextBoxColumn10, Me.DataGridViewTextBoxColumn11, Me.DataGridViewTextBoxColumn12, Me.DataGridViewTextBoxColumn13, Me.Played_MixPos, Me.DataGridViewTextBoxColumn14, Me.DataGridViewTextBoxColumn15, Me.DataGridViewTextBoxColumn16})
      DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
      DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Window
      DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.ControlText
      DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
      DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
      DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
      Me.PlayedFiles.DefaultCellStyle = DataGridViewCellStyle6
      Me.PlayedFiles.Location = New System.Drawing.Point(12, 307)
      Me.PlayedFiles.Name = "PlayedFiles"
      Me.PlayedFiles.ReadOnly = True
      DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
      DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Control
      DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.WindowText
      DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
      DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
      DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
      Me.PlayedFiles.RowHeadersDefaultCellStyle = DataGridViewCellStyle5
      Me.PlayedFiles.RowHeadersVisible = False
      Me.PlayedFiles.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
      Me.PlayedFiles.Size = New System.Drawing.Size(984, 296)
      Me.PlayedFiles.TabIndex = 50
      '
      'Played_Hour
      '
      Me.Played_Hour.FillWeight = 50.0!
      Me.Played_Hour.HeaderText = "Heure"
      Me.Played_Hour.Name = "Played_Hour"
      Me.Played_Hour.ReadOnly = True
      '
      'DataGridViewTextBoxColumn1
      '
      Me.DataGridViewTextBoxColumn1.HeaderText = "idRow"
      Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
      Me.DataGridViewTextBoxColumn1.ReadOnly = True
      Me.DataGridViewTextBoxColumn1.Visible = False
      '
      'DataGridViewTextBoxColumn2
      '
      Me.DataGridViewTextBoxColumn2.HeaderText = "Fichier"
      Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
      Me.DataGridViewTextBoxColumn2.ReadOnly = True
      Me.DataGridViewTextBoxColumn2.Visible = False
      '
      'DataGridViewTextBoxColumn3
      '
      Me.DataGridViewTextBoxColumn3.FillWeight = 93.27411!
      Me.DataGridViewTextBoxColumn3.HeaderText = "Artiste"
      Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
      Me.DataGridViewTextBoxColumn3.ReadOnly = True
      '
      'DataGridViewTextBoxColumn4
      '
      Me.DataGridViewTextBoxColumn4.FillWeight = 93.27411!
      Me.DataGridViewTextBoxColumn4.HeaderText = "Titre"
      Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
      Me.DataGridViewTextBoxColumn4.ReadOnly = True
      '
      'DataGridViewTextBoxColumn5
      '
      Me.DataGridViewTextBoxColumn5.FillWeight = 93.27411!
      Me.DataGridViewTextBoxColumn5.HeaderText = "Album"
      Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
      Me.DataGridViewTextBoxColumn5.ReadOnly = True
      '
      'DataGridViewTextBoxColumn6
      '
      Me.DataGridViewTextBoxColumn6.HeaderText = "Année"
      Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
      Me.DataGridViewTextBoxColumn6.ReadOnly = True
      Me.DataGridViewTextBoxColumn6.Visible = False
      '
      'DataGridViewTextBoxColumn7
      '
      Me.DataGridViewTextBoxColumn7.HeaderText = "Genre"
      Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
      Me.DataGridViewTextBoxColumn7.ReadOnly = True
      Me.DataGridViewTextBoxColumn7.Visible = False
      '
      'DataGridViewTextBoxColumn8
      '
      Me.DataGridViewTextBoxColumn8.HeaderText = "Commentaire"
      Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
      Me.DataGridViewTextBoxColumn8.ReadOnly = True
      Me.DataGridViewTextBoxColumn8.Visible = False
      '
      'DataGridViewTextBoxColumn9
      '
      Me.DataGridViewTextBoxColumn9.HeaderText = "isJingle"
      Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
      Me.DataGridViewTextBoxColumn9.ReadOnly = True
      Me.DataGridViewTextBoxColumn9.Visible = False
      '
      'DataGridViewTextBoxColumn10
      '
      Me.DataGridViewTextBoxColumn10.HeaderText = "isLiner"
      Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
      Me.DataGridViewTextBoxColumn10.ReadOnly = True
      Me.DataGridViewTextBoxColumn10.Visible = False
      '
      'DataGridViewTextBoxColumn11
      '
      Me.DataGridViewTextBoxColumn11.HeaderText = "ListLiners"
      Me.DataGridViewTextBoxColumn11.Name = "DataGridViewTextBoxColumn11"
      Me.DataGridViewTextBoxColumn11.ReadOnly = True
      Me.DataGridViewTextBoxColumn11.Visible = False
      '
      'DataGridViewTextBoxColumn12
      '
      Me.DataGridViewTextBoxColumn12.HeaderText = "StartTime"
      Me.DataGridViewTextBoxColumn12.Name = "DataGridViewTextBoxColumn12"
      Me.DataGridViewTextBoxColumn12.ReadOnly = True
      Me.DataGridViewTextBoxColumn12.Visible = False
      '
      'DataGridViewTextBoxColumn13
      '
      Me.DataGridViewTextBoxColumn13.HeaderText = "Intro"
      Me.DataGridViewTextBoxColumn13.Name = "DataGridViewTextBoxColumn13"
      Me.DataGridViewTextBoxColumn13.ReadOnly = True
      Me.DataGridViewTextBoxColumn13.Visible = False
      '
      'Played_MixPos
      '
      Me.Played_MixPos.HeaderText = "MixPos"
      Me.Played_MixPos.Name = "Played_MixPos"
      Me.Played_MixPos.ReadOnly = True
      Me.Played_MixPos.Visible = False
      '
      'DataGridViewTextBoxColumn14
      '
      Me.DataGridViewTextBoxColumn14.HeaderText = "FadePos"
      Me.DataGridViewTextBoxColumn14.Name = "DataGridViewTextBoxColumn14"
      Me.DataGridViewTextBoxColumn14.ReadOnly = True
      Me.DataGridViewTextBoxColumn14.Visible = False
      '
      'DataGridViewTextBoxColumn15
      '
      Me.DataGridViewTextBoxColumn15.HeaderText = "EndPos"
      Me.DataGridViewTextBoxColumn15.Name = "DataGridViewTextBoxColumn15"
      Me.DataGridViewTextBoxColumn15.ReadOnly = True
      Me.DataGridViewTextBoxColumn15.Visible = False
      '
      'DataGridViewTextBoxColumn16
      '
      Me.DataGridViewTextBoxColumn16.FillWeight = 93.27411!
      Me.DataGridViewTextBoxColumn16.HeaderText = "Catégorie"
      Me.DataGridViewTextBoxColumn16.Name = "DataGridViewTextBoxColumn16"
      Me.DataGridViewTextBoxColumn16.ReadOnly = True
      '
      'Label11
      '
      Me.Label11.AutoSize = True
      Me.Label11.BackColor = System.Drawing.Color.Transparent
      Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.Label11.Location = New System.Drawing.Point(209, 29)
      Me.Label11.Name = "Label11"
      Me.Label11.Size = New System.Drawing.Size(11, 9)
      Me.Label11.TabIndex = 51
      Me.Label11.Text = "R"
      '
      'lblStatusEncodeurs
      '
      Me.lblStatusEncodeurs.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
      Me.lblStatusEncodeurs.BackColor = System.Drawing.Color.Transparent
      Me.lblStatusEncodeurs.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.lblStatusEncodeurs.ForeColor = System.Drawing.Color.Red
      Me.lblStatusEncodeurs.Location = New System.Drawing.Point(668, 606)
      Me.lblStatusEncodeurs.Name = "lblStatusEncodeurs"
      Me.lblStatusEncodeurs.Size = New System.Drawing.Size(329, 23)
      Me.lblStatusEncodeurs.TabIndex = 55
      Me.lblStatusEncodeurs.Text = "Aucun diffuseur actif."
      Me.lblStatusEncodeurs.TextAlign = System.Drawing.ContentAlignment.MiddleRight
      '
      'Panel_CurrentPubSpots
      '
      Me.Panel_CurrentPubSpots.BackColor = System.Drawing.Color.FromArgb(CType(CType(133, Byte), Integer), CType(CType(135, Byte), Integer), CType(CType(140, Byte), Integer))
      Me.Panel_CurrentPubSpots.BackgroundImage = CType(resources.GetObject("Panel_CurrentPubSpots.BackgroundImage"), System.Drawing.Image)
      Me.Panel_CurrentPubSpots.Location = New System.Drawing.Point(13, 41)
      Me.Panel_CurrentPubSpots.Name = "Panel_CurrentPubSpots"
      Me.Panel_CurrentPubSpots.Size = New System.Drawing.Size(692, 183)
      Me.Panel_CurrentPubSpots.TabIndex = 27
      '
      'cmsPlaylistColumns
      '
      Me.cmsPlaylistColumns.Name = "cmsPlaylistColumns"
      Me.cmsPlaylistColumns.Size = New System.Drawing.Size(61, 4)
      '
      'Panel_TopInfos
      '
      Me.Panel_TopInfos.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                  Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
      Me.Panel_TopInfos.BackColor = System.Drawing.Color.FromArgb(CType(CType(120, Byte), Integer), CType(CType(120, Byte), Integer), CType(CType(120, Byte), Integer))
      Me.Panel_TopInfos.BackgroundImage = CType(resources.GetObject("Panel_TopInfos.BackgroundImage"), System.Drawing.Image)
      Me.Panel_TopInfos.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
      Me.Panel_TopInfos.Controls.Add(Me.Panel1)
      Me.Panel_TopInfos.Controls.Add(Me.FLPStopped)
      Me.Panel_TopInfos.Controls.Add(Me.FLPIntro)
      Me.Panel_TopInfos.Controls.Add(Me.BtSound)
      Me.Panel_TopInfos.Controls.Add(Me.BtLoop)
      Me.Panel_TopInfos.Controls.Add(Me.Lbl_ComingTitle)
      Me.Panel_TopInfos.Controls.Add(Label12)
      Me.Panel_TopInfos.Controls.Add(Me.Lbl_CurrentTitle)
      Me.Panel_TopInfos.Controls.Add(Me.Label9)
      Me.Panel_TopInfos.Controls.Add(Me.Lbl_Total)
      Me.Panel_TopInfos.Controls.Add(Label6)
      Me.Panel_TopInfos.Controls.Add(Me.Lbl_Passed)
      Me.Panel_TopInfos.Controls.Add(Me.Lbl_Remain)
      Me.Panel_TopInfos.Controls.Add(Label2)
      Me.Panel_TopInfos.Controls.Add(Label1)
      Me.Panel_TopInfos.Controls.Add(Me.BtStop)
      Me.Panel_TopInfos.Controls.Add(Me.Btn_Play)
      Me.Panel_TopInfos.Location = New System.Drawing.Point(12, 40)
      Me.Panel_TopInfos.Name = "Panel_TopInfos"
      Me.Panel_TopInfos.Size = New System.Drawing.Size(984, 185)
      Me.Panel_TopInfos.TabIndex = 1
      '
      'Panel1
      '
      Me.Panel1.Controls.Add(Me.cbRules)
      Me.Panel1.Controls.Add(Label13)
      Me.Panel1.Controls.Add(Me.Button1)
      Me.Panel1.Location = New System.Drawing.Point(1, 142)
      Me.Panel1.Name = "Panel1"
      Me.Panel1.Size = New System.Drawing.Size(382, 43)
      Me.Panel1.TabIndex = 27
      '
      'BtStop
      '
      Me.BtStop.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
      Me.BtStop.BackColor = System.Drawing.Color.FromArgb(CType(CType(118, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(118, Byte), Integer))
      Me.BtStop.Cursor = System.Windows.Forms.Cursors.Hand
      Me.BtStop.Enabled = False
      Me.BtStop.HoverColor = System.Drawing.Color.White
      Me.BtStop.HoverIntensity = 60
      Me.BtStop.Image = CType(resources.GetObject("BtStop.Image"), System.Drawing.Image)
      Me.BtStop.InitialImage = Nothing
      Me.BtStop.Location = New System.Drawing.Point(700, 129)
      Me.BtStop.Name = "BtStop"
      Me.BtStop.Size = New System.Drawing.Size(137, 50)
      Me.BtStop.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
      Me.BtStop.TabIndex = 1
      Me.BtStop.TabStop = False
      '
      'Label5
      '
      Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
      Me.Label5.AutoSize = True
      Me.Label5.BackColor = System.Drawing.Color.FromArgb(CType(CType(179, Byte), Integer), CType(CType(179, Byte), Integer), CType(CType(179, Byte), Integer))
      Me.Label5.ForeColor = System.Drawing.Color.DimGray
      Me.Label5.Location = New System.Drawing.Point(0, 617)
      Me.Label5.Name = "Label5"
      Me.Label5.Size = New System.Drawing.Size(61, 13)
      Me.Label5.TabIndex = 57
      Me.Label5.Text = "v1.1.0.0 b5"
      '
      'pb_Progress
      '
      Me.pb_Progress.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                  Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
      Me.pb_Progress.BackColor = System.Drawing.Color.FromArgb(CType(CType(120, Byte), Integer), CType(CType(120, Byte), Integer), CType(CType(120, Byte), Integer))
      Me.pb_Progress.BorderColor = System.Drawing.Color.Black
      Me.pb_Progress.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
      Me.pb_Progress.Direction = MyRadiomatismeFinale.Controls.MRMProgressBar.ProgressBarDirection.e_LeftToRight
      Me.pb_Progress.FillColor = System.Drawing.Color.DarkGreen
      Me.pb_Progress.FillEndColor = System.Drawing.Color.Transparent
      Me.pb_Progress.Location = New System.Drawing.Point(12, 225)
      Me.pb_Progress.Maximum = CType(1000, Long)
      Me.pb_Progress.Name = "pb_Progress"
      Me.pb_Progress.Size = New System.Drawing.Size(984, 31)
      Me.pb_Progress.TabIndex = 56
      Me.pb_Progress.TabStop = False
      Me.pb_Progress.Value = CType(0, Long)
      '
      'Pb_plm_r
      '
      Me.Pb_plm_r.BorderColor = System.Drawing.Color.DimGray
      Me.Pb_plm_r.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
      Me.Pb_plm_r.Direction = MyRadiomatismeFinale.Controls.MRMProgressBar.ProgressBarDirection.e_LeftToRight
      Me.Pb_plm_r.FillColor = System.Drawing.Color.DarkGreen
      Me.Pb_plm_r.FillEndColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
      Me.Pb_plm_r.Location = New System.Drawing.Point(12, 28)
      Me.Pb_plm_r.Maximum = CType(32768, Long)
      Me.Pb_plm_r.Name = "Pb_plm_r"
      Me.Pb_plm_r.Size = New System.Drawing.Size(194, 9)
      Me.Pb_plm_r.TabIndex = 15
      Me.Pb_plm_r.TabStop = False
      Me.Pb_plm_r.Value = CType(0, Long)
      '
      'Pb_plm_l
      '
      Me.Pb_plm_l.BorderColor = System.Drawing.Color.DimGray
      Me.Pb_plm_l.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
      Me.Pb_plm_l.Direction = MyRadiomatismeFinale.Controls.MRMProgressBar.ProgressBarDirection.e_LeftToRight
      Me.Pb_plm_l.FillColor = System.Drawing.Color.DarkGreen
      Me.Pb_plm_l.FillEndColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
      Me.Pb_plm_l.Location = New System.Drawing.Point(12, 20)
      Me.Pb_plm_l.Maximum = CType(32768, Long)
      Me.Pb_plm_l.Name = "Pb_plm_l"
      Me.Pb_plm_l.Size = New System.Drawing.Size(194, 9)
      Me.Pb_plm_l.TabIndex = 14
      Me.Pb_plm_l.TabStop = False
      Me.Pb_plm_l.Value = CType(0, Long)
      '
      'Frm_Main
      '
      Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
      Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
      Me.BackgroundImage = My.Resources.Resources.Back
      Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
      Me.ClientSize = New System.Drawing.Size(1008, 632)
      Me.ContextMenuStrip = Me.PlaylistMenu
      Me.Controls.Add(Me.PanelPleaseWait)
      Me.Controls.Add(Me.Label5)
      Me.Controls.Add(Me.Playlist)
      Me.Controls.Add(Me.Panel_Playlist)
      Me.Controls.Add(Me.pb_Progress)
      Me.Controls.Add(Me.lblStatusEncodeurs)
      Me.Controls.Add(Me.Label11)
      Me.Controls.Add(Me.Pb_plm_r)
      Me.Controls.Add(Me.LblHour)
      Me.Controls.Add(Me.LblDay)
      Me.Controls.Add(Me.TbVol)
      Me.Controls.Add(Me.Label17)
      Me.Controls.Add(Me.Label15)
      Me.Controls.Add(Me.Pb_plm_l)
      Me.Controls.Add(Me.Panel_TopInfos)
      Me.Controls.Add(Me.Panel_CurrentPubSpots)
      Me.Controls.Add(Me.Bt_Fullscreen)
      Me.Controls.Add(Me.Modules)
      Me.Controls.Add(Me.PlayedFiles)
      Me.Controls.Add(Me.PanelShowModule)
      Me.Controls.Add(Me.BtTabModules)
      Me.Controls.Add(Me.BtTabPlaylist)
      Me.Controls.Add(Me.BtTabPlayed)
      Me.Controls.Add(Me.BtTabOptions)
      Me.Controls.Add(Me.Options)
      Me.DoubleBuffered = True
      Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
      Me.KeyPreview = True
      Me.MinimumSize = New System.Drawing.Size(980, 600)
      Me.Name = "Frm_Main"
      Me.Text = "My Radiomatisme"
      Me.FLPStopped.ResumeLayout(False)
      Me.FLPStopped.PerformLayout()
      CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).EndInit()
      Me.Panel_ContainPlayingStopped.ResumeLayout(False)
      Me.Panel_ContainPlayingStopped.PerformLayout()
      CType(Me.PictureBox10, System.ComponentModel.ISupportInitialize).EndInit()
      Me.FLPIntro.ResumeLayout(False)
      Me.FLPIntro.PerformLayout()
      CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).EndInit()
      Me.PanelIntro.ResumeLayout(False)
      Me.PanelIntro.PerformLayout()
      CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).EndInit()
      CType(Me.BtSound, System.ComponentModel.ISupportInitialize).EndInit()
      CType(Me.BtLoop, System.ComponentModel.ISupportInitialize).EndInit()
      CType(Me.Btn_Play, System.ComponentModel.ISupportInitialize).EndInit()
      Me.PlaylistMenu.ResumeLayout(False)
      CType(Me.BtTabPlaylist, System.ComponentModel.ISupportInitialize).EndInit()
      CType(Me.BtTabPlayed, System.ComponentModel.ISupportInitialize).EndInit()
      Me.Options.ResumeLayout(False)
      Me.Options.PerformLayout()
      CType(Me.nudConstraintAlbum, System.ComponentModel.ISupportInitialize).EndInit()
      CType(Me.nudConstraintArtist, System.ComponentModel.ISupportInitialize).EndInit()
      CType(Me.nudConstraintTitle, System.ComponentModel.ISupportInitialize).EndInit()
      CType(Me.nudFontSizePlaylist, System.ComponentModel.ISupportInitialize).EndInit()
      CType(Me.NUDMaxFilesInPlaylist, System.ComponentModel.ISupportInitialize).EndInit()
      CType(Me.TbCutEnd, System.ComponentModel.ISupportInitialize).EndInit()
      CType(Me.TbCutStart, System.ComponentModel.ISupportInitialize).EndInit()
      CType(Me.Nud_FadeOut, System.ComponentModel.ISupportInitialize).EndInit()
      Me.PanelPleaseWait.ResumeLayout(False)
      CType(Me.BtTabOptions, System.ComponentModel.ISupportInitialize).EndInit()
      Me.Panel_Playlist.ResumeLayout(False)
      Me.Panel_Playlist.PerformLayout()
      CType(Me.Bt_Fullscreen, System.ComponentModel.ISupportInitialize).EndInit()
      CType(Me.TbVol, System.ComponentModel.ISupportInitialize).EndInit()
      CType(Me.BtTabModules, System.ComponentModel.ISupportInitialize).EndInit()
      Me.Modules.ResumeLayout(False)
      Me.Modules.PerformLayout()
      CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).EndInit()
      CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
      CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
      CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
      CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
      CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
      CType(Me.Playlist, System.ComponentModel.ISupportInitialize).EndInit()
      CType(Me.PlayedFiles, System.ComponentModel.ISupportInitialize).EndInit()
      Me.Panel_TopInfos.ResumeLayout(False)
      Me.Panel_TopInfos.PerformLayout()
      Me.Panel1.ResumeLayout(False)
      Me.Panel1.PerformLayout()
      CType(Me.BtStop, System.ComponentModel.ISupportInitialize).EndInit()
      CType(Me.pb_Progress, System.ComponentModel.ISupportInitialize).EndInit()
      CType(Me.Pb_plm_r, System.ComponentModel.ISupportInitialize).EndInit()
      CType(Me.Pb_plm_l, System.ComponentModel.ISupportInitialize).EndInit()
      Me.ResumeLayout(False)
      Me.PerformLayout()

   End Sub
End Class
End Namespace
