' Loads one scheduled event from the mrm_events table by its ID and carries it out against the
' playlist and the rotation engine. The constructor calls LoadEvent, which fills the properties
' from every row stored for that ID. A one-off event gets a single DateOnce, while a recurring one
' collects its times per weekday in Hours. ExecuteEvent then reads the packed Data string and
' either adds files to the playlist or switches the rotation. It raises EventActivated before that
' work and EventFinished after it, so a listener can count running events.
Namespace MyRadiomatismeFinale
Public Class clsEvent
    Public Enum EVENT_TYPE
        ADD_FILES
        CHANGE_ROTATION
    End Enum
    Public Event EventComingUp(ByVal EventID As String)
    Public Event EventActivated(ByVal EventID As String)
    Public Event EventFinished(ByVal EventID As String)
    Private _eID As String
    Private _eChecked As Boolean
    Private _eNom As String
    Private _eOnce As Boolean
    Private _eType As EVENT_TYPE
    Private _eData As String
    Private _ePriority As Integer
    ''' <summary>
    ''' Maps a weekday number to its run times, stored as unpadded H:M:S strings. Keys come from
    ''' DatePart with Monday as the first day, so Monday is 1 and Sunday is 7, not DayOfWeek.Sunday.
    ''' The manager's LoopCheck computes keys the same way, so both must change together.
    ''' </summary>
    Private _eHours As New Dictionary(Of System.DayOfWeek, List(Of String))
    Private _eDateOnce As Date
    ''' <summary>
    ''' Loading happens inside the constructor, so creating an event throws when its ID has no rows.
    ''' The manager's LoadEvents catches and logs that, and the event is never added to its list.
    ''' </summary>
    Sub New(ByVal EventID As String)
        Me._eID = EventID
        Me.LoadEvent()
    End Sub
    Public Sub Dispose()
        Me.Finalize()
    End Sub
#Region "Propriétés"
    Public ReadOnly Property ID() As String
        Get
            Return Me._eID
        End Get
    End Property
    Public ReadOnly Property Checked() As Boolean
        Get
            Return Me._eChecked
        End Get
    End Property
    Public Property Nom() As String
        Get
            Return Me._eNom
        End Get
        Set(ByVal value As String)
            Me._eNom = value
        End Set
    End Property
    Public Property Once() As Boolean
        Get
            Return Me._eOnce
        End Get
        Set(ByVal value As Boolean)
            Me._eOnce = value
        End Set
    End Property
    Public Property Type() As EVENT_TYPE
        Get
            Return Me._eType
        End Get
        Set(ByVal value As EVENT_TYPE)
            Me._eType = value
        End Set
    End Property
    Public Property Data() As String
        Get
            Return Me._eData
        End Get
        Set(ByVal value As String)
            Me._eData = value
        End Set
    End Property
    Public Property Priority() As Integer
        Get
            Return Me._ePriority
        End Get
        Set(ByVal value As Integer)
            Me._ePriority = value
        End Set
    End Property
    Public Property Hours() As Dictionary(Of System.DayOfWeek, List(Of String))
        Get
            Return Me._eHours
        End Get
        Set(ByVal value As Dictionary(Of System.DayOfWeek, List(Of String)))
            Me._eHours = value
        End Set
    End Property
    Public Property DateOnce() As Date
        Get
            Return Me._eDateOnce
        End Get
        Set(ByVal value As Date)
            Me._eDateOnce = value
        End Set
    End Property
#End Region
#Region "Méthodes"
    ''' <summary>
    ''' Each row for this ID is one schedule entry. Nom, Once, Priority, Type and Data are
    ''' overwritten on every row, so the last row read sets them; only the schedule columns
    ''' accumulate. When the query fails or returns no rows, any reader is closed and an exception
    ''' is thrown.
    ''' </summary>
    Public Sub LoadEvent()
        If Me.ID = Nothing Then Exit Sub
        ' Clearing first keeps a reload from appending duplicate times to the previous schedule.
        Me.Hours.Clear()
        Dim EventReader As OleDb.OleDbDataReader = Access.ComplexQuery("SELECT Nom, Once, Day, Hour, Type, Data, Priority FROM mrm_events WHERE IDEvent = '" & Me.ID.Replace("'", "''") & "'", 0)
        If EventReader IsNot Nothing AndAlso EventReader.HasRows = True Then
            Do While EventReader.Read
                Me.Nom = EventReader.GetString(0)
                Me.Once = EventReader.GetBoolean(1)
                If EventReader.IsDBNull(6) = False Then Me.Priority = EventReader(6) Else Me.Priority = 0
                If Me.Once = True Then
                    Dim d As Date = EventReader.GetDateTime(2)
                    ' If the time text does not parse, t keeps its default value and the one-off
                    ' event runs at midnight of its date.
                    Dim t As Date : Date.TryParse(EventReader.GetString(3), t)
                    Me.DateOnce = New Date(d.Year, d.Month, d.Day, t.Hour, t.Minute, t.Second)
                Else
                    ' A row with a null date adds no time, so a recurring event that has only such
                    ' rows never becomes due.
                    If Not IsDBNull(EventReader(2)) Then
                        ' For example, a row dated on a Wednesday gives key 3, and a second
                        ' Wednesday row reuses that list instead of adding the key again.
                        If Me.Hours.ContainsKey(DatePart(DateInterval.Weekday, EventReader.GetDateTime(2), Microsoft.VisualBasic.FirstDayOfWeek.Monday, FirstWeekOfYear.Jan1)) = False Then
                            Me.Hours.Add(DatePart(DateInterval.Weekday, EventReader.GetDateTime(2), Microsoft.VisualBasic.FirstDayOfWeek.Monday, FirstWeekOfYear.Jan1), New List(Of String))
                        End If
                        ' The implicit conversion from string to DateTime throws if the stored
                        ' time does not parse, and then the whole LoadEvent fails.
                        Dim d As DateTime = EventReader.GetString(3)
                        ' Times are stored without zero padding, so 09:05:00 becomes "9:5:0".
                        ' LoopCheck reads them back with TimeSpan.Parse.
                        Me.Hours(DatePart(DateInterval.Weekday, EventReader.GetDateTime(2), Microsoft.VisualBasic.FirstDayOfWeek.Monday, FirstWeekOfYear.Jan1)).Add(d.Hour & ":" & d.Minute & ":" & d.Second)
                    End If
                End If
                ' Any type text other than ADD_FILES, including unknown values, maps to
                ' CHANGE_ROTATION.
                Me.Type = IIf(EventReader.GetString(4) = "ADD_FILES", EVENT_TYPE.ADD_FILES, EVENT_TYPE.CHANGE_ROTATION)
                If EventReader.IsDBNull(5) = False Then Me.Data = EventReader.GetString(5) Else Me.Data = Nothing
            Loop
            EventReader.Close() : EventReader = Nothing
        Else
            If EventReader IsNot Nothing Then EventReader.Close()
            Throw New System.Exception("Impossible de récupérer les informations de l'évènement #" & Me.ID & ".")
        End If
    End Sub
    ''' <summary>
    ''' EventFinished is raised only when the body completes. If the body throws, the caller has to
    ''' balance the running count itself. For ADD_FILES, an empty or Nothing Data does nothing
    ''' between the two notifications.
    ''' </summary>
    Public Sub ExecuteEvent()
        Dim FirstOfPlaylist As Boolean = False
        RaiseEvent EventActivated(Me.ID)
        If Me.Type = EVENT_TYPE.ADD_FILES Then
            If Not String.IsNullOrEmpty(Me.Data) Then
                ' Fields are separated by Chr(11). Field 0 is passed as the last Add_To_List
                ' argument, field 1 chooses insertion at position 0 instead of -1, and field 3
                ' equal to 1 clears the playlist. Fields from index 4 on are files, and field 2 is
                ' not read here.
                Dim tab() As String = Me.Data.Split(Chr(11))
                Dim iTabStart As Integer = 4
                If tab.Length >= iTabStart + 1 Then
                    FirstOfPlaylist = IIf(tab(1) = "1", True, False)
                    ' A file field holding only a tab means there are no files to add, but the
                    ' playlist may still be cleared.
                    If tab(iTabStart) <> vbTab Then
                        ' The rotation timer is stopped while the playlist is rewritten and
                        ' started again after the files are added.
                        RotationEngine.TimerRotate.Stop()
                        If tab(3) = "1" Then Frm_Main.Playlist.Rows.Clear() : Call MajDiffInfos() : UpdatePlaytime_Playlist(False)
                        ' The upper bound is the file count minus one: with 6 fields, files(1)
                        ' gives 2 slots for the entries at indexes 4 and 5.
                        Dim files(tab.Length - iTabStart - 1) As Audio.FileInfo
                        For i = iTabStart To tab.Length - 1
                            Dim onefile As Audio.FileInfo
                            ' An http entry holds the path, a line feed, then a length. A stored
                            ' length of 0 becomes -1, the same length given to local files.
                            If tab(i).StartsWith("http://") Then
                                onefile.path = tab(i).Substring(0, tab(i).IndexOf(ControlChars.Lf))
                                onefile.length = CLng(tab(i).Substring(tab(i).IndexOf(ControlChars.Lf) + 1))
                                If onefile.length = 0 Then onefile.length = -1
                            Else
                                onefile.path = tab(i)
                                onefile.length = -1
                            End If
                            files(i - iTabStart) = onefile
                        Next
                        Call Add_To_List(files, True, Nothing, IIf(FirstOfPlaylist, 0, -1), "Evènement : " & Me.Nom, IIf(tab(0) = "1", True, False))
                        RotationEngine.TimerRotate.Start()
                    Else
                        If tab(3) = "1" Then Frm_Main.Playlist.Rows.Clear() : Call MajDiffInfos() : UpdatePlaytime_Playlist(False)
                    End If
                Else
                    Logger.LogMessage("Le tableau de paramètres de l'évènement (ID : " & Me.ID & " / Type : " & Me.Type & ") n'est pas à la bonne taille." & vbCrLf & "Taille attendue : " & iTabStart + 1 & " / Taille rencontrée : " & tab.Length)
                    MessageBox.Show("Erreur d'éxécution de l'évènement." & vbCrLf & "Veuillez rapporter ce problème en fournissant le fichier de log de My Radiomatisme Finale.")
                End If
            End If
        ElseIf Me.Type = EVENT_TYPE.CHANGE_ROTATION Then
            ' Exactly two Chr(11) fields are expected: a rotation label and a clear flag.
            Dim tab() As String = Me.Data.Split(Chr(11))
            If tab.Length = 2 Then
                ' A Data value that begins with Chr(8) followed by CR LF passes Nothing to
                ' ChangeRotation, and the rotation timer is not stopped.
                If Me.Data.StartsWith(Chr(8) & vbCrLf) = True Then
                    RotationEngine.ChangeRotation(Nothing, False)
                    If tab(1) = "1" Then Frm_Main.Playlist.Rows.Clear() : Call MajDiffInfos() : UpdatePlaytime_Playlist(False)
                Else
                    ' Only the text after the last space is kept as the rotation name, so a label
                    ' "Rotation 12" becomes "12". With no space, LastIndexOf gives -1 and the
                    ' whole label is used.
                    tab(0) = tab(0).Substring(tab(0).LastIndexOf(" ") + 1).Trim
                    RotationEngine.TimerRotate.Stop()
                    If tab(1) = "1" Then Frm_Main.Playlist.Rows.Clear() : Call MajDiffInfos() : UpdatePlaytime_Playlist(False)
                    RotationEngine.ChangeRotation(tab(0), True)
                    RotationEngine.TimerRotate.Start()
                End If
            Else
                Logger.LogMessage("Le tableau de paramètres de l'évènement (ID : " & Me.ID & " / Type : " & Me.Type & ") n'est pas à la bonne taille." & vbCrLf & "Taille attendue : " & 2 & " / Taille rencontrée : " & tab.Length)
                MessageBox.Show("Erreur d'éxécution de l'évènement." & vbCrLf & "Veuillez rapporter ce problème en fournissant le fichier de log de My Radiomatisme Finale.")
            End If
        End If
        RaiseEvent EventFinished(Me.ID)
    End Sub
#End Region

End Class
End Namespace
