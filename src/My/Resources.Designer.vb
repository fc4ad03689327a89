Option Strict On
Option Explicit On

Namespace My.Resources

    ''' <summary>Accès typé aux ressources du projet (Resources\Resources.resx).</summary>
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager
        Private resourceCulture As Global.System.Globalization.CultureInfo

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property

        ''' <summary>La base de données SQLite vide (Database.sql) écrite au premier lancement.</summary>
        Friend ReadOnly Property Database() As Byte()
            Get
                Return CType(ResourceManager.GetObject("Database", resourceCulture), Byte())
            End Get
        End Property

        Friend ReadOnly Property Add() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Add", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Back() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Back", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property BtRepeat() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("BtRepeat", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property BtRepeat_Up() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("BtRepeat_Up", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property BtSoundOff() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("BtSoundOff", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property BtSoundOn() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("BtSoundOn", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Delete() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Delete", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Diff_Error() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Diff_Error", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Diff_Off() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Diff_Off", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Diff_On() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Diff_On", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Down() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Down", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Edit() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Edit", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Play() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Play", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Play_Disabled() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Play_Disabled", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Recherche() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Recherche", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property _Stop() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Stop", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property StopAfter() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("StopAfter", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Stop_Disabled() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Stop_Disabled", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Suivant() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Suivant", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Suivant_Disabled() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Suivant_Disabled", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property TabModules() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("TabModules", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property TabModulesUp() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("TabModulesUp", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property TabOptions() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("TabOptions", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property TabOptionsUp() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("TabOptionsUp", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property TabPlayed() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("TabPlayed", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property TabPlayedUp() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("TabPlayedUp", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property TabPlaylist() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("TabPlaylist", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property TabPlaylistUp() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("TabPlaylistUp", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Time() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Time", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Up() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Up", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

    End Module
End Namespace
