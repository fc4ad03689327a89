' Declares the state of a Windows Forms user control for editing audio file entries: four context
' menu items for placing points, play and stop picture boxes with a position label, hour, minute,
' second and millisecond pickers, and a grid column per file field. It also holds the working
' state for previewing through the Bass library: a channel handle, a timer, length and position
' counters, a waveform with its callback, and a bitmap, graphics and pen for drawing. The
' constructor builds the designed controls, and Dispose frees the component container before the
' base control.
Imports Un4seen.Bass.Misc
Imports Un4seen.Bass
Namespace MyRadiomatismeFinale
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FileEditor

    Inherits System.Windows.Forms.UserControl

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents PlacerPointDeDébutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PlacerPointDintroToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PlacerPointDeCueToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PlacerPointDeFinToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LblPositionPreview As System.Windows.Forms.Label
    Friend WithEvents PBoxStop As System.Windows.Forms.PictureBox
    Friend WithEvents PBoxPlay As System.Windows.Forms.PictureBox
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents Button11 As System.Windows.Forms.Button
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents mix_milliseconde As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents mix_seconde As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents mix_minute As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents mix_heure As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents BtCancelSpectrum As System.Windows.Forms.Button
    Friend WithEvents cmsListColumns As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents Editor_idRow As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Editor_Fichier As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Editor_Artiste As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Editor_Titre As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Editor_Album As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Editor_Année As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Editor_Genre As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Editor_Commentaire As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Editor_isjingle As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Editor_isLiner As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Editor_ListLiner As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Editor_StartTime As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Editor_IntroEnd As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Editor_MixPos As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Editor_FadePos As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Editor_EndPos As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Editor_IDCategorie As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Panel2 As System.Windows.Forms.Panel

    ''' <summary>
    ''' Starts as Nothing, so any code reading it must cope with no selection having been handed in
    ''' yet.
    ''' </summary>
    Public Rows As DataGridViewSelectedRowCollection = Nothing
    Private WaveForm As WaveForm
    Public formFrom As Integer = 0
    Public fromPlaylist As Boolean = False

    Private Row As DataGridViewRow
    Private CurrentRows As DataGridViewSelectedRowCollection
    Private i As Integer
    Private j As Integer

    Private maj As Boolean = False
    Private al As ArrayList

    Private StrTemp As String

#Region " FileEditor Declarations "


#Region " FileInfos Declarations "

    Dim strTab() As String
    Dim tempstr As String

#End Region


#End Region

    ''' <summary>
    ''' With String.Split, these two separators turn "00:03:25.120" into the four parts "00", "03",
    ''' "25" and "120".
    ''' </summary>
    Private chr() As Char = {":"c, "."c}
    Dim reader As OleDb.OleDbDataReader
    ''' <summary>
    ''' Visual Basic array bounds are upper bounds, so this array and the next each have 16 slots,
    ''' indexed 0 through 15.
    ''' </summary>
    Dim values(15) As Object
    Dim multipleValues(15) As Boolean

    ''' <summary>
    ''' Created with the control and declared WithEvents so a handler can bind to its Tick with
    ''' Handles; it raises nothing until started.
    ''' </summary>
    Dim WithEvents TimerProgressListen As New System.Windows.Forms.Timer

#Region " TimerProgressListen Init "
    ''' <summary>
    ''' Bass channel handle; the default 0 is the value Bass uses for no channel, so it reads as
    ''' unset until a stream is created.
    ''' </summary>
    Public ChannelPreListen As Integer
#End Region

#Region " TimerProgressListen_Tick "

    ''' <summary>
    ''' Long, because Bass reports channel lengths and positions as byte counts that can exceed the
    ''' Integer range.
    ''' </summary>
    Private CurLength As Long
    Private CurPos As Long
    Private CurPosTemp As Long
    Private tempLong As Long
    Private tempDouble As Double

#End Region

    ''' <summary>
    ''' Holding the delegate in a field keeps it reachable for the control's lifetime, so native
    ''' code calling back into it does not find a collected delegate.
    ''' </summary>
    Private FileWaveFormProc As WAVEFORMPROC

#Region " Spectrum steps Declarations "
    ''' <summary>
    ''' All three drawing objects start as Nothing and must be created before anything draws with
    ''' them.
    ''' </summary>
    Private bitmap As Bitmap = Nothing
    Private g As Graphics = Nothing
    Private p As Pen = Nothing
    Private bpp As Long = 0
#End Region

    Private x As Integer
    Private at As Double

    Public Sub New()
        InitializeComponent()
    End Sub

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes the base Dispose run even if freeing the components throws.
        Try
            ' When disposing is False the call comes from finalization, and the managed components
            ' are not touched.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
End Namespace
