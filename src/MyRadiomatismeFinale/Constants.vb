Namespace MyRadiomatismeFinale
Public Module Constants

    ''' <summary>Etat clignotant des boutons Stop, Boucle, Son et du panneau "Lecture stoppée".</summary>
    Public Enum HIGHLIGHT_STATE
        STATE_NORMAL
        STATE_HIGHLIGHT
    End Enum

    ''' <summary>Couleur de la barre de progression : plus de 30 s, moins de 30 s, fin imminente.</summary>
    Public Enum PROGRESS_STATE
        STATE_NORMAL
        STATE_SLIDE_SOON
        STATE_READY_TO_NEXT
    End Enum

    ''' <summary>Indexé par DayOfWeek (0 = dimanche).</summary>
    Public Days() As String = {"dimanche", "lundi", "mardi", "mercredi", "jeudi", "vendredi", "samedi"}
    Public Months() As String = {"janvier", "février", "mars", "avril", "mai", "juin", "juillet", "août", "septembre", "octobre", "novembre", "décembre"}

End Module
End Namespace
