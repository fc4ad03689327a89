' Reads the process command line once at startup and keeps two flags that other code can read or
' overwrite later. Fullscreen mode and application locking are each switched on by their own
' argument.
Namespace My

    Partial Friend Class MyApplication
        Private _IsFullscreen As Boolean
        Private _LockApplication As Boolean

        Public Property IsFullscreen() As Boolean
            Get
                Return _IsFullscreen
            End Get
            Set(ByVal value As Boolean)
                _IsFullscreen = value
            End Set
        End Property

        Public Property LockApplication() As Boolean
            Get
                Return _LockApplication
            End Get
            Set(ByVal value As Boolean)
                _LockApplication = value
            End Set
        End Property

        Public Sub Application_Startup(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.StartupEventArgs) Handles Me.Startup
            ' CommandLine is a collection of whole arguments, so Contains needs an exact,
            ' case-sensitive match: "fullscreen" sets the flag, but "/fullscreen" or "FullScreen"
            ' does not.
            IsFullscreen = e.CommandLine.Contains("fullscreen")
            LockApplication = e.CommandLine.Contains("lockapp")
        End Sub
    End Class

End Namespace
