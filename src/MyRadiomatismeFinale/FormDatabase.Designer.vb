Namespace MyRadiomatismeFinale
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormDatabase
    Inherits System.Windows.Forms.UserControl

    'UserControl remplace la méthode Dispose pour nettoyer la liste des composants.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormDatabase))
        Me.PanelCategories = New System.Windows.Forms.Panel
        Me.Pb_CatBack = New System.Windows.Forms.PictureBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.BtRenCat = New System.Windows.Forms.Button
        Me.BtDelCat = New System.Windows.Forms.Button
        Me.BtAddCat = New System.Windows.Forms.Button
        Me.dgv_categories = New System.Windows.Forms.DataGridView
        Me.Cat_ID = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Cat_Name = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Cat_BackColor = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Label1 = New System.Windows.Forms.Label
        Me.PanelMusiques = New System.Windows.Forms.Panel
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtSearch = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.BtAddDirectory = New System.Windows.Forms.Button
        Me.Lbl_InfosMusics = New System.Windows.Forms.Label
        Me.BtEditFiles = New System.Windows.Forms.Button
        Me.BtDelMusic = New System.Windows.Forms.Button
        Me.BtAddFlux = New System.Windows.Forms.Button
        Me.BtAddFile = New System.Windows.Forms.Button
        Me.dgv_musiques = New System.Windows.Forms.DataGridView
        Me.Mus_idRow = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Mus_Fichier = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Mus_Artiste = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Mus_Titre = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Mus_Album = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Mus_Annee = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Mus_Genre = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Mus_Commentaire = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Mus_mustExport = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Mus_isLiner = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Mus_ListLiners = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Mus_StartPos = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Mus_IntroEnd = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Mus_MixPos = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Mus_FadePos = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Mus_EndPos = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Mus_IDCategorie = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.PanelCategories.SuspendLayout()
        CType(Me.Pb_CatBack, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgv_categories, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelMusiques.SuspendLayout()
        CType(Me.dgv_musiques, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PanelCategories
        '
        Me.PanelCategories.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PanelCategories.Controls.Add(Me.Pb_CatBack)
        Me.PanelCategories.Controls.Add(Me.Label4)
        Me.PanelCategories.Controls.Add(Me.BtRenCat)
        Me.PanelCategories.Controls.Add(Me.BtDelCat)
        Me.PanelCategories.Controls.Add(Me.BtAddCat)
        Me.PanelCategories.Controls.Add(Me.dgv_categories)
        Me.PanelCategories.Controls.Add(Me.Label1)
        Me.PanelCategories.Location = New System.Drawing.Point(0, 0)
        Me.PanelCategories.Name = "PanelCategories"
        Me.PanelCategories.Size = New System.Drawing.Size(401, 246)
        Me.PanelCategories.TabIndex = 0
        '
        'Pb_CatBack
        '
        Me.Pb_CatBack.BackColor = System.Drawing.SystemColors.Control
        Me.Pb_CatBack.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Pb_CatBack.Location = New System.Drawing.Point(340, 122)
        Me.Pb_CatBack.Name = "Pb_CatBack"
        Me.Pb_CatBack.Size = New System.Drawing.Size(45, 45)
        Me.Pb_CatBack.TabIndex = 6
        Me.Pb_CatBack.TabStop = False
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(286, 128)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(54, 29)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "Couleur de fond :"
        '
        'BtRenCat
        '
        Me.BtRenCat.BackColor = System.Drawing.SystemColors.Control
        Me.BtRenCat.Location = New System.Drawing.Point(283, 78)
        Me.BtRenCat.Name = "BtRenCat"
        Me.BtRenCat.Size = New System.Drawing.Size(109, 23)
        Me.BtRenCat.TabIndex = 4
        Me.BtRenCat.Text = "Renomer catégorie"
        Me.BtRenCat.UseVisualStyleBackColor = False
        '
        'BtDelCat
        '
        Me.BtDelCat.BackColor = System.Drawing.SystemColors.Control
        Me.BtDelCat.Location = New System.Drawing.Point(283, 55)
        Me.BtDelCat.Name = "BtDelCat"
        Me.BtDelCat.Size = New System.Drawing.Size(109, 23)
        Me.BtDelCat.TabIndex = 3
        Me.BtDelCat.Text = "Supprimer catégorie"
        Me.BtDelCat.UseVisualStyleBackColor = False
        '
        'BtAddCat
        '
        Me.BtAddCat.BackColor = System.Drawing.SystemColors.Control
        Me.BtAddCat.Location = New System.Drawing.Point(283, 32)
        Me.BtAddCat.Name = "BtAddCat"
        Me.BtAddCat.Size = New System.Drawing.Size(109, 23)
        Me.BtAddCat.TabIndex = 2
        Me.BtAddCat.Text = "Ajouter catégorie"
        Me.BtAddCat.UseVisualStyleBackColor = False
        '
        'dgv_categories
        '
        Me.dgv_categories.AllowUserToAddRows = False
        Me.dgv_categories.AllowUserToDeleteRows = False
        Me.dgv_categories.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.dgv_categories.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgv_categories.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(167, Byte), Integer), CType(CType(166, Byte), Integer), CType(CType(170, Byte), Integer))
        Me.dgv_categories.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv_categories.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Cat_ID, Me.Cat_Name, Me.Cat_BackColor})
        Me.dgv_categories.Location = New System.Drawing.Point(6, 32)
        Me.dgv_categories.MultiSelect = False
        Me.dgv_categories.Name = "dgv_categories"
        Me.dgv_categories.ReadOnly = True
        Me.dgv_categories.RowHeadersVisible = False
        Me.dgv_categories.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv_categories.Size = New System.Drawing.Size(274, 207)
        Me.dgv_categories.TabIndex = 1
        '
        'Cat_ID
        '
        Me.Cat_ID.HeaderText = "#"
        Me.Cat_ID.Name = "Cat_ID"
        Me.Cat_ID.ReadOnly = True
        Me.Cat_ID.Visible = False
        '
        'Cat_Name
        '
        Me.Cat_Name.HeaderText = "Nom"
        Me.Cat_Name.Name = "Cat_Name"
        Me.Cat_Name.ReadOnly = True
        '
        'Cat_BackColor
        '
        Me.Cat_BackColor.HeaderText = "Couleur"
        Me.Cat_BackColor.Name = "Cat_BackColor"
        Me.Cat_BackColor.ReadOnly = True
        Me.Cat_BackColor.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(3, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(169, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Gestion des catégories"
        '
        'PanelMusiques
        '
        Me.PanelMusiques.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelMusiques.AutoScroll = True
        Me.PanelMusiques.Controls.Add(Me.Label6)
        Me.PanelMusiques.Controls.Add(Me.txtSearch)
        Me.PanelMusiques.Controls.Add(Me.Label5)
        Me.PanelMusiques.Controls.Add(Me.BtAddDirectory)
        Me.PanelMusiques.Controls.Add(Me.Lbl_InfosMusics)
        Me.PanelMusiques.Controls.Add(Me.BtEditFiles)
        Me.PanelMusiques.Controls.Add(Me.BtDelMusic)
        Me.PanelMusiques.Controls.Add(Me.BtAddFlux)
        Me.PanelMusiques.Controls.Add(Me.BtAddFile)
        Me.PanelMusiques.Controls.Add(Me.dgv_musiques)
        Me.PanelMusiques.Controls.Add(Me.Label3)
        Me.PanelMusiques.Controls.Add(Me.Label2)
        Me.PanelMusiques.Location = New System.Drawing.Point(401, 0)
        Me.PanelMusiques.Name = "PanelMusiques"
        Me.PanelMusiques.Size = New System.Drawing.Size(565, 246)
        Me.PanelMusiques.TabIndex = 1
        '
        'Label6
        '
        Me.Label6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label6.AutoEllipsis = True
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(276, 225)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(275, 12)
        Me.Label6.TabIndex = 20
        Me.Label6.Text = "Entrer un texte à chercher dans le titre, l'artiste, l'album et le genre."
        '
        'txtSearch
        '
        Me.txtSearch.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtSearch.Location = New System.Drawing.Point(89, 222)
        Me.txtSearch.Name = "txtSearch"
        Me.txtSearch.Size = New System.Drawing.Size(176, 20)
        Me.txtSearch.TabIndex = 18
        '
        'Label5
        '
        Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Image = Global.My.Resources.Resources.Recherche
        Me.Label5.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.Label5.Location = New System.Drawing.Point(6, 225)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(81, 13)
        Me.Label5.TabIndex = 17
        Me.Label5.Text = "   Recherche"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'BtAddDirectory
        '
        Me.BtAddDirectory.BackColor = System.Drawing.SystemColors.Control
        Me.BtAddDirectory.Image = CType(resources.GetObject("BtAddDirectory.Image"), System.Drawing.Image)
        Me.BtAddDirectory.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtAddDirectory.Location = New System.Drawing.Point(123, 54)
        Me.BtAddDirectory.Name = "BtAddDirectory"
        Me.BtAddDirectory.Padding = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.BtAddDirectory.Size = New System.Drawing.Size(94, 26)
        Me.BtAddDirectory.TabIndex = 16
        Me.BtAddDirectory.Text = "Scan dossier"
        Me.BtAddDirectory.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtAddDirectory.UseVisualStyleBackColor = False
        '
        'Lbl_InfosMusics
        '
        Me.Lbl_InfosMusics.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Lbl_InfosMusics.Location = New System.Drawing.Point(410, 61)
        Me.Lbl_InfosMusics.Name = "Lbl_InfosMusics"
        Me.Lbl_InfosMusics.Size = New System.Drawing.Size(149, 17)
        Me.Lbl_InfosMusics.TabIndex = 15
        Me.Lbl_InfosMusics.Text = "0 fichier, 00:00:00"
        Me.Lbl_InfosMusics.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'BtEditFiles
        '
        Me.BtEditFiles.BackColor = System.Drawing.SystemColors.Control
        Me.BtEditFiles.Image = CType(resources.GetObject("BtEditFiles.Image"), System.Drawing.Image)
        Me.BtEditFiles.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtEditFiles.Location = New System.Drawing.Point(248, 54)
        Me.BtEditFiles.Name = "BtEditFiles"
        Me.BtEditFiles.Size = New System.Drawing.Size(62, 26)
        Me.BtEditFiles.TabIndex = 14
        Me.BtEditFiles.Text = "Editer"
        Me.BtEditFiles.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtEditFiles.UseVisualStyleBackColor = False
        '
        'BtDelMusic
        '
        Me.BtDelMusic.BackColor = System.Drawing.SystemColors.Control
        Me.BtDelMusic.Image = Global.My.Resources.Resources.Delete
        Me.BtDelMusic.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtDelMusic.Location = New System.Drawing.Point(310, 54)
        Me.BtDelMusic.Name = "BtDelMusic"
        Me.BtDelMusic.Padding = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.BtDelMusic.Size = New System.Drawing.Size(79, 26)
        Me.BtDelMusic.TabIndex = 13
        Me.BtDelMusic.Text = "Supprimer"
        Me.BtDelMusic.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtDelMusic.UseVisualStyleBackColor = False
        '
        'BtAddFlux
        '
        Me.BtAddFlux.BackColor = System.Drawing.SystemColors.Control
        Me.BtAddFlux.Image = CType(resources.GetObject("BtAddFlux.Image"), System.Drawing.Image)
        Me.BtAddFlux.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtAddFlux.Location = New System.Drawing.Point(72, 54)
        Me.BtAddFlux.Name = "BtAddFlux"
        Me.BtAddFlux.Padding = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.BtAddFlux.Size = New System.Drawing.Size(51, 26)
        Me.BtAddFlux.TabIndex = 12
        Me.BtAddFlux.Text = "Flux"
        Me.BtAddFlux.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtAddFlux.UseVisualStyleBackColor = False
        '
        'BtAddFile
        '
        Me.BtAddFile.BackColor = System.Drawing.SystemColors.Control
        Me.BtAddFile.Image = CType(resources.GetObject("BtAddFile.Image"), System.Drawing.Image)
        Me.BtAddFile.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtAddFile.Location = New System.Drawing.Point(9, 54)
        Me.BtAddFile.Name = "BtAddFile"
        Me.BtAddFile.Padding = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.BtAddFile.Size = New System.Drawing.Size(63, 26)
        Me.BtAddFile.TabIndex = 11
        Me.BtAddFile.Text = "Fichier"
        Me.BtAddFile.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtAddFile.UseVisualStyleBackColor = False
        '
        'dgv_musiques
        '
        Me.dgv_musiques.AllowDrop = True
        Me.dgv_musiques.AllowUserToAddRows = False
        Me.dgv_musiques.AllowUserToDeleteRows = False
        Me.dgv_musiques.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgv_musiques.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgv_musiques.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(167, Byte), Integer), CType(CType(166, Byte), Integer), CType(CType(170, Byte), Integer))
        Me.dgv_musiques.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv_musiques.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Mus_idRow, Me.Mus_Fichier, Me.Mus_Artiste, Me.Mus_Titre, Me.Mus_Album, Me.Mus_Annee, Me.Mus_Genre, Me.Mus_Commentaire, Me.Mus_mustExport, Me.Mus_isLiner, Me.Mus_ListLiners, Me.Mus_StartPos, Me.Mus_IntroEnd, Me.Mus_MixPos, Me.Mus_FadePos, Me.Mus_EndPos, Me.Mus_IDCategorie})
        Me.dgv_musiques.Location = New System.Drawing.Point(9, 86)
        Me.dgv_musiques.Name = "dgv_musiques"
        Me.dgv_musiques.ReadOnly = True
        Me.dgv_musiques.RowHeadersVisible = False
        Me.dgv_musiques.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv_musiques.Size = New System.Drawing.Size(550, 131)
        Me.dgv_musiques.TabIndex = 10
        '
        'Mus_idRow
        '
        Me.Mus_idRow.HeaderText = "idRow"
        Me.Mus_idRow.Name = "Mus_idRow"
        Me.Mus_idRow.ReadOnly = True
        Me.Mus_idRow.Visible = False
        '
        'Mus_Fichier
        '
        Me.Mus_Fichier.HeaderText = "Fichier"
        Me.Mus_Fichier.Name = "Mus_Fichier"
        Me.Mus_Fichier.ReadOnly = True
        Me.Mus_Fichier.Visible = False
        '
        'Mus_Artiste
        '
        Me.Mus_Artiste.HeaderText = "Artiste"
        Me.Mus_Artiste.Name = "Mus_Artiste"
        Me.Mus_Artiste.ReadOnly = True
        '
        'Mus_Titre
        '
        Me.Mus_Titre.HeaderText = "Titre"
        Me.Mus_Titre.Name = "Mus_Titre"
        Me.Mus_Titre.ReadOnly = True
        '
        'Mus_Album
        '
        Me.Mus_Album.HeaderText = "Album"
        Me.Mus_Album.Name = "Mus_Album"
        Me.Mus_Album.ReadOnly = True
        '
        'Mus_Annee
        '
        Me.Mus_Annee.HeaderText = "Année"
        Me.Mus_Annee.Name = "Mus_Annee"
        Me.Mus_Annee.ReadOnly = True
        Me.Mus_Annee.Visible = False
        '
        'Mus_Genre
        '
        Me.Mus_Genre.HeaderText = "Genre"
        Me.Mus_Genre.Name = "Mus_Genre"
        Me.Mus_Genre.ReadOnly = True
        Me.Mus_Genre.Visible = False
        '
        'Mus_Commentaire
        '
        Me.Mus_Commentaire.HeaderText = "Commentaire"
        Me.Mus_Commentaire.Name = "Mus_Commentaire"
        Me.Mus_Commentaire.ReadOnly = True
        Me.Mus_Commentaire.Visible = False
        '
        'Mus_mustExport
        '
        Me.Mus_mustExport.HeaderText = "mustExport"
        Me.Mus_mustExport.Name = "Mus_mustExport"
        Me.Mus_mustExport.ReadOnly = True
        Me.Mus_mustExport.Visible = False
        '
        'Mus_isLiner
        '
        Me.Mus_isLiner.HeaderText = "isLiner"
        Me.Mus_isLiner.Name = "Mus_isLiner"
        Me.Mus_isLiner.ReadOnly = True
        Me.Mus_isLiner.Visible = False
        '
        'Mus_ListLiners
        '
        Me.Mus_ListLiners.HeaderText = "ListLiners"
        Me.Mus_ListLiners.Name = "Mus_ListLiners"
        Me.Mus_ListLiners.ReadOnly = True
        Me.Mus_ListLiners.Visible = False
        '
        'Mus_StartPos
        '
        Me.Mus_StartPos.HeaderText = "Start"
        Me.Mus_StartPos.Name = "Mus_StartPos"
        Me.Mus_StartPos.ReadOnly = True
        Me.Mus_StartPos.Visible = False
        '
        'Mus_IntroEnd
        '
        Me.Mus_IntroEnd.HeaderText = "Intro"
        Me.Mus_IntroEnd.Name = "Mus_IntroEnd"
        Me.Mus_IntroEnd.ReadOnly = True
        Me.Mus_IntroEnd.Visible = False
        '
        'Mus_MixPos
        '
        Me.Mus_MixPos.HeaderText = "Mix"
        Me.Mus_MixPos.Name = "Mus_MixPos"
        Me.Mus_MixPos.ReadOnly = True
        Me.Mus_MixPos.Visible = False
        '
        'Mus_FadePos
        '
        Me.Mus_FadePos.HeaderText = "Fade"
        Me.Mus_FadePos.Name = "Mus_FadePos"
        Me.Mus_FadePos.ReadOnly = True
        Me.Mus_FadePos.Visible = False
        '
        'Mus_EndPos
        '
        Me.Mus_EndPos.HeaderText = "End"
        Me.Mus_EndPos.Name = "Mus_EndPos"
        Me.Mus_EndPos.ReadOnly = True
        Me.Mus_EndPos.Visible = False
        '
        'Mus_IDCategorie
        '
        Me.Mus_IDCategorie.HeaderText = "IDCategorie"
        Me.Mus_IDCategorie.Name = "Mus_IDCategorie"
        Me.Mus_IDCategorie.ReadOnly = True
        Me.Mus_IDCategorie.Visible = False
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(199, 12)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(360, 13)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "Sélectionnez une catégorie dans la liste à gauche pour charger les fichiers."
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(6, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(161, 16)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "Gestion des musiques"
        '
        'FormDatabase
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(133, Byte), Integer), CType(CType(135, Byte), Integer), CType(CType(140, Byte), Integer))
        Me.Controls.Add(Me.PanelMusiques)
        Me.Controls.Add(Me.PanelCategories)
        Me.Name = "FormDatabase"
        Me.Size = New System.Drawing.Size(966, 246)
        Me.PanelCategories.ResumeLayout(False)
        Me.PanelCategories.PerformLayout()
        CType(Me.Pb_CatBack, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgv_categories, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelMusiques.ResumeLayout(False)
        Me.PanelMusiques.PerformLayout()
        CType(Me.dgv_musiques, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PanelCategories As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents dgv_categories As System.Windows.Forms.DataGridView
    Friend WithEvents Pb_CatBack As System.Windows.Forms.PictureBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents BtRenCat As System.Windows.Forms.Button
    Friend WithEvents BtDelCat As System.Windows.Forms.Button
    Friend WithEvents BtAddCat As System.Windows.Forms.Button
    Friend WithEvents PanelMusiques As System.Windows.Forms.Panel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents BtDelMusic As System.Windows.Forms.Button
    Friend WithEvents BtAddFlux As System.Windows.Forms.Button
    Friend WithEvents BtAddFile As System.Windows.Forms.Button
    Friend WithEvents BtEditFiles As System.Windows.Forms.Button
    Friend WithEvents Lbl_InfosMusics As System.Windows.Forms.Label
    Friend WithEvents BtAddDirectory As System.Windows.Forms.Button
    Friend WithEvents dgv_musiques As System.Windows.Forms.DataGridView
    Friend WithEvents txtSearch As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Cat_ID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Cat_Name As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Cat_BackColor As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Mus_idRow As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Mus_Fichier As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Mus_Artiste As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Mus_Titre As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Mus_Album As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Mus_Annee As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Mus_Genre As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Mus_Commentaire As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Mus_mustExport As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Mus_isLiner As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Mus_ListLiners As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Mus_StartPos As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Mus_IntroEnd As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Mus_MixPos As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Mus_FadePos As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Mus_EndPos As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Mus_IDCategorie As System.Windows.Forms.DataGridViewTextBoxColumn

End Class
End Namespace
