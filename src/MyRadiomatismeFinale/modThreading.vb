' Chooses how to call Add_To_List on Frm_Main's Playlist from the length of one late-bound
' argument array.
Imports System.Threading


Namespace MyRadiomatismeFinale
Module modThreading

#Region "Declare"

    'Forms
    Dim FrmMain As Form

    'Threads
    Public ThrAddFlux As Thread

#End Region

#Region "Functions"

    ''' <summary>
    ''' obj is untyped, so Length and indexing bind at run time; an empty array exits, and lengths
    ''' above three do nothing.
    ''' </summary>
    Public Sub AddFluxThr(ByVal obj)
        If obj.Length = 0 Then
            Exit Sub

        ElseIf obj.Length = 1 Then
            With Frm_Main
                Call Add_To_List(.Playlist, obj(0))
            End With

        ElseIf obj.Length = 2 Then
            With Frm_Main
                Call Add_To_List(.Playlist, obj(0), obj(1))
            End With

        ElseIf obj.Length = 3 Then
            With Frm_Main
                ' With three elements, obj(0) comes first, followed by False and then the
                ' Playlist, unlike the shorter cases.
                Call Add_To_List(obj(0), False, .Playlist, obj(1), obj(2))
            End With

        End If

    End Sub

#End Region

End Module
End Namespace
