' Stand-in for the Un4seen BASS audio library / Bass.Net wrapper (recording: the broadcaster's
' line-in source), written for this project. The recording device is a device: its channel holds
' no data, so BASS_ChannelGetData gives nothing and the broadcaster sends silence. Recording needs
' a device that BASS_RecordInit opened.
Imports System

Namespace Un4seen.Bass

    Public Delegate Function RECORDPROC(handle As Integer, buffer As IntPtr, length As Integer, user As IntPtr) As Boolean

    Partial Public NotInheritable Class Bass
        Public Shared Function BASS_RecordStart(freq As Integer, chans As Integer, flags As BASSFlag, proc As RECORDPROC, user As IntPtr) As Integer
            If Not recordInit Then Fail(BASSError.BASS_ERROR_INIT) : Return 0
            If freq <= 0 OrElse chans <= 0 Then Fail(BASSError.BASS_ERROR_ILLPARAM) : Return 0
            Return Add(New Chan(freq, chans, flags))
        End Function
    End Class

End Namespace
