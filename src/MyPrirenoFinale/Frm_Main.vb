Imports Un4seen.Bass
Imports MyPrirenoFinale.Controls

Namespace MyPrirenoFinale
Partial Public Class Frm_Main
    Inherits System.Windows.Forms.Form

#Region "Fields"

    ''' <summary>
    ''' Every field below is Friend, so any code in the same assembly can reach these controls, not
    ''' only this form. Each is also WithEvents, so a Handles clause in any part of this class binds
    ''' to it. Assigning a new control to one of these fields moves those handlers from the old
    ''' control to the new one.
    ''' </summary>
    Friend WithEvents Playlist As System.Windows.Forms.DataGridView
    Friend WithEvents BtLoop As System.Windows.Forms.PictureBox
    Friend WithEvents BtSound As System.Windows.Forms.PictureBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    ''' <summary>
    ''' Value is a Decimal, so integer use needs a conversion. It is bounded by Minimum and Maximum,
    ''' and assigning a value outside that range throws ArgumentOutOfRangeException, so a stored
    ''' setting must fit the range before it is loaded here.
    ''' </summary>
    Friend WithEvents NUDMaxFilesInPlaylist As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents LblDay As System.Windows.Forms.Label
    Friend WithEvents LblHour As System.Windows.Forms.Label
    Friend WithEvents Bt_ConfigSoundCards As System.Windows.Forms.Button
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents PictureBox6 As System.Windows.Forms.PictureBox
    Friend WithEvents LinkLabel6 As System.Windows.Forms.LinkLabel
    Friend WithEvents PlayedFiles As System.Windows.Forms.DataGridView
    Friend WithEvents Pb_plm_r As MyPrirenoFinale.Controls.MRMProgressBar
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    ''' <summary>
    ''' CheckedChanged fires whenever Checked changes, including assignments from code. Restoring
    ''' saved settings into this box, cbAudioProtection, cbPlaylistLaunchOnDblClick or
    ''' cbMustClearOnRotationChange therefore runs their handlers as well.
    ''' </summary>
    Friend WithEvents cbMustRestartOnRotationChange As System.Windows.Forms.CheckBox
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents cbAudioProtection As System.Windows.Forms.CheckBox
    Friend WithEvents FLPIntro As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents PictureBox7 As System.Windows.Forms.PictureBox
    Friend WithEvents PanelIntro As System.Windows.Forms.Panel
    Friend WithEvents Lbl_Intro As System.Windows.Forms.Label
    Friend WithEvents PictureBox8 As System.Windows.Forms.PictureBox
    Friend WithEvents FLPStopped As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents PictureBox9 As System.Windows.Forms.PictureBox
    Friend WithEvents Panel_ContainPlayingStopped As System.Windows.Forms.Panel
    Friend WithEvents Lbl_Stopped As System.Windows.Forms.Label
    Friend WithEvents PictureBox10 As System.Windows.Forms.PictureBox
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents cbPlaylistLaunchOnDblClick As System.Windows.Forms.CheckBox
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents cbMustClearOnRotationChange As System.Windows.Forms.CheckBox
    Friend WithEvents PanelPleaseWait As System.Windows.Forms.Panel
    Friend WithEvents BtPleaseWaitCancel As System.Windows.Forms.Button
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents lblStatusEncodeurs As System.Windows.Forms.Label
    Friend WithEvents Panel_CurrentPubSpots As System.Windows.Forms.Panel
    Friend WithEvents cmsPlaylistColumns As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents Played_Hour As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn13 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Played_MixPos As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn14 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn15 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn16 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle
    Friend WithEvents DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle
    Friend WithEvents DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle
    Friend WithEvents DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle
    Friend WithEvents DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle
    Friend WithEvents DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle
    Friend WithEvents Panel_TopInfos As System.Windows.Forms.Panel

#End Region

End Class
End Namespace
