' Stand-in for the Un4seen BASS audio library / Bass.Net wrapper (enums, delegates and small classes of
' Un4seen.Bass, and the add-on namespaces that hold nothing the program uses), written for this project.
' Numeric values are those of BASS (the program passes literal flags).
Imports System

Namespace Un4seen.Bass

<Flags> Public Enum BASSFlag
    BASS_DEFAULT = 0
    BASS_SAMPLE_FLOAT = &H100
    BASS_MIXER_POSEX = &H2000
    BASS_MIXER_BUFFER = &H2000
    BASS_STREAM_AUTOFREE = &H40000
    BASS_STREAM_DECODE = &H200000
    BASS_MIXER_DOWNMIX = &H400000
End Enum

Public Enum BASSActive
    BASS_ACTIVE_STOPPED = 0
    BASS_ACTIVE_PLAYING = 1
    BASS_ACTIVE_PAUSED = 3
End Enum

Public Enum BASSAttribute
    BASS_ATTRIB_VOL = 2
End Enum

Public Enum BASSConfig
    BASS_CONFIG_BUFFER = 0
    BASS_CONFIG_UPDATEPERIOD = 1
End Enum

Public Enum BASSSync
    BASS_SYNC_META = 4
End Enum

Public Enum BASSMode
    BASS_POS_BYTES = 0
End Enum

<Flags> Public Enum BASSInit
    BASS_DEVICE_DEFAULT = 0
End Enum

Public Enum BASSFXType
    BASS_FX_DX8_COMPRESSOR = 1
    BASS_FX_DX8_PARAMEQ = 7
    BASS_FX_DX8_REVERB = 8
End Enum

Public Enum BASSError
    BASS_OK = 0
    BASS_ERROR_FILEOPEN = 2
    BASS_ERROR_HANDLE = 5
    BASS_ERROR_POSITION = 7
    BASS_ERROR_INIT = 8
    BASS_ERROR_ALREADY = 14
    BASS_ERROR_ILLTYPE = 19
    BASS_ERROR_ILLPARAM = 20
    BASS_ERROR_DEVICE = 23
    BASS_ERROR_NOTAVAIL = 37
    BASS_ERROR_DECODE = 38
    BASS_ERROR_FILEFORM = 41
    BASS_ERROR_ENDED = 45
End Enum

Public Delegate Sub SYNCPROC(handle As Integer, channel As Integer, data As Integer, user As IntPtr)
Public Delegate Function STREAMPROC(handle As Integer, buffer As IntPtr, length As Integer, user As IntPtr) As Integer
Public Delegate Sub DOWNLOADPROC(buffer As IntPtr, length As Integer, user As IntPtr)

Public Class BASS_DEVICEINFO
    Public name As String = ""
End Class

' DirectX 8 effect parameters, with DirectX's defaults.
Public Class BASS_DX8_REVERB
    Public fInGain As Single = 0, fReverbMix As Single = 0, fReverbTime As Single = 1000
End Class

Public Class BASS_DX8_COMPRESSOR
    Public fGain As Single = 0, fAttack As Single = 10, fRelease As Single = 200, fThreshold As Single = -20, fRatio As Single = 3, fPredelay As Single = 4
End Class

Public Class BASS_DX8_PARAMEQ
    Public fCenter As Single = 8000, fGain As Single = 0
End Class

' The wrapper's own registration: accepted and ignored.
Public NotInheritable Class BassNet
    Private Sub New()
    End Sub
    Public Shared Sub Registration(eMail As String, registrationKey As String)
    End Sub
End Class

End Namespace

Namespace Un4seen.Bass.AddOn
Friend Module AddOnNamespace
End Module
End Namespace

Namespace Un4seen.Bass.AddOn.Fx
Friend Module FxNamespace
End Module
End Namespace

Namespace Un4seen.Bass.AddOn.Vst
Friend Module VstNamespace
End Module
End Namespace
