' Keeps one clsEvent per distinct event ID in mrm_events and runs the events on schedule. The
' constructor loads every event, then starts a one-second timer whose ticks call LoopCheck.
' LoopCheck picks the events that became due since the previous tick and executes them by
' descending Priority. Each event's EventActivated and EventFinished notifications move a shared
' counter up and down, and IsAnEventRuning reads that counter.
Namespace MyRadiomatismeFinale
Public Class clsEventManager
    Default Public ReadOnly Property Evenement(ByVal EventID As String) As clsEvent
        Get
            ' An unknown ID returns Nothing rather than throwing.
            If Me.EventList.ContainsKey(EventID) = True Then Return Me.EventList(EventID) Else Return Nothing
        End Get
    End Property
#Region "Variables"
    Private EventList As New Dictionary(Of String, clsEvent)
    ''' <summary>
    ''' Counts events between EventActivated and EventFinished. It is changed through Interlocked,
    ''' so each increment and decrement is atomic.
    ''' </summary>
    Private _numEventsRuning As Integer = 0
    Private _checkTimer As New Timer
    ''' <summary>
    ''' Starts at construction time, so run times that passed before the manager existed are not
    ''' executed.
    ''' </summary>
    Private _lastCheck As Date = Now
#End Region

#Region "Propriétés"
    Public ReadOnly Property IsAnEventRuning() As Boolean
        Get
            Return Not (Me._numEventsRuning = 0)
        End Get
    End Property
#End Region
#Region "Méthodes"

    Public Sub New()
        LoadEvents()
        Me._checkTimer.Interval = 1000
        AddHandler Me._checkTimer.Tick, AddressOf LoopCheck
        Me._checkTimer.Start()
    End Sub

    ''' <summary>
    ''' Disposes and drops any loaded events, then builds one clsEvent per distinct ID. An ID whose
    ''' load throws is logged and left out, and the remaining IDs still load.
    ''' </summary>
    Private Sub LoadEvents()
        If Me.EventList.Count <> 0 Then
            For Each kvp As KeyValuePair(Of String, clsEvent) In Me.EventList
                kvp.Value.Dispose()
            Next
            Me.EventList.Clear()
        End If
        Dim EventsReader As OleDb.OleDbDataReader = Access.ComplexQuery("SELECT DISTINCT IDEvent FROM mrm_events", 0)
        If EventsReader IsNot Nothing AndAlso EventsReader.HasRows = True Then
            Do While EventsReader.Read
                Try
                    Call Add(EventsReader.GetString(0))
                Catch ex As Exception
                    Logger.LogMessage(ex.Message)
                End Try
            Loop
            EventsReader.Close() : EventsReader = Nothing
        ElseIf EventsReader IsNot Nothing Then
            EventsReader.Close()
        End If
    End Sub
    ''' <summary>
    ''' Duplicate IDs are ignored. The clsEvent constructor can throw before anything is added, so a
    ''' failed load leaves the list unchanged.
    ''' </summary>
    Public Sub Add(ByVal IDEvent As String)
        If Me.EventList.ContainsKey(IDEvent) = False Then
            Dim _ev As New clsEvent(IDEvent)
            AddHandler _ev.EventActivated, AddressOf EventActivated
            AddHandler _ev.EventFinished, AddressOf EventFinished
            Me.EventList.Add(IDEvent, _ev)
        End If
    End Sub
    ''' <summary>
    ''' An unknown ID is ignored.
    ''' </summary>
    Public Sub Remove(ByVal IDEvent As String)
        If Me.EventList.ContainsKey(IDEvent) = True Then
            RemoveHandler Me.EventList(IDEvent).EventActivated, AddressOf EventActivated
            Me.EventList(IDEvent).Dispose()
            Me.EventList(IDEvent) = Nothing
            Me.EventList.Remove(IDEvent)
        End If
    End Sub
    Private Sub LoopCheck()
        ' The time is read once per check. An event is due when its time falls after the previous
        ' check and up to this one, so a late tick that skips its second still runs it, once.
        Dim dtNow As Date = Now, dtLast As Date = Me._lastCheck
        Me._lastCheck = dtNow
        ' Because _lastCheck is already updated, an empty list still moves the window forward.
        If Me.EventList.Count = 0 Then Exit Sub
        ' Uses the same Monday-first numbering as the Hours keys in clsEvent.
        Dim dtINow As Integer = DatePart(DateInterval.Weekday, dtNow, Microsoft.VisualBasic.FirstDayOfWeek.Monday, FirstWeekOfYear.Jan1)
        ' For example, with the last check at 10:00:00.4 and now at 10:00:01.6, a recurring time
        ' "10:0:1" is due, because 10:00:01 lies inside that window. The next check starts after
        ' 10:00:01.6 and does not run it again.
        Dim DueEvents = From theEvent In Me.EventList
                        Where theEvent.Value.Once = True AndAlso theEvent.Value.DateOnce > dtLast AndAlso theEvent.Value.DateOnce <= dtNow OrElse _
                            theEvent.Value.Once = False AndAlso theEvent.Value.Hours.ContainsKey(dtINow) AndAlso theEvent.Value.Hours(dtINow).Any(Function(hour) dtNow.Date.Add(TimeSpan.Parse(hour)) > dtLast AndAlso dtNow.Date.Add(TimeSpan.Parse(hour)) <= dtNow)
                        Order By theEvent.Value.Priority Descending
        ' The query runs here. Higher Priority events execute first. An event that fails is logged
        ' and counted as finished, and the next ones still run.
        For Each kvp As KeyValuePair(Of String, clsEvent) In DueEvents
            Try
                kvp.Value.ExecuteEvent()
            Catch ex As Exception
                Logger.LogMessage("Erreur d'exécution de l'évènement #" & kvp.Key & " : " & ex.Message)
                ' An exception inside ExecuteEvent skips its own EventFinished, so calling it here
                ' keeps the running count balanced.
                EventFinished(kvp.Key)
            End Try
        Next
    End Sub
    Private Sub EventActivated(ByVal IDEvent As String)
        Threading.Interlocked.Increment(Me._numEventsRuning)
    End Sub
    Private Sub EventFinished(ByVal IDEvent As String)
        Threading.Interlocked.Decrement(Me._numEventsRuning)
    End Sub
#End Region
End Class
End Namespace
