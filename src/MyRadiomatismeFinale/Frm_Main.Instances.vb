' Sets up the main form's long-lived objects at startup and toggles a borderless full-screen mode.
' Load_Instances builds them in a fixed order while advancing the splash progress: error logger,
' database access, rotation grid, rules and engine, new-table check, broadcasters, event manager,
' then socket manager. If creating the logger or the database object fails, a message is shown and
' the application ends.
Imports System.ComponentModel
Imports System.Data.OleDb
Imports System.Drawing.Drawing2D

Namespace MyRadiomatismeFinale
Partial Public Class Frm_Main
    Inherits System.Windows.Forms.Form

#Region "Automation"

    ''' <summary>
    ''' WithEvents lets this form handle events raised by the socket manager.
    ''' </summary>
    Public WithEvents ServerSystem As clsSocketManager

    ''' <summary>
    ''' Each call flips the mode: a borderless window becomes sizable and normal, and any other
    ''' window becomes borderless and maximized.
    ''' </summary>
    Private Sub SetFullScreen()

        ' Layout is suspended so the border and window-state changes are applied together.
        Me.SuspendLayout()

        If Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None Then
            Me.FormBorderStyle = Windows.Forms.FormBorderStyle.Sizable
            Me.WindowState = FormWindowState.Normal
        Else
            Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None
            Me.WindowState = FormWindowState.Maximized
        End If

        Me.ResumeLayout()

    End Sub

#End Region

#Region "Déclaration & chargement des instances"

    Private Sub Load_Instances()


        SplashLoading.UpdateState(20, "Chargement du logger...")
        Try
            ' The log file sits in the application folder, and opening it can fail while another
            ' program holds it.
            Logger = New ErrorLog(My.Application.Info.DirectoryPath & "\Log.txt")
        Catch
            ' The End statement after this message stops the whole application at once.
            MessageBox.Show("Impossible de lancer le système de log d'erreurs." & vbNewLine & "Vérifiez que le fichier ""Log.txt"" présent dans le dossier de My Radiomatisme Finale n'est pas utilisé par une autre application.")
            End
        End Try

        SplashLoading.UpdateState(25, "Ouverture de la base de données...")
        Try

            Access = New clsAccess("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=[DEFAULT]")

        Catch ex As Exception
            MessageBox.Show(ex.Message)
            End
        End Try

        SplashLoading.UpdateState(30, "Chargement des rotations...")
        RotationGrid = New clsRotationGrid
        RotationRule = New clsRotationRules
        ' The engine receives the rules object, so the rules must be created first.
        RotationEngine = New clsRotationEngine(RotationRule)

        SplashLoading.UpdateState(31, "Vérification des nouvelles tables...")
        ' Runs only after the database object has been created.
        VerifyForNewTables()

        'Declare and load the broadcasters
        SplashLoading.UpdateState(35, "Chargement des diffuseurs...")
        LoadBroadcasters()

        SplashLoading.UpdateState(40, "Lancement du gestionnaire d'évènements...")
        EventsManager = New clsEventManager

        ' Created last, after every other instance above.
        ServerSystem = New clsSocketManager

    End Sub

#End Region

End Class
End Namespace
