' Shared by the stand-ins for the AudioSoundEditor and AudioDjStudio components: the machine has no
' sound card, so "playing" is a clock that runs through a range of the sound in real time.
Namespace AudioCore

    Public Class PlaybackClock

        Public Enum States
            Stopped
            Playing
            Paused
        End Enum

        Private ReadOnly m_oLock As New Object
        Private ReadOnly m_oWatch As New Stopwatch
        Private ReadOnly m_oTick As Action(Of Integer)
        Private ReadOnly m_oDone As Action
        Private m_oTimer As Timer
        Private m_iStartMs, m_iEndMs As Integer
        Private m_eState As States = States.Stopped

        ''' <summary>tick gets the position about every 25 ms while playing; done runs when the end is reached. Both run on a timer thread.</summary>
        Public Sub New(ByVal tick As Action(Of Integer), ByVal done As Action)
            m_oTick = tick
            m_oDone = done
        End Sub

        Public ReadOnly Property State As States
            Get
                Return m_eState
            End Get
        End Property

        Public ReadOnly Property Position As Integer
            Get
                SyncLock m_oLock
                    Return CInt(Math.Min(m_iEndMs, m_iStartMs + m_oWatch.ElapsedMilliseconds))
                End SyncLock
            End Get
        End Property

        ''' <summary>Plays fromMs..toMs.</summary>
        Public Sub Play(ByVal fromMs As Integer, ByVal toMs As Integer)
            SyncLock m_oLock
                m_iStartMs = Math.Max(0, Math.Min(fromMs, toMs))
                m_iEndMs = toMs
                m_oWatch.Restart()
                m_eState = States.Playing
                If m_oTimer Is Nothing Then m_oTimer = New Timer(AddressOf OnTimer, Nothing, 25, 25)
            End SyncLock
        End Sub

        Public Sub Pause()
            SyncLock m_oLock
                If m_eState = States.Playing Then m_oWatch.Stop() : m_eState = States.Paused
            End SyncLock
        End Sub

        Public Sub [Resume]()
            SyncLock m_oLock
                If m_eState = States.Paused Then m_oWatch.Start() : m_eState = States.Playing
            End SyncLock
        End Sub

        ''' <summary>Stops and goes back to position 0.</summary>
        Public Sub [Stop]()
            SyncLock m_oLock
                m_eState = States.Stopped
                m_oWatch.Reset()
                m_iStartMs = 0
            End SyncLock
        End Sub

        ''' <summary>Moves the position; the end of the range stays.</summary>
        Public Sub Seek(ByVal ms As Integer)
            SyncLock m_oLock
                m_iStartMs = Math.Max(0, Math.Min(ms, m_iEndMs))
                If m_eState = States.Playing Then m_oWatch.Restart() Else m_oWatch.Reset()
            End SyncLock
        End Sub

        ''' <summary>Sets the end of the range while stopped, so seeks and positions are bounded by the sound.</summary>
        Public Sub SetLength(ByVal ms As Integer)
            SyncLock m_oLock
                m_iEndMs = ms
                m_iStartMs = Math.Min(m_iStartMs, ms)
            End SyncLock
        End Sub

        Private Sub OnTimer(ByVal state As Object)
            Dim finished As Boolean
            Dim pos As Integer
            SyncLock m_oLock
                If m_eState <> States.Playing Then Return
                pos = Position
                If pos >= m_iEndMs Then
                    m_eState = States.Stopped
                    m_oWatch.Reset()
                    m_iStartMs = 0
                    finished = True
                End If
            End SyncLock
            If finished Then m_oDone() Else m_oTick(pos)
        End Sub

    End Class

End Namespace
