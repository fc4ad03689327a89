Namespace MyRadiomatismeFinale
Partial Class Frm_Main
    Inherits System.Windows.Forms.Form

    Friend WithEvents Btn_Play As MyRadiomatismeFinale.Controls.MRMButton
    Friend WithEvents Lbl_Remain As System.Windows.Forms.Label
    Friend WithEvents Lbl_Total As System.Windows.Forms.Label
    Friend WithEvents Lbl_Passed As System.Windows.Forms.Label
    Friend WithEvents Lbl_ComingTitle As System.Windows.Forms.Label
    Friend WithEvents Lbl_CurrentTitle As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents cbRules As System.Windows.Forms.ComboBox
    Friend WithEvents BtTabPlaylist As MyRadiomatismeFinale.Controls.MRMButton
    Friend WithEvents BtTabPlayed As MyRadiomatismeFinale.Controls.MRMButton
    Friend WithEvents PlaylistMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents Pl_Supprimer As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Pl_Monter As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Pl_Descendre As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Options As System.Windows.Forms.Panel
    Friend WithEvents BtTabOptions As MyRadiomatismeFinale.Controls.MRMButton
    Friend WithEvents Lbl_PlaylistTime As System.Windows.Forms.Label
    Friend WithEvents Panel_Playlist As System.Windows.Forms.Panel
    Friend WithEvents Button_Lower As System.Windows.Forms.Button
    Friend WithEvents Button_AddFiles As System.Windows.Forms.Button
    Friend WithEvents Button_AddFlux As System.Windows.Forms.Button
    Friend WithEvents Button_Remove As System.Windows.Forms.Button
    Friend WithEvents Button_Upper As System.Windows.Forms.Button
    Friend WithEvents Nud_FadeOut As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Bt_Fullscreen As MyRadiomatismeFinale.Controls.MRMButton
    Friend WithEvents Pb_plm_l As MyRadiomatismeFinale.Controls.MRMProgressBar
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents TbVol As System.Windows.Forms.TrackBar
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents TbCutStart As System.Windows.Forms.TrackBar
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents BtTabModules As MyRadiomatismeFinale.Controls.MRMButton
    Friend WithEvents Modules As System.Windows.Forms.Panel
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents LinkLabel5 As System.Windows.Forms.LinkLabel
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents LinkLabel4 As System.Windows.Forms.LinkLabel
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents LinkLabel3 As System.Windows.Forms.LinkLabel
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents LinkLabel2 As System.Windows.Forms.LinkLabel
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents EditerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PanelShowModule As System.Windows.Forms.Panel
    Friend WithEvents LblPleaseWait As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents TbCutEnd As System.Windows.Forms.TrackBar
    Friend WithEvents Label27 As System.Windows.Forms.Label
End Class
End Namespace
