' Defines a Windows Forms form class whose constructor builds its controls through
' InitializeComponent and whose Dispose override releases the designer's component container
' before the base form tears itself down. The rest of the class is state held in fields: grids,
' labels, picture boxes, check boxes and numeric inputs declared WithEvents so that handler
' methods can bind to their events; nine Windows Forms timers and three BackgroundWorkers created
' in field initializers; and plain counters, positions, flags and tag holders. VB runs field
' initializers before the constructor body, so the timers, workers and hashtable already exist
' when InitializeComponent runs.
Imports Un4seen.Bass.AddOn.Tags
Imports Un4seen.Bass
Imports System.Data.OleDb
Imports System.Threading
Imports System.Xml.XPath
Imports System.ComponentModel
Imports MyRadiomatismeFinale.Constants

Namespace MyRadiomatismeFinale
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Frm_Main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' InitializeComponent has to run before any other code uses the control fields, because each
    ''' WithEvents control field stays Nothing until it is assigned there.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally makes the base Dispose run even if disposing the component container
        ' throws, so the form's own cleanup is never skipped.
        Try
            ' When disposing is False, managed objects must not be touched, so only an explicit
            ' Dispose call reaches components. The Nothing check covers a form whose designer code
            ' never needed a container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Control.Dispose also disposes the form's child controls and releases its window
            ' handle, so this call has to stay last.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

#Region "Fields"

    ''' <summary>
    ''' Every column field from Playlist_Playtime through Playlist_DuréeStr is a text column. Cell
    ''' values are therefore read and written as text, and numeric positions stored there need
    ''' converting.
    ''' </summary>
    Friend WithEvents Playlist As System.Windows.Forms.DataGridView
    Friend WithEvents BtLoop As System.Windows.Forms.PictureBox
    Friend WithEvents BtSound As System.Windows.Forms.PictureBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    ''' <summary>
    ''' NumericUpDown.Value is a Decimal held between the control's Minimum and Maximum. Using it as
    ''' a file count needs an explicit conversion to an integer type.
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
    ''' <summary>
    ''' Played_Hour and Played_MixPos follow the same text-column pattern as the Playlist columns,
    ''' so their cells also hold strings.
    ''' </summary>
    Friend WithEvents PlayedFiles As System.Windows.Forms.DataGridView
    Friend WithEvents Pb_plm_r As MyRadiomatismeFinale.Controls.MRMProgressBar
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    ''' <summary>
    ''' A CheckBox exposes Checked as a Boolean, and toggling it raises CheckedChanged. The
    ''' WithEvents declaration is what lets a handler react to that change.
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
    ''' <summary>
    ''' BtPleaseWaitCancel sits alongside this panel. A handler on the button can reach the panel
    ''' because both are fields of the same form.
    ''' </summary>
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
    Friend WithEvents pb_Progress As MyRadiomatismeFinale.Controls.MRMProgressBar
    Friend WithEvents Playlist_Playtime As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Playlist_idRow As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Playlist_Fichier As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Playlist_Artiste As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Playlist_Titre As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Playlist_Album As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Playlist_Année As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Playlist_Genre As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Playlist_Commentaire As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Playlist_MustLog As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Playlist_isLiner As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Playlist_ListLiners As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Playlist_StartTime As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Playlist_Intro As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Playlist_MixPos As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Playlist_FadePos As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Playlist_EndPos As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Playlist_Categorie As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Playlist_DuréeStr As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label44 As System.Windows.Forms.Label
    ''' <summary>
    ''' Like the other NumericUpDown fields, nudFontSizePlaylist yields a Decimal. Font constructors
    ''' take a Single, so a conversion is needed before the value is applied.
    ''' </summary>
    Friend WithEvents nudFontSizePlaylist As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents nudConstraintTitle As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents nudConstraintAlbum As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents nudConstraintArtist As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents BtStop As MyRadiomatismeFinale.Controls.MRMButton

    ''' <summary>
    ''' System.Windows.Forms.Timer raises Tick on the UI thread, so Tick handlers may touch controls
    ''' directly. Each timer stays disabled until Start is called or Enabled is set, and its
    ''' Interval defaults to 100 milliseconds until it is set.
    ''' </summary>
    Public WithEvents TimerStopAfter As System.Windows.Forms.Timer = New System.Windows.Forms.Timer()
    Public WithEvents TimerLoop As System.Windows.Forms.Timer = New System.Windows.Forms.Timer()
    Public WithEvents TimerIntro As System.Windows.Forms.Timer = New System.Windows.Forms.Timer()
    Public WithEvents TimerStopped As System.Windows.Forms.Timer = New System.Windows.Forms.Timer()
    Public WithEvents TimerMAJProgressBarColor As System.Windows.Forms.Timer = New System.Windows.Forms.Timer()
    Public WithEvents TimerMAJHour As System.Windows.Forms.Timer = New System.Windows.Forms.Timer()
    Public WithEvents Timer_Time As System.Windows.Forms.Timer = New System.Windows.Forms.Timer()
    Public WithEvents Timer_PLM As System.Windows.Forms.Timer = New System.Windows.Forms.Timer()
    Public WithEvents Timer_VerifyEncoders As System.Windows.Forms.Timer = New System.Windows.Forms.Timer()

    ''' <summary>
    ''' A BackgroundWorker runs DoWork on a thread-pool thread, so DoWork must not touch controls.
    ''' ProgressChanged and RunWorkerCompleted are raised through the synchronization context of the
    ''' thread that called RunWorkerAsync. Calling RunWorkerAsync again while IsBusy is True throws
    ''' InvalidOperationException.
    ''' </summary>
    Private WithEvents BgwAddToListFiles As System.ComponentModel.BackgroundWorker = New System.ComponentModel.BackgroundWorker()
    Private WithEvents BgwAddToListFlux As System.ComponentModel.BackgroundWorker = New System.ComponentModel.BackgroundWorker()
    ''' <summary>
    ''' This worker is Public, unlike the two above, so code outside the form can start it or attach
    ''' handlers to it.
    ''' </summary>
    Public WithEvents BgwFirtMetaRetrieving As System.ComponentModel.BackgroundWorker = New System.ComponentModel.BackgroundWorker()


    Private i1 As Integer
    Private level As Integer
    Private tempDamp As Integer
    Private tempDampS As Single

    ''' <summary>
    ''' Long gives a 64-bit range, so positions and lengths above Integer.MaxValue (2,147,483,647)
    ''' fit without overflow. All four position fields start at 0 until assigned.
    ''' </summary>
    Private curPosition As Long
    Private curLength As Long

    Private curMixPos As Long
    Private curFadePos As Long

    ''' <summary>
    ''' curInterval and tempInterval are Long as well, so they need a narrowing conversion before
    ''' being assigned to a Timer's Integer Interval property.
    ''' </summary>
    Private curInterval As Long
    Private tempInterval As Long
    Private curSec As Double


    ''' <summary>
    ''' The value is Single, so arithmetic that mixes it with Double values such as curSec widens to
    ''' Double and needs a conversion back.
    ''' </summary>
    Private gain As Single

    ''' <summary>
    ''' curPos is the only public position field, so it is the one other classes can read or set.
    ''' </summary>
    Public curPos As Long
    ''' <summary>
    ''' A Dim at class level declares a Private field. tags, strTemp and strTemp2 start as Nothing
    ''' until assigned.
    ''' </summary>
    Dim tags As clsTags
    Dim strTemp As String
    Dim strTemp2 As String




    ''' <summary>
    ''' Both flags start False, so any check on them reads False until code sets them.
    ''' </summary>
    Private FlagsAddFiles As Boolean = False
    Private FlagsAddFlux As Boolean = False
    Public selectedRuleIndex As Integer
    ''' <summary>
    ''' The field has no As clause, and Option Infer does not apply to fields, so it is typed Object
    ''' and holds a boxed Boolean. Comparisons on it are resolved at run time.
    ''' </summary>
    Public mouseHoverRuleBt = False
    Public isAutomated As Boolean = False
    ''' <summary>
    ''' isLoading is the only flag here that starts True, so it reads True from construction until
    ''' some code clears it.
    ''' </summary>
    Private isLoading As Boolean = True
    Private isInHeader As Boolean = False
    Dim al As ArrayList
    Private buf As IntPtr
    Dim ProgressBarMouseHover As Boolean = False
    ''' <summary>
    ''' ChannelRecord is a public Integer that defaults to 0 until assigned.
    ''' </summary>
    Public ChannelRecord As Integer
    ''' <summary>
    ''' tagHTTP starts as Nothing, so it has no elements until an array is assigned to it.
    ''' </summary>
    Dim tagHTTP As String()
    ''' <summary>
    ''' tagHash is created with the form. Its keys and values are untyped Objects, and assigning
    ''' through the indexer replaces an existing key, whereas Add with a duplicate key throws
    ''' ArgumentException.
    ''' </summary>
    Dim tagHash As Hashtable = New Hashtable
    Private i As Integer
End Class
End Namespace
