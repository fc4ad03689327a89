Namespace MyRadiomatismeFinale
''' <summary>
''' Les instances et variables globales partagées par tout le programme. Frm_Main les crée au
''' chargement (Load_Instances, Load_Config, Load_Audio).
''' </summary>
Public Module modVars

    Public Access As clsAccess
    Public Logger As ErrorLog
    Public Config As clsConfig
    Public clsAudio As Audio

    Public RotationGrid As clsRotationGrid
    Public RotationRule As clsRotationRules
    Public RotationEngine As clsRotationEngine
    Public EventsManager As clsEventManager

    ''' <summary>Demande l'arrêt des boucles d'ajout longues (bouton Annuler de PanelPleaseWait).</summary>
    Public mustStopLoopFlag As Boolean

    Public ofd As New OpenFileDialog
    Public fbd As New FolderBrowserDialog

    ''' <summary>Une ligne de la playlist (19 colonnes) et une ligne des titres diffusés (18 colonnes).</summary>
    Public cells(18) As Object
    Public cellsPlayed(17) As Object

    Public ProgressState As PROGRESS_STATE
    Public StopState As HIGHLIGHT_STATE
    Public LoopState As HIGHLIGHT_STATE
    Public IntroState As HIGHLIGHT_STATE
    Public SoundState As HIGHLIGHT_STATE
    Public StopWarningState As HIGHLIGHT_STATE

    ''' <summary>Niveaux crête gauche / droite du mixeur (0..32768) et leur retrait selon le volume.</summary>
    Public plml, plmr As Integer
    Public tempMinusVolume As Integer

End Module
End Namespace
